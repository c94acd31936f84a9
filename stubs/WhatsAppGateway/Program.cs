// Stand-in for the WhatsApp marketing gateway that 003_RalnoRex's clsWaRalveRix calls (the real
// gateway and the phone that scans its QR code are not to be had here). A small HTTP server on
// 127.0.0.1:
//   GET /qr?key=KEY       a new pairing code for the account KEY: {"qr":"CODE"}
//   GET /scan?code=CODE   what the phone does when it scans the QR code: links that account
//   GET /status?key=KEY   {"connected":true} once the account is linked, else false
// Usage: mono WhatsAppGateway.exe PORT   (prints "listening" once it serves)
using System;
using System.Collections.Generic;
using System.Net;
using System.Text;

static class Program
{
    static void Main(string[] args)
    {
        Dictionary<string, string> pairing = new Dictionary<string, string>();
        HashSet<string> linked = new HashSet<string>();
        HttpListener listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        Console.WriteLine("listening");
        while (true)
        {
            HttpListenerContext context = listener.GetContext();
            string key = context.Request.QueryString["key"] ?? "", code = context.Request.QueryString["code"] ?? "";
            string answer = null;
            switch (context.Request.Url.AbsolutePath)
            {
                case "/qr":
                    code = Guid.NewGuid().ToString("N");
                    pairing[code] = key;
                    answer = "{\"qr\":\"" + code + "\"}";
                    break;
                case "/scan":
                    if (pairing.ContainsKey(code)) { linked.Add(pairing[code]); answer = "{\"linked\":true}"; }
                    break;
                case "/status":
                    answer = "{\"connected\":" + (linked.Contains(key) ? "true" : "false") + "}";
                    break;
            }
            if (answer == null) context.Response.StatusCode = 404;
            byte[] body = Encoding.UTF8.GetBytes(answer ?? "");
            context.Response.ContentType = "application/json";
            context.Response.ContentLength64 = body.Length;
            context.Response.OutputStream.Write(body, 0, body.Length);
            context.Response.Close();
        }
    }
}

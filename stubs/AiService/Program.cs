// Stand-in for the AI assistant service that 003_RalnoRex's clsAI calls (a language model is not
// to be had here). A small HTTP server on 127.0.0.1: POST / with {"prompt": TEXT} answers
// {"response": TEXT}. It does no language work: when the prompt carries a JSON array of rows (the
// sales reports of frmAI), the answer lists the rows, each with the share of the total of its
// TotaleVenduto field, and the total; any other prompt is answered with the question it read.
// Usage: mono AiService.exe PORT   (prints "listening" once it serves)
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Web.Script.Serialization;

static class Program
{
    static void Main(string[] args)
    {
        HttpListener listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        Console.WriteLine("listening");
        JavaScriptSerializer json = new JavaScriptSerializer();
        while (true)
        {
            HttpListenerContext context = listener.GetContext();
            string request = new StreamReader(context.Request.InputStream, Encoding.UTF8).ReadToEnd();
            byte[] body;
            try
            {
                string prompt = (string)json.Deserialize<Dictionary<string, object>>(request)["prompt"];
                body = Encoding.UTF8.GetBytes(json.Serialize(new Dictionary<string, string> { { "response", Answer(json, prompt) } }));
                context.Response.ContentType = "application/json";
            }
            catch (Exception e)
            {
                body = Encoding.UTF8.GetBytes(e.Message);
                context.Response.StatusCode = 400;
            }
            context.Response.ContentLength64 = body.Length;
            context.Response.OutputStream.Write(body, 0, body.Length);
            context.Response.Close();
        }
    }

    static string Answer(JavaScriptSerializer json, string prompt)
    {
        int start = prompt.IndexOf('['), end = prompt.LastIndexOf(']');
        if (start < 0 || end < start) return "Domanda ricevuta: " + prompt.Trim();
        var rows = json.Deserialize<List<Dictionary<string, object>>>(prompt.Substring(start, end - start + 1));
        decimal total = rows.Sum(r => r.ContainsKey("TotaleVenduto") && r["TotaleVenduto"] != null ? Convert.ToDecimal(r["TotaleVenduto"]) : 0m);
        StringBuilder text = new StringBuilder(prompt.Substring(0, start).Trim() + Environment.NewLine);
        foreach (var row in rows)
        {
            text.Append(string.Join(", ", row.Select(f => f.Key + ": " + f.Value)));
            if (total != 0 && row.ContainsKey("TotaleVenduto") && row["TotaleVenduto"] != null)
                text.Append(" (" + (Convert.ToDecimal(row["TotaleVenduto"]) * 100 / total).ToString("0.0") + "%)");
            text.AppendLine();
        }
        return text.Append("Totale: " + total.ToString("0.00")).ToString();
    }
}

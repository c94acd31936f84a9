// Stand-in for the RalveRix licence server, which can't be had here. A small HTTP server on
// 127.0.0.1 that RalnoRex reaches through its appSettings RalveRixServer. It always refuses:
// a licence renewal (POST /license/renewal, a RequestingLicense) is answered with a
// ResponseGetLicense whose Success is false; every other request (version list, update download)
// finds nothing (404), which the program reads as "no update".
// Usage: dotnet LicenseServer.dll --port <port>
using System;
using System.IO;
using System.Net;
using System.Text;

namespace LicenseServerStandIn
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 8731;
            for (int i = 0; i + 1 < args.Length; i++)
                if (args[i] == "--port") port = int.Parse(args[i + 1]);

            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("listening on 127.0.0.1:" + port);
            while (true)
            {
                HttpListenerContext ctx = listener.GetContext();
                string body = new StreamReader(ctx.Request.InputStream).ReadToEnd();
                string answer = "";
                if (ctx.Request.HttpMethod == "POST" && ctx.Request.Url.AbsolutePath == "/license/renewal")
                {
                    Console.WriteLine("renewal refused: " + body);
                    answer = "{\"Success\":false,\"Error\":\"Licenza non rinnovata\",\"licenseState\":\"REFUSED\"}";
                    ctx.Response.ContentType = "application/json";
                }
                else
                {
                    ctx.Response.StatusCode = 404;
                }
                byte[] bytes = Encoding.UTF8.GetBytes(answer);
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
                ctx.Response.Close();
            }
        }
    }
}

// Stand-in for the update server that 006_FensaVan (Network.DownloadXML) and 005_GalvoRio read
// (the real one is a public download host, not to be had here). A small HTTP server on 127.0.0.1:
//   GET /business_updates.xml  the update list: <root><business><zalmero_business_installer
//                              name="FILE" md5="BASE64 MD5 of FILE">http://HOST/FILE</...></...></root>,
//                              the MD5 computed from the file as it is at that moment
//   GET /FILE                  that file's bytes
// Usage: mono UpdateServer.exe PORT INSTALLER-FILE   (prints "listening" once it serves)
using System;
using System.IO;
using System.Net;
using System.Security.Cryptography;
using System.Text;

static class Program
{
    static void Main(string[] args)
    {
        string file = Path.GetFullPath(args[1]), name = Path.GetFileName(file);
        HttpListener listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        Console.WriteLine("listening");
        while (true)
        {
            HttpListenerContext context = listener.GetContext();
            string path = context.Request.Url.AbsolutePath;
            byte[] body;
            if (path == "/business_updates.xml")
            {
                string md5;
                using (MD5 hash = MD5.Create()) md5 = Convert.ToBase64String(hash.ComputeHash(File.ReadAllBytes(file)));
                body = Encoding.UTF8.GetBytes("<root><business><zalmero_business_installer name=\"" + name + "\" md5=\"" + md5
                    + "\">http://" + context.Request.Url.Authority + "/" + Uri.EscapeDataString(name)
                    + "</zalmero_business_installer></business></root>");
                context.Response.ContentType = "text/xml";
            }
            else if (Uri.UnescapeDataString(path) == "/" + name)
                body = File.ReadAllBytes(file);
            else
            {
                body = new byte[0];
                context.Response.StatusCode = 404;
            }
            context.Response.ContentLength64 = body.Length;
            context.Response.OutputStream.Write(body, 0, body.Length);
            context.Response.Close();
        }
    }
}

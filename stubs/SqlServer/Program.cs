// Stand-in for Microsoft SQL Server, which can't be had here. A small TDS 7.4 server on 127.0.0.1
// that the managed SqlClient (Mono's System.Data.SqlClient) logs into: it runs each SQL batch, and
// sp_executesql with its parameters, on SQLite (Microsoft.Data.Sqlite), one database file per
// database name, translating the T-SQL that the programs send (Translator.cs). It behaves as an
// Italian login would: dates as dd/MM/yyyy text, quoted numbers converted, case-insensitive text.
// Usage: dotnet SqlServer.dll --port <port> --data <folder> [--schema <file.sql>]...
// Each schema script runs against each new database when it is created.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace SqlServerStandIn
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 1433;
            string data = ".";
            var schemas = new List<string>();
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                switch (args[i])
                {
                    case "--port": port = int.Parse(args[i + 1]); break;
                    case "--data": data = args[i + 1]; break;
                    case "--schema": schemas.Add(File.ReadAllText(args[i + 1])); break;
                    default: Console.Error.WriteLine("unknown option " + args[i]); return 2;
                }
            }
            Directory.CreateDirectory(data);
            Database.Folder = data;
            Database.Schemas = schemas;
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("listening on 127.0.0.1:" + port);
            Console.Out.Flush();
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                client.NoDelay = true;
                var t = new Thread(() => new TdsSession(client).Run()) { IsBackground = true };
                t.Start();
            }
        }
    }
}

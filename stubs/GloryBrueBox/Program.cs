// Stand-in for the Glory cash machine (recycler) and its SOAP service BrueBoxService, which
// 003_RalnoRex's generated proxy (com/glory/fcc/service) calls at http://HOST/axis2/services/
// BrueBoxService (the machine is not to be had here). A small HTTP server on 127.0.0.1 that reads
// the request element of each SOAP body (XxxRequest, namespace of bruebox.xsd) and answers
// XxxResponse with the attribute result (0 success, 1 cancelled, 10 change short):
//   StatusRequest        Cash: the pieces put in during the running payment or deposit
//   InventoryRequest     Cash type 4 (recycler) and type 3 (cashbox): pieces and level 0-4 per piece
//   ChangeRequest Amount waits until the pieces put in cover Amount (cents), then, a second later,
//                        pays the change out of the recycler; a negative Amount pays that sum out
//   ChangeCancelRequest  ends the waiting payment (result 1), giving back what was put in
//   StartCashinRequest / EndCashinRequest  a deposit, answered with the pieces put in
//   CashoutRequest / CollectRequest        pays out / moves to the cashbox the pieces of its Cash
//   any other request    result 0
//   GET /insert?fv=CENTS the customer puts in one coin or note
// Usage: mono GloryBrueBox.exe PORT   (prints "listening" once it serves)
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

static class Program
{
    static readonly XNamespace N = "http://www.glory.co.jp/bruebox.xsd";
    static readonly int[] Values = { 1, 2, 5, 10, 20, 50, 100, 200, 500, 1000, 2000, 5000 };
    static readonly Dictionary<int, int> Recycler = Values.ToDictionary(v => v, v => 0), Cashbox = Values.ToDictionary(v => v, v => 0);
    static List<int> Inserted = new List<int>();
    static bool Cancelled;
    static readonly object Lock = new object();

    static void Main(string[] args)
    {
        HttpListener listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        Console.WriteLine("listening");
        while (true)
        {
            HttpListenerContext context = listener.GetContext();
            ThreadPool.QueueUserWorkItem(_ => Serve(context));
        }
    }

    static void Serve(HttpListenerContext context)
    {
        string answer;
        if (context.Request.Url.AbsolutePath == "/insert")
        {
            int fv = int.Parse(context.Request.QueryString["fv"]);
            lock (Lock) { Inserted.Add(fv); Monitor.PulseAll(Lock); }
            answer = "ok";
        }
        else
        {
            XElement request = XDocument.Load(context.Request.InputStream).Descendants().First(e => e.Name.Namespace == N && e.Name.LocalName.EndsWith("Request"));
            string name = request.Name.LocalName.Substring(0, request.Name.LocalName.Length - "Request".Length);
            XElement response = new XElement(N + (name + "Response"), new XAttribute(XNamespace.Xmlns + "n", N.NamespaceName), new XElement(N + "Id", (string)request.Element(N + "Id")),
                new XElement(N + "SeqNo", (string)request.Element(N + "SeqNo")));
            int result = 0;
            lock (Lock) result = Operation(name, request, response);
            response.Add(new XAttribute(N + "result", result));
            answer = new XElement(XNamespace.Get("http://schemas.xmlsoap.org/soap/envelope/") + "Envelope",
                new XElement(XNamespace.Get("http://schemas.xmlsoap.org/soap/envelope/") + "Body", response)).ToString(SaveOptions.DisableFormatting);
            context.Response.ContentType = "text/xml; charset=utf-8";
        }
        byte[] body = Encoding.UTF8.GetBytes(answer);
        context.Response.ContentLength64 = body.Length;
        context.Response.OutputStream.Write(body, 0, body.Length);
        context.Response.Close();
    }

    static int Operation(string name, XElement request, XElement response)
    {
        switch (name)
        {
            case "Status":
            case "EndCashin":
                response.Add(Cash(1, Inserted.GroupBy(v => v).ToDictionary(g => g.Key, g => g.Count()), false));
                if (name == "EndCashin") Store();
                return 0;
            case "StartCashin":
                Inserted = new List<int>();
                return 0;
            case "Inventory":
                response.Add(Cash(4, Recycler, true), Cash(3, Cashbox, true));
                return 0;
            case "ChangeCancel":
                Cancelled = true;
                Monitor.PulseAll(Lock);
                return 0;
            case "Change":
                int amount = (int)request.Element(N + "Amount");
                if (amount < 0) return PayOut(-amount) ? 0 : 10;
                Inserted = new List<int>();
                Cancelled = false;
                while (!Cancelled && Inserted.Sum() < amount) Monitor.Wait(Lock);
                // Counting and paying out take the machine a second; its status still shows the pieces.
                if (!Cancelled) Monitor.Wait(Lock, 1000);
                int paid = Inserted.Sum();
                Store();
                if (Cancelled) { PayOut(paid); return 1; }
                response.Add(new XElement(N + "Amount", amount));
                return PayOut(paid - amount) ? 0 : 10;
            case "Cashout":
            case "Collect":
                foreach (XElement d in request.Element("Cash").Elements("Denomination"))
                {
                    int fv = (int)d.Attribute(N + "fv"), pieces = Math.Min((int)d.Element(N + "Piece"), Recycler[fv]);
                    Recycler[fv] -= pieces;
                    if (name == "Collect") Cashbox[fv] += pieces;
                }
                return 0;
        }
        return 0;
    }

    // The pieces put in go into the recycler, up to 50 of a kind, the rest to the cashbox.
    static void Store()
    {
        foreach (int v in Inserted) if (Recycler[v] < 50) Recycler[v]++; else Cashbox[v]++;
        Inserted = new List<int>();
    }

    // Pays out the largest pieces first; false when the recycler cannot give the whole sum.
    static bool PayOut(int amount)
    {
        foreach (int v in Values.Reverse())
            while (amount >= v && Recycler[v] > 0) { Recycler[v]--; amount -= v; }
        return amount == 0;
    }

    static XElement Cash(int type, Dictionary<int, int> pieces, bool all)
    {
        return new XElement("Cash", new XAttribute(N + "type", type), pieces.Where(p => all || p.Value > 0).Select(p => new XElement("Denomination",
            new XAttribute(N + "cc", "EUR"), new XAttribute(N + "fv", p.Key), new XAttribute(N + "devid", p.Key < 500 ? 2 : 1),
            new XElement(N + "Piece", p.Value), new XElement(N + "Status", p.Value == 0 ? 0 : p.Value < 5 ? 1 : p.Value < 30 ? 2 : p.Value < 50 ? 3 : 4))));
    }
}

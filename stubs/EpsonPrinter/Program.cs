// STAND-IN, not the device: the Epson fiscal printer's web service, as RalnoRex's register driver
// clsRegEpsonPos talks to it. HTTPS on 127.0.0.1:PORT with a self-signed certificate made at each
// start (the driver accepts any certificate): POST /cgi-bin/fpmate.cgi with a SOAP envelope whose
// body holds one printerFiscalReceipt, printerNonFiscal, printerFiscalReport or printerCommand.
// It carries out, in order, the commands that driver sends, from its own state: the open receipt
// and its payments, the receipt numbers (from 1 after each Z report), the Z report number, the
// journal of printed documents and the clock (setDate). Printed lines go to stdout as "PRINT ...",
// as the other printer stand-in does. It answers <response success="true|false" code="...">;
// a closed receipt adds fiscalReceiptNumber, fiscalReceiptAmount, fiscalReceiptDate,
// fiscalReceiptTime and zRepNumber, a directIO its responseData. A wrong sequence is refused with
// success="false" and a code: PAYMENT_WITHOUT_ROW (a payment before any sale row), RECEIPT_OPEN
// (a receipt left open: a request that doesn't end it, or another document, report or command
// while it is), NOT_PAID (its end before the payments cover the total), NO_RECEIPT (a receipt
// command with no receipt open, or a document that isn't there), UNKNOWN_COMMAND.
// Usage: dotnet EpsonPrinter.dll --port PORT       (prints "READY https PORT" once listening)
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Security;
using System.Net.Sockets;
using System.Security;
using System.Security.Authentication;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace EpsonPrinterStandIn
{
    class Receipt
    {
        public int Number, Z, Rows;
        public DateTime When;
        public decimal Total, Paid;
        public bool Void;
        public readonly List<string> Lines = new List<string>();
        public readonly Dictionary<string, decimal> Departments = new Dictionary<string, decimal>(), Payments = new Dictionary<string, decimal>();
    }

    static class Program
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        const string Serial = "123456", Model = "EX", Factory = "99";
        static readonly List<Receipt> journal = new List<Receipt>();
        static Receipt open;
        static int z = 1;
        static TimeSpan clock = TimeSpan.Zero;

        static DateTime Now => DateTime.Now + clock;

        static int Main(string[] args)
        {
            int i = Array.IndexOf(args, "--port");
            if (i < 0 || i + 1 >= args.Length) { Console.Error.WriteLine("usage: EpsonPrinter.dll --port PORT"); return 2; }
            int port = int.Parse(args[i + 1]);
            X509Certificate2 cert;
            using (var rsa = RSA.Create(2048))
            {
                var req = new CertificateRequest("CN=127.0.0.1", rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);
                using (var made = req.CreateSelfSigned(DateTimeOffset.Now.AddDays(-1), DateTimeOffset.Now.AddYears(1)))
                    cert = X509CertificateLoader.LoadPkcs12(made.Export(X509ContentType.Pfx), null);
            }
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Log("READY https " + port);
            while (true)
            {
                var client = listener.AcceptTcpClient();
                new Thread(() => Serve(client, cert)) { IsBackground = true }.Start();
            }
        }

        static void Log(string line)
        {
            lock (Inv) { Console.WriteLine(line); Console.Out.Flush(); }
        }

        static void Serve(TcpClient client, X509Certificate2 cert)
        {
            try
            {
                using (client)
                using (var ssl = new SslStream(client.GetStream()))
                {
                    ssl.AuthenticateAsServer(cert, false, SslProtocols.Tls12 | SslProtocols.Tls13, false);
                    var head = new StringBuilder();
                    int b;
                    while (!head.ToString().EndsWith("\r\n\r\n") && (b = ssl.ReadByte()) >= 0) head.Append((char)b);
                    var lines = head.ToString().Split("\r\n");
                    string Header(string name) => lines.Skip(1).Where(l => l.StartsWith(name + ":", StringComparison.OrdinalIgnoreCase)).Select(l => l.Substring(name.Length + 1).Trim()).FirstOrDefault();
                    if (Header("Expect") != null) ssl.Write(Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue\r\n\r\n"));
                    var body = new byte[int.Parse(Header("Content-Length") ?? "0")];
                    for (int n = 0, r; n < body.Length && (r = ssl.Read(body, n, body.Length - n)) > 0; n += r) { }
                    var request = lines[0].Split(' ');
                    string status = "200 OK", reply = "";
                    if (request[0] != "POST" || !request[1].StartsWith("/cgi-bin/fpmate.cgi")) status = "404 Not Found";
                    else lock (journal) reply = Handle(Encoding.UTF8.GetString(body));
                    var bytes = Encoding.UTF8.GetBytes(reply);
                    ssl.Write(Encoding.ASCII.GetBytes("HTTP/1.1 " + status + "\r\nContent-Type: text/xml; charset=utf-8\r\nContent-Length: " + bytes.Length + "\r\nConnection: close\r\n\r\n"));
                    ssl.Write(bytes);
                    ssl.Flush();
                }
            }
            catch (Exception ex) when (ex is IOException || ex is AuthenticationException) { Log("CONNECTION " + ex.Message); }
        }

        /// <summary>Carries out one request's commands and builds the answer.</summary>
        static string Handle(string xml)
        {
            var document = XDocument.Parse(xml).Descendants().First(e => e.Name.LocalName == "Body").Elements().First();
            string kind = document.Name.LocalName;
            Log("RX " + kind + " " + string.Join(" ", document.Elements().Select(e => e.Name.LocalName)));
            var info = new StringBuilder();
            string error = kind != "printerFiscalReceipt" && open != null ? "RECEIPT_OPEN" : null;
            foreach (var command in document.Elements())
                if (error == null) error = Execute(command, info);
            if (error == null && open != null) error = "RECEIPT_OPEN";
            if (error != null && open != null && open.Rows == 0) open = null;
            Log("TX " + (error ?? "OK"));
            return "<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n<soapenv:Envelope xmlns:soapenv=\"http://schemas.xmlsoap.org/soap/envelope/\"><soapenv:Body>"
                + "<response success=\"" + (error == null ? "true" : "false") + "\" code=\"" + error + "\" status=\"" + (open != null ? "2" : "0") + "\">"
                + "<addInfo><elementList>" + kind + "</elementList>" + info + "</addInfo></response></soapenv:Body></soapenv:Envelope>";
        }

        static string A(XElement e, string name) =>
            e.Attributes().Where(a => string.Equals(a.Name.LocalName, name, StringComparison.OrdinalIgnoreCase)).Select(a => a.Value).FirstOrDefault();

        /// <summary>An amount as the driver writes it: "12,50" (Italian decimals, no thousands separator).</summary>
        static decimal Num(string s) => decimal.Parse((s ?? "0").Replace(",", "."), NumberStyles.Number, Inv);

        static int Int(XElement e, string name) => int.Parse(A(e, name), Inv);

        static void Print(string line, Receipt r = null)
        {
            r?.Lines.Add(line);
            Log("PRINT " + line);
        }

        static void Info(StringBuilder info, string name, object value) =>
            info.Append("<" + name + ">" + SecurityElement.Escape(Convert.ToString(value, Inv)) + "</" + name + ">");

        static Receipt Open()
        {
            if (open == null)
            {
                open = new Receipt();
                Print("DOCUMENTO COMMERCIALE", open);
            }
            return open;
        }

        /// <summary>One command; null when done, else the code of the refusal.</summary>
        static string Execute(XElement c, StringBuilder info)
        {
            switch (c.Name.LocalName)
            {
                case "printRecItem":
                    {
                        decimal q = Num(A(c, "quantity")), p = Num(A(c, "unitPrice"));
                        string dept = A(c, "department") ?? "1";
                        var r = Open();
                        r.Rows++;
                        r.Total += q * p;
                        r.Departments[dept] = r.Departments.GetValueOrDefault(dept) + q * p;
                        Print(A(c, "description") + "  " + q.ToString(Inv) + " X " + p.ToString("0.00", Inv) + "  REP." + dept + "  " + (q * p).ToString("0.00", Inv), r);
                        return null;
                    }
                case "printRecSubtotalAdjustment":
                    {
                        if (open == null || open.Rows == 0) return "NO_RECEIPT";
                        decimal a = Num(A(c, "amount"));
                        open.Total -= a;
                        Print(A(c, "description") + "  -" + a.ToString("0.00", Inv), open);
                        return null;
                    }
                case "printRecSubtotal":
                    if (open == null) return "NO_RECEIPT";
                    Print("SUBTOTALE  " + open.Total.ToString("0.00", Inv), open);
                    return null;
                case "printRecMessage":
                    {
                        string m = A(c, "message") ?? "";
                        if (open == null && m.StartsWith("VOID ")) return Void(m.Split(' ', StringSplitOptions.RemoveEmptyEntries));
                        Print(m, Open());
                        return null;
                    }
                case "printBarCode":
                    Print("BARCODE " + A(c, "codeType") + " " + A(c, "code"), open);
                    return null;
                case "printRecTotal":
                    {
                        if (open == null || open.Rows == 0) return "PAYMENT_WITHOUT_ROW";
                        decimal pay = A(c, "payment") == null ? Math.Max(0, open.Total - open.Paid) : Num(A(c, "payment"));
                        string what = (A(c, "description") ?? "") + " (" + A(c, "paymentType") + ")";
                        open.Paid += pay;
                        open.Payments[what] = open.Payments.GetValueOrDefault(what) + pay;
                        Print("PAGAMENTO " + what + "  " + pay.ToString("0.00", Inv), open);
                        return null;
                    }
                case "endFiscalReceipt":
                    {
                        if (open == null) return "NO_RECEIPT";
                        if (open.Rows == 0) return "PAYMENT_WITHOUT_ROW";
                        if (open.Paid < open.Total) return "NOT_PAID";
                        var r = open;
                        if (r.Paid > r.Total) Print("RESTO  " + (r.Paid - r.Total).ToString("0.00", Inv), r);
                        r.Z = z;
                        r.Number = journal.Count(d => d.Z == z) + 1;
                        r.When = Now;
                        Print("TOTALE COMPLESSIVO  " + r.Total.ToString("0.00", Inv), r);
                        Print(r.When.ToString("dd/MM/yyyy HH:mm", Inv) + "  DOCUMENTO N. " + r.Z.ToString("0000") + "-" + r.Number.ToString("0000"), r);
                        Print("RT " + Factory + "M" + Model + Serial, r);
                        journal.Add(r);
                        open = null;
                        Log("DOC " + r.Z + "-" + r.Number + " CHIUSO " + r.Total.ToString("0.00", Inv));
                        Info(info, "fiscalReceiptNumber", r.Number);
                        Info(info, "fiscalReceiptAmount", r.Total.ToString("0.00", Inv));
                        Info(info, "fiscalReceiptDate", r.When.ToString("dd/MM/yyyy", Inv));
                        Info(info, "fiscalReceiptTime", r.When.ToString("HH:mm", Inv));
                        Info(info, "zRepNumber", r.Z);
                        return null;
                    }
                case "directIO": return DirectIO(A(c, "command"), A(c, "data") ?? "", info);
                case "beginNonFiscal":
                    Print("DOCUMENTO GESTIONALE");
                    return null;
                case "printNormal":
                    Print(A(c, "data"));
                    return null;
                case "endNonFiscal":
                    Print(Now.ToString("dd/MM/yyyy HH:mm", Inv) + "  NON FISCALE");
                    return null;
                case "printXReport":
                    Report("LETTURA GIORNALIERA (X) " + z);
                    return null;
                case "printZReport":
                    Report("CHIUSURA GIORNALIERA (Z) " + z);
                    Info(info, "zRepNumber", z);
                    z++;
                    return null;
                case "displayText":
                    Log("DISPLAY " + A(c, "data"));
                    return null;
                case "openDrawer":
                    Log("DRAWER OPEN");
                    return null;
                case "setDate":
                    clock = new DateTime(Int(c, "year"), Int(c, "month"), Int(c, "day"), Int(c, "hour"), Int(c, "minute"), 0) - DateTime.Now;
                    Print("DATA E ORA IMPOSTATE " + Now.ToString("dd/MM/yyyy HH:mm", Inv));
                    return null;
                case "printDuplicateReceipt":
                    {
                        var last = journal.LastOrDefault(d => !d.Void);
                        if (last == null) return "NO_RECEIPT";
                        Print("COPIA DEL DOCUMENTO " + last.Z.ToString("0000") + "-" + last.Number.ToString("0000"));
                        last.Lines.ForEach(l => Print(l));
                        return null;
                    }
                case "printContentByDate":
                    {
                        var from = new DateTime(Int(c, "fromYear"), Int(c, "fromMonth"), Int(c, "fromDay"));
                        var to = new DateTime(Int(c, "toYear"), Int(c, "toMonth"), Int(c, "toDay"));
                        return Content(journal.Where(d => d.When.Date >= from && d.When.Date <= to));
                    }
                case "printContentByNumbers":
                    {
                        var day = new DateTime(Int(c, "Year"), Int(c, "Month"), Int(c, "Day"));
                        return Content(journal.Where(d => d.When.Date == day && d.Number >= Int(c, "fromNumber") && d.Number <= Int(c, "toNumber")));
                    }
                default: return "UNKNOWN_COMMAND";
            }
        }

        /// <summary>directIO: the lottery code (1135 manual, 1061 automatic) and the digital copy
        /// (1133, 1132) of the open receipt; the tax agency link (4020) and the RT serial number (3217).</summary>
        static string DirectIO(string command, string data, StringBuilder info)
        {
            switch (command)
            {
                case "1135":
                case "1061":
                    if (open == null) return "NO_RECEIPT";
                    Print("CODICE LOTTERIA " + data.Substring(2, command == "1135" ? 8 : 16), open);
                    return null;
                case "1133":
                    Open();
                    return null;
                case "1132":
                    Print("COPIA DIGITALE A " + data.Substring(4).Trim(), Open());
                    return null;
                case "4020":
                    Info(info, "responseData", "01" + (journal.Any(d => d.Z == z) ? "1" : "0"));
                    return null;
                case "3217":
                    Info(info, "responseData", "01" + Serial + Model + Factory);
                    return null;
                default: return "UNKNOWN_COMMAND";
            }
        }

        /// <summary>"VOID Z N ddMMyyyy SERIAL": a document of annulment for receipt N of Z report Z.</summary>
        static string Void(string[] f)
        {
            var r = f.Length >= 3 ? journal.FirstOrDefault(d => !d.Void && d.Z == int.Parse(f[1]) && d.Number == int.Parse(f[2])) : null;
            if (r == null) return "NO_RECEIPT";
            r.Void = true;
            Print("DOCUMENTO DI ANNULLO");
            Print("DOCUMENTO N. " + r.Z.ToString("0000") + "-" + r.Number.ToString("0000") + " DEL " + r.When.ToString("dd/MM/yyyy", Inv) + "  " + r.Total.ToString("0.00", Inv));
            Log("DOC " + r.Z + "-" + r.Number + " ANNULLATO");
            return null;
        }

        static string Content(IEnumerable<Receipt> docs)
        {
            var list = docs.ToList();
            if (list.Count == 0) return "NO_RECEIPT";
            foreach (var d in list)
                foreach (var l in d.Lines) Print("DGFE " + l);
            return null;
        }

        /// <summary>The open period's totals: documents, total, departments and payments.</summary>
        static void Report(string title)
        {
            var docs = journal.Where(d => d.Z == z && !d.Void).ToList();
            Print(title + "  " + Now.ToString("dd/MM/yyyy HH:mm", Inv));
            Print("DOCUMENTI COMMERCIALI  " + docs.Count);
            foreach (var g in docs.SelectMany(d => d.Departments).GroupBy(p => p.Key).OrderBy(g => g.Key))
                Print("REPARTO " + g.Key + "  " + g.Sum(p => p.Value).ToString("0.00", Inv));
            foreach (var g in docs.SelectMany(d => d.Payments).GroupBy(p => p.Key))
                Print(g.Key + "  " + g.Sum(p => p.Value).ToString("0.00", Inv));
            Print("TOTALE GIORNALIERO  " + docs.Sum(d => d.Total).ToString("0.00", Inv));
        }
    }
}

// STAND-IN, not the device: a plain fiscal printer replacement for 008_FiscalPrinter's
// FiscalPrinterClient. It answers the slash commands that client sends ("CC/DD/FF/fields/",
// hex reply code, device and fiscal status) from its own state: the open document, the day,
// the journal of printed documents and their totals. The field positions it reads from sale
// ("3/"), payment ("5/") and refund ("-/") lines follow the shapes the client's CheckFormat
// checks; the real device's meaning of them is not in the code base. A receipt takes payment lines
// until they cover its total; its lottery code is "I/code/0/". "</1/0/text/" prints a line of a
// non-fiscal document and "Z/" is the daily closure (Z report), which resets the day's department
// totals. Printed lines go to stdout as "PRINT ..." so a test can read the paper.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace FiscalPrinterStub
{
    public class Printer
    {
        class Document
        {
            public char Kind; // R receipt, C refund (credit note)
            public int Number, Z;
            public string Date;
            public decimal Total, Paid;
            public bool Cancelled;
            public List<string> Lines = new List<string>();
        }

        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static readonly string[] Rates = { "22.00", "10.00", "5.00", "4.00", "0.00" };
        readonly string model, serial = "91123456", activation = DateTime.Today.ToString("ddMMyyyy");
        readonly List<Document> journal = new List<Document>();
        readonly decimal[] deptQty = new decimal[21], deptTot = new decimal[21];
        readonly Queue<string> cursor = new Queue<string>();
        readonly Action<string> output;
        Document open;
        int paper, zCount, xmlStatus = 1;

        /// <param name="model">two-letter model code returned by a/; RT firmware is always reported.</param>
        /// <param name="paper">lines left on the roll, -1 for no limit; when they run out one command gets
        /// paper end and the roll is replaced.</param>
        public Printer(string model, int paper, Action<string> output)
        {
            this.model = model;
            this.paper = paper;
            this.output = output;
        }

        bool DayOpen => journal.Any(d => d.Z == zCount + 1) || open != null;

        string Head(string code, int device = 0) =>
            code + "/" + device.ToString("X2") + "/" + ((DayOpen ? 2 : 0) | (open != null ? 4 : 0)).ToString("X2") + "/";

        static decimal Num(string[] f, int i) =>
            i < f.Length && decimal.TryParse(f[i], NumberStyles.Number, Inv, out var v) ? v : 0m;

        void Print(string line)
        {
            if (paper > 0) paper--;
            output("PRINT " + line);
        }

        /// <summary>Answers one command (text ending with '/') with the reply payload.</summary>
        public string Answer(string cmd)
        {
            lock (this)
            {
                output("RX " + cmd);
                var reply = Execute(cmd, cmd.Split('/'));
                output("TX " + reply);
                return reply;
            }
        }

        string Execute(string cmd, string[] f)
        {
            bool prints = f[0] == "3" || f[0] == "5" || f[0] == "-" || f[0] == "<" || f[0] == "Z" || (f[0] == "@" && f.Length > 8 && f[8] == "1");
            if (prints && paper == 0)
            {
                paper = -1;
                output("PAPER END");
                return Head("2C", 0x04);
            }
            switch (f[0])
            {
                case "?": return Head("00");
                case "a": return Head("00") + serial + "/0/" + model + "/0/V2/";
                case "v": return Head("00") + "F6.01/";
                case "e": return Head("00") + string.Join("/", Rates) + "/";
                case ":": return Department(f);
                case "X":
                    return Head("00") + (zCount + 1) + "/" + Last('R') + "/" + Last('C') + "/0/";
                case "i": return Head("00") + serial + "/F6.01/" + zCount + "/";
                case ",":
                    if (f[1] == "10") return Head("00") + "0/" + activation + "/";
                    if (f[1] == "7") return Head("00") + "1/100000/0/" + (100000 - journal.Sum(d => d.Lines.Count)) + "/0/" + activation.Substring(0, 4) + (int.Parse(activation.Substring(6)) + 10) + "/";
                    if (f[1] == "13") return Head("00") + f[2] + "/0/";
                    return Head("06");
                case "3":
                case "-":
                    if (open == null)
                    {
                        open = new Document { Kind = f[0] == "3" ? 'R' : 'C', Date = DateTime.Today.ToString("ddMMyy"), Z = zCount + 1 };
                        Print(open.Kind == 'R' ? "DOCUMENTO COMMERCIALE" : "DOCUMENTO DI RESO");
                    }
                    if (f[0] == "3")
                    {
                        decimal amount = Num(f, 4) * Num(f, 5);
                        int dept = (int)Num(f, 6);
                        if (dept >= 1 && dept <= 20) { deptQty[dept] += Num(f, 4); deptTot[dept] += amount; }
                        open.Total += amount;
                        open.Lines.Add(f[3] + " " + amount.ToString("0.00", Inv));
                    }
                    else open.Lines.Add("RESO " + string.Join(" ", f.Skip(1)).Trim());
                    Print(open.Lines.Last());
                    return Head("00");
                case "5":
                    if (open == null) return Head("41");
                    open.Paid += Num(f, 2);
                    open.Lines.Add("PAGAMENTO " + f[1] + " " + (f.Length > 3 ? f[3] + " " : "") + Num(f, 2).ToString("0.00", Inv));
                    Print(open.Lines.Last());
                    if (open.Paid < open.Total) return Head("00");
                    open.Number = Last(open.Kind) + 1;
                    return Close(false);
                case "I":
                    if (open == null) return Head("41");
                    open.Lines.Add("CODICE LOTTERIA " + f[1]);
                    Print(open.Lines.Last());
                    return Head("00");
                case "<":
                    Print(f.Length > 3 ? f[3] : "");
                    return Head("00");
                case "Z":
                    if (open != null) return Head("14");
                    var day = journal.Where(d => d.Z == zCount + 1 && !d.Cancelled).ToList();
                    Print("CHIUSURA GIORNALIERA " + (zCount + 1) + " " + DateTime.Now.ToString("dd/MM/yy HH:mm"));
                    Print("DOCUMENTI " + day.Count + " TOTALE " + day.Sum(d => d.Kind == 'R' ? d.Total : -d.Total).ToString("0.00", Inv));
                    Array.Clear(deptQty, 0, deptQty.Length);
                    Array.Clear(deptTot, 0, deptTot.Length);
                    return Head("00") + ++zCount + "/";
                case "+":
                    if (open == null) return Head("41");
                    return Close(true);
                case "@": return Select(f);
                case "*":
                    return cursor.Count > 0 ? Head("00") + cursor.Dequeue() + "/" : Head("52");
                case "z":
                    if (!Period(Num(f, 1))) return Head("00") + "0/0/0/";
                    return Head("00") + f[1] + "/0/" + xmlStatus + "/";
                case "1":
                    if (f.Length < 7 || f[1] != "98" || !Period(Num(f, 3))) return Head("0D");
                    if (f[5] == "1") xmlStatus = 2;
                    return Head("00");
                default: return Head("06");
            }
        }

        /// <summary>True for a closed period (Z report) or the open one once it has a document.</summary>
        bool Period(decimal n) => n >= 1 && (n <= zCount || (n == zCount + 1 && DayOpen));

        int Last(char kind) => journal.Where(d => d.Kind == kind && !d.Cancelled).Select(d => d.Number).DefaultIfEmpty(0).Max();

        string Close(bool cancelled)
        {
            open.Cancelled = cancelled;
            Print(cancelled ? "ANNULLATO" : "TOTALE " + open.Total.ToString("0.00", Inv));
            output("DOC " + open.Kind + " " + open.Number + (cancelled ? " ANNULLATO " : " CHIUSO ") + open.Total.ToString("0.00", Inv));
            journal.Add(open);
            open = null;
            return Head("00");
        }

        string Department(string[] f)
        {
            int n = (int)Num(f, 1);
            if (n < 1 || n > 20) return Head("08");
            int vat = n <= 5 ? n : 1;
            return Head("00") + string.Join("/", new[] {
                "REPARTO " + n, vat.ToString(), "1", "0.00", "999999.99", "0.00", "11000000",
                deptQty[n].ToString(Inv), deptTot[n].ToString("0.00", Inv), deptQty[n].ToString(Inv), deptTot[n].ToString("0.00", Inv),
                vat == 5 ? "N2" : "", "0.00", "0.00" }) + "/";
        }

        static string YMD(string ddMMyy) => ddMMyy.Length == 6 ? ddMMyy.Substring(4, 2) + ddMMyy.Substring(2, 2) + ddMMyy.Substring(0, 2) : "";

        /// <summary>@/type/Zfrom/Zto/Nfrom/Nto/Dfrom/Dto/print/: type 1 picks by number (field 2 is 1 for
        /// receipts), even types by Z and odd types from 3 by date; 2-3 receipts, 4-5 invoices, 6-7 refunds.
        /// print 1 reprints the documents, 0 loads their lines for */.</summary>
        string Select(string[] f)
        {
            if (f.Length < 9) return Head("01");
            if (open != null) return Head("14");
            int type = (int)Num(f, 1);
            char kind = type == 1 ? (f[2] == "1" ? 'R' : 'F') : type <= 3 ? 'R' : type <= 5 ? 'F' : 'C';
            var docs = journal.Where(d => d.Kind == kind && !d.Cancelled);
            if (type > 1 && type % 2 == 0 && f[2] != "") docs = docs.Where(d => d.Z >= Num(f, 2) && d.Z <= Num(f, 3));
            if (f[4] != "") docs = docs.Where(d => d.Number >= Num(f, 4) && d.Number <= Num(f, 5));
            if (f[6] != "") docs = docs.Where(d => string.CompareOrdinal(YMD(d.Date), YMD(f[6])) >= 0 && string.CompareOrdinal(YMD(d.Date), YMD(f[7])) <= 0);
            var list = docs.ToList();
            if (list.Count == 0) return Head("0D");
            cursor.Clear();
            foreach (var d in list)
            {
                var lines = new[] { "DOCUMENTO " + d.Number + " DEL " + d.Date }.Concat(d.Lines);
                foreach (var l in lines)
                    if (f[8] == "1") Print("RISTAMPA " + l); else cursor.Enqueue(l);
            }
            return Head("00");
        }

        /// <summary>The daily-takings XML of period z .</summary>
        public string Xml(int z)
        {
            var docs = journal.Where(d => d.Z == z && !d.Cancelled).ToList();
            var sb = new StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?><p:DatiCorrispettivi xmlns:p=\"urn:stand-in\">");
            sb.Append("<Periodo>" + z + "</Periodo><Matricola>" + serial + "</Matricola><Documenti>" + docs.Count(d => d.Kind == 'R') + "</Documenti>");
            sb.Append("<Ammontare>" + docs.Where(d => d.Kind == 'R').Sum(d => d.Total).ToString("0.00", Inv) + "</Ammontare>");
            sb.Append("<Resi>" + docs.Where(d => d.Kind == 'C').Sum(d => d.Total).ToString("0.00", Inv) + "</Resi>");
            return sb.Append("</p:DatiCorrispettivi><<ENDE>>").ToString();
        }

        /// <summary>True when cmd asks for the XML of a period (its answer is followed by Xml()).</summary>
        public static bool AsksXml(string cmd, out int z)
        {
            var f = cmd.Split('/');
            z = 0;
            return f.Length > 6 && f[0] == "1" && f[1] == "98" && f[5] == "0" && int.TryParse(f[3], out z);
        }
    }
}

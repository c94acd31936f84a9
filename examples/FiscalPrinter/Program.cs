// Example for 008_FiscalPrinter: connect, identify, read department VAT, print a receipt from
// command lines, read the status, reprint it, close. Against the stand-in (stubs/FiscalPrinter):
//   mono FiscalPrinterExample.exe tcp 127.0.0.1 19101
//   mono FiscalPrinterExample.exe udp 127.0.0.2 19101
//   mono FiscalPrinterExample.exe serial 7        (opens "COM7" in the working directory)
using System;
using FiscalPrinter;

/// <summary>
/// Chooses a serial or network connection from the arguments, then runs one session: connect, show
/// the identity and department VAT, load three ticket lines and print them, send one command and
/// read two status flags, reprint, and close. Every step after the connection is folded into ok
/// with &amp;=, so a later failure doesn't stop the steps after it but makes the exit code 1. A
/// failed connection returns 1 at once, and bad arguments return 2.
/// </summary>
static class Program
{
    static int Main(string[] args)
    {
        var fp = new FiscalPrinterClient { TimeoutReply = 5000 };
        // "serial" is tested first and needs just two arguments. Any other first word with three
        // or more arguments takes the network branch, where every word but "udp", including a
        // misspelled one, gives TCP.
        if (args.Length > 1 && args[0] == "serial")
        {
            fp.Dest = FiscalPrinterClient.PortTypeEnum.SerialPort;
            fp.COMPortNum = int.Parse(args[1]);
        }
        else if (args.Length > 2)
        {
            fp.Dest = args[0] == "udp" ? FiscalPrinterClient.PortTypeEnum.UDP : FiscalPrinterClient.PortTypeEnum.TCP;
            fp.TCPAddress = args[1];
            fp.TCPPort = int.Parse(args[2]);
        }
        else { Console.Error.WriteLine("usage: FiscalPrinterExample.exe tcp|udp ADDRESS PORT | serial N"); return 2; }

        bool ok = fp.InitCommunication(out string reply);
        Console.WriteLine("connect: " + ok + " " + reply);
        if (!ok) return 1;
        Console.WriteLine("printer: " + fp.Model_Info + " serial " + fp.Serial_Number_Info + " firmware " + fp.FW_Version_Info);
        ok &= fp.RefreshIVA();
        Console.WriteLine("VAT: department 1 " + fp.IVA_Reparto1_Info + "%, department 2 " + fp.IVA_Reparto2_Info + "% (" + fp.Reparto2.Descrizione + ")");

        fp.LoadSingleTicketCommand("3/S/ACQUA/ACQUA NATURALE/2/1.50/2/0/");
        fp.LoadSingleTicketCommand("3/S/PIZZA/MARGHERITA/1/7.00/1/0/");
        fp.LoadSingleTicketCommand("5/1/10.00/CONTANTI//0/");
        bool printed = fp.PrintFullTicket();
        ok &= printed;
        Console.WriteLine("receipt printed: " + printed);

        ok &= fp.PrintSingleCMD("?/", out reply);
        Console.WriteLine("status: " + reply + " receipt open " + fp.ReadPstatus(FiscalPrinterClient.PSAttributeEnum.PS_Fiscal_TROpen)
            + ", day open " + fp.ReadPstatus(FiscalPrinterClient.PSAttributeEnum.PS_Fiscal_DayOpen));

        bool reprinted = fp.Reprint(1, 0, 0, "", "");
        ok &= reprinted;
        Console.WriteLine("reprint of the last receipt: " + reprinted);

        // The close counts too, so a failed close alone turns the exit code to 1.
        ok &= fp.CloseCommunication();
        Console.WriteLine(ok ? "done" : "FAILED");
        return ok ? 0 : 1;
    }
}

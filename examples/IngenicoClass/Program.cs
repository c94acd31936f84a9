// Example of 002_IngenicoClass: initialises the terminal over Ethernet, pays an amount, reads the
// last result back and closes the day. Under Mono, IAE17.dll is the stand-in stubs/IAE17.
// Usage: mono IngenicoExample.exe [terminal IP] [port] [amount in cents]
using System;
using IngenicoClass;
using static IngenicoClass.clsIngenicoInterop;

static class Program
{
    static void Main(string[] args)
    {
        string ip = args.Length > 0 ? args[0] : "127.0.0.1", port = args.Length > 1 ? args[1] : "9999";
        string amount = (args.Length > 2 ? args[2] : "1250").PadLeft(8, '0');
        TPOSData pos = new TPOSData(); TECRData ecr = new TECRData();
        TCOMParameters com = new TCOMParameters(); TETHParameters eth = new TETHParameters();

        _controlfp(_EM_INVALID, _MCW_EW);
        byte[] version = new byte[6];
        IAE17AX_GetVersion(version);
        Console.WriteLine("driver " + Text(System.Text.Encoding.ASCII.GetString(version)));

        initStructures(ref pos, ref ecr, ref com, ref eth);
        clsUtility.EncodeStringValueInField(ip, ref eth.IPAddress);
        clsUtility.EncodeStringValueInField(port, ref eth.Port);
        IAE17AX_InitEth(ref eth);
        IAE17AX_SetTimeout(60);

        clsUtility.EncodeStringValueInField(amount, ref ecr.Amount);
        clsUtility.EncodeStringValueInField("00000001", ref ecr.ECRId);
        int rc = IAE17AX_Payment(ref ecr, ref pos);
        structResponse r = getResponse(pos);
        Console.WriteLine($"payment rc={rc} result={Text(r.TransactionResult)} amount={Text(r.AmountEcho)} stan={Text(r.STAN)} {Text(r.KODescription)}");

        initStructures(ref pos, ref ecr, ref com, ref eth);
        rc = IAE17AX_LastResult(ref ecr, ref pos);
        r = getResponse(pos);
        Console.WriteLine($"last result rc={rc} result={Text(r.TransactionResult)} amount={Text(r.AmountEcho)}");
        Console.Write(Text(r.Ticket));

        initStructures(ref pos, ref ecr, ref com, ref eth);
        rc = IAE17AX_Closure(ref ecr, ref pos);
        r = getResponse(pos);
        Console.WriteLine($"closure rc={rc} result={Text(r.TransactionResult)} POS balance={Text(r.POSBalance)}");
        IAE17AX_Free();
    }

    // getResponse keeps the fields' trailing NULs.
    static string Text(string field) => field.TrimEnd('\0');
}

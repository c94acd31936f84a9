// STAND-IN, not the device: serves Printer (see Printer.cs) over the three links that
// FiscalPrinterClient uses.
//   --tcp PORT          raw command text in, raw reply out (a framed STX..ETX command is unframed)
//   --udp ADDR PORT     ENQ/ACK, then STX command CK ETX -> ACK STX reply CK ETX, one datagram each
//   --serial PATH       the same framing on a pseudo-terminal (socat pty pair; PATH is the far end)
//   --model CODE        model code answered to a/ (default TN); --paper N lines left on the roll
// It prints READY once listening, then one line for each command, reply and printed line.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace FiscalPrinterStub
{
    static class Program
    {
        static readonly Encoding Enc = Encoding.UTF8;
        static Printer printer;

        static int Main(string[] args)
        {
            string Arg(string name, int k = 1)
            {
                int i = Array.IndexOf(args, name);
                return i >= 0 && i + k < args.Length ? args[i + k] : null;
            }
            printer = new Printer(Arg("--model") ?? "TN", int.Parse(Arg("--paper") ?? "-1"), Log);
            if (Arg("--tcp") != null) ServeTcp(int.Parse(Arg("--tcp")));
            else if (Arg("--udp") != null) ServeUdp(IPAddress.Parse(Arg("--udp")), int.Parse(Arg("--udp", 2)));
            else if (Arg("--serial") != null) ServeSerial(Arg("--serial"));
            else { Console.Error.WriteLine("usage: FiscalPrinterStub.exe --tcp PORT | --udp ADDR PORT | --serial PATH [--model CODE] [--paper N]"); return 2; }
            return 0;
        }

        static void Log(string line)
        {
            lock (Enc) { Console.WriteLine(line); Console.Out.Flush(); }
        }

        static string CK(string text)
        {
            int sum = 0;
            foreach (char c in text) sum = (sum + c) % 256;
            return (sum % 100).ToString("00");
        }

        static byte[] Frame(string reply) => Enc.GetBytes("\x06\x02" + reply + CK(reply) + "\x03");

        static void ServeTcp(int port)
        {
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Log("READY tcp " + port);
            while (true)
            {
                var client = listener.AcceptTcpClient();
                new Thread(() =>
                {
                    using (client)
                    using (var stream = client.GetStream())
                    {
                        var buf = new byte[8192];
                        int n;
                        try
                        {
                            while ((n = stream.Read(buf, 0, buf.Length)) > 0)
                            {
                                string cmd = Enc.GetString(buf, 0, n);
                                if (cmd[0] == '\x02' && cmd.Length > 4) cmd = cmd.Substring(1, cmd.Length - 4);
                                string reply = printer.Answer(cmd);
                                stream.Write(Enc.GetBytes(reply), 0, Enc.GetByteCount(reply));
                                if (Printer.AsksXml(cmd, out int z) && reply.StartsWith("00"))
                                {
                                    Thread.Sleep(300);
                                    var xml = Enc.GetBytes(printer.Xml(z));
                                    stream.Write(xml, 0, xml.Length);
                                }
                            }
                        }
                        catch (IOException) { }
                    }
                }) { IsBackground = true }.Start();
            }
        }

        static void ServeUdp(IPAddress address, int port)
        {
            // The client binds the printer's port on every local address (with SO_REUSEADDR, as
            // Mono does), so on one machine the stand-in takes the same port on another loopback
            // address, e.g. 127.0.0.2.
            var udp = new UdpClient();
            udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            udp.Client.Bind(new IPEndPoint(address, port));
            Log("READY udp " + address + ":" + port);
            var remote = new IPEndPoint(IPAddress.Any, 0);
            while (true)
            {
                var data = udp.Receive(ref remote);
                if (data.Length == 0) continue;
                if (data[0] == 0x05) { udp.Send(new byte[] { 0x06 }, 1, remote); continue; }
                if (data[0] != 0x02 || data.Length < 4) continue;
                string cmd = Enc.GetString(data, 1, data.Length - 4);
                string reply = printer.Answer(cmd);
                var frame = Frame(reply);
                udp.Send(frame, frame.Length, remote);
                if (Printer.AsksXml(cmd, out int z) && reply.StartsWith("00"))
                {
                    Thread.Sleep(100);
                    var xml = Enc.GetBytes(printer.Xml(z));
                    udp.Send(xml, xml.Length, remote);
                }
            }
        }

        static void ServeSerial(string path)
        {
            // Separate streams for the two directions: Mono's FileStream writes back what it had
            // buffered from reading when one stream does both.
            using (var port = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1))
            using (var output = new FileStream(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1))
            {
                Log("READY serial " + path);
                StringBuilder frame = null;
                int b;
                while ((b = port.ReadByte()) >= 0)
                {
                    byte[] answer = null;
                    if (b == 0x05 && frame == null) answer = new byte[] { 0x06 };
                    else if (b == 0x02) frame = new StringBuilder();
                    else if (b == 0x03 && frame != null)
                    {
                        string text = frame.ToString();
                        frame = null;
                        string cmd = text.Length >= 2 ? text.Substring(0, text.Length - 2) : "";
                        answer = cmd.Length > 0 && CK(cmd) == text.Substring(cmd.Length) ? Frame(printer.Answer(cmd)) : new byte[] { 0x15 };
                    }
                    else if (frame != null) frame.Append((char)b);
                    if (answer != null) { output.Write(answer, 0, answer.Length); output.Flush(); }
                }
            }
        }
    }
}

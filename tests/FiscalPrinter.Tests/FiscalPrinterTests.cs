using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using FiscalPrinter;
using Xunit;

namespace FiscalPrinter.Tests
{
    /// <summary>Starts the printer stand-in (stubs/FiscalPrinter) and collects what it prints.</summary>
    sealed class StandIn : IDisposable
    {
        /// <summary>
        /// Four folders above the test assembly; the stub, example and shim paths are built from
        /// it.
        /// </summary>
        public static readonly string Root = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(typeof(StandIn).Assembly.Location), "..", "..", "..", ".."));
        /// <summary>
        /// Every process here is killed on Dispose, including those handed over through Also.
        /// </summary>
        readonly List<Process> processes = new List<Process>();
        /// <summary>
        /// Lines come from both output streams on event threads, so every access takes the lock.
        /// </summary>
        readonly List<string> lines = new List<string>();

        /// <summary>
        /// Redirects both streams and forwards each line to onLine. A null Data marks the end of a
        /// stream and is skipped.
        /// </summary>
        public static Process Start(string exe, string args, string dir, Action<string> onLine)
        {
            var info = new ProcessStartInfo(exe, args) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true, WorkingDirectory = dir };
            var p = Process.Start(info);
            p.OutputDataReceived += (s, e) => { if (e.Data != null) onLine(e.Data); };
            p.ErrorDataReceived += (s, e) => { if (e.Data != null) onLine(e.Data); };
            p.BeginOutputReadLine();
            p.BeginErrorReadLine();
            return p;
        }

        public StandIn(string args, string dir = null)
        {
            processes.Add(Start("mono", Path.Combine(Root, "stubs/FiscalPrinter/bin/Debug/FiscalPrinterStub.exe") + " " + args, dir ?? Root, Add));
            // Waits up to 20 s for a line starting with READY; on failure the message is all
            // output so far.
            Assert.True(SpinWait.SpinUntil(() => Output.Any(l => l.StartsWith("READY")), 20000), string.Join("\n", Output));
        }

        public StandIn Also(Process p) { processes.Add(p); return this; }

        void Add(string line) { lock (lines) lines.Add(line); }

        /// <summary>
        /// Returns a copy, so callers can enumerate while new lines keep arriving.
        /// </summary>
        public string[] Output { get { lock (lines) return lines.ToArray(); } }

        public static int FreePort()
        {
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        public void Dispose()
        {
            // Kills only processes still running and waits up to 5 s each;
            // InvalidOperationException is caught so one process's state doesn't stop the rest
            // being handled.
            foreach (var p in processes)
                try { if (!p.HasExited) p.Kill(); p.WaitForExit(5000); } catch (InvalidOperationException) { }
        }
    }

    public class FiscalPrinterTests
    {
        static FiscalPrinterClient TcpClient(int port) =>
            new FiscalPrinterClient { Dest = FiscalPrinterClient.PortTypeEnum.TCP, TCPAddress = "127.0.0.1", TCPPort = port, TimeoutReply = 5000 };

        [Fact]
        public void InitCommunicationAndRefreshIvaDecodeThePrinterIdentity()
        {
            int port = StandIn.FreePort();
            using (new StandIn("--tcp " + port))
            {
                var fp = TcpClient(port);
                Assert.True(fp.InitCommunication(out string reply), reply);
                Assert.Equal("Hydra RT", fp.Model_Info);
                Assert.Equal("8AMTN123456", fp.Serial_Number_Info);
                Assert.Equal("F6.01", fp.FW_Version_Info);
                Assert.Equal("22", fp.AliquotaIVA1_Info);
                Assert.Equal("5", fp.AliquotaIVA3_Info);
                Assert.True(fp.RefreshIVA());
                Assert.Equal("10", fp.IVA_Reparto2_Info);
                Assert.Equal("REPARTO 5", fp.Reparto5.Descrizione);
                Assert.Equal("N2", fp.Reparto5.CodiceNatura);
                Assert.True(fp.Reparto5.IsRepartoAttivo);
                fp.CloseCommunication();
            }
        }

        [Fact]
        public void PrintFullTicketPrintsAReceiptOverTcp()
        {
            int port = StandIn.FreePort();
            using (var printer = new StandIn("--tcp " + port))
            {
                var fp = TcpClient(port);
                Assert.True(fp.InitCommunication(out string reply), reply);
                // Two waters at 1.50 plus one pizza at 7.00 make 10.00, which the payment line
                // pays in cash.
                fp.LoadSingleTicketCommand("3/S/ACQUA/ACQUA/2/1.50/2/0/");
                fp.LoadSingleTicketCommand("3/S/PIZZA/MARGHERITA/1/7.00/1/0");
                fp.LoadSingleTicketCommand("5/1/10.00/CONTANTI//0/");
                Assert.True(fp.PrintFullTicket());
                Assert.Contains("DOC R 1 CHIUSO 10.00", printer.Output);
                // The pizza command was loaded without its trailing slash; the expected RX line
                // has it, so the slash is added before sending.
                Assert.Contains("RX 3/S/PIZZA/MARGHERITA/1/7.00/1/0/", printer.Output);
                // The "?/" status query refreshes what ReadPstatus reports: no receipt open,
                // fiscal day open.
                Assert.True(fp.PrintSingleCMD("?/", out reply));
                Assert.Equal("False", fp.ReadPstatus(FiscalPrinterClient.PSAttributeEnum.PS_Fiscal_TROpen));
                Assert.Equal("True", fp.ReadPstatus(FiscalPrinterClient.PSAttributeEnum.PS_Fiscal_DayOpen));
                // Run on a task with a 10 s wait, so an empty command that never returns fails the
                // test instead of hanging.
                var empty = System.Threading.Tasks.Task.Run(() => fp.PrintSingleCMD("", out string none));
                Assert.True(empty.Wait(10000) && !empty.Result, "an empty command must end the call");
                fp.CloseCommunication();
            }
        }

        [Fact]
        public void ExamplePrintsAReceiptOverSerial()
        {
            // Mono's SerialPort needs the modem-line ioctls that a pty lacks: the example runs in a
            // child process with stubs/FiscalPrinter/libptyshim.so preloaded, on "COM7" in a
            // temporary folder, which socat links to one end of a pty pair.
            string dir = Path.Combine(Path.GetTempPath(), "fp-serial-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            var socatOutput = new List<string>();
            var socat = StandIn.Start("socat", "pty,raw,echo=0,link=COM7 pty,raw,echo=0,link=printer", dir, l => socatOutput.Add(l));
            try
            {
                Assert.True(SpinWait.SpinUntil(() => File.Exists(Path.Combine(dir, "COM7")) && File.Exists(Path.Combine(dir, "printer")), 10000));
                using (var printer = new StandIn("--serial printer", dir).Also(socat))
                {
                    var run = new ProcessStartInfo("mono", Path.Combine(StandIn.Root, "examples/FiscalPrinter/bin/Debug/FiscalPrinterExample.exe") + " serial 7")
                    { UseShellExecute = false, RedirectStandardOutput = true, WorkingDirectory = dir };
                    // The example runs in its own process so the shim is preloaded only there.
                    run.EnvironmentVariables["LD_PRELOAD"] = Path.Combine(StandIn.Root, "stubs/FiscalPrinter/libptyshim.so");
                    var example = Process.Start(run);
                    // Reading to the end before WaitForExit keeps a full output pipe from blocking
                    // the child.
                    string output = example.StandardOutput.ReadToEnd();
                    Assert.True(example.WaitForExit(120000));
                    Assert.True(example.ExitCode == 0, output + string.Join("\n", printer.Output));
                    Assert.Contains("receipt printed: True", output);
                    Assert.Contains("DOC R 1 CHIUSO 10.00", printer.Output);
                    // The reprint line carries today's date as ddMMyy.
                    Assert.Contains("PRINT RISTAMPA DOCUMENTO 1 DEL " + DateTime.Today.ToString("ddMMyy"), printer.Output);
                }
            }
            finally
            {
                if (!socat.HasExited) socat.Kill();
                Directory.Delete(dir, true);
            }
        }

        [Fact]
        public void PaperEndInAnOpenReceiptCancelsItAndPrintsItAgain()
        {
            // Over TCP, then over TCP and UDP through a relay that loses the first check ("?/")
            // and the first cancel ("+/") after the start: with TimeoutAction Repeat each is sent
            // again, and the printer gets the same commands.
            foreach (string way in new[] { "tcp", "tcp lossy", "udp lossy" })
            {
                int port = StandIn.FreePort();
                var lose = new List<string>();
                using (var printer = new StandIn((way.StartsWith("tcp") ? "--tcp " : "--udp 127.0.0.2 ") + port + " --paper 2"))
                using (var udpRelay = way == "udp lossy" ? new UdpClient() : null)
                using (var toPrinter = way == "udp lossy" ? new UdpClient(new IPEndPoint(IPAddress.Parse("127.0.0.3"), 0)) : null)
                {
                    // Strips the leading STX and drops the datagram or chunk if it starts with a
                    // listed prefix; RemoveAll takes the prefix off the list, so each is lost only
                    // once.
                    Func<byte[], int, bool> lost = (d, n) =>
                    {
                        string cmd = System.Text.Encoding.ASCII.GetString(d, 0, n).TrimStart('\x02');
                        lock (lose) return lose.RemoveAll(c => cmd.StartsWith(c)) > 0;
                    };
                    var fp = TcpClient(port);
                    // For TCP with losses, the client is pointed at a relay on a system-chosen
                    // port, and TimeoutReply drops to 1000 so resends come quickly.
                    var relay = way == "tcp lossy" ? new TcpListener(IPAddress.Loopback, 0) : null;
                    if (relay != null)
                    {
                        relay.Start();
                        fp.TCPPort = ((IPEndPoint)relay.LocalEndpoint).Port;
                        fp.TimeoutReply = 1000;
                        new Thread(() =>
                        {
                            var client = relay.AcceptTcpClient().GetStream();
                            var server = new TcpClient("127.0.0.1", port).GetStream();
                            var b1 = new byte[8192];
                            var b2 = new byte[8192];
                            Relay(() => { int n = client.Read(b1, 0, b1.Length); if (n == 0) throw new ObjectDisposedException("relay"); if (!lost(b1, n)) server.Write(b1, 0, n); });
                            Relay(() => { int n = server.Read(b2, 0, b2.Length); if (n == 0) throw new ObjectDisposedException("relay"); client.Write(b2, 0, n); });
                        }) { IsBackground = true }.Start();
                    }
                    if (udpRelay != null)
                    {
                        IPEndPoint client = null;
                        udpRelay.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
                        udpRelay.Client.Bind(new IPEndPoint(IPAddress.Parse("127.0.0.3"), port));
                        Relay(() => { var from = new IPEndPoint(IPAddress.Any, 0); var d = udpRelay.Receive(ref from); client = from; if (!lost(d, d.Length)) toPrinter.Send(d, d.Length, "127.0.0.2", port); });
                        Relay(() => { var from = new IPEndPoint(IPAddress.Any, 0); var d = toPrinter.Receive(ref from); udpRelay.Send(d, d.Length, client); });
                        fp = new FiscalPrinterClient { Dest = FiscalPrinterClient.PortTypeEnum.UDP, TCPAddress = "127.0.0.3", TCPPort = port, TimeoutReply = 1000 };
                    }
                    fp.CancelOnPaperEnd = FiscalPrinterClient.CancelOnPaperEndType.CancelOnPaperEnd_On;
                    Assert.True(fp.InitCommunication(out string reply), reply);
                    // Losses are armed only after init, so the init exchange passes whole.
                    if (way != "tcp")
                        lose.AddRange(new[] { "?/", "+/" });
                    Assert.True(fp.PrintAllCMD("3/S/ACQUA/ACQUA/1/1.50/2/0/\r\n3/S/PIZZA/MARGHERITA/1/7.00/1/0/\r\n5/1/8.50/CONTANTI//0/\r\n", false), way);
                    // Keeps command, document and paper-end lines from the first item on, skipping
                    // the init traffic.
                    var rx = printer.Output.Where(l => l.StartsWith("RX ") || l.StartsWith("DOC ") || l == "PAPER END").SkipWhile(l => !l.StartsWith("RX 3/")).ToArray();
                    // After two items the paper ends, the client checks, cancels (a canceled
                    // document of 1.50) and sends the whole receipt again: 1.50 + 7.00 = 8.50,
                    // closed as document 1. Each check and cancel appears once although its first
                    // copy was lost.
                    Assert.Equal(new[] {
                        "RX 3/S/ACQUA/ACQUA/1/1.50/2/0/", "RX 3/S/PIZZA/MARGHERITA/1/7.00/1/0/", "PAPER END", "RX ?/", "RX +/", "DOC R 0 ANNULLATO 1.50",
                        "RX 3/S/ACQUA/ACQUA/1/1.50/2/0/", "RX 3/S/PIZZA/MARGHERITA/1/7.00/1/0/", "RX 5/1/8.50/CONTANTI//0/", "DOC R 1 CHIUSO 8.50" }, rx);
                    // Empty shows that both commands meant to be lost really went through the
                    // relay and were dropped.
                    Assert.Empty(lose);
                    fp.CloseCommunication();
                    relay?.Stop();
                }
            }
        }

        [Fact]
        public void ReadingTheTakingsXmlOverUdpEndsWhenTheRequestIsLost()
        {
            // A relay on 127.0.0.3 passes the datagrams between the client and the stand-in on
            // 127.0.0.2, but loses the XML request (1/98/), as a network or a silent printer would.
            int port = StandIn.FreePort();
            IPEndPoint client = null;
            using (var printer = new StandIn("--udp 127.0.0.2 " + port))
            using (var relay = new UdpClient())
            using (var toPrinter = new UdpClient(new IPEndPoint(IPAddress.Parse("127.0.0.3"), 0)))
            {
                relay.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
                relay.Client.Bind(new IPEndPoint(IPAddress.Parse("127.0.0.3"), port));
                Relay(() => { var from = new IPEndPoint(IPAddress.Any, 0); var d = relay.Receive(ref from); client = from;
                              if (!System.Text.Encoding.ASCII.GetString(d).StartsWith("\x02" + "1/98/")) toPrinter.Send(d, d.Length, "127.0.0.2", port); });
                Relay(() => { var from = new IPEndPoint(IPAddress.Any, 0); var d = toPrinter.Receive(ref from); relay.Send(d, d.Length, client); });
                var fp = new FiscalPrinterClient { Dest = FiscalPrinterClient.PortTypeEnum.UDP, TCPAddress = "127.0.0.3", TCPPort = port, TimeoutReply = 5000 };
                Assert.True(fp.InitCommunication(out string reply), reply);
                Assert.True(fp.PrintAllCMD("3/S/CAFFE/CAFFE/1/1.20/1/0/\r\n5/1/1.20/CONTANTI//0/\r\n", false));
                // A 60 s bounded wait on a task: the read must end and return false, not wait
                // forever for the reply.
                var read = System.Threading.Tasks.Task.Run(() => fp.ReadXMLcorrispetticoPerZ(1));
                Assert.True(read.Wait(60000) && !read.Result, "a lost request must end the read");
                Assert.Contains("RX z/1//3/", printer.Output);
                fp.CloseCommunication();
            }
        }

        /// <summary>
        /// Runs pass in a loop on a background thread until a socket, stream or disposed object
        /// ends it; being a background thread, it doesn't keep the test run alive.
        /// </summary>
        static void Relay(Action pass) =>
            new Thread(() => { try { while (true) pass(); } catch (SocketException) { } catch (ObjectDisposedException) { } catch (IOException) { } }) { IsBackground = true }.Start();

        [Fact]
        public void ReprintByDateFindsTheReceiptOfThatDayOnly()
        {
            int port = StandIn.FreePort();
            using (var printer = new StandIn("--tcp " + port))
            {
                var fp = TcpClient(port);
                Assert.True(fp.InitCommunication(out string reply), reply);
                Assert.True(fp.PrintAllCMD("3/S/CAFFE/CAFFE/1/1.20/1/0/\r\n5/1/1.20/CONTANTI//0/\r\n", false));
                string today = DateTime.Today.ToString("ddMMyy");
                Assert.True(fp.Reprint(4, 1, 0, today, ""));
                // The expected command shows today's date as both the start and end of the search
                // range.
                Assert.Contains("RX @/3/0//1/1/" + today + "/" + today + "/1/", printer.Output);
                Assert.Contains("PRINT RISTAMPA CAFFE 1.20", printer.Output);
                // No receipt exists for yesterday, and a ddMMyyyy date is not accepted, so both
                // reprints fail.
                Assert.False(fp.Reprint(4, 1, 0, DateTime.Today.AddDays(-1).ToString("ddMMyy"), ""));
                Assert.False(fp.Reprint(4, 1, 0, DateTime.Today.ToString("ddMMyyyy"), ""));
                fp.CloseCommunication();
            }
        }
    }
}

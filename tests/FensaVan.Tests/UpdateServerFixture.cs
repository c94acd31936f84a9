/*
 * Writes a small installer file to the temp folder and runs UpdateServer.exe under mono, passing
 * the port and that file. xUnit creates the fixture once per test class and disposes it at the
 * end. ListUrl is only set once the server has printed its first line.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;

namespace FensaVan.Tests
{
    // Starts the update server stand-in (stubs/UpdateServer) on a free loopback port, serving a
    // small installer file, and stops it after the tests.
    public class UpdateServerFixture : IDisposable
    {
        readonly Process server;
        public readonly string ListUrl;

        public static int FreePort()
        {
            // Port 0 lets the system choose a free port; the probe is stopped so the server can
            // bind it.
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            return port;
        }

        public UpdateServerFixture()
        {
            string dir = Path.GetDirectoryName(typeof(UpdateServerFixture).Assembly.Location);
            string installer = Path.Combine(Path.GetTempPath(), "FensaVanTestInstaller.exe");
            File.WriteAllText(installer, "installer");
            int port = FreePort();
            server = Process.Start(new ProcessStartInfo("mono", "\"" + Path.Combine(dir, "UpdateServer.exe") + "\" " + port + " \"" + installer + "\"")
            { UseShellExecute = false, RedirectStandardOutput = true });
            // Blocks until the server prints its first line, so no test sends a request before it
            // is listening.
            server.StandardOutput.ReadLine();
            ListUrl = "http://127.0.0.1:" + port + "/business_updates.xml";
        }

        public void Dispose()
        {
            server.Kill();
            // Waiting after Kill makes sure the process is gone before the run goes on.
            server.WaitForExit();
        }
    }
}

/*
 * Runs PaymentsApi.exe from the test assembly's folder as a child process on a free loopback port,
 * under mono when the tests run on Mono, and gathers its standard output lines into a shared list.
 * Construction blocks until the process prints "listening on". It then points the SDK at the
 * process and signs this device in. ActivationCode and WaitForLine poll that list for codes the
 * process prints. Dispose kills the process and returns to the previous directory.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text.RegularExpressions;
using System.Threading;

namespace NordaVio.Tests
{
    /// <summary>
    /// Starts the payments API stand-in on a free 127.0.0.1 port, points the SDK at it, works in a
    /// temporary folder and activates this device with the first shop's code.
    /// </summary>
    public class PaymentsApiFixture : IDisposable
    {
        /// <summary>
        /// Base URL without a trailing slash; tests append paths or restore it into the API URL
        /// environment variable.
        /// </summary>
        public readonly string Url;
        private readonly Process process;
        /// <summary>
        /// Filled from the process's output thread and read by WaitForLine, so both sides lock it.
        /// </summary>
        private readonly List<string> output = new List<string>();
        /// <summary>
        /// Captured before the constructor changes directory, so Dispose can step out of the
        /// temporary folder.
        /// </summary>
        private readonly string previousDirectory = Directory.GetCurrentDirectory();
        private readonly string folder = Path.Combine(Path.GetTempPath(), "NordaVio.Tests." + Guid.NewGuid().ToString("N"));

        public PaymentsApiFixture()
        {
            Url = "http://127.0.0.1:" + FreePort();
            string exe = Path.Combine(Path.GetDirectoryName(typeof(PaymentsApiFixture).Assembly.Location), "PaymentsApi.exe");
            bool mono = Type.GetType("Mono.Runtime") != null;
            process = Process.Start(new ProcessStartInfo(mono ? "mono" : exe, (mono ? "\"" + exe + "\" " : "") + Url.Split(':')[2])
            {
                UseShellExecute = false,
                RedirectStandardOutput = true
            });
            // Null data, which arrives when the stream ends, is stored as an empty string so
            // matchers never see null.
            process.OutputDataReceived += (sender, e) => { lock (output) output.Add(e.Data ?? ""); };
            process.BeginOutputReadLine();
            // Requests sent before this line appears would find nothing listening on the port.
            WaitForLine(line => line.StartsWith("listening on"));

            Directory.CreateDirectory(folder);
            // Credential files and per-call result files are then created inside the temporary
            // folder.
            Directory.SetCurrentDirectory(folder);
            System.Environment.SetEnvironmentVariable(Api.API_URL_SETTING, Url);
            // An empty file name stores these credentials as the default ones that later calls use
            // with "".
            var activation = new Api().Authenticate(ActivationCode("shop shop_1 "), "");
            if (!activation.Status)
                throw new InvalidOperationException("activation failed: " + activation.Response);
        }

        public static int FreePort()
        {
            // Port 0 lets the system choose a free port; it is read and the listener released.
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        /// <summary>
        /// The last activation code the stand-in printed on a line that starts with prefix.
        /// </summary>
        public string ActivationCode(string prefix)
        {
            string line = WaitForLine(l => l.StartsWith(prefix) && l.Contains("activation code"));
            return Regex.Match(line, "activation code (\\w+)").Groups[1].Value;
        }

        /// <summary>
        /// Polls up to 100 times at 100 ms intervals, about ten seconds, and then throws
        /// TimeoutException.
        /// </summary>
        private string WaitForLine(Func<string, bool> match)
        {
            for (int i = 0; i < 100; i++)
            {
                lock (output)
                {
                    string line = output.LastOrDefault(match);
                    if (line != null)
                        return line;
                }
                Thread.Sleep(100);
            }
            throw new TimeoutException("the stand-in printed no such line");
        }

        public void Dispose()
        {
            // Waiting for exit makes sure the process is gone before the folder is removed.
            process.Kill();
            process.WaitForExit();
            // Returns to the previous directory first, so the folder being deleted is no longer
            // the current directory.
            Directory.SetCurrentDirectory(previousDirectory);
            Directory.Delete(folder, true);
        }
    }
}

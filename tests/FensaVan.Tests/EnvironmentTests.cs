/*
 * Checks which address the update list comes from and how it is downloaded. Each test gets a fresh
 * data folder through XDG_DATA_HOME and has the install environment variable removed. With nothing
 * saved, the address follows that variable (production or staging). Once an SWRelease with a url
 * is written, that url wins. Downloads go to the local update server that the shared fixture runs.
 */
using System;
using System.IO;
using System.Net;
using System.Threading.Tasks;
using Xunit;

namespace FensaVan.Tests
{
    public class EnvironmentTests : IClassFixture<UpdateServerFixture>
    {
        readonly UpdateServerFixture updates;

        // Each test gets its own local application data folder (XDG_DATA_HOME under Mono).
        public EnvironmentTests(UpdateServerFixture updates)
        {
            this.updates = updates;
            // A unique folder per constructor call keeps settings written by one test from being
            // read by the next, since xUnit builds a new instance for every test.
            string data = Path.Combine(Path.GetTempPath(), "FensaVanTests-" + Guid.NewGuid().ToString("N"));
            System.Environment.SetEnvironmentVariable("XDG_DATA_HOME", data);
            Directory.CreateDirectory(Path.Combine(data, Environment.BUSINESS_ZALMERO_FOLDER));
            // Setting null removes the variable, so every test starts on the production default.
            System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, null);
        }

        [Fact]
        public void DefaultUpdatePathFollowsTheInstallEnvironment()
        {
            // Passing true asks for the default address, which reads only the install variable.
            Assert.Equal(Environment.BUSINESS_UPDATES_PATH_PROD, Environment.GetBusinessUpdatesXMLPath(true));
            System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, "STAGING");
            try { Assert.Equal(Environment.BUSINESS_UPDATES_PATH_STAGING, Environment.GetBusinessUpdatesXMLPath(true)); }
            finally { System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, null); }
        }

        [Fact]
        public void UpdatePathSettingIsWrittenReadAndSwitchedWithTheInstallEnvironment()
        {
            // With no settings file written yet, both the path and a freshly loaded SWRelease fall
            // back to the production address.
            Assert.Equal(Environment.BUSINESS_UPDATES_PATH_PROD, Environment.GetBusinessUpdatesXMLPath());
            Assert.Equal(Environment.BUSINESS_UPDATES_PATH_PROD, new SWRelease().LoadFromFile().url);
            System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, "STAGING");
            try
            {
                Assert.Equal(Environment.BUSINESS_UPDATES_PATH_STAGING, Environment.GetBusinessUpdatesXMLPath());
                Assert.Equal(Environment.BUSINESS_UPDATES_PATH_STAGING, new SWRelease().LoadFromFile().url);
                // A configured address is kept whatever its name says.
                new SWRelease(url: updates.ListUrl).WriteToFile();
                Assert.Equal(updates.ListUrl, Environment.GetBusinessUpdatesXMLPath());
            }
            finally { System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, null); }
            // Still the written url after the variable is cleared: a saved address no longer
            // follows the install environment.
            Assert.Equal(updates.ListUrl, Environment.GetBusinessUpdatesXMLPath());
        }

        [Fact]
        public void DownloadXMLReadsTheListAtTheConfiguredAddress()
        {
            new SWRelease(url: updates.ListUrl).WriteToFile();
            string xml = Network.DownloadXML();
            Assert.Contains("<zalmero_business_installer name=\"FensaVanTestInstaller.exe\"", xml);
        }

        [Fact]
        public void DownloadXMLGivesUpWhenBothAddressesFail()
        {
            // FreePort gives a port just released, so nothing listens there and every connection
            // to it is refused.
            string closed = "http://127.0.0.1:" + UpdateServerFixture.FreePort();
            new SWRelease(url: closed + "/business_updates.xml").WriteToFile();
            IWebProxy proxy = WebRequest.DefaultWebProxy;
            WebRequest.DefaultWebProxy = new WebProxy(closed);   // the default address fails with no network use
            try
            {
                // Runs on a task with a 30 s wait, so a retry loop that never ends fails the test
                // instead of blocking it. The WebException arrives wrapped, so the inner exception
                // is checked.
                Task<string> download = Task.Run(() => Network.DownloadXML());
                Assert.True(((IAsyncResult)download).AsyncWaitHandle.WaitOne(30000), "DownloadXML never ended");
                Assert.IsType<WebException>(download.Exception.InnerException);
            }
            finally { WebRequest.DefaultWebProxy = proxy; }
        }

        [Fact]
        public void ConnectionCheckRunsWithoutWininet()
        {
            // Passes as long as the call throws nothing.
            Network.CheckForInternetConnection();
        }
    }
}

/*
 * On load, the window fetches an XML string through FensaVan.Network.DownloadXML, reads an
 * installer entry from it and makes sure a matching file sits in a folder under local application
 * data before launching it. Window_Loaded takes the file name, expected MD5 and download URL from
 * that entry. If a file already on disk hashes to that MD5, it is started at once; otherwise an
 * asynchronous download begins. The expected MD5 travels as the download's user state to
 * M_client_DownloadFileCompleted, which checks the hash again before calling StartApp.
 * destinationFile and ZalmeroAppFolder are shared across these steps.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Xml.Linq;
using System.Net;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using System.Diagnostics;
using System.Security.Cryptography;


namespace GalvoRio
{
    /// <summary>
    /// Logica di interazione per MainWindow.xaml
    /// </summary>
    public partial class MainWindow : Window
    {
        /// <summary>
        /// When true, each step pops a numbered message box so a run can be traced call by call.
        /// </summary>
        private bool verbose = false;

        /// <summary>
        /// Holds the installer entry: the name and md5 attributes, plus the element text as the
        /// URL. Any of them stays null when absent.
        /// </summary>
        class BusinessFileItem
        {
            public string FileName { get; set; }
            public string FileMD5 { get; set; }
            public string FileURL { get; set; }
        }
        private string ZalmeroAppFolder = "";
        private string destinationFile = "";

        public MainWindow()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Returns the file's MD5 as Base64 (24 characters for the 16-byte hash), so the manifest's
        /// md5 attribute must use that form, not hex, to match. Throws if the file cannot be
        /// opened.
        /// </summary>
        public string GetFileMD5(string filename)
        {
            if (verbose) MessageBox.Show("20: GetFileMD5");
            string result = "";
            using (var md5 = MD5.Create())
            {
                if (verbose) MessageBox.Show("21: MD5.Create");
                using (var stream = File.OpenRead(filename))
                {
                    if (verbose) MessageBox.Show("22: File.OpenRead");
                    result = Convert.ToBase64String(md5.ComputeHash(stream));
                }
            }

            return result;
        }

        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            if (verbose) MessageBox.Show("01: WebClient");
            
            WebClient m_client = new WebClient();
            BusinessFileItem newFile = new BusinessFileItem();

            ZalmeroAppFolder = Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) + @"\" + Definitions.ZALMERO_FOLDER;
            if (!Directory.Exists(ZalmeroAppFolder))
            {
                Directory.CreateDirectory(ZalmeroAppFolder);
            }

            if (verbose) MessageBox.Show("02: DownloadString");

            string xmlString = "";

            try
            {
                xmlString = FensaVan.Network.DownloadXML();
            }
            catch (Exception xe)
            {
                MessageBox.Show(xe.ToString(), "NETWORK ERROR - ERRORE DI RETE");
                this.Close();
                return;
            }

            if (verbose) MessageBox.Show("03: DownloadString ok");

            // Children of the root are walked one level deeper, so the installer element is
            // expected as a grandchild of the root, matched by name ignoring case.
            IEnumerable<XElement> xList = XElement.Parse(xmlString).Elements();

            if (verbose) MessageBox.Show("04: xTree.Elements()");

            foreach (var xelement in xList)
            {
                foreach (var xelem in xelement.Elements())
                {

                    if (xelem.Name.ToString().ToLower() == "zalmero_business_installer")
                    {
                        if (verbose) MessageBox.Show("05: zalmero_business_installer3");

                        newFile.FileName = xelem.Attributes().FirstOrDefault(o => o.Name == "name")?.Value;
                        newFile.FileMD5 = xelem.Attributes().FirstOrDefault(o => o.Name == "md5")?.Value;
                        newFile.FileURL = xelem.Value;
                        if (verbose) MessageBox.Show("05: zalmero_business_installer: " + newFile.FileURL);

                        // This break leaves only the inner loop, so a later root child holding its
                        // own installer element overwrites these values.
                        break;
                    }
                }
            }

            // Without a URL there is nothing to fetch, so the raw XML is shown to reveal what came
            // back.
            if (string.IsNullOrEmpty(newFile.FileURL))
            {
                MessageBox.Show(xmlString, "NETWORK ERROR - ERRORE DI RETE");
                this.Close();
                return;
            }

            // A fixed installer name is used when the name attribute is missing.
            destinationFile = ZalmeroAppFolder + @"\" + (newFile.FileName ?? "SatispayBusinessInstaller3.exe");

            if (verbose) MessageBox.Show("06: " + destinationFile);

            if (File.Exists(destinationFile))
            {
                // A null manifest MD5 never equals the computed hash, so a missing md5 attribute
                // forces a new download on every run.
                if (GetFileMD5(destinationFile).Equals(newFile.FileMD5))
                {
                    if (verbose) MessageBox.Show("07: StartApp");
                    StartApp();
                    return;
                }
            }

            if (verbose) MessageBox.Show("08: m_client");

            m_client = new WebClient();
            m_client.DownloadFileCompleted += M_client_DownloadFileCompleted;
            // The expected MD5 rides along as user state so the completion handler can verify the
            // file it wrote.
            m_client.DownloadFileAsync(new Uri(newFile.FileURL), destinationFile, newFile.FileMD5);

            if (verbose) MessageBox.Show("09: DownloadFileAsync");

        }

        private void M_client_DownloadFileCompleted(object sender, AsyncCompletedEventArgs e)
        {
            if (verbose) MessageBox.Show("10: M_client_DownloadFileCompleted");

            if (e.Error != null)
            {
                MessageBox.Show(e.Error.ToString(), "NETWORK ERROR - ERRORE DI RETE");
                this.Close();
                return;
            }

            string expectedMD5 = e.UserState as string;
            // An entry without an md5 attribute arrives here with a null expected value, so it is
            // downloaded but the window closes without launching it.
            if (e.Cancelled || expectedMD5 == null || !File.Exists(destinationFile) || !GetFileMD5(destinationFile).Equals(expectedMD5))
            {
                this.Close();
                return;
            }

            StartApp();
        }

        private bool StartApp()
        {
            if (verbose) MessageBox.Show("11: StartApp");

            if (verbose) MessageBox.Show("13: res = proc.Start();");
            // On failure the window stays open and false is returned, which both callers here
            // ignore.
            if (!FensaVan.Environment.StartApp(destinationFile, ZalmeroAppFolder))
            {
                if (verbose) MessageBox.Show("14: res = proc.Start();");
                return false;
            }

            this.Close();
            return true;
        }
    }
}

using NordaVio;
using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Threading.Tasks;
using System.Windows;
using System.Xml.Linq;

namespace BelveZo
{
    /// <summary>
    /// Tells when the update list offers another installer than the one the launcher (GalvoRio)
    /// last downloaded into %LOCALAPPDATA%\ZalmeroBusiness3: the new-release dots are shown, and
    /// the new-release popup once, until it is answered.
    /// </summary>
    public static class NewRelease
    {
        private const string INSTALLER_ELEMENT = "zalmero_business_installer";
        private const string DEFAULT_INSTALLER = "SatispayBusinessInstaller3.exe";

        private static bool alertPopupShown = false;

        /// <summary>
        /// True once the popup has been answered: it is not shown again in this run.
        /// </summary>
        public static void SetShowAlertPopup(bool shown)
        {
            alertPopupShown = shown;
        }

        public static Task Check()
        {
            return Task.Run(() =>
            {
                try
                {
                    var installer = XElement.Parse(FensaVan.Network.DownloadXML()).Elements().SelectMany(x => x.Elements())
                        .LastOrDefault(x => x.Name.ToString().ToLower() == INSTALLER_ELEMENT);
                    if (installer == null)
                        return;
                    string file = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData),
                        FensaVan.Environment.BUSINESS_ZALMERO_FOLDER, (string)installer.Attribute("name") ?? DEFAULT_INSTALLER);
                    // Without the installer the launcher ran, there is nothing to compare with.
                    if (!File.Exists(file) || FileMD5(file) == (string)installer.Attribute("md5"))
                        return;
                    MainWindow.instance.Dispatcher.Invoke(() =>
                    {
                        MainWindow.instance.AppWindowGUI.newRelease.Visibility = Visibility.Visible;
                        MainWindow.instance.OptionsMenuGUI.newRelease.Visibility = Visibility.Visible;
                        if (!alertPopupShown)
                            MainWindow.instance.NewReleaseAvailableGUI.Visibility = Visibility.Visible;
                    });
                }
                catch (Exception ex)
                {
                    Api.log.Debug("New release check: " + ex.Message);
                }
            });
        }

        private static string FileMD5(string file)
        {
            using (var md5 = MD5.Create())
            using (var stream = File.OpenRead(file))
                return Convert.ToBase64String(md5.ComputeHash(stream));
        }
    }
}

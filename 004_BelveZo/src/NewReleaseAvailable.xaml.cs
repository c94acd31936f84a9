/*
 * A popup that announces a new release. Both buttons call NewRelease.SetShowAlertPopup(true) and
 * hide the popup. Confirm also stops the payment check, starts an external launcher under Program
 * Files and then closes the main window.
 */
using BelveZo.Utils;
using NordaVio;
using System;
using System.Diagnostics;
using System.IO;
using System.Windows;
using System.Windows.Controls;

namespace BelveZo
{
    /// <summary>
    /// Logica di interazione per NewReleaseAvailable.xaml
    /// </summary>
    public partial class NewReleaseAvailable : UserControl
    {
        public NewReleaseAvailable()
        {
            InitializeComponent();
        }

        private void declinePopup_Click(Object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            NewRelease.SetShowAlertPopup(true);
            this.Visibility = Visibility.Collapsed;
        }

        private void confirmLogout_Click(Object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            NewRelease.SetShowAlertPopup(true);
            // Hide dialog
            this.Visibility = Visibility.Collapsed;

            // There could be some payments in progress
            // Lets stop it
            MainWindow.instance.AppWindowGUI.CheckForPayments.Stop();

            // ProgramFilesX86 can return an empty string, as on a 32-bit system, so the code falls
            // back to ProgramFiles.
            string PF = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86);
            if (PF.Length == 0)
            {
                PF = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles);
            }
            // Download the new release and reload

            try
            {
                // Whether the ZalmeroBusiness folder exists decides which of the two executables
                // is started.
                if (Directory.Exists(PF + @"\ZalmeroBusiness"))
                {
                    Process.Start(PF + @"\ZalmeroBusiness\ZalmeroBusinessPreLoader.exe");
                }
                else
                {
                    Process.Start(PF + @"\Zalmero\Zalmero Business\GalvoRio.exe");
                }
            }
            catch (Exception ex)
            {
                // A failed launch is only logged, and execution goes on to the Close call below.
                Api.log.Debug("Exception: " + ex.Message);
            }
            // The main window closes even when no process was started.
            MainWindow.instance.Close();
        }
    }
}

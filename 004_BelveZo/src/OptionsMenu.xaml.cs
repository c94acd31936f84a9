/*
 * The options-menu overlay; the constructor shows the app version. Each menu entry logs the click,
 * does one action and collapses the menu. Those actions are a device-token request, reopening the
 * tutorial without its title, opening web pages, or showing Contact Us with an empty message.
 * Logout uses the shared confirmation popup: its button handlers are attached each time the popup
 * opens, then detached by whichever button is pressed. Clicking the version text while the
 * newRelease element is visible stops payment checks, starts the external launcher and closes the
 * main window.
 */
using BelveZo.Requests;
using BelveZo.Utils;
using NordaVio;
using System;
using System.Diagnostics;
using System.IO;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace BelveZo
{
    /// <summary>
    /// Logica di interazione per Menu.xaml
    /// </summary>
    public partial class OptionsMenu : UserControl
    {
        public OptionsMenu()
        {
            InitializeComponent();
            appVersion.Text = Utilities.GetAppVersion();
        }

        private void MenuCreateActivationCode_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Request device token
            DeviceTokenRequest tokenRequest = new DeviceTokenRequest();
            CustomTask.Run(tokenRequest.ExecAPI, true, Properties.Resources.HomeAcceptingButton, tokenRequest.ThenDoThis, false);
            // The menu is hidden through the main window's OptionsMenuGUI reference, not through
            // this.
            MainWindow.instance.OptionsMenuGUI.Visibility = Visibility.Collapsed;
        }

        private void MenuReviewTutorial_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // In the start tutorial there is the title, in this case we do not need it, so we collapse it :)
            double marginAdjustment = 30;
            MainWindow.instance.TutorialGUI.title.Visibility = Visibility.Collapsed;
            MainWindow.instance.TutorialGUI.subTitle.Margin = new Thickness(0, marginAdjustment, 0, 0);

            // Set Tutorial visible
            MainWindow.instance.TutorialGUI.Visibility = Visibility.Visible;

            // Chiudo il menu opzioni
            this.Visibility = Visibility.Collapsed;
        }

        private void MenuControlPanel_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Launch Zalmero Business BackOffice web app
            Process.Start(Properties.Resources.URL_BUSINESS_LOGIN);

            // Close menu
            this.Visibility = Visibility.Collapsed;
        }

        private void MenuCashbackNetwotk_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Launch Cashback Network Web App
            Process.Start(Properties.Resources.URL_SUPPORT_CASHBACK_NETWORK);
            // Close menu
            this.Visibility = Visibility.Collapsed;
        }

        private void MenuSupport_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Launch Support Web App
            Process.Start(Properties.Resources.URL_SUPPORT_FAQ);
            // Close menu
            this.Visibility = Visibility.Collapsed;
        }

        private void MenuContactUs_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Show Contact Us
            MainWindow.instance.ContactUsGUI.message.Text = "";
            MainWindow.instance.ContactUsGUI.Visibility = Visibility.Visible;
            this.Visibility = Visibility.Collapsed;
        }

        private void Logout_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Handlers are added on every logout click. Only ConfirmLogout_Click and
            // DeclinePopup_Click remove them, so the popup must be closed through one of those two
            // buttons for the handlers not to stack up.
            MainWindow.instance.ConfirmationPopupGUI.declinePopup.Click += new RoutedEventHandler(DeclinePopup_Click);
            MainWindow.instance.ConfirmationPopupGUI.confirmLogout.Click += new RoutedEventHandler(ConfirmLogout_Click);
            MainWindow.instance.ConfirmationPopupGUI.Visibility = Visibility.Visible;
        }

        /// <summary>
        /// Stops payment polling, deletes the stored credentials, puts the main window back into
        /// activation-code entry, removes the popup handlers and logs a Logout workflow event.
        /// </summary>
        private void ConfirmLogout_Click(Object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            // There could be some payments in progress
            // Lets stop it
            MainWindow.instance.AppWindowGUI.CheckForPayments.Stop();

            // reset Warnings as we are starting a new
            Utilities.firstRun = true;
            // delete credentials
            if (File.Exists("authenticateWithToken.json"))
            {
                // Both files are given as relative paths, so they are looked up in the process's
                // current working directory.
                File.Delete("authenticateWithToken.json");
            }
            if (File.Exists("stores.bin"))
            {
                File.Delete("stores.bin");
            }

            // The code field becomes editable again and the confirm button stays off until the
            // user enters input.
            MainWindow.instance.activationCode.IsEnabled = true;
            MainWindow.instance.confirmButtonBorder.IsEnabled = false;
            MainWindow.instance.ConfirmationPopupGUI.Visibility = Visibility.Collapsed;
            MainWindow.instance.AppWindowGUI.Visibility = Visibility.Collapsed;

            // A new delegate can remove the earlier one because delegate equality compares target
            // and method; both were built from this instance's methods.
            MainWindow.instance.ConfirmationPopupGUI.declinePopup.Click -= new RoutedEventHandler(DeclinePopup_Click);
            MainWindow.instance.ConfirmationPopupGUI.confirmLogout.Click -= new RoutedEventHandler(ConfirmLogout_Click);

            this.Visibility = Visibility.Collapsed;

            // write on Log the logout workflow events
            this.PostWorkFlowEventAsync(WorkFlowEventType.Logout);
        }

        /// <summary>
        /// Cancels logout: it removes both popup handlers and hides the popup, and leaves the menu
        /// as it is.
        /// </summary>
        private void DeclinePopup_Click(Object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            MainWindow.instance.ConfirmationPopupGUI.declinePopup.Click -= new RoutedEventHandler(DeclinePopup_Click);
            MainWindow.instance.ConfirmationPopupGUI.confirmLogout.Click -= new RoutedEventHandler(ConfirmLogout_Click);
            MainWindow.instance.ConfirmationPopupGUI.Visibility = Visibility.Collapsed;
        }

        private void Menu_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Escape)
            {
                Api.log.Info("CLICK");
                this.Visibility = Visibility.Collapsed;
            }
        }

        private void Menu_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            this.Visibility = Visibility.Collapsed;
        }

        private void appVersion_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            // While the newRelease element is collapsed the click does nothing and is not logged.
            if (newRelease.Visibility == Visibility.Collapsed)
            {
                return;
            }

            Api.log.Info("CLICK");
            // There could be some payments in progress
            // Lets stop it
            MainWindow.instance.AppWindowGUI.CheckForPayments.Stop();

            // Same fallback as in NewReleaseAvailable: an empty ProgramFilesX86 path gives way to
            // ProgramFiles.
            string PF = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86);
            if (PF.Length == 0)
            {
                PF = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles);
            }

            try
            {
                // The ZalmeroBusiness folder decides which of the two preloader paths is started.
                if (Directory.Exists(PF + @"\ZalmeroBusiness"))
                {
                    System.Diagnostics.Process.Start(PF + @"\ZalmeroBusiness\ZalmeroBusinessPreLoader.exe");
                }
                else
                {
                    System.Diagnostics.Process.Start(PF + @"\Zalmero\Zalmero Business\GalvoRio.exe");
                }
            }
            catch (Exception ex)
            {
                Api.log.Debug("Exception: " + ex.Message);
            }
            // The window closes whether or not a process was started.
            MainWindow.instance.Close();
        }
    }
}

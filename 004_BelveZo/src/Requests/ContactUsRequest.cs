/*
 * Sends a user's support message through the main window's API client, together with the Windows
 * product name read from the registry, the OS version and the app version. ExecAPI makes the call,
 * and ThenDoThis reacts using the response held in MainWindow.instance.wmr. Every branch of
 * ThenDoThis hides the contact form and shows a toast.
 */
using Microsoft.Win32;
using BelveZo.Properties;
using NordaVio;
using System.Windows;
using System.Windows.Threading;

namespace BelveZo.Requests
{
    internal class ContactUsRequest : BaseClassRequest
    {
        private string message;

        public ContactUsRequest(string message)
        {
            this.message = message;
        }

        public override WallyMessageResponse ExecAPI()
        {
            // If the ProductName value is missing, the empty-string default is returned instead.
            string os_name = (string)Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "ProductName", "");
            // Besides the fixed "SUPPORT_REQUEST" tag, only the message, OS name, OS version and
            // app version are non-empty.
            return MainWindow.instance.apiSDK.ContactUs("",
                                                        "",
                                                        "",
                                                        message,
                                                        "",
                                                        "SUPPORT_REQUEST",
                                                        os_name,
                                                        Api.OSVersion(),
                                                        "",
                                                        "",
                                                        Utilities.GetAppVersion(),
                                                        "");
        }

        public override void ThenDoThis()
        {
            // Success needs a non-null response whose Status is true. The null test runs first, so
            // Status is never read on a missing response.
            if (MainWindow.instance.wmr != null && MainWindow.instance.wmr.Status)
            {
                // Visibility is a WPF property and must be set on the UI thread. Invoke blocks
                // until the change is applied.
                MainWindow.instance.Dispatcher.Invoke(() =>
                {
                    MainWindow.instance.ContactUsGUI.Visibility = Visibility.Collapsed;
                }, DispatcherPriority.Normal);
                Utilities.ShowToast(Resources.contactUsSent, Resources.contactUsSentMessage);
                MainWindow.instance.AppWindowGUI.CheckForPayments.Start();
            }
            else
            {
                // On failure, a connectivity check picks the toast text: a connection error or
                // "try again later".
                if (!Api.CheckForInternetConnection())
                {
                    MainWindow.instance.Dispatcher.Invoke(() =>
                    {
                        MainWindow.instance.ContactUsGUI.Visibility = Visibility.Collapsed;
                    }, DispatcherPriority.Normal);
                    Utilities.ShowToast(Resources.HomeNetworkError, Resources.errorConnectionMessage);
                }
                else
                {
                    MainWindow.instance.Dispatcher.Invoke(() =>
                    {
                        MainWindow.instance.ContactUsGUI.Visibility = Visibility.Collapsed;
                    }, DispatcherPriority.Normal);
                    Utilities.ShowToast(Resources.HomeNetworkError, Resources.tryAgainLater);
                }
                // Payment checking restarts after a failure as well as after a success.
                MainWindow.instance.AppWindowGUI.CheckForPayments.Start();
            }
        }
    }
}

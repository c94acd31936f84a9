/*
 * Loads the activated shop's profile. On failure the loading screen is hidden and a toast says
 * why. On success the header is filled, the activation screen gives way to the home screen, and
 * Login is posted before the new-release check starts.
 */
using BelveZo.Properties;
using BelveZo.Utils;
using Newtonsoft.Json.Linq;
using NordaVio;
using System.Windows;

namespace BelveZo.Requests
{
    /// <summary>
    /// Reads the activated shop's profile into the home screen's header, shows the home screen
    /// (with the tutorial on the first run) and posts Login, which starts the payments polling.
    /// </summary>
    internal class ProfileMeRequest : BaseClassRequest
    {
        public override WallyMessageResponse ExecAPI()
        {
            return Profile.Me();
        }

        public override void ThenDoThis()
        {
            var wmr = MainWindow.instance.wmr;
            if (!wmr.Status)
            {
                MainWindow.instance.Dispatcher.Invoke(() => MainWindow.instance.LoadigGUI.Visibility = Visibility.Collapsed);
                // ERROR_EXCEPTION is a network failure; any other error gets the try-again-later
                // toast. Either toast offers retry when MainWindow.lastRequest is set.
                if (wmr.Error == ZalmeroErrors.ERROR_EXCEPTION)
                    Utilities.ShowToast(Resources.HomeNetworkError, Resources.errorConnectionMessage);
                else
                    Utilities.ShowToast(Resources.HomeConnectionError, Resources.tryAgainLater);
                return;
            }
            var profile = JObject.Parse(wmr.Response);
            MainWindow.instance.Dispatcher.Invoke(() =>
            {
                var home = MainWindow.instance.AppWindowGUI;
                home.shopID.Text = (string)profile["id"];
                home.shopName.Text = (string)profile["name"];
                home.shopAddress.Text = (string)profile["address"];
                home.userKeyId.Text = (string)profile["key_id"];
                // A missing or false on_the_move hides the badge.
                home.onTheMoveBorder.Visibility = (bool?)profile["on_the_move"] == true ? Visibility.Visible : Visibility.Collapsed;
                // Only "AUTOMATIC" gives the automatic label; any other or missing value shows the
                // manual one.
                home.acceptanceTypeLabel.Text = (string)profile["acceptance_type"] == "AUTOMATIC"
                    ? Resources.AutomaticAcceptanceTypeLabel : Resources.ManualAcceptanceTypeLabel;
                // The environment is named in the header only on staging.
                home.environments.Text = FensaVan.Environment.IsStaging() ? "STAGING" : "";
                MainWindow.instance.ActivationCodeRequestGUI.Visibility = Visibility.Collapsed;
                MainWindow.instance.LoadigGUI.Visibility = Visibility.Collapsed;
                home.Visibility = Visibility.Visible;
                // Cleared before showing, so only the first successful login of the run opens the
                // tutorial with its title.
                if (Utilities.firstRun)
                {
                    Utilities.firstRun = false;
                    MainWindow.instance.TutorialGUI.title.Visibility = Visibility.Visible;
                    MainWindow.instance.TutorialGUI.Visibility = Visibility.Visible;
                }
                // Posted on the UI thread: its handlers reset the lists and start the timers.
                MainWindow.instance.PostWorkFlowEventAsync(this, WorkFlowEventType.Login);
            });
            // Not awaited: it runs on its own task after the home screen is shown, and its
            // failures are only logged.
            NewRelease.Check();
        }
    }
}

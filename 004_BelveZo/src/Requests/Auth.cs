/*
 * Activates this PC. ExecAPI sets the client info sent with every request and posts the activation
 * code. ThenDoThis reads the outcome from MainWindow.instance.wmr: on success it chains a
 * ProfileMeRequest, otherwise it shows the error under the code box.
 */
using BelveZo.Properties;
using NordaVio;
using System.Windows;
using System.Windows.Documents;
using System.Windows.Media;

namespace BelveZo.Requests
{
    /// <summary>
    /// Activates this PC with the code typed on the first screen; then the shop's profile opens
    /// the home screen.
    /// </summary>
    internal class Auth : BaseClassRequest
    {
        private string activationCode;
        private string jsonFile;

        /// <param name="jsonFile">The credentials file, empty for authenticateWithToken.json.</param>
        public Auth(string activationCode, string jsonFile)
        {
            this.activationCode = activationCode;
            this.jsonFile = jsonFile;
        }

        public override WallyMessageResponse ExecAPI()
        {
            // With an empty comment the User-Agent becomes Zalmero-Business/<version> (Zalmero;
            // <friendlyName>), because the space in the product name turns into a hyphen.
            Api.UpdateExtraInfo(MainWindow.friendlyName, "Zalmero", "Zalmero Business", Utilities.GetAppVersion(), "");
            // On success the SDK writes the token, tagged STAGING or PROD, to jsonFile, or to
            // authenticateWithToken.json when jsonFile is empty.
            return MainWindow.instance.apiSDK.Authenticate(activationCode, jsonFile);
        }

        public override void ThenDoThis()
        {
            var wmr = MainWindow.instance.wmr;
            if (wmr.Status)
            {
                MainWindow.instance.Dispatcher.Invoke(() => MainWindow.instance.activationCode.Text = "");
                var request = new ProfileMeRequest();
                // Kept so the toast's retry button shows if the profile call fails.
                MainWindow.lastRequest = request;
                CustomTask.Run(request.ExecAPI, true, Resources.HomeConnecting, request.ThenDoThis, true);
                return;
            }
            // The code stays in the box, to be mended and sent again.
            MainWindow.instance.Dispatcher.Invoke(() =>
            {
                MainWindow.instance.activationCode.IsEnabled = true;
                MainWindow.instance.confirmButtonBorder.IsEnabled = true;
                MainWindow.instance.activationCode.Foreground = Brushes.Red;
                MainWindow.instance.activationCodeError.Document.Blocks.Clear();
                // ERROR_EXCEPTION means the call failed on the network; any other error is taken
                // as an invalid code.
                MainWindow.instance.activationCodeError.Document.Blocks.Add(new Paragraph(new Run(
                    wmr.Error == ZalmeroErrors.ERROR_EXCEPTION ? Resources.HomeNetworkMessage : Resources.ActivationInvalid)));
                MainWindow.instance.activationCodeError.Visibility = Visibility.Visible;
            });
            // Only a network failure also raises the toast.
            if (wmr.Error == ZalmeroErrors.ERROR_EXCEPTION)
                Utilities.ShowToast(Resources.HomeNetworkError, Resources.errorConnectionMessage);
        }
    }
}

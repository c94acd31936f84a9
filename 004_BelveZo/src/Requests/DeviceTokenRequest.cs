/*
 * Asks the SDK for a new activation code using the default credentials file. On the UI thread it
 * shows the code in the device token panel, or an attention popup if the call failed.
 */
using BelveZo.Properties;
using Newtonsoft.Json.Linq;
using NordaVio;
using System.Windows;

namespace BelveZo.Requests
{
    /// <summary>
    /// Makes an activation code for another PC of the shop and shows it.
    /// </summary>
    internal class DeviceTokenRequest : BaseClassRequest
    {
        public override WallyMessageResponse ExecAPI()
        {
            return MainWindow.instance.apiSDK.CreateDeviceToken("");
        }

        public override void ThenDoThis()
        {
            var wmr = MainWindow.instance.wmr;
            MainWindow.instance.Dispatcher.Invoke(() =>
            {
                if (!wmr.Status)
                {
                    MainWindow.instance.PopupGUI.DisplayPopUpAttention(Resources.HomeNetworkMessage, true);
                    return;
                }
                MainWindow.instance.DeviceTokenGUI.subTitle.Text = Resources.NewDeviceTokenDescription;
                // The code to type on the other PC comes in the response's token field.
                MainWindow.instance.DeviceTokenGUI.token.Text = (string)JObject.Parse(wmr.Response)["token"];
                MainWindow.instance.DeviceTokenGUI.Visibility = Visibility.Visible;
            });
        }
    }
}

/*
 * Opens the receipt of the closure whose id DailyClosureRequest last stored. If the call fails, an
 * attention popup is shown instead.
 */
using BelveZo.Properties;
using Newtonsoft.Json.Linq;
using NordaVio;
using System.Diagnostics;

namespace BelveZo.Requests
{
    /// <summary>
    /// Opens the receipt of the last daily closure in the browser.
    /// </summary>
    internal class DailyClosureReceiptRequest : BaseClassRequest
    {
        public override WallyMessageResponse ExecAPI()
        {
            return MainWindow.instance.apiSDK.DailyClosureReceipt("", DailyClosureRequest.closureId);
        }

        public override void ThenDoThis()
        {
            var wmr = MainWindow.instance.wmr;
            if (!wmr.Status)
            {
                MainWindow.instance.Dispatcher.Invoke(() => MainWindow.instance.PopupGUI.DisplayPopUpAttention(Resources.HomeNetworkMessage, true));
                return;
            }
            // The address is kept in AppWindow.urlPDFReceipt and opened with the system's default
            // handler, from the worker thread rather than through the dispatcher.
            AppWindow.urlPDFReceipt = (string)JObject.Parse(wmr.Response)["url"];
            Process.Start(AppWindow.urlPDFReceipt);
        }
    }
}

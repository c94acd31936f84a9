/*
 * Closes one day. ExecAPI posts the date. ThenDoThis keeps the closure's id for
 * DailyClosureReceiptRequest, then fills the daily closure popup on the UI thread with the date,
 * the local time, and the device and shop totals turned from cents into amounts.
 */
using BelveZo.Properties;
using Newtonsoft.Json.Linq;
using NordaVio;
using System;
using System.Globalization;
using System.Windows;

namespace BelveZo.Requests
{
    /// <summary>
    /// Closes a day (yyyyMMdd) and shows the closure's totals in the daily closure popup.
    /// </summary>
    internal class DailyClosureRequest : BaseClassRequest
    {
        /// <summary>
        /// The last closure made, whose receipt the popup downloads.
        /// </summary>
        internal static string closureId = "";

        private string jsonFile;
        private string date;

        /// <summary>
        /// date must be yyyyMMdd, because ThenDoThis parses it with exactly that pattern and throws
        /// FormatException otherwise.
        /// </summary>
        public DailyClosureRequest(string jsonFile, string date)
        {
            this.jsonFile = jsonFile;
            this.date = date;
        }

        public override WallyMessageResponse ExecAPI()
        {
            return MainWindow.instance.apiSDK.DailyClosure(jsonFile, date);
        }

        public override void ThenDoThis()
        {
            var wmr = MainWindow.instance.wmr;
            if (!wmr.Status)
            {
                MainWindow.instance.Dispatcher.Invoke(() => MainWindow.instance.PopupGUI.DisplayPopUpAttention(Resources.HomeNetworkMessage, true));
                return;
            }
            var closure = JObject.Parse(wmr.Response);
            // Static, so a later DailyClosureReceiptRequest can read it; a failed closure returns
            // before this line and leaves the previous id.
            closureId = (string)closure["id"];
            string currency = (string)closure["currency"];
            MainWindow.instance.Dispatcher.Invoke(() =>
            {
                var popup = MainWindow.instance.DailyClosureGUI;
                popup.closureDate.Text = Resources.ClosureDate + " " + DateTime.ParseExact(date, "yyyyMMdd", CultureInfo.InvariantCulture).ToString("d");
                popup.closureTime.Text = Resources.ClosureHour + " " + ((DateTime)closure["insert_date"]).ToLocalTime().ToShortTimeString();
                popup.ClosureDeviceAmountLabel.Text = Resources.ClosureDeviceTotal;
                // CentsToAmount divides by 100 and shows two decimals: 2599 with "USD" gives
                // "25.99 USD" on an English PC.
                popup.ClosureDeviceAmount.Text = Utilities.CentsToAmount((int)closure["device_amount_unit"], currency);
                // Unlike the device total, the shop total carries its label in the same text.
                popup.ClosureShopAmount.Text = Resources.ClosureShopTotal + " " + Utilities.CentsToAmount((int)closure["shop_amount_unit"], currency);
                popup.Visibility = Visibility.Visible;
                popup.ClosureGrid.Focus();
            });
        }
    }
}

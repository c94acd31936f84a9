using BelveZo.Properties;
using System;
using System.Globalization;

namespace BelveZo
{
    /// <summary>
    /// Helpers shared by the screens: app version, amounts, day groups (here), toast and text
    /// markup (Utilities.Text.cs).
    /// </summary>
    public static partial class Utilities
    {
        /// <summary>
        /// True until a shop has been activated on this PC: the first login then shows the
        /// tutorial.
        /// </summary>
        public static bool firstRun = true;

        public static string GetAppVersion()
        {
            return FensaVan.Environment.GetVersion(typeof(Utilities).Assembly.Location);
        }

        /// <summary>
        /// An amount in cents in the current culture, with its currency: 150, "EUR" gives
        /// "1,50 €" on an Italian PC.
        /// </summary>
        public static string CentsToAmount(int amountUnit, string currency)
        {
            string symbol = currency == "EUR" ? "€" : currency;
            return (amountUnit / 100m).ToString("N2", CultureInfo.CurrentCulture) + " " + symbol;
        }

        /// <summary>
        /// The name of the local day of date: today, yesterday, the day before yesterday, else the
        /// short date.
        /// </summary>
        public static string GetFuzzyDateGroup(DateTime date)
        {
            DateTime day = TimeZoneInfo.ConvertTime(date, TimeZoneInfo.Local).Date;
            switch ((int)(DateTime.Today - day).TotalDays)
            {
                case 0: return Resources.DayNameToday;
                case 1: return Resources.DayNameYesterday;
                case 2: return Resources.DayNameBeforeYesterday;
                default: return day.ToString("d", CultureInfo.CurrentCulture);
            }
        }
    }
}

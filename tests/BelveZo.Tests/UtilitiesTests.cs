/*
 * Checks the day labels that Utilities gives a date, and how it formats a cent amount with its
 * currency. The expected strings show Italian resources and formats.
 */
using BelveZo.Properties;
using System;
using Xunit;

namespace BelveZo.Tests
{
    public class UtilitiesTests
    {
        [Fact]
        public void DaysAreGroupedAsTodayYesterdayTheDayBeforeOrTheirDate()
        {
            Assert.Equal(Resources.DayNameToday, Utilities.GetFuzzyDateGroup(DateTime.UtcNow));
            // 23:00 of the previous day still falls in the yesterday group, so grouping goes by
            // calendar day and not by 24-hour spans.
            Assert.Equal(Resources.DayNameYesterday, Utilities.GetFuzzyDateGroup(DateTime.Today.AddDays(-1).AddHours(23)));
            Assert.Equal(Resources.DayNameBeforeYesterday, Utilities.GetFuzzyDateGroup(DateTime.Today.AddDays(-2)));
            // From three days back the label is the date itself in the current culture's short
            // date format.
            Assert.Equal(DateTime.Today.AddDays(-3).ToString("d"), Utilities.GetFuzzyDateGroup(DateTime.Today.AddDays(-3).AddHours(12)));
            Assert.Equal("Oggi", Resources.DayNameToday);
        }

        [Fact]
        public void CentsAreShownAsAnAmountOfTheirCurrency()
        {
            // 123450 cents is 1234.50: a dot groups thousands, a comma marks decimals, and EUR is
            // shown as the € sign while USD stays as its code.
            Assert.Equal("1.234,50 €", Utilities.CentsToAmount(123450, "EUR"));
            Assert.Equal("-2,05 USD", Utilities.CentsToAmount(-205, "USD"));
        }
    }
}

/*
 * Orders payments by insertDate, earliest first; payments with the same insertDate compare as
 * equal.
 */
using ZalmeroNetSDK;
using System;
using System.Collections.Generic;
using static NordaVio.Api;
using BelveZo.ViewModels;

namespace BelveZo.UseCases
{
    class PaymentsComparer : IComparer<Payment>
    {
        public int Compare(Payment x, Payment y)
        {
            return  x.insertDate.CompareTo(y.insertDate);
        }
    }
}

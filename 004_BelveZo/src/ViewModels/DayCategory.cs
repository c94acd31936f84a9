/*
 * Turns one grouping of payment view models into a bindable object: the group key becomes
 * DailyClosure and the group's elements are copied, in order, into Items.
 */
using System.Linq;
using System;
using System.Collections.Generic;
using System.Linq;
namespace BelveZo.ViewModels
{
    public class DayCategory
    {
        public String DailyClosure { get; set; }
        public List<PaymentViewModel> Items { get; set; }

        public DayCategory(IGrouping<string, PaymentViewModel> paymentsGroup)
        {
            this.DailyClosure = paymentsGroup.Key;
            var lista = paymentsGroup.ToList();
            this.Items = lista;
        }
    }
}

using System;
using System.Collections.Generic;
using System.Linq;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using ZalmeroNetSDK;

namespace BelveZo.UseCases
{
    /// <summary>
    /// Joins the batches of payments (polled pages, older pages) and the single payments updated
    /// from this PC into one list, newest first: a payment seen again replaces the one with its id.
    /// Each subscriber gets a list of its own, started empty when it subscribes.
    /// </summary>
    class PaymentsPoll
    {
        private readonly Subject<Payment> _paymentUpdate = new Subject<Payment>();
        public IObserver<Payment> PaymentUpdate => _paymentUpdate;

        public IObservable<List<Payment>> Payments { get; }

        public PaymentsPoll(IObservable<List<Payment>> payments)
        {
            var batches = Observable.Merge(payments, _paymentUpdate.Select(payment => new List<Payment> { payment }));
            Payments = Observable.Defer(() =>
            {
                var byId = new Dictionary<string, Payment>();
                return batches.Select(batch => Merge(byId, batch));
            });
        }

        private static List<Payment> Merge(Dictionary<string, Payment> byId, List<Payment> batch)
        {
            foreach (var payment in batch)
                byId[payment.id] = payment;
            var list = byId.Values.ToList();
            list.Sort(new PaymentsComparer());
            list.Reverse();
            return list;
        }
    }
}

/*
 * Loads payments page by page in the background and publishes each loaded page through a
 * BehaviorSubject that also drives the next load. StartLoadPaymentsFrom arms a subscription on
 * that subject and then fetches the first page. Every non-empty page whose last payment lies
 * within maxDayCount days of today triggers a load from that payment's id. Paging therefore
 * continues until a page is empty, a request fails, or the last payment falls outside the window.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reactive;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using System.Threading;
using System.Threading.Tasks;
using ZalmeroNetSDK;
using static NordaVio.Api;

namespace BelveZo.UseCases
{
    class PaymentsPaginationUseCase
    {
        private PaymentsService PaymentsService { get; }
        private int maxDayCount { get; }



        private readonly BehaviorSubject<List<Payment>> _payments = new BehaviorSubject<List<Payment>>(new List<Payment>());
        public ISubject<List<Payment>> Payments { get { return this._payments; } }

        private IDisposable loadDisposable { get; set; }

        private CancellationTokenSource _cancellationToken = new CancellationTokenSource();


        public PaymentsPaginationUseCase(PaymentsService paymentsService, int maxDayCount)
        {
            this.PaymentsService = paymentsService;
            this.maxDayCount = maxDayCount;
        }

        private void SetupBehavior()
        {
            loadDisposable?.Dispose();

            // Delay with an absolute time holds items until one second after this setup runs, and
            // later items pass straight through. Example: with maxDayCount 7, a last payment
            // inserted 3 days before today gives 3 ≤ 7, so the next page loads from its id; at 8
            // days, paging stops.
            loadDisposable = this._payments
                .Delay(DateTimeOffset.Now.AddSeconds(1))
                .Where(payments => payments.Count > 0)
                .Select(payments => payments.Last())
                .Where(payment => (DateTime.Today.Subtract(payment.insertDate)).TotalDays <= maxDayCount)
                .Select(payment => payment.id)
                .Subscribe(paymentId => LoadPaymentsFrom(paymentId));
        }

        public void StartLoadPaymentsFrom(string paymentId)
        {
            SetupBehavior();
            LoadPaymentsFrom(paymentId);
        }

        public void ClearPayments()
        {
            _payments?.Value?.Clear();
            Payments?.OnNext(new List<Payment>());
        }

        private void LoadPaymentsFrom(string paymentId)
        {
            // Each load cancels the previous token and takes a fresh one, so only the latest
            // request holds a live token.
            _cancellationToken.Cancel();
            _cancellationToken = new CancellationTokenSource();
            Task.Factory.StartNew(async () => { await LoadPaymentsFromAsync(paymentId); }, _cancellationToken.Token);
        }

        private async Task LoadPaymentsFromAsync(string paymentId)
        {
            try
            {

                var response = await PaymentsService.GetPayments(
                    new[] { Payment.Status.ACCEPTED, Payment.Status.PENDING },
                    paymentId,
                    100);

                var payload = response.Get();

                // A null data field is published as an empty list, which the Count filter drops,
                // ending the chain. A caught exception publishes nothing and ends it the same way.
                _payments.OnNext(payload.data ?? new List<Payment>());
            }
            catch (Exception)
            {
                // Do Nothing
            }
        }

    }
}

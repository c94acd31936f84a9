using System;
using System.Collections.Generic;
using System.Linq;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using ZalmeroNetSDK;

namespace BelveZo.UseCases
{
    /// <summary>
    /// Asks for the newest page of payments every POLLING_INTERVAL_SECONDS while running. Every
    /// status is asked for, so a payment accepted or refused on another device comes back changed.
    /// </summary>
    class PaymentsPollingUseCase
    {
        public const int POLLING_INTERVAL_SECONDS = 2;
        public const int PAGE_SIZE = 100;

        private PaymentsService PaymentsService { get; }

        private readonly Subject<List<Payment>> _payments = new Subject<List<Payment>>();
        public IObservable<List<Payment>> Payments { get { return this._payments; } }

        private IDisposable pollingDisposable;
        private readonly object pollingLock = new object();

        public PaymentsPollingUseCase(PaymentsService paymentsService)
        {
            this.PaymentsService = paymentsService;
        }

        /// <summary>
        /// Starts polling, at once, unless it runs already.
        /// </summary>
        public void EnsureIsRunning()
        {
            lock (pollingLock)
            {
                if (pollingDisposable != null)
                    return;
                // A poll starts only once the previous one has answered; a failed poll is skipped.
                pollingDisposable = Observable.Timer(TimeSpan.Zero, TimeSpan.FromSeconds(POLLING_INTERVAL_SECONDS))
                    .Select(_ => Observable.FromAsync(() => PaymentsService.GetPayments(
                            (Payment.Status[])Enum.GetValues(typeof(Payment.Status)), "", PAGE_SIZE))
                        .Select(response => response.Get().data ?? new List<Payment>())
                        .Catch<List<Payment>, Exception>(ex =>
                        {
                            NordaVio.Api.log?.Debug("Polling: " + ex.Message);
                            return Observable.Empty<List<Payment>>();
                        }))
                    .Concat()
                    .Subscribe(_payments.OnNext);
            }
        }

        public void StopPolling()
        {
            lock (pollingLock)
            {
                pollingDisposable?.Dispose();
                pollingDisposable = null;
            }
        }

        /// <summary>
        /// Emits an empty list, which drops the polled payments of the previous session.
        /// </summary>
        public void ClearPayments()
        {
            _payments.OnNext(new List<Payment>());
        }
    }
}

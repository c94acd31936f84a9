using System;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using ZalmeroNetSDK;

namespace BelveZo.UseCases
{
    /// <summary>
    /// Accepts or refuses a pending payment: each Update pushed to UpdatePaymentRequest is sent to
    /// the payments API, and the payment it gives back comes out of UpdatedPayment. A failed update
    /// gives nothing.
    /// </summary>
    public class PaymentUpdateUseCase
    {
        public const string PAYMENT_ACCEPT = "ACCEPT";
        public const string PAYMENT_CANCEL = "CANCEL";

        public class Update
        {
            public Payment Payment { get; }
            public Payment.Status Status { get; }

            public Update(Payment payment, Payment.Status status)
            {
                this.Payment = payment;
                this.Status = status;
            }
        }

        private PaymentsService PaymentsService { get; }

        private readonly Subject<Update> _updatePaymentRequest = new Subject<Update>();
        public IObserver<Update> UpdatePaymentRequest => _updatePaymentRequest;

        public IObservable<Payment> UpdatedPayment { get; }

        public PaymentUpdateUseCase(PaymentsService paymentsService)
        {
            this.PaymentsService = paymentsService;
            // Shared, so one request is sent once however many subscribe to the result.
            UpdatedPayment = _updatePaymentRequest
                .Select(update => Observable.FromAsync(() => PaymentsService.UpdatePayment(update.Payment.id, Action(update.Status)))
                    .Select(response => response.Get())
                    .Catch<Payment, Exception>(ex =>
                    {
                        NordaVio.Api.log?.Error("Payment update " + update.Payment.id + ": " + ex.Message);
                        return Observable.Empty<Payment>();
                    }))
                .Concat()
                .Publish()
                .RefCount();
        }

        /// <summary>
        /// The API's action for the status asked: ACCEPTED accepts, any other refuses (CANCEL).
        /// </summary>
        public static string Action(Payment.Status status)
        {
            return status == Payment.Status.ACCEPTED ? PAYMENT_ACCEPT : PAYMENT_CANCEL;
        }
    }
}

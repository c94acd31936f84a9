using Newtonsoft.Json;
using Newtonsoft.Json.Serialization;
using NordaVio;
using System;
using System.Collections.Generic;
using System.Threading.Tasks;

namespace ZalmeroNetSDK
{
    /// <summary>
    /// Typed, asynchronous calls over NordaVio.Payments.
    /// </summary>
    public class PaymentsService
    {
        /// <summary>
        /// A page of at most limit payments in any of the statuses, newest first, after the payment
        /// startingAfter (none: from the newest).
        /// </summary>
        public Task<ServiceResponse<PaymentList>> GetPayments(Payment.Status[] statuses, string startingAfter, int limit)
        {
            return Task.Run(() => new ServiceResponse<PaymentList>(Payments.All(string.Join(",", statuses), limit, startingAfter)));
        }

        /// <summary>
        /// Applies action ("ACCEPT" or "CANCEL") to a pending payment; the updated payment comes back.
        /// </summary>
        public Task<ServiceResponse<Payment>> UpdatePayment(string paymentId, string action)
        {
            return Task.Run(() => new ServiceResponse<Payment>(Payments.Update(paymentId, action)));
        }
    }

    public class PaymentList
    {
        public List<Payment> data { get; set; }
    }

    /// <summary>
    /// The answer of a call: Get() gives its value, or throws when the call failed.
    /// </summary>
    public class ServiceResponse<T>
    {
        private static readonly JsonSerializerSettings settings = new JsonSerializerSettings()
        {
            ContractResolver = new DefaultContractResolver() { NamingStrategy = new SnakeCaseNamingStrategy() }
        };

        private readonly WallyMessageResponse result;

        public ServiceResponse(WallyMessageResponse result)
        {
            this.result = result;
        }

        public T Get()
        {
            if (!result.Status)
                throw new InvalidOperationException(result.Error + ": " + result.Response);
            return JsonConvert.DeserializeObject<T>(result.Response, settings);
        }
    }
}

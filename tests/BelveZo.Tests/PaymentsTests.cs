/*
 * Creates real payments through the Payments API and drives the polling, pagination and update use
 * cases over one PaymentsService, reading their observable lists with blocking waits bounded by
 * WAIT. PaymentsPoll is fed by a Subject with no network, to check how batches and updates merge.
 * The last tests cover the list comparer and saved configuration. The asserts on order depend on
 * the creation order inside each test, since newer payments come first.
 */
using BelveZo.UseCases;
using BelveZo.Utils;
using Newtonsoft.Json.Linq;
using NordaVio;
using NordaVio.Tests;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using Xunit;
using ZalmeroNetSDK;

namespace BelveZo.Tests
{
    /// <summary>
    /// The home screen's payments, from the use cases to the payments API stand-in.
    /// </summary>
    public class PaymentsTests : IClassFixture<PaymentsApiFixture>
    {
        /// <summary>
        /// Every blocking Wait goes through Timeout(WAIT), so a stream that never emits fails with
        /// a TimeoutException instead of hanging the run.
        /// </summary>
        private static readonly TimeSpan WAIT = TimeSpan.FromSeconds(10);
        private readonly PaymentsService service = new PaymentsService();

        /// <summary>
        /// Taking the fixture makes xUnit create it once for this class before any test runs.
        /// </summary>
        public PaymentsTests(PaymentsApiFixture api)
        {
        }

        /// <summary>
        /// Asserts that the create call succeeded, with the raw Response as the failure message,
        /// and then reads the Payment out of it through ServiceResponse.
        /// </summary>
        private static Payment NewPayment(int amount)
        {
            var created = Payments.Create("PAYMENT", amount, "EUR", "", "");
            Assert.True(created.Status, created.Response);
            return new ServiceResponse<Payment>(created).Get();
        }

        private static Payment Find(List<Payment> payments, Payment payment)
        {
            // SingleOrDefault gives null when the id is absent and throws if it appears twice, so
            // each lookup also checks that a list holds no duplicates.
            return payments.SingleOrDefault(p => p.id == payment.id);
        }

        [Fact]
        public void PollingGivesTheNewestPaymentsInEveryStatusUntilStopped()
        {
            // The refused payment is created before the pending one, so pending is the newest and
            // is expected first in the polled list.
            var refused = NewPayment(300);
            var pending = NewPayment(400);
            Payments.Update(refused.id, "CANCEL");
            var polling = new PaymentsPollingUseCase(service);
            var polled = new List<List<Payment>>();
            using (polling.Payments.Subscribe(list => { lock (polled) polled.Add(list); }))
            {
                polling.EnsureIsRunning();
                // Starting twice must still behave as one run; the later asserts on the stream
                // would show a second poller.
                polling.EnsureIsRunning();
                // Take(1) blocks until one list arrives: the newest pending payment at index 0,
                // with the canceled one also listed as CANCELED.
                var first = polling.Payments.Take(1).Timeout(WAIT).Wait();
                Assert.Equal(pending.id, first[0].id);
                Assert.Equal(Payment.Status.CANCELED, Find(first, refused).status);

                polling.StopPolling();
                // The 500 ms pause lets a poll already under way deliver its list before the count
                // is taken. The sleep after it is one polling interval plus a second, so any
                // further poll would have raised the count.
                System.Threading.Thread.Sleep(500);
                int count;
                // The subscriber adds lists on another thread, so every read of polled takes the
                // same lock.
                lock (polled) count = polled.Count;
                System.Threading.Thread.Sleep((PaymentsPollingUseCase.POLLING_INTERVAL_SECONDS + 1) * 1000);
                lock (polled) Assert.Equal(count, polled.Count);

                // Clearing pushes an empty list to subscribers, which becomes the last recorded
                // entry.
                polling.ClearPayments();
                lock (polled) Assert.Empty(polled.Last());
            }
        }

        [Fact]
        public void PaginationLoadsOlderAcceptedAndPendingPaymentsUntilAnEmptyPage()
        {
            // Creation order is older, refused, newest. Loading from newest.id should then give
            // only older, because refused is canceled and newest is the starting point.
            var older = NewPayment(100);
            var refused = NewPayment(200);
            var newest = NewPayment(300);
            Payments.Update(refused.id, "CANCEL");
            var pagination = new PaymentsPaginationUseCase(service, 3);
            // Skip(1) drops the first emission and Take(2) keeps two pages. PublishLast with
            // Connect subscribes before loading starts, so no page is missed, and Wait returns the
            // collected pair.
            var pages = pagination.Payments.Skip(1).Take(2).ToList().Timeout(WAIT).PublishLast();
            using (pages.Connect())
            {
                pagination.StartLoadPaymentsFrom(newest.id);
                var loaded = pages.Wait();
                Assert.NotNull(Find(loaded[0], older));
                Assert.Null(Find(loaded[0], refused));
                Assert.Null(Find(loaded[0], newest));
                // The second page is empty, which is what ends the loading.
                Assert.Empty(loaded[1]);
            }
        }

        [Fact]
        public void PaymentUpdateAcceptsOrRefusesAndGivesNothingWhenRefused()
        {
            var toAccept = NewPayment(500);
            var toRefuse = NewPayment(600);
            var update = new PaymentUpdateUseCase(service);
            // Take(2) is used although three requests are sent, because the one for an already
            // accepted payment emits nothing.
            var updated = update.UpdatedPayment.Take(2).ToList().Timeout(WAIT).PublishLast();
            using (updated.Connect())
            {
                update.UpdatePaymentRequest.OnNext(new PaymentUpdateUseCase.Update(toAccept, Payment.Status.ACCEPTED));
                // A payment no longer pending can't be updated: that request gives nothing.
                update.UpdatePaymentRequest.OnNext(new PaymentUpdateUseCase.Update(toAccept, Payment.Status.REFUND));
                // A REFUND request on a pending payment comes back as CANCELED, as the status
                // assert below shows.
                update.UpdatePaymentRequest.OnNext(new PaymentUpdateUseCase.Update(toRefuse, Payment.Status.REFUND));
                var results = updated.Wait();
                Assert.Equal(new[] { toAccept.id, toRefuse.id }, results.Select(p => p.id));
                Assert.Equal(new[] { Payment.Status.ACCEPTED, Payment.Status.CANCELED }, results.Select(p => p.status).ToArray());
            }
            // Reads the stored status back from the API to show the accept reached the server, not
            // just the stream.
            Assert.Equal("ACCEPTED", (string)JObject.Parse(Payments.GetDetails(toAccept.id).Response)["status"]);
        }

        [Fact]
        public void PollMergesBatchesAndUpdatesByIdNewestFirst()
        {
            var batches = new Subject<List<Payment>>();
            var poll = new PaymentsPoll(batches);
            // insertDate is today plus the given minutes, so the order is c (3) after b (2) after
            // a (1).
            Func<string, int, Payment.Status, Payment> payment = (id, minutes, status) =>
                new Payment { id = id, status = status, insertDate = DateTime.Today.AddMinutes(minutes) };
            var lists = new List<List<Payment>>();
            using (poll.Payments.Subscribe(lists.Add))
            {
                batches.OnNext(new List<Payment> { payment("b", 2, Payment.Status.PENDING), payment("a", 1, Payment.Status.ACCEPTED) });
                // b comes again as ACCEPTED and replaces its earlier PENDING copy, so each id
                // stays once in the merged list.
                batches.OnNext(new List<Payment> { payment("c", 3, Payment.Status.PENDING), payment("b", 2, Payment.Status.ACCEPTED) });
                // The update replaces c's status in place without a new batch.
                poll.PaymentUpdate.OnNext(payment("c", 3, Payment.Status.CANCELED));
            }
            Assert.Equal(new[] { "c", "b", "a" }, lists.Last().Select(p => p.id));
            Assert.Equal(new[] { Payment.Status.CANCELED, Payment.Status.ACCEPTED, Payment.Status.ACCEPTED }, lists.Last().Select(p => p.status).ToArray());

            // A new subscriber, as after a logout, starts from an empty list.
            var fresh = new List<List<Payment>>();
            using (poll.Payments.Subscribe(fresh.Add))
                batches.OnNext(new List<Payment> { payment("d", 4, Payment.Status.PENDING) });
            // Single shows the new subscriber got exactly one list, holding only d and nothing
            // from the earlier batches.
            Assert.Equal(new[] { "d" }, fresh.Single().Select(p => p.id));
        }

        [Fact]
        public void ListsAreEqualWhenTheirPaymentsAreEqualFieldByField()
        {
            // Each call builds new instances, so a true result shows the comparison goes by field
            // values, not by references.
            Func<Payment.Status, List<Payment>> list = status => new List<Payment>
            {
                new Payment { id = "a", status = status, sender = new Payment.Customer { name = "Anna" } }
            };
            var comparer = new EnumerableComparer<Payment>();
            Assert.True(comparer.Equals(list(Payment.Status.PENDING), list(Payment.Status.PENDING)));
            Assert.False(comparer.Equals(list(Payment.Status.PENDING), list(Payment.Status.ACCEPTED)));
        }

        [Fact]
        public void PreferencesAreKeptBetweenRuns()
        {
            // Expects no stored value for the key when the test starts; saving a second key
            // afterwards must not disturb the first.
            Assert.Equal("", AppConfiguration.CheckConfiguration("IgnoreCertificate"));
            AppConfiguration.SaveConfiguration("IgnoreCertificate", "false");
            AppConfiguration.SaveConfiguration("Other", "1");
            Assert.Equal("false", AppConfiguration.CheckConfiguration("IgnoreCertificate"));
        }
    }
}

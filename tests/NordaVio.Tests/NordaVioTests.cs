/*
 * Exercises the SDK's static Payments and Profile calls, its Api instance methods and
 * PaymentsService against a local payments API process. The shared PaymentsApiFixture starts that
 * process once for the whole class and has already activated this device. Because all tests hit
 * the same server state, most assertions look only at payments the test created itself rather than
 * whole lists. Tests that point the SDK elsewhere do it by changing the API URL environment
 * variable. They put the fixture's URL back in a finally block so later tests still reach the
 * shared server.
 */
using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Threading.Tasks;
using Xunit;
using ZalmeroNetSDK;

namespace NordaVio.Tests
{
    public class NordaVioTests : IClassFixture<PaymentsApiFixture>
    {
        private readonly PaymentsApiFixture api;
        /// <summary>
        /// A fresh Api per test instance; an empty file name in its calls refers to the credentials
        /// that the fixture's Authenticate(code, "") stored in the current folder.
        /// </summary>
        private readonly Api sdk = new Api();

        public NordaVioTests(PaymentsApiFixture api)
        {
            this.api = api;
        }

        /// <summary>
        /// Creates a PAYMENT-flow EUR payment with empty callback and redirect URLs and returns its
        /// id, failing the test with the raw response if creation failed. A repeated non-empty
        /// idempotency key returns the same id, while the default empty key creates a new payment
        /// each time.
        /// </summary>
        private static string NewPayment(int amount, string idempotency = "")
        {
            var created = Payments.Create("PAYMENT", amount, "EUR", "", "", idempotency: idempotency);
            Assert.True(created.Status, created.Response);
            return (string)JObject.Parse(created.Response)["id"];
        }

        /// <summary>
        /// Parses the status field of the details response; the call's Status flag is not checked
        /// here.
        /// </summary>
        private static string StatusOf(string id)
        {
            return (string)JObject.Parse(Payments.GetDetails(id).Response)["status"];
        }

        [Fact]
        public void RequestsAreSentAsWritten()
        {
            // A listener of its own records what the SDK sends and answers {"n": index}.
            var sent = new List<(string Method, string Url, WebHeaderCollection Headers, string Body)>();
            var listener = new HttpListener();
            // FreePort reserves a loopback port only long enough to learn its number, so the
            // listener can bind it next.
            string url = "http://127.0.0.1:" + PaymentsApiFixture.FreePort();
            listener.Prefixes.Add(url + "/");
            listener.Start();
            // Serves one request at a time, so each reply's index matches the order of the SDK's
            // synchronous calls.
            Task.Run(() =>
            {
                while (listener.IsListening)
                {
                    var context = listener.GetContext();
                    string body = new StreamReader(context.Request.InputStream).ReadToEnd();
                    lock (sent) sent.Add((context.Request.HttpMethod, context.Request.RawUrl, (WebHeaderCollection)context.Request.Headers, body));
                    // Count is read right after the add, so n is this request's index in sent; the
                    // fourth call (Create) is answered with {"n":3}.
                    byte[] reply = System.Text.Encoding.UTF8.GetBytes("{\"n\":" + (sent.Count - 1) + "}");
                    context.Response.OutputStream.Write(reply, 0, reply.Length);
                    context.Response.Close();
                }
            });
            // Every SDK call below goes to this listener until the finally block restores the
            // fixture's URL.
            System.Environment.SetEnvironmentVariable(Api.API_URL_SETTING, url);
            try
            {
                Payments.All("ACCEPTED");
                Payments.All("PENDING", 100, "pay_9");
                Payments.GetDetails("a b/c");
                Payments.Create("CHARGE", 150, "EUR", "http://cb", "http://redirect", metadata: "{\"table\":4}", comment: "c", idempotency: "idem-1");
                Payments.Update("p1", "ACCEPT", description: "d");
                Profile.Me("ACCEPTED");
            }
            finally
            {
                // Restored even when a call or assertion throws, so other tests in the class keep
                // reaching the fixture's server.
                System.Environment.SetEnvironmentVariable(Api.API_URL_SETTING, api.Url);
                listener.Stop();
            }

            // The status filter travels as a query parameter, and limit and starting_after are
            // appended only when given. The id is escaped as one path segment ("a b/c" becomes
            // a%20b%2Fc), and Profile.Me is sent as PATCH.
            Assert.Equal(new[] {
                "GET /g_business/v1/payments?status=ACCEPTED",
                "GET /g_business/v1/payments?status=PENDING&limit=100&starting_after=pay_9",
                "GET /g_business/v1/payments/a%20b%2Fc",
                "POST /g_business/v1/payments",
                "PUT /g_business/v1/payments/p1",
                "PATCH /g_business/v1/profile/me" }, sent.Select(s => s.Method + " " + s.Url));
            // The redirect URL is not a top-level field: it is merged into the metadata object
            // after the caller's own keys, and the body keys come in exactly this order.
            Assert.Equal("{\"flow\":\"CHARGE\",\"amount_unit\":150,\"currency\":\"EUR\",\"callback_url\":\"http://cb\",\"comment\":\"c\","
                + "\"metadata\":{\"table\":4,\"redirect_url\":\"http://redirect\"}}", sent[3].Body);
            Assert.Equal("idem-1", sent[3].Headers["Idempotency-Key"]);
            // Signed calls carry the token of the default credentials as a Bearer header.
            Assert.Equal("Bearer " + sdk.GetAuthenticationFromJSON("").token, sent[3].Headers["Authorization"]);
            Assert.Equal("{\"action\":\"ACCEPT\",\"description\":\"d\"}", sent[4].Body);
            Assert.Equal("{\"acceptance\":\"ACCEPTED\"}", sent[5].Body);
            // Each call leaves its response in the command result file of its object and method.
            Assert.Equal("{\"n\":3}", File.ReadAllText("Payments_Create.json"));
            // Result files are written relative to the current directory, which the fixture moved
            // into its temporary folder; 5 is the index of the sixth request.
            Assert.Equal("{\"n\":5}", File.ReadAllText("Profile_Me.json"));
        }

        [Fact]
        public async Task PaymentsPageThroughTheApiNewestFirst()
        {
            // Amounts are 100 to 500, so ours[1] is 200. ours[2] is canceled next and therefore
            // must not appear in an ACCEPTED or PENDING listing.
            var ours = Enumerable.Range(1, 5).Select(i => NewPayment(100 * i)).ToList();
            Assert.True(Payments.Update(ours[1], "ACCEPT").Status);
            Assert.True(Payments.Update(ours[2], "CANCEL").Status);

            var service = new PaymentsService();
            var seen = new List<Payment>();
            string after = null;
            // Cursor paging: each request starts after the last id of the previous page, and an
            // empty page ends the loop.
            while (true)
            {
                var page = (await service.GetPayments(new[] { Payment.Status.ACCEPTED, Payment.Status.PENDING }, after, 2)).Get().data;
                if (page.Count == 0)
                    break;
                Assert.True(page.Count <= 2);
                seen.AddRange(page);
                after = page.Last().id;
            }
            // No payment may appear on two pages.
            Assert.Equal(seen.Count, seen.Select(p => p.id).Distinct().Count());
            // Payments from other tests may be interleaved, so only ours are compared. They must
            // come newest first with the canceled ours[2] absent.
            Assert.Equal(new[] { ours[4], ours[3], ours[1], ours[0] }, seen.Select(p => p.id).Where(ours.Contains));
            var accepted = seen.Single(p => p.id == ours[1]);
            Assert.Equal(Payment.Status.ACCEPTED, accepted.status);
            Assert.Equal(200, accepted.amountUnit);
            Assert.Equal(Payment.Flow.PAYMENT, accepted.flow);
            Assert.Equal("Pizzeria Da Gino", accepted.receiver.name);

            // Payments read twice are equal until one of their fields changes.
            var first = (await service.GetPayments(new[] { Payment.Status.PENDING }, null, 3)).Get().data;
            // Two separately read lists compare equal, so Payment equality is by field values
            // rather than by reference.
            Assert.Equal(first, (await service.GetPayments(new[] { Payment.Status.PENDING }, null, 3)).Get().data);
            Assert.True(Payments.Update(first[0].id, "ACCEPT").Status);
            // Compares the pending payment as read before the update with the first ACCEPTED
            // payment read afterwards.
            Assert.NotEqual(first[0], (await service.GetPayments(new[] { Payment.Status.ACCEPTED }, null, 1)).Get().data[0]);
        }

        [Fact]
        public async Task AcceptAndRefuseChangeTheStatusOnce()
        {
            string id = NewPayment(150, "key-accept");
            // Same idempotency key, same payment; without a key a new id is issued.
            Assert.Equal(id, NewPayment(150, "key-accept"));
            Assert.NotEqual(id, NewPayment(150));

            Assert.True(Payments.Update(id, "ACCEPT").Status);
            Assert.Equal("ACCEPTED", StatusOf(id));
            // Once accepted, a payment refuses a further action, and its status stays as it was.
            Assert.False(Payments.Update(id, "CANCEL").Status);
            Assert.Equal("ACCEPTED", StatusOf(id));

            // Get on the service result yields the updated Payment, with the CANCEL action
            // reported as the CANCELED status.
            var refused = (await new PaymentsService().UpdatePayment(NewPayment(90), "CANCEL")).Get();
            Assert.Equal(Payment.Status.CANCELED, refused.status);
        }

        [Fact]
        public async Task ServerErrorsBecomeTheResponseError()
        {
            // An unknown id makes Status false and sets the generic server error constant. The
            // server's JSON body, with code 404, is kept in Response.
            var missing = Payments.Update("pay_missing", "ACCEPT");
            Assert.False(missing.Status);
            Assert.Equal(ZalmeroErrors.ERROR_WALLY_ERROR, missing.Error);
            Assert.Equal(404, (int)JObject.Parse(missing.Response)["code"]);
            // Unlike the static calls, the service's result throws InvalidOperationException from
            // Get when the request failed.
            await Assert.ThrowsAsync<InvalidOperationException>(async () => (await new PaymentsService().UpdatePayment("pay_missing", "ACCEPT")).Get());

            Assert.True(sdk.RequestActivationToken("", "shop_3", "SMS").Status);
            // The same request for shop_3 succeeds by SMS but fails by EMAIL, and that refusal
            // maps to a more specific error constant.
            Assert.Equal(ZalmeroErrors.ERROR_WALLY_ERROR_96, sdk.RequestActivationToken("", "shop_3", "EMAIL").Error);

            // Nothing listens on a freshly released port, so the connection fails. The SDK reports
            // that as ERROR_EXCEPTION instead of throwing.
            System.Environment.SetEnvironmentVariable(Api.API_URL_SETTING, "http://127.0.0.1:" + PaymentsApiFixture.FreePort());
            try
            {
                var unreachable = Profile.Me();
                Assert.False(unreachable.Status);
                Assert.Equal(ZalmeroErrors.ERROR_EXCEPTION, unreachable.Error);
            }
            finally
            {
                System.Environment.SetEnvironmentVariable(Api.API_URL_SETTING, api.Url);
            }
        }

        [Fact]
        public void ActivationCodesSignInOnceAndSignRequests()
        {
            // The fixture's activation stored PROD as the environment type.
            Assert.Equal("PROD", sdk.GetAuthenticationFromJSON("").envType);
            var profile = Profile.Me();
            Assert.Equal("shop_1", (string)JObject.Parse(profile.Response)["id"]);
            // The argument of Profile.Me is sent as the acceptance value, and the response echoes
            // it.
            Assert.Equal("TERMS_2024", (string)JObject.Parse(Profile.Me("TERMS_2024").Response)["acceptance"]);

            // A shop found by its tax code, page by page, asks for a code by e-mail and activates
            // a second device with it; a code works once.
            var firstPage = JObject.Parse(sdk.RequestRecoveries("", "01234567890", "").Response);
            // The cursor for the next page is the id of the first page's first entry; the second
            // page then holds exactly one shop.
            Assert.True((bool)firstPage["has_more"]);
            var secondPage = JObject.Parse(sdk.RequestRecoveries("", "01234567890", (string)firstPage["data"][0]["id"]).Response);
            Assert.Equal("Gino Express", (string)secondPage["data"].Single()["name"]);
            Assert.False((bool)secondPage["has_more"]);
            Assert.True(sdk.RequestActivationToken("", "shop_2", "EMAIL").Status);
            // Reads the code that the server printed to its output for the e-mail to shop_2.
            string code = api.ActivationCode("EMAIL to shop_2@");
            Assert.True(sdk.Authenticate(code, "shop2.json").Status);
            // A used code is refused, and no credentials file is written for the failed attempt.
            Assert.False(sdk.Authenticate(code, "again.json").Status);
            Assert.False(File.Exists("again.json"));

            // A device's code for another device of the same shop.
            string deviceCode = (string)JObject.Parse(sdk.CreateDeviceToken("").Response)["token"];
            Assert.True(sdk.Authenticate(deviceCode, "device2.json").Status);
            Assert.NotEqual(sdk.GetAuthenticationFromJSON("").token, sdk.GetAuthenticationFromJSON("device2.json").token);

            // Without credentials a signed call is refused.
            Assert.Equal(401, (int)JObject.Parse(sdk.CreateDeviceToken("none.json").Response)["code"]);
        }

        [Fact]
        public void DailyClosureTotalsTheDayAndGivesItsReceipt()
        {
            // The closure date is passed as yyyyMMdd for the local date.
            string today = DateTime.Now.ToString("yyyyMMdd");
            // This first closure takes in payments accepted earlier by other tests. That leaves
            // the later closure with only a and b: 150 + 250 = 400.
            Assert.True(sdk.DailyClosure("", today).Status);
            string a = NewPayment(150), b = NewPayment(250), pending = NewPayment(999);
            Assert.True(Payments.Update(a, "ACCEPT").Status);
            Assert.True(Payments.Update(b, "ACCEPT").Status);

            var closure = JObject.Parse(sdk.DailyClosure("", today).Response);
            Assert.Equal(2, (int)closure["payments"]);
            Assert.Equal(400, (int)closure["shop_amount_unit"]);
            Assert.Equal(400, (int)closure["device_amount_unit"]);
            Assert.Equal((string)closure["id"], (string)JObject.Parse(Payments.GetDetails(a).Response)["daily_closure"]["id"]);
            // The pending payment belongs to no closure, so its daily_closure is JSON null.
            Assert.Equal(JTokenType.Null, JObject.Parse(Payments.GetDetails(pending).Response)["daily_closure"].Type);

            string receiptUrl = (string)JObject.Parse(sdk.DailyClosureReceipt("", (string)closure["id"]).Response)["url"];
            // The receipt shows the 400 amount units as 4.00 EUR.
            Assert.Contains("Shop total: 4.00 EUR", new WebClient().DownloadString(receiptUrl));
        }

        [Fact]
        public void ContactUsSendsTheMessage()
        {
            // A message with text and a SUPPORT_REQUEST category succeeds.
            Assert.True(sdk.ContactUs("", "", "", "Printer jammed", "", "SUPPORT_REQUEST", "Linux", Api.OSVersion(), "", "", "1.0", "").Status);
            // The same category with every other field empty is refused.
            Assert.False(sdk.ContactUs("", "", "", "", "", "SUPPORT_REQUEST", "", "", "", "", "", "").Status);
        }
    }
}

// STAND-IN, not the real service: the merchant payments API that 007_NordaVio calls is an outside
// web service that can't be had here. This small HTTP server on 127.0.0.1 keeps shops, devices,
// payments and daily closures in memory and answers, from that state, the endpoints the SDK calls
// under /g_business/v1. Requests marked "sign" carry "Authorization: Bearer <token>", the token a
// device got by activating with a code; the server refuses them without a known token. Errors
// come back as {"code": N, "message": "..."}; N is 96 when activation codes are asked too often.
// Activation codes are "sent" by printing them: at start one for each shop (as the merchant's
// control panel hands them out), later the ones asked by e-mail/SMS.
// Usage: mono PaymentsApi.exe PORT    (then set ZALMERO_API_URL=http://127.0.0.1:PORT)
using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;

namespace PaymentsApi
{
    class ApiError : Exception
    {
        public readonly int Status, Code;
        public ApiError(int status, string message, int code = 0) : base(message)
        {
            Status = status;
            Code = code == 0 ? status : code;
        }
    }

    class Program
    {
        const int RECOVERIES_PAGE_SIZE = 1;
        const int ACTIVATION_TOKEN_INTERVAL_SECONDS = 60;

        readonly string baseUrl;
        readonly Random random = new Random();
        int sequence = 0;
        readonly List<JObject> shops = new List<JObject>();
        readonly Dictionary<string, string> activationCodes = new Dictionary<string, string>();   // code -> shop id
        readonly Dictionary<string, JObject> devices = new Dictionary<string, JObject>();         // token -> {key_id, shop_id}
        readonly List<JObject> payments = new List<JObject>();                                     // oldest first
        readonly Dictionary<string, JObject> idempotency = new Dictionary<string, JObject>();     // shop id + key -> payment
        readonly Dictionary<string, JObject> closures = new Dictionary<string, JObject>();
        readonly Dictionary<string, DateTime> lastActivationToken = new Dictionary<string, DateTime>();

        static void Main(string[] args)
        {
            new Program(int.Parse(args[0])).Run();
        }

        Program(int port)
        {
            baseUrl = "http://127.0.0.1:" + port;
            AddShop("Pizzeria Da Gino", "Via Roma 1, Milano", "01234567890");
            AddShop("Gino Express", "Corso Italia 5, Milano", "01234567890");
            AddShop("Bar Centrale", "Piazza Duomo 3, Firenze", "RSSMRA80A01H501U");
        }

        void AddShop(string name, string address, string taxCode)
        {
            string id = "shop_" + (shops.Count + 1);
            shops.Add(new JObject(new JProperty("id", id), new JProperty("name", name), new JProperty("address", address),
                new JProperty("phone_number", "+39 02 000000" + shops.Count), new JProperty("email_address", id + "@example.com"),
                new JProperty("tax_code", taxCode), new JProperty("acceptance_type", "MANUAL"), new JProperty("on_the_move", false),
                new JProperty("acceptance", null)));
        }

        void Run()
        {
            var listener = new HttpListener();
            listener.Prefixes.Add(baseUrl + "/");
            listener.Start();
            foreach (var shop in shops)
                Console.WriteLine("shop " + shop["id"] + " " + shop["name"] + ": activation code " + NewActivationCode((string)shop["id"]));
            Console.WriteLine("listening on " + baseUrl);
            while (true)
            {
                var context = listener.GetContext();
                int status = 200;
                string text, contentType = "application/json";
                try
                {
                    var reply = Handle(context.Request);
                    if (reply.Type == JTokenType.String)
                    {
                        text = (string)reply;
                        contentType = "text/plain";
                    }
                    else
                        text = reply.ToString(Newtonsoft.Json.Formatting.None);
                }
                catch (Exception ex)
                {
                    var error = ex as ApiError ?? new ApiError(ex is Newtonsoft.Json.JsonException || ex is FormatException ? 400 : 500, ex.Message);
                    status = error.Status;
                    text = new JObject(new JProperty("code", error.Code), new JProperty("message", error.Message)).ToString(Newtonsoft.Json.Formatting.None);
                }
                Console.WriteLine(context.Request.HttpMethod + " " + context.Request.RawUrl + " -> " + status);
                byte[] bytes = Encoding.UTF8.GetBytes(text);
                context.Response.StatusCode = status;
                context.Response.ContentType = contentType + "; charset=utf-8";
                context.Response.ContentLength64 = bytes.Length;
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
        }

        JToken Handle(HttpListenerRequest request)
        {
            string[] parts = request.RawUrl.Split(new[] { '?' }, 2);
            string[] path = parts[0].Trim('/').Split('/').Select(Uri.UnescapeDataString).ToArray();
            var query = new Dictionary<string, string>();
            if (parts.Length > 1)
                foreach (var pair in parts[1].Split('&').Where(p => p.Length > 0).Select(p => p.Split(new[] { '=' }, 2)))
                    query[Uri.UnescapeDataString(pair[0])] = pair.Length > 1 ? Uri.UnescapeDataString(pair[1]) : "";
            JObject body = null;
            if (request.HasEntityBody)
                using (var reader = new StreamReader(request.InputStream, Encoding.UTF8))
                    body = JObject.Parse(reader.ReadToEnd());
            string method = request.HttpMethod;
            // The fourth segment is an id, but in shops/recoveries and profile/me.
            string route = method + " " + string.Join("/", path.Select((p, i) => i == 3 && p != "recoveries" && p != "me" ? "{}" : p));

            if (path.Length == 2 && path[0] == "receipts" && method == "GET")
                return Receipt(Find(closures, path[1], "closure"));
            if (path.Length < 3 || path[0] != "g_business" || path[1] != "v1")
                throw new ApiError(404, "no such endpoint");

            // Calls made before the device is activated.
            switch (route)
            {
                case "POST g_business/v1/authentication":
                    string code = (string)body?["activation_code"] ?? "";
                    if (!activationCodes.TryGetValue(code, out string activatedShop))
                        throw new ApiError(401, "activation code not valid");
                    activationCodes.Remove(code);
                    var device = new JObject(new JProperty("token", Guid.NewGuid().ToString("N")),
                        new JProperty("key_id", "key_" + (devices.Count + 1)), new JProperty("shop_id", activatedShop));
                    devices[(string)device["token"]] = device;
                    return device;
                case "GET g_business/v1/shops/recoveries":
                    string taxCode = query.TryGetValue("tax_code", out string t) ? t : "";
                    var found = shops.Where(s => string.Equals((string)s["tax_code"], taxCode, StringComparison.OrdinalIgnoreCase));
                    if (query.TryGetValue("starting_after", out string after) && after != "")
                        found = found.SkipWhile(s => (string)s["id"] != after).Skip(1);
                    var shopPage = found.Take(RECOVERIES_PAGE_SIZE + 1).ToList();
                    return Page(shopPage.Take(RECOVERIES_PAGE_SIZE).Select(s => new JObject(s.Properties()
                        .Where(p => new[] { "id", "name", "address", "phone_number", "email_address" }.Contains(p.Name)))), shopPage.Count > RECOVERIES_PAGE_SIZE);
                case "POST g_business/v1/shops/{}/activation_token":
                    var shop = Find(shops, path[3], "shop");
                    string channel = (string)body?["channel"];
                    if (channel != "EMAIL" && channel != "SMS")
                        throw new ApiError(400, "channel must be EMAIL or SMS");
                    if (lastActivationToken.TryGetValue(path[3], out DateTime last) && (DateTime.UtcNow - last).TotalSeconds < ACTIVATION_TOKEN_INTERVAL_SECONDS)
                        throw new ApiError(429, "activation code already sent, try again later", 96);
                    lastActivationToken[path[3]] = DateTime.UtcNow;
                    Console.WriteLine(channel + " to " + shop[channel == "EMAIL" ? "email_address" : "phone_number"] + ": activation code " + NewActivationCode(path[3]));
                    return new JObject(new JProperty("channel", channel));
            }

            // Signed calls: the token tells the device and its shop.
            string authorization = request.Headers["Authorization"] ?? "";
            if (!authorization.StartsWith("Bearer ") || !devices.TryGetValue(authorization.Substring(7), out JObject caller))
                throw new ApiError(401, "request not signed by an activated device");
            string shopId = (string)caller["shop_id"];
            var ownShop = Find(shops, shopId, "shop");
            switch (route)
            {
                case "GET g_business/v1/profile/me":
                    return Profile(ownShop, caller);
                case "PATCH g_business/v1/profile/me":
                    ownShop["acceptance"] = body?["acceptance"];
                    return Profile(ownShop, caller);
                case "GET g_business/v1/payments":
                    return ListPayments(shopId, query);
                case "GET g_business/v1/payments/{}":
                    return FindPayment(shopId, path[3]);
                case "POST g_business/v1/payments":
                    string key = request.Headers["Idempotency-Key"];
                    if (key != null && idempotency.TryGetValue(shopId + "\n" + key, out JObject same))
                        return same;
                    var created = CreatePayment(ownShop, body);
                    if (key != null)
                        idempotency[shopId + "\n" + key] = created;
                    return created;
                case "PUT g_business/v1/payments/{}":
                    return UpdatePayment(FindPayment(shopId, path[3]), body, caller);
                case "POST g_business/v1/contact_us":
                    if (string.IsNullOrEmpty((string)body?["message"]))
                        throw new ApiError(400, "message is required");
                    Console.WriteLine("contact from " + shopId + ": " + body.ToString(Newtonsoft.Json.Formatting.None));
                    return new JObject();
                case "POST g_business/v1/daily_closures":
                    return Close(shopId, caller, DateTime.ParseExact((string)body?["date"] ?? "", "yyyyMMdd", CultureInfo.InvariantCulture));
                case "GET g_business/v1/daily_closures/{}/receipt":
                    var closure = Find(closures, path[3], "closure");
                    if ((string)closure["shop_id"] != shopId)
                        throw new ApiError(404, "no such closure");
                    return new JObject(new JProperty("url", baseUrl + "/receipts/" + Uri.EscapeDataString(path[3])));
                case "POST g_business/v1/device_tokens":
                    return new JObject(new JProperty("token", NewActivationCode(shopId)));
            }
            throw new ApiError(404, "no such endpoint");
        }

        string NewActivationCode(string shopId)
        {
            const string letters = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789";
            string code;
            do
                code = new string(Enumerable.Range(0, 6).Select(i => letters[random.Next(letters.Length)]).ToArray());
            while (activationCodes.ContainsKey(code));
            activationCodes[code] = shopId;
            return code;
        }

        static JObject Find(IEnumerable<JObject> items, string id, string what)
        {
            return items.FirstOrDefault(i => (string)i["id"] == id) ?? throw new ApiError(404, "no such " + what);
        }

        static JObject Find(Dictionary<string, JObject> items, string id, string what)
        {
            return items.TryGetValue(id, out JObject item) ? item : throw new ApiError(404, "no such " + what);
        }

        static JObject Page(IEnumerable<JObject> data, bool hasMore)
        {
            return new JObject(new JProperty("data", new JArray(data)), new JProperty("has_more", hasMore));
        }

        static JObject Profile(JObject shop, JObject device)
        {
            var profile = (JObject)shop.DeepClone();
            profile["key_id"] = device["key_id"];
            return profile;
        }

        JObject FindPayment(string shopId, string id)
        {
            var payment = Find(payments, id, "payment");
            if ((string)payment["shop_id"] != shopId)
                throw new ApiError(404, "no such payment");
            return payment;
        }

        JObject ListPayments(string shopId, Dictionary<string, string> query)
        {
            int limit = query.TryGetValue("limit", out string l) ? int.Parse(l) : 20;
            if (limit < 1 || limit > 100)
                throw new ApiError(400, "limit must be from 1 to 100");
            IEnumerable<JObject> list = Enumerable.Reverse(payments).Where(p => (string)p["shop_id"] == shopId);
            if (query.TryGetValue("starting_after", out string after) && after != "")
            {
                FindPayment(shopId, after);
                list = list.SkipWhile(p => (string)p["id"] != after).Skip(1);
            }
            if (query.TryGetValue("starting_after_timestamp", out string timestamp) && timestamp != "")
            {
                var before = DateTime.Parse(timestamp, CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal);
                list = list.Where(p => (DateTime)p["insert_date"] < before);
            }
            if (query.TryGetValue("status", out string status) && status != "")
                list = list.Where(p => status.Split(',').Contains((string)p["status"]));
            if (query.TryGetValue("merchant_uid", out string merchant) && merchant != "")
                list = list.Where(p => merchant == shopId);
            var page = list.Take(limit + 1).ToList();
            return Page(page.Take(limit), page.Count > limit);
        }

        JObject CreatePayment(JObject shop, JObject body)
        {
            string flow = (string)body?["flow"];
            if (flow != "CHARGE" && flow != "PAYMENT")
                throw new ApiError(400, "flow must be CHARGE or PAYMENT");
            if (((int?)body["amount_unit"] ?? 0) <= 0 || string.IsNullOrEmpty((string)body["currency"]))
                throw new ApiError(400, "amount_unit and currency are required");
            var payment = (JObject)body.DeepClone();
            var shopParty = new JObject(new JProperty("id", shop["id"]), new JProperty("type", "SHOP"), new JProperty("name", shop["name"]));
            var customer = new JObject(new JProperty("id", ""), new JProperty("type", "CONSUMER"), new JProperty("name", ""),
                new JProperty("profile_pictures", Page(new JObject[0], false)));
            string parentId = (string)body["parent_payment_uid"];
            if (!string.IsNullOrEmpty(parentId))
            {
                // A payment with a parent gives back (part of) the parent to its customer.
                customer = (JObject)FindPayment((string)shop["id"], parentId)["sender"];
                payment["type"] = "REFUND_TO_BUSINESS";
                payment["sender"] = shopParty;
                payment["receiver"] = customer;
            }
            else
            {
                payment["type"] = "TO_BUSINESS";
                payment["sender"] = customer;
                payment["receiver"] = shopParty;
            }
            payment["id"] = "pay_" + (++sequence);
            payment["shop_id"] = shop["id"];
            payment["status"] = "PENDING";
            payment["expired"] = false;
            payment["metadata"] = payment["metadata"] ?? new JObject();
            payment["status_owner"] = null;
            payment["daily_closure"] = null;
            payment["insert_date"] = DateTime.UtcNow;
            payments.Add(payment);
            return payment;
        }

        static JObject UpdatePayment(JObject payment, JObject body, JObject device)
        {
            string action = (string)body?["action"];
            if (action != "ACCEPT" && action != "CANCEL")
                throw new ApiError(400, "action must be ACCEPT or CANCEL");
            if ((string)payment["status"] != "PENDING")
                throw new ApiError(409, "payment is " + payment["status"]);
            payment["status"] = action == "ACCEPT" ? "ACCEPTED" : "CANCELED";
            payment["status_owner"] = new JObject(new JProperty("id", device["key_id"]), new JProperty("type", "DEVICE"));
            if (body["metadata"] is JObject metadata)
                ((JObject)payment["metadata"]).Merge(metadata);
            if (body["description"] != null)
                payment["description"] = body["description"];
            if (body["consumer_id"] != null)
                payment["sender"]["id"] = body["consumer_id"];
            return payment;
        }

        JObject Close(string shopId, JObject device, DateTime day)
        {
            var closed = payments.Where(p => (string)p["shop_id"] == shopId && (string)p["status"] == "ACCEPTED"
                && p["daily_closure"].Type == JTokenType.Null && ((DateTime)p["insert_date"]).ToLocalTime().Date == day).ToList();
            Func<JObject, int> amount = p => ((string)p["type"] == "REFUND_TO_BUSINESS" ? -1 : 1) * (int)p["amount_unit"];
            string id = "dc_" + (closures.Count + 1);
            var closure = new JObject(new JProperty("id", id), new JProperty("shop_id", shopId), new JProperty("date", day.ToString("yyyy-MM-dd")),
                new JProperty("insert_date", DateTime.UtcNow), new JProperty("currency", "EUR"), new JProperty("payments", closed.Count),
                new JProperty("device_amount_unit", closed.Where(p => (string)p["status_owner"]["id"] == (string)device["key_id"]).Sum(amount)),
                new JProperty("shop_amount_unit", closed.Sum(amount)));
            foreach (var p in closed)
                p["daily_closure"] = new JObject(new JProperty("id", id), new JProperty("date", closure["date"]));
            closures[id] = closure;
            return closure;
        }

        string Receipt(JObject closure)
        {
            var shop = Find(shops, (string)closure["shop_id"], "shop");
            return "Daily closure " + closure["id"] + "\n" + shop["name"] + "\n" + shop["address"] + "\nDate: " + closure["date"]
                + "\nPayments: " + closure["payments"] + "\nShop total: " + ((int)closure["shop_amount_unit"] / 100m).ToString("0.00", CultureInfo.InvariantCulture)
                + " " + closure["currency"] + "\n";
        }
    }
}

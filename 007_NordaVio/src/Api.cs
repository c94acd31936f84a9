using log4net;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using NordaVio.Datatypes;
using System;
using System.IO;

namespace NordaVio
{
    /// <summary>
    /// Entry point of the SDK: settings shared by every call (log, address, sandbox, certificate
    /// check, client info) and the calls of the device's account. Every instance call takes first
    /// (for activation second) the credentials file to use, empty for authenticateWithToken.json
    /// in the current folder.
    /// </summary>
    public class Api
    {
        /// <summary>
        /// Set by the static initializer, so the services that copy it get the logger.
        /// </summary>
        public static readonly ILog log = LogManager.GetLogger(typeof(Api));

        /// <summary>
        /// When true, the server's TLS certificate is not checked.
        /// </summary>
        public static bool IgnoreCertificate = false;

        /// <summary>
        /// The addresses of the API: the environment variable ZALMERO_API_URL, or
        /// ZALMERO_SANDBOX_API_URL after SetSandBox(true).
        /// </summary>
        public const string API_URL_SETTING = "ZALMERO_API_URL";
        public const string SANDBOX_API_URL_SETTING = "ZALMERO_SANDBOX_API_URL";
        private const string AUTHENTICATION_FILE = "authenticateWithToken.json";
        private static bool sandBox = false;
        internal static string UserAgent = "NordaVio";

        public static string GetAuthservicesUrl()
        {
            return (System.Environment.GetEnvironmentVariable(sandBox ? SANDBOX_API_URL_SETTING : API_URL_SETTING) ?? "").TrimEnd('/');
        }

        public void SetSandBox(bool sandBox)
        {
            Api.sandBox = sandBox;
        }

        public static string OSVersion()
        {
            return FensaVan.Environment.OSVersion();
        }

        public static bool CheckForInternetConnection()
        {
            return FensaVan.Network.CheckForInternetConnection();
        }

        /// <summary>
        /// Client info sent with every request, as its User-Agent.
        /// </summary>
        public static void UpdateExtraInfo(string friendlyName, string vendor, string product, string version, string comment)
        {
            UserAgent = product.Replace(' ', '-') + "/" + version + " (" + vendor + "; " + friendlyName
                + (string.IsNullOrEmpty(comment) ? "" : "; " + comment) + ")";
        }

        public Authentication GetAuthenticationFromJSON(string jsonFile)
        {
            return LoadAuthentication(jsonFile);
        }

        internal static Authentication LoadAuthentication(string jsonFile)
        {
            string fileName = string.IsNullOrEmpty(jsonFile) ? AUTHENTICATION_FILE : jsonFile;
            return File.Exists(fileName) ? JsonConvert.DeserializeObject<Authentication>(File.ReadAllText(fileName)) : null;
        }

        /// <summary>
        /// Activates this device with a 6-character activation code: the token received is saved,
        /// with the environment, in the credentials file.
        /// </summary>
        public WallyMessageResponse Authenticate(string activationCode, string jsonFile)
        {
            var result = Call(jsonFile, "POST", "/g_business/v1/authentication", new JObject(new JProperty("activation_code", activationCode)));
            if (result.Status)
            {
                var authentication = JsonConvert.DeserializeObject<Authentication>(result.Response);
                authentication.envType = sandBox ? "STAGING" : "PROD";
                File.WriteAllText(string.IsNullOrEmpty(jsonFile) ? AUTHENTICATION_FILE : jsonFile, JsonConvert.SerializeObject(authentication));
            }
            return result;
        }

        /// <summary>
        /// One page of the shops registered with a VAT number or fiscal code, after the shop
        /// startingAfterShopId: {"data": [shops], "has_more": bool}.
        /// </summary>
        public WallyMessageResponse RequestRecoveries(string jsonFile, string taxCode, string startingAfterShopId)
        {
            string query = "?tax_code=" + Uri.EscapeDataString(taxCode ?? "");
            if (!string.IsNullOrEmpty(startingAfterShopId))
                query += "&starting_after=" + Uri.EscapeDataString(startingAfterShopId);
            return Call(jsonFile, "GET", "/g_business/v1/shops/recoveries" + query, null);
        }

        /// <summary>
        /// Has an activation code for the shop sent to its e-mail address ("EMAIL") or phone ("SMS").
        /// </summary>
        public WallyMessageResponse RequestActivationToken(string jsonFile, string shopId, string channel)
        {
            return Call(jsonFile, "POST", "/g_business/v1/shops/" + Uri.EscapeDataString(shopId ?? "") + "/activation_token",
                new JObject(new JProperty("channel", channel)));
        }

        /// <summary>
        /// Sends a message to support; empty fields are left out.
        /// </summary>
        public WallyMessageResponse ContactUs(string jsonFile, string name, string email_address, string message, string phone_number, string type,
            string os_name, string os_version, string device_model, string device_brand, string app_version, string app_build)
        {
            string[] names = { "name", "email_address", "message", "phone_number", "type", "os_name", "os_version", "device_model", "device_brand", "app_version", "app_build" };
            string[] values = { name, email_address, message, phone_number, type, os_name, os_version, device_model, device_brand, app_version, app_build };
            var body = new JObject();
            for (int i = 0; i < names.Length; i++)
                if (!string.IsNullOrEmpty(values[i]))
                    body.Add(new JProperty(names[i], values[i]));
            return Call(jsonFile, "POST", "/g_business/v1/contact_us", body);
        }

        /// <summary>
        /// Closes the day (yyyyMMdd): the accepted payments of that day not closed yet get the
        /// closure, whose totals (this device's, the shop's) come back.
        /// </summary>
        public WallyMessageResponse DailyClosure(string jsonFile, string date)
        {
            return Call(jsonFile, "POST", "/g_business/v1/daily_closures", new JObject(new JProperty("date", date)));
        }

        /// <summary>
        /// The address of the receipt of a daily closure: {"url": ...}.
        /// </summary>
        public WallyMessageResponse DailyClosureReceipt(string jsonFile, string closureId)
        {
            return Call(jsonFile, "GET", "/g_business/v1/daily_closures/" + Uri.EscapeDataString(closureId ?? "") + "/receipt", null);
        }

        /// <summary>
        /// A new activation code for another device of the same shop: {"token": ...}.
        /// </summary>
        public WallyMessageResponse CreateDeviceToken(string jsonFile)
        {
            return Call(jsonFile, "POST", "/g_business/v1/device_tokens", new JObject());
        }

        private static WallyMessageResponse Call(string jsonFile, string method, string path, JObject body)
        {
            var parameters = new JObject(
                new JProperty("sign", true),
                new JProperty("authentication", jsonFile),
                new JProperty("path", GetAuthservicesUrl() + path),
                new JProperty("method", method));
            if (body != null)
                parameters.Add(new JProperty("body", body));
            return Requests.Send(parameters);
        }
    }
}

/*
 * Builds request descriptors for a payments service and hands them on to be sent. Each public
 * method assembles a JObject with a sign flag, a path made from Api.GetAuthservicesUrl() plus the
 * service path, an HTTP method and, for writes, a body. Most methods pass it to the inherited
 * GenericMethod along with the class and method names read by reflection. The listing overload
 * first turns its filter arguments into a query string and delegates to the private overload.
 * Create calls Requests.Send itself and copies the response into a result file whose name is kept
 * in the static JSON_FILENAME.
 */
using log4net;
using Newtonsoft.Json.Linq;
using System;
using System.IO;
using System.Reflection;
using System.Text;

namespace NordaVio
{
    /// <summary>
    /// Payments services
    /// </summary>
    public class Payments : RequestBase
    {
        /// <summary>
        /// By default set to the filename of the json file to produce as response for a test
        /// </summary>
        private static string JSON_FILENAME = "";

        /// <summary>
        /// Properties
        /// </summary>
        private static readonly ILog log = Api.log;
        /// <summary>
        /// The listing and create calls use this path; GetDetails and Update spell out the same
        /// prefix followed by a slash and the escaped payment ID.
        /// </summary>
        private const string SERVICE_PATH = "/g_business/v1/payments";

        /// <summary>
        /// Build the query string from input parameters
        /// </summary>
        /// <param name="status"></param>
        /// <param name="limit"></param>
        /// <param name="starting_after"></param>
        /// <param name="starting_after_timestamp"></param>
        /// <param name="merchant_UID"></param>
        /// <returns></returns>
        public static WallyMessageResponse All(string status, int limit = 0, string starting_after = "", string starting_after_timestamp = "", string merchant_UID = "")
        {
            log.DebugFormat("status={0}, limit={1}, starting_after={2}, starting_after_timestamp={3}", status, limit, starting_after, starting_after_timestamp);

            var queryString = new StringBuilder();
            // True until the first parameter is written, so the first parameter present gets a
            // leading '?' and each later one an '&'. For status "ACCEPTED" and limit 10 the result
            // is ?status=ACCEPTED&limit=10; with no filters it stays empty and the bare service
            // path is requested.
            var notFirst = true;

            try
            {
                if (!string.IsNullOrEmpty(status))
                {
                    if (notFirst)
                    {
                        queryString.Append("?");
                    }
                    else
                    {
                        queryString.Append("&");
                    }
                    notFirst = false;
                    // Name and value both go through Uri.EscapeDataString, so an '&' or '=' inside
                    // a value cannot split it into extra parameters.
                    queryString.AppendFormat("{0}={1}", Uri.EscapeDataString("status"), Uri.EscapeDataString(status));
                }

                // Zero means unset, so a limit of 0 is never sent; any other value, negative
                // included, is.
                if (limit != 0)
                {
                    if (notFirst)
                    {
                        queryString.Append("?");
                    }
                    else
                    {
                        queryString.Append("&");
                    }
                    notFirst = false;
                    queryString.AppendFormat("{0}={1}", Uri.EscapeDataString("limit"), Uri.EscapeDataString(limit.ToString()));
                }
                if (!string.IsNullOrEmpty(starting_after))
                {
                    if (notFirst)
                    {
                        queryString.Append("?");
                    }
                    else
                    {
                        queryString.Append("&");
                    }
                    notFirst = false;
                    queryString.AppendFormat("{0}={1}", Uri.EscapeDataString("starting_after"), Uri.EscapeDataString(starting_after));
                }
                if (!string.IsNullOrEmpty(starting_after_timestamp))
                {
                    if (notFirst)
                    {
                        queryString.Append("?");
                    }
                    else
                    {
                        queryString.Append("&");
                    }
                    notFirst = false;
                    queryString.AppendFormat("{0}={1}", Uri.EscapeDataString("starting_after_timestamp"), Uri.EscapeDataString(starting_after_timestamp));
                }
                if (!string.IsNullOrEmpty(merchant_UID))
                {
                    if (notFirst)
                    {
                        queryString.Append("?");
                    }
                    else
                    {
                        queryString.Append("&");
                    }
                    notFirst = false;
                    // The argument is merchant_UID, but the query key is the lowercase
                    // merchant_uid.
                    queryString.AppendFormat("{0}={1}", Uri.EscapeDataString("merchant_uid"), Uri.EscapeDataString(merchant_UID));
                }
                // With one string argument, C# picks the overload that needs no defaulted
                // parameters, so this calls the private All(string queryString) and not this
                // method again. Because the call is inside the try, any exception it raises also
                // ends in the error response below.
                return All(queryString.ToString());
            }
            catch (Exception ex)
            {
                log.Error("Something wrong parsing query parameters: ", ex);
                // Failure comes back in the return value and is not thrown: Status false, an empty
                // Response and ERROR_EXCEPTION.
                return new WallyMessageResponse()
                {
                    Error = ZalmeroErrors.ERROR_EXCEPTION,
                    Response = "",
                    Status = false
                };
            }
        }

        /// <summary>
        /// Performs substitution to retrieve list of payments. Private, so that All("ACCEPTED")
        /// is the status filter above.
        /// </summary>
        /// <param name="queryString"></param>
        /// <returns></returns>
        private static WallyMessageResponse All(string queryString = "")
        {
            // For the type NordaVio.Payments this gives "Payments", and methodName is "All".
            var cmd = MethodBase.GetCurrentMethod().DeclaringType.ToString().Split('.');
            string objectName = cmd[cmd.Length - 1];
            string methodName = MethodBase.GetCurrentMethod().Name;

            // The query string is appended directly to the path, so it must be empty or start with
            // '?', as the public overload ensures.
            var parameters = new JObject(
            new JProperty("sign", true),
            new JProperty("path", Api.GetAuthservicesUrl() + SERVICE_PATH + queryString),
            new JProperty("method", "GET"));

            return GenericMethod(objectName, methodName, parameters);
        }

        /// <summary>
        /// Performs substitution to retrieve details
        /// </summary>
        /// <param name="paymentID"></param>
        /// <returns></returns>
        public static WallyMessageResponse GetDetails(string paymentID)
        {
            var cmd = MethodBase.GetCurrentMethod().DeclaringType.ToString().Split('.');
            string objectName = cmd[cmd.Length - 1];
            string methodName = MethodBase.GetCurrentMethod().Name;

            // paymentID is escaped, so it stays a single path segment.
            var parameters = new JObject(new JObject(
                new JProperty("sign", true),
                new JProperty("path", Api.GetAuthservicesUrl() + "/g_business/v1/payments/" + Uri.EscapeDataString(paymentID)),
                new JProperty("method", "GET")
            ));
            // Read calls carry no body, only sign, path and method.
            return GenericMethod(objectName, methodName, parameters);
        }

        /// <summary>
        /// Performs substitution to create a new object
        /// </summary>
        /// <returns></returns>
        public static WallyMessageResponse Create(string flow, int amount_unit, string currency, string callback_url, string redirect_url, string pre_authorized_payments_token = "", string parent_payment_uid = "", string expiration_date = "", string metadata = "", string comment = "", string idempotency = "")
        {
            var cmd = MethodBase.GetCurrentMethod().DeclaringType.ToString().Split('.');
            string objectName = cmd[cmd.Length - 1];
            string methodName = MethodBase.GetCurrentMethod().Name;

            // The file name is derived from the object and method names, here Payments and Create.
            JSON_FILENAME = Utils.BuildCommandResultFilename(objectName, methodName);

            // Deleting the previous result first means the file afterwards holds only this call's
            // response; File.Delete does not throw when the file is absent. If sending throws, the
            // file stays deleted.
            File.Delete(JSON_FILENAME);

            var parameters = new JObject(
             new JProperty("body", new JObject(
                new JProperty("flow", flow),
                new JProperty("amount_unit", amount_unit),
                new JProperty("currency", currency))),
                new JProperty("sign", true)
            );

            // The idempotency key is added only when non-empty, at the top level of the descriptor
            // beside body and sign, not inside the body.
            if (!string.IsNullOrEmpty(idempotency))
                parameters.Add(new JProperty("Idempotency-Key", idempotency));

            // Optional fields go to Utils.AddBodyParameters with their body key; callback_url,
            // although it is a required argument, goes through the same helper.
            Utils.AddBodyParameters(ref parameters, "pre_authorized_payments_token", pre_authorized_payments_token);

            Utils.AddBodyParameters(ref parameters, "parent_payment_uid", parent_payment_uid);

            Utils.AddBodyParameters(ref parameters, "expiration_date", expiration_date);

            Utils.AddBodyParameters(ref parameters, "callback_url", callback_url);

            Utils.AddBodyParameters(ref parameters, "comment", comment);

            // This is the body object itself, so metadata becomes a nested body field.
            // JObject.Parse throws on text that is not a JSON object, and nothing here catches it,
            // so the caller gets the exception after the old result file is already gone.
            JObject metadataParameters = (JObject)parameters["body"];
            if (!string.IsNullOrEmpty(metadata))
                metadataParameters.Add(new JProperty("metadata", JObject.Parse(metadata)));

            parameters.Add(new JProperty("path", Api.GetAuthservicesUrl() + SERVICE_PATH));
            parameters.Add(new JProperty("method", "POST"));

            // redirect_url goes to Utils.AddMetadataParameters with the body object, after path
            // and method are on the outer descriptor.
            Utils.AddMetadataParameters(ref metadataParameters, "redirect_url", redirect_url);

            // Create sends through Requests.Send directly instead of GenericMethod, then writes
            // result.Response to the file named above.
            var result = Requests.Send(parameters);

            Utils.WriteCommandResultFile(JSON_FILENAME, result.Response);

            return result;
        }

        /// <summary>
        /// Performs substitution to update details
        /// </summary>
        /// <param name="paymentID"></param>
        /// <param name="action"></param>
        /// <param name="metadata"></param>
        /// <param name="description"></param>
        /// <param name="consumer_id"></param>
        /// <returns></returns>
        public static WallyMessageResponse Update(string paymentID, string action, string metadata = "", string description = "", string consumer_id = "")
        {
            var cmd = MethodBase.GetCurrentMethod().DeclaringType.ToString().Split('.');
            string objectName = cmd[cmd.Length - 1];
            string methodName = MethodBase.GetCurrentMethod().Name;

            var parameters = new JObject(
                new JProperty("body", new JObject(
                    new JProperty("action", action
                ))),
                new JProperty("sign", true));

            // As in Create, optional fields enter the body only when non-empty, and metadata must
            // parse as a JSON object or JObject.Parse throws out of this method.
            JObject bodyParameters = (JObject)parameters["body"];

            if (!string.IsNullOrEmpty(metadata))
                bodyParameters.Add(new JProperty("metadata", JObject.Parse(metadata)));

            if (!string.IsNullOrEmpty(description))
                bodyParameters.Add(new JProperty("description", description));

            if (!string.IsNullOrEmpty(consumer_id))
                bodyParameters.Add(new JProperty("consumer_id", consumer_id));


            // paymentID is escaped, as in GetDetails.
            parameters.Add(new JProperty("path", Api.GetAuthservicesUrl() + "/g_business/v1/payments/" + Uri.EscapeDataString(paymentID)));
            // PUT on the single-payment path; action is always in the body.
            parameters.Add(new JProperty("method", "PUT"));
            return GenericMethod(objectName, methodName, parameters);
        }
    }
}

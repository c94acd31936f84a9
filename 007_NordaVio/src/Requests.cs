/*
 * Turns a request object into one HTTP call and wraps the outcome in a WallyMessageResponse. Send
 * reads the request fields from the JObject, builds an HttpWebRequest, writes the JSON body before
 * asking for the response, and returns the response text with Status true on a 2xx answer. On an
 * error status the server's body is kept as Response, and its numeric "code" picks the
 * ZalmeroErrors member. Any other failure yields ERROR_EXCEPTION with an empty Response.
 * RequestBase.GenericMethod calls Send and writes Response to the command result file.
 */
using Newtonsoft.Json.Linq;
using System;
using System.IO;
using System.Net;
using System.Text;

namespace NordaVio
{
    /// <summary>
    /// Sends a request object: "method" and "path" (the full address) say where, "body" is sent as
    /// JSON, "Idempotency-Key" as a header, and "sign": true adds the device's token from the
    /// credentials file ("authentication" names it, empty for the default file) as a Bearer
    /// Authorization header.
    /// </summary>
    internal static class Requests
    {
        public static WallyMessageResponse Send(JObject parameters)
        {
            try
            {
                var request = (HttpWebRequest)WebRequest.Create((string)parameters["path"]);
                request.Method = (string)parameters["method"];
                request.UserAgent = Api.UserAgent;
                if (Api.IgnoreCertificate)
                    request.ServerCertificateValidationCallback = (sender, certificate, chain, errors) => true;
                if (parameters["Idempotency-Key"] != null)
                    request.Headers.Add("Idempotency-Key", (string)parameters["Idempotency-Key"]);
                // The cast turns a missing "sign" into null, so only an explicit true adds the
                // header.
                if ((bool?)parameters["sign"] == true)
                {
                    var authentication = Api.LoadAuthentication((string)parameters["authentication"]);
                    // A null result or a null token sends the request without an Authorization
                    // header.
                    if (authentication?.token != null)
                        request.Headers.Add(HttpRequestHeader.Authorization, "Bearer " + authentication.token);
                }
                if (parameters["body"] != null)
                {
                    byte[] body = Encoding.UTF8.GetBytes(parameters["body"].ToString(Newtonsoft.Json.Formatting.None));
                    request.ContentType = "application/json";
                    // ContentType is set before the stream is opened, because HttpWebRequest
                    // rejects header changes after that, and the body must be fully written before
                    // GetResponse.
                    using (var stream = request.GetRequestStream())
                        stream.Write(body, 0, body.Length);
                }
                Api.log.DebugFormat("{0} {1}", request.Method, request.RequestUri);
                using (var response = (HttpWebResponse)request.GetResponse())
                    return new WallyMessageResponse() { Status = true, Response = Read(response) };
            }
            catch (WebException ex) when (ex.Response is HttpWebResponse response)
            {
                // The server answered with an error: its body {"code": N, "message": ...} tells which.
                string text = Read(response);
                Api.log.Error("Server error " + (int)response.StatusCode + ": " + text);
                var error = ZalmeroErrors.ERROR_WALLY_ERROR;
                try
                {
                    // Example: a body {"code":96} builds the name ERROR_WALLY_ERROR_96, which is a
                    // member and is returned. A missing code leaves the bare prefix, and a body
                    // that is not a JSON object makes Parse throw; both keep ERROR_WALLY_ERROR.
                    if (Enum.TryParse("ERROR_WALLY_ERROR_" + (int?)JObject.Parse(text)["code"], out ZalmeroErrors coded))
                        error = coded;
                }
                catch (Exception) { }
                return new WallyMessageResponse(error) { Response = text };
            }
            catch (Exception ex)
            {
                Api.log.Error("Request failed: ", ex);
                return new WallyMessageResponse(ZalmeroErrors.ERROR_EXCEPTION) { Response = "" };
            }
        }

        private static string Read(HttpWebResponse response)
        {
            using (var reader = new StreamReader(response.GetResponseStream(), Encoding.UTF8))
                return reader.ReadToEnd();
        }
    }
}

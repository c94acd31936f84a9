/*
 * Reads and updates the caller's own profile through one fixed service path. Both overloads build
 * a signed descriptor from Api.GetAuthservicesUrl() plus that path and hand it to the inherited
 * GenericMethod. The parameterless one sends a GET with no body, and the other sends a PATCH whose
 * body holds only the acceptance value.
 */
using log4net;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System;
using System.Reflection;

namespace NordaVio
{
    /// <summary>
    /// Profile services
    /// </summary>
    public class Profile : RequestBase
    {
        /// <summary>
        /// Properties
        /// </summary>
        private const string SERVICE_PATH = "/g_business/v1/profile/me";

        /// <summary>
        /// Performs substitution to retrieve info
        /// </summary>
        /// <returns></returns>
        public static WallyMessageResponse Me()
        {
            var cmd = MethodBase.GetCurrentMethod().DeclaringType.ToString().Split('.');
            string objectName = cmd[cmd.Length - 1];
            string methodName = MethodBase.GetCurrentMethod().Name;

            var parameters = new JObject(
            new JProperty("sign", true),
            new JProperty("path", Api.GetAuthservicesUrl() + SERVICE_PATH),
            new JProperty("method", "GET"));

            return GenericMethod(objectName, methodName, parameters);
        }

        /// <summary>
        /// Performs substitution to accept the Terms of Use
        /// </summary>
        /// <param name="acceptance"></param>
        /// <returns></returns>
        public static WallyMessageResponse Me(string acceptance)
        {
            var cmd = MethodBase.GetCurrentMethod().DeclaringType.ToString().Split('.');
            string objectName = cmd[cmd.Length - 1];
            string methodName = MethodBase.GetCurrentMethod().Name;

            var parameters = new JObject(
            new JProperty("sign", true),
            new JProperty("path", Api.GetAuthservicesUrl() + SERVICE_PATH),
            new JProperty("method", "PATCH"),
            new JProperty("body", new JObject(new JProperty("acceptance", acceptance))));

            // Both overloads pass the method name Me, so GenericMethod gets the same object and
            // method names for the read and the update, and only the descriptor tells them apart.
            return GenericMethod(objectName, methodName, parameters);
        }
    }
}

using Newtonsoft.Json.Linq;
using System.IO;

namespace NordaVio
{
    /// <summary>
    /// Base of the services (Payments, Profile): sends a request object and keeps its response in
    /// the command result file of the object and method.
    /// </summary>
    public abstract class RequestBase
    {
        /// <summary>
        /// The helpers stand in namespace NordaVio.Utils; this name lets the services call them as
        /// Utils.X.
        /// </summary>
        protected class Utils : NordaVio.Utils.Utils { }

        protected static WallyMessageResponse GenericMethod(string objectName, string methodName, JObject parameters)
        {
            string fileName = Utils.BuildCommandResultFilename(objectName, methodName);
            File.Delete(fileName);
            var result = Requests.Send(parameters);
            Utils.WriteCommandResultFile(fileName, result.Response);
            return result;
        }
    }
}

using Newtonsoft.Json.Linq;
using System.IO;

namespace NordaVio.Utils
{
    /// <summary>
    /// Helpers to build request objects and to keep each call's response in a file.
    /// </summary>
    public class Utils
    {
        /// <summary>
        /// The file, in the current folder, that holds the last response of objectName.methodName.
        /// </summary>
        public static string BuildCommandResultFilename(string objectName, string methodName)
        {
            return objectName + "_" + methodName + ".json";
        }

        /// <summary>
        /// Adds name=value to the request's body when value is not empty.
        /// </summary>
        public static void AddBodyParameters(ref JObject parameters, string name, string value)
        {
            if (!string.IsNullOrEmpty(value))
                ((JObject)parameters["body"]).Add(new JProperty(name, value));
        }

        /// <summary>
        /// Adds name=value to the metadata object of a body, creating it, when value is not empty.
        /// </summary>
        public static void AddMetadataParameters(ref JObject body, string name, string value)
        {
            if (string.IsNullOrEmpty(value))
                return;
            if (!(body["metadata"] is JObject metadata))
                body["metadata"] = metadata = new JObject();
            metadata.Add(new JProperty(name, value));
        }

        public static void WriteCommandResultFile(string fileName, string text)
        {
            File.WriteAllText(fileName, text ?? "");
        }
    }
}

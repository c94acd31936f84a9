using Newtonsoft.Json;
using System.Collections.Generic;
using System.IO;

namespace BelveZo
{
    /// <summary>
    /// The app's preferences, kept as text values in AppConfiguration.json in the current folder,
    /// beside the credentials.
    /// </summary>
    public static class AppConfiguration
    {
        private const string CONFIGURATION_FILE = "AppConfiguration.json";

        /// <summary>
        /// The value stored for key, "" when there is none.
        /// </summary>
        public static string CheckConfiguration(string key)
        {
            return Load().TryGetValue(key, out string value) ? value : "";
        }

        public static void SaveConfiguration(string key, string value)
        {
            var configuration = Load();
            configuration[key] = value;
            File.WriteAllText(CONFIGURATION_FILE, JsonConvert.SerializeObject(configuration, Formatting.Indented));
        }

        private static Dictionary<string, string> Load()
        {
            return File.Exists(CONFIGURATION_FILE)
                ? JsonConvert.DeserializeObject<Dictionary<string, string>>(File.ReadAllText(CONFIGURATION_FILE)) ?? new Dictionary<string, string>()
                : new Dictionary<string, string>();
        }
    }
}

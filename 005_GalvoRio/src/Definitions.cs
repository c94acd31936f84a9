/*
 * Constants naming the update manifest URL and the local application folder.
 */
namespace GalvoRio
{
    class Definitions
    {
        public const string BUSINESS_UPDATES_PATH = "https://downloads.example/app-business-pc/Business3/business_updates.xml";
        public const string ZALMERO_FOLDER = "ZalmeroBusiness3";
    }
}

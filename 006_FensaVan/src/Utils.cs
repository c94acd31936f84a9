/*
 * Gathers helpers for an app's update check: choosing and remembering the address of the business
 * updates XML, downloading it, probing connectivity, starting a process and reading OS and file
 * versions. GetBusinessUpdatesXMLPath decides the address from the ZALMERO_INSTALL_ENV variable
 * and a JSON file under local application data, which SWRelease reads, writes and deletes.
 * DownloadXML asks for that address, fetches it with WebClient and, after one failure, retries
 * with the environment's default address. The JSON file and the _OSVersion cache are the state
 * shared across calls.
 */
using System.Net;
using System.IO;
using System.Diagnostics;
using System.Runtime.InteropServices;
namespace FensaVan{public static class Environment{
/// <summary>
/// The staging and production addresses; IsStagingInstallEnv picks between them wherever an address
/// is chosen or written.
/// </summary>
public const string BUSINESS_UPDATES_PATH_PROD = "https://s3-eu-west-1.amazonaws.com/app-business-pc/Business3/business_updates.xml";
public const string BUSINESS_UPDATES_PATH_STAGING = "https://s3-eu-west-1.amazonaws.com/staging-app-business-pc/Business3/business_updates.xml";
public const string BUSINESS_ZALMERO_INSTALL_ENV = "ZALMERO_INSTALL_ENV";
public const string BUSINESS_ZALMERO_ENV = "ZALMERO_ENV";
public const string BUSINESS_FILE_BUSINESSUPDATEXMLPATH = "BusinessUpdateXMLPath.json";
public const string BUSINESS_ZALMERO_FOLDER = "ZalmeroBusiness3";
/// <summary>
/// Cache filled by the first OSVersionExtended call; empty means the version has not been read yet.
/// </summary>
private static string _OSVersion = "";
/* -------------------------------------------------------------------------- */
public static bool StartApp(string fileName, string filePath){
// No shell is used, so the file name must name an executable directly; a null name becomes empty,
// and the failure to start it is caught below.
Process process = new Process{ StartInfo = new ProcessStartInfo{
FileName = fileName ?? "",
WorkingDirectory = filePath,
RedirectStandardOutput = true,
RedirectStandardError = true,
UseShellExecute = false,
CreateNoWindow = true
}};
// A start failure, such as a missing file, comes back as false instead of an exception; the
// process is not waited on.
try{process.Start();} catch (System.Exception){return false;}
return true;
}
/* -------------------------------------------------------------------------- */
public static bool IsStaging(){
string envName = System.Environment.GetEnvironmentVariable(BUSINESS_ZALMERO_ENV);
// Only a value that compares equal to STAGING counts; an unset variable or a lowercase value means
// production.
if( envName == null || envName.CompareTo("STAGING") != 0){
return false;
}
return true;
}
/* -------------------------------------------------------------------------- */
public static bool IsStagingInstallEnv(){
// The update address follows this variable, not ZALMERO_ENV.
string envName = System.Environment.GetEnvironmentVariable(BUSINESS_ZALMERO_INSTALL_ENV);
if( envName == null || envName.CompareTo("STAGING") != 0){
return false;
}
return true;
}
/* -------------------------------------------------------------------------- */
public static string GetBusinessUpdatesXMLPath(){
return GetBusinessUpdatesXMLPath(false);
}
public static string GetBusinessUpdatesXMLPath(bool defaultXMLPath){
SWRelease release = new SWRelease("", "", "", "", "", "");
// Write
if( (!SWRelease.FileExists()) | defaultXMLPath) {
release.url = IsStagingInstallEnv()? BUSINESS_UPDATES_PATH_STAGING : BUSINESS_UPDATES_PATH_PROD;
if(!defaultXMLPath) {release.WriteToFile();}
}else{
// Read
release.LoadFromFile();
// override if env has changed
if( (release.url == BUSINESS_UPDATES_PATH_STAGING && !IsStagingInstallEnv()) ||
(release.url == BUSINESS_UPDATES_PATH_PROD && IsStagingInstallEnv())){
// A stored address that matches one of the two known addresses but not the current install
// environment is replaced. For example, a saved staging address becomes the production one after
// ZALMERO_INSTALL_ENV is unset. Any other stored address is returned as it is.
SWRelease.DeleteFile();
release.url = IsStagingInstallEnv()? BUSINESS_UPDATES_PATH_STAGING : BUSINESS_UPDATES_PATH_PROD;
if(!defaultXMLPath) {release.WriteToFile();}
}
}
return release.url;
}
/* -------------------------------------------------------------------------- */
public static string OSVersion(){
// OSVersionExtended runs before LastIndexOf, so the cache is already filled; the last dotted part
// is dropped, e.g. 10.0.19045.0 gives 10.0.19045.
return OSVersionExtended().Substring(0,_OSVersion.LastIndexOf('.'));
}
public static string OSVersionExtended(){
if (_OSVersion.Length == 0){
_OSVersion = System.Environment.OSVersion.Version.ToString();
}
return _OSVersion;
}
/* -------------------------------------------------------------------------- */
public static string GetVersion(string appName){
// Throws if the file is missing; FileVersion comes from the file's version resource and may be
// null when the file has none.
return FileVersionInfo.GetVersionInfo(appName).FileVersion;
}
}
/* -------------------------------------------------------------------------- */
/* -------------------------------------------------------------------------- */

public class Network{
/// <summary>
/// Only the returned flag is used; the connection description flags are discarded.
/// </summary>
[DllImport("wininet.dll")]
private static extern bool InternetGetConnectedState(out int Description, int ReservedValue);

/* -------------------------------------------------------------------------- */
public static bool CheckForInternetConnection(){
int description;
// This reports the system's connection state and does not contact the update server. wininet is
// Windows only; elsewhere a network interface that is up counts.
if (System.Environment.OSVersion.Platform != System.PlatformID.Win32NT){
return System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable();
}
return InternetGetConnectedState(out description, 0);
}
/* -------------------------------------------------------------------------- */
public static string DownloadXML(){
return DownloadXML(false);
}
public static string DownloadXML(bool fromDefaultPath){
WebClient xmlClient = new WebClient();
string XMLRemote = "";
bool download;
// If fromDefaultPath starts as true, the first attempt already uses the default address, so a
// single failure rethrows without a second try.
download = fromDefaultPath;
// A failed attempt retries with the install-env default address and leaves the JSON file alone.
// When that fails too, its error is thrown to the caller.
do{
try{
/* -- Downloads staging xml if env var is staging -- */
XMLRemote = Environment.GetBusinessUpdatesXMLPath(download);
XMLRemote = xmlClient.DownloadString(XMLRemote);
// Clearing the flag ends the loop after a success, whichever attempt it was.
download = false;
}catch (System.Exception){
if (download){xmlClient.Dispose(); throw;}
download = true;
}
}while (download);
xmlClient.Dispose();
return XMLRemote;
}
} // /Nework
/* -------------------------------------------------------------------------- */

public class SWRelease{
/// <summary>
/// Newtonsoft serialises these properties under their exact names, so renaming one changes the JSON
/// keys, and older files lose that value on load.
/// </summary>
public string id { get; set; }
public string url { get; set; }
public string bucket { get; set; }
public string key { get; set; }
public string etag { get; set; }
public string insertDate { get; set; }

public SWRelease(
string id = "",
string url = "",
string bucket = "",
string key = "",
string etag = "",
string insertDate = ""
){
this.id = id;
this.url = url;
this.bucket = bucket;
this.key = key;
this.etag = etag;
this.insertDate = insertDate;
}
public void WriteToFile(){
// ZalmeroBusiness3/BusinessUpdateXMLPath.json
if(string.IsNullOrEmpty(id)) { id = "0.0.0.0";}
if(string.IsNullOrEmpty(url)) { url = Environment.IsStagingInstallEnv()?
Environment.BUSINESS_UPDATES_PATH_STAGING : Environment.BUSINESS_UPDATES_PATH_PROD;
}
string json = Newtonsoft.Json.JsonConvert.SerializeObject(this, Newtonsoft.Json.Formatting.Indented);
string fullPath = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData),
Environment.BUSINESS_ZALMERO_FOLDER, Environment.BUSINESS_FILE_BUSINESSUPDATEXMLPATH);
// The ZalmeroBusiness3 folder must already exist, or this throws.
File.WriteAllText(fullPath, json);
}
public SWRelease LoadFromFile(){
string fullPath = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData),
Environment.BUSINESS_ZALMERO_FOLDER, Environment.BUSINESS_FILE_BUSINESSUPDATEXMLPATH);
// Throws if the file is missing; the loaded fields are copied into this instance, which is
// returned.
SWRelease release = Newtonsoft.Json.JsonConvert.DeserializeObject<SWRelease>(File.ReadAllText(fullPath));
id = release.id;
url = release.url;
bucket = release.bucket;
key = release.key;
etag = release.etag;
insertDate = release.insertDate;
return this;
}
public static bool FileExists(){
string fullPath = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData),
Environment.BUSINESS_ZALMERO_FOLDER, Environment.BUSINESS_FILE_BUSINESSUPDATEXMLPATH);
return File.Exists(fullPath);
}
public static void DeleteFile(){
string fullPath = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData),
Environment.BUSINESS_ZALMERO_FOLDER, Environment.BUSINESS_FILE_BUSINESSUPDATEXMLPATH);
// File.Delete does nothing when the file is absent, but it throws if the ZalmeroBusiness3 folder
// is missing.
File.Delete(fullPath);
}
}
}

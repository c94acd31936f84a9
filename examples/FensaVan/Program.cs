// Example of 006_FensaVan: writes the update-path setting (BusinessUpdateXMLPath.json in the local
// application data folder) pointing at the given update list, reads the update path back and
// downloads the list.
// Usage: mono FensaVanExample.exe http://127.0.0.1:PORT/business_updates.xml
using System;
using System.IO;
using FensaVan;

static class Program
{
    static void Main(string[] args)
    {
        Directory.CreateDirectory(Path.Combine(System.Environment.GetFolderPath(
            System.Environment.SpecialFolder.LocalApplicationData), FensaVan.Environment.BUSINESS_ZALMERO_FOLDER));
        new SWRelease(url: args[0]).WriteToFile();
        Console.WriteLine("update path: " + FensaVan.Environment.GetBusinessUpdatesXMLPath());
        Console.WriteLine(Network.DownloadXML());
    }
}

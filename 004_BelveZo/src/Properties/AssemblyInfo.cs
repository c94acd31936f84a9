using System.Reflection;
using System.Windows;

[assembly: AssemblyTitle("Zalmero Business")]
[assembly: AssemblyProduct("Zalmero Business")]
// The version the options menu shows and the requests send; 3 as the app's folder, ZalmeroBusiness3.
[assembly: AssemblyVersion("3.0.0.0")]
[assembly: AssemblyFileVersion("3.0.0.0")]
[assembly: ThemeInfo(ResourceDictionaryLocation.None, ResourceDictionaryLocation.SourceAssembly)]

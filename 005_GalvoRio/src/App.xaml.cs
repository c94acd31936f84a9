using System.Windows;

namespace GalvoRio
{
    /// <summary>The launcher's start: opens MainWindow.</summary>
    public partial class App : Application
    {
    }
}

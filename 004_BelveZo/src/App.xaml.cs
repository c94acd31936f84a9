using System.Windows;

namespace BelveZo
{
    /// <summary>
    /// Interaction logic for App.xaml
    /// </summary>
    public partial class App : Application
    {
		protected override void OnStartup(StartupEventArgs e)
		{
			// The base call alone handles startup; StartupUri in App.xaml opens the first window.
			base.OnStartup(e);
		}
	}
}

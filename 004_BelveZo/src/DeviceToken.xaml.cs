/*
 * Hides the token overlay on any left click on its border, logging the click first; Hidden keeps
 * its layout space.
 */
using NordaVio;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace BelveZo {
    /// <summary>
    /// Interaction logic for DeviceToken.xaml
    /// </summary>
    public partial class DeviceToken : UserControl {
        public DeviceToken() {
            InitializeComponent();
        }

        private void Border_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            Visibility = Visibility.Hidden;
        }
    }
}

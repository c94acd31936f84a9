/*
 * Hides the overlay when its grid is left-clicked or when Escape is pressed there. Both handlers
 * log a click before checking anything, so every key press is logged as a click.
 */
using NordaVio;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace BelveZo
{
    public partial class ConfirmationPopup : UserControl
    {
        public ConfirmationPopup()
        {
            InitializeComponent();
        }

        private void ClosureGrid_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Hidden, not Collapsed, so the overlay keeps its layout space while invisible.
            Visibility = Visibility.Hidden;
        }

        private void ClosureGrid_KeyDown(object sender, KeyEventArgs e)
        {
            Api.log.Info("CLICK");
            if (e.Key == Key.Escape) {
                Visibility = Visibility.Hidden;
            }
        }
    }
}

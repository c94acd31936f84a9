/*
 * A contact-us overlay that takes a free-text message and sends it through a ContactUsRequest run
 * by CustomTask. Escape, a click on the grid, the decline button and a second border all simply
 * collapse the control. The send border follows the text box: it is disabled and gray while the
 * message is empty, and enabled with the Accent brush once text is typed.
 */
using BelveZo.Requests;
using BelveZo.Utils;
using NordaVio;
using System;
using System.Threading.Tasks;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;

namespace BelveZo
{
    /// <summary>
    /// Logica di interazione per ContactUs.xaml
    /// </summary>
    public partial class ContactUs : UserControl
    {
        /// <summary>
        /// Seconds to wait after sending before the toast is hidden; with TimeSpan(0, 0, 10) this
        /// is ten seconds.
        /// </summary>
        private const int TIMESPAN_RELEASE_MESSAGE = 10;

        public ContactUs()
        {
            InitializeComponent();
        }

        private void contactUsGrid_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Escape)
            {
                Api.log.Info("CLICK");
                this.Visibility = Visibility.Collapsed;
            }
        }

        private void contactUsGrid_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            this.Visibility = Visibility.Collapsed;
        }

        private void declinePopup_Click(Object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            this.Visibility = Visibility.Collapsed;
        }

        private void confirmLogout_Click(Object sender, RoutedEventArgs e)
        {
        }

        private void Border_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Send Contact us
            ContactUsRequest request = new ContactUsRequest(message.Text);
            // The request's own ExecAPI and ThenDoThis are passed as delegates, so the request
            // object does the sending and the follow-up work.
            CustomTask.Run(request.ExecAPI, true, Properties.Resources.HomeAcceptingButton, request.ThenDoThis, false);
            // The delay is started and not awaited, so HideToast runs ten seconds after the click
            // whether or not the request has finished; the overlay itself stays visible.
            Task.Delay(new TimeSpan(0, 0, TIMESPAN_RELEASE_MESSAGE)).ContinueWith((o) => Utilities.HideToast());
        }


        private void Border_MouseLeftButtonDown_1(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            this.Visibility = Visibility.Collapsed;
        }

        private void message_TextChanged(object sender, TextChangedEventArgs e)
        {
            // A disabled element gets no mouse input in WPF, so while the text is empty the send
            // handler on this border cannot fire.
            if (message.Text.Length == 0)
            {
                confirmLogoutBorder.IsEnabled = false;
                confirmLogoutBorder.Background = new SolidColorBrush(Colors.LightGray);
            }
            else
            {
                confirmLogoutBorder.IsEnabled = true;
                // If the Accent resource is not a SolidColorBrush, the as-cast gives null and the
                // border has no background.
                confirmLogoutBorder.Background = Application.Current.Resources["Accent"] as SolidColorBrush;
            }
        }
    }

}

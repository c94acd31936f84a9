/*
 * A daily-closure popup that closes on Escape or a click on its grid. Its close and download
 * buttons first post a UserInput workflow event and then collapse the control. The download button
 * also starts a DailyClosureReceiptRequest through CustomTask before hiding.
 */
using BelveZo.Requests;
using BelveZo.Utils;
using NordaVio;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace BelveZo
{
    /// <summary>
    /// Logica di interazione per DailyClosure.xaml
    /// </summary>
    public partial class DailyClosureX : UserControl
    {
        public DailyClosureX()
        {
            InitializeComponent();
        }

        private void ClosureGrid_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            this.Visibility = Visibility.Collapsed;
        }

        private void ClosureGrid_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Escape)
            {
                Api.log.Info("CLICK");
                this.Visibility = Visibility.Collapsed;
            }
        }

        private void closeDaily_ClosurePopUp_Click(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            // The event is posted on e.OriginalSource, the element that was actually clicked, not
            // on the sender that owns the handler.
            e.OriginalSource.PostWorkFlowEventAsync(WorkFlowEventType.UserInput);
            this.Visibility = Visibility.Collapsed;
        }

        private void DownloadReciptButton_Click(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            e.OriginalSource.PostWorkFlowEventAsync(WorkFlowEventType.UserInput);
            // Request closure receipt
            DailyClosureReceiptRequest request = new DailyClosureReceiptRequest();
            CustomTask.Run(request.ExecAPI, true, Properties.Resources.HomeAcceptingButton, request.ThenDoThis, false);
            // The popup hides at once, without waiting for the receipt request; its result is
            // handled by ThenDoThis.
            this.Visibility = Visibility.Collapsed;
        }
    }
}

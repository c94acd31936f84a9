/*
 * Code-behind for a payments screen that shows two lists, pending payment proposals and payment
 * history, fed by observable streams from AppWindowViewModel. The constructor builds the view
 * model, sets up a two-second timer and calls ResetPaymentsView(true), which empties both lists
 * and subscribes to the streams; the subscriptions live in DisposeBag and are replaced on every
 * reset. History items are grouped by their DayGroup property, and each day group carries a
 * closure button that sends a DailyClosureRequest through CustomTask.Run. The remaining handlers
 * show or hide MainWindow's options menu and daily closure overlays, open the receipt URL, and
 * adjust list margins when a vertical scroll bar appears or disappears.
 */
using NordaVio;
using NordaVio.Datatypes;
using BelveZo.Properties;
using BelveZo.Requests;
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using System.Net.NetworkInformation;
using System.Reactive.Disposables;
using System.Reactive.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using BelveZo.ViewModels;
using NordaVio.Utils;
using BelveZo.Utils;
using System.Diagnostics;

namespace BelveZo
{
    /// <summary>
    /// Interaction logic for AppWindow.xaml
    /// </summary>
    public partial class AppWindow : UserControl
    {
        /// <summary>
        /// Holds the two view-model subscriptions made by ResetPaymentsView; disposing it stops
        /// both streams from pushing lists into the controls.
        /// </summary>
        private CompositeDisposable DisposeBag = new CompositeDisposable();
        /// <summary>
        /// The constructor gives this timer a two-second interval and wires its Tick to
        /// CheckForPayments_Tick; the scroll handler also calls that method directly.
        /// </summary>
        public System.Windows.Threading.DispatcherTimer CheckForPayments = new System.Windows.Threading.DispatcherTimer();
        /// <summary>
        /// Static, so one cache keyed by string is shared by every AppWindow instance.
        /// </summary>
        public static Dictionary<string, BitmapImage> CustomerImagesCache = new Dictionary<string, BitmapImage>();
        /// <summary>
        /// Public string codes for transaction states, payment actions, a payment type and payment
        /// statuses, kept as constants so other code compares against one spelling.
        /// </summary>
        public const string                     TRANSACTION_STATE_APPROVED = "APPROVED";
        public const string                     TRANSACTION_STATE_CANCELED = "CANCELED";
        public const string                     TRANSACTION_STATE_PENDING = "PENDING";
        public const string                     TRANSACTION_STATE_ACCEPTING = "ACCEPTING";
        public const string                     TRANSACTION_STATE_REFUSING = "REFUSING";
        public const string                     TRANSACTION_STATE_FAILED_OPERATION_NOT_ALLOWED = "FAILED_OPERATION_NOT_ALLOWED";
        public const string                     TRANSACTION_STATE_FAILED_ACCEPTING = "FAILED_ACCEPTING";
        public const string                     TRANSACTION_STATE_FAILED_REFUSING = "FAILED_REFUSING";
        public const string                     TRANSACTION_STATE_PENDING_APPROVAL = "PENDING_APPROVAL";
        public const string                     TRANSACTION_STATE_PENDING_REFUSAL = "PENDING_REFUSAL";
        public const string                     PAYMENT_ACCEPT = "ACCEPT";
        public const string                     PAYMENT_CANCEL = "CANCEL";
        public const string                     PAYMENT_TYPE_NEGATIVE = "REFUND_TO_BUSINESS";
        public const string                     PAYMENT_STATUS_PENDING = "PENDING";
        public const string                     PAYMENT_STATUS_ACCEPTED = "ACCEPTED";
        public static bool                      firstTransactionsRequest = true;
        /// <summary>
        /// Set by PaymentsHistory_ScrollChanged to the vertical scroll bar's value when the history
        /// list is scrolled to its end.
        /// </summary>
        public static double                    value = 0;
        /// <summary>
        /// Starts empty and is handed to Process.Start by DownloadReciptButton_Click.
        /// </summary>
        public static string                    urlPDFReceipt = "";
        private static ObservableCollection<PaymentItem> _HistoryList;
        /// <summary>
        /// Last day chosen for a daily closure, as eight digits, set in DailyClosure_Click.
        /// </summary>
        private string selectedDay = "";

        /// <summary>
        /// Created in the constructor with this control and read only in ResetPaymentsView for its
        /// PendingPayments and Payments streams.
        /// </summary>
        private AppWindowViewModel viewModel { get; }
        public static ObservableCollection<PaymentItem> HistoryList
        {
            get { return _HistoryList; }
            set { _HistoryList = value; }
        }

        /// <summary>
        /// Raised by the OnPropertyChanged override for each dependency property change on this
        /// control.
        /// </summary>
        public event DependencyPropertyChangedEventHandler PropertyChanged;

        private static ObservableCollection<PaymentItem> _PaymentsProposalsList;

        public static ObservableCollection<PaymentItem> PendingPaymentssList
        {
            get { return _PaymentsProposalsList; }
            set { _PaymentsProposalsList = value; }
        }


        /// <summary>
        /// InitializeComponent must run first because ResetPaymentsView writes to the named
        /// paymentsProposals and paymentsHistory elements, and the view model must exist before the
        /// streams can be subscribed.
        /// </summary>
        public AppWindow()
        {
            this.InitializeComponent();
            viewModel = new AppWindowViewModel(this);
            this.CheckForPayments.Interval = TimeSpan.FromSeconds(2.0);
            this.CheckForPayments.Tick += CheckForPayments_Tick;
            this.MouseDown += AppWindow_MouseDown;
            this.ResetPaymentsView(true);
        }

        /// <summary>
        /// Any mouse press inside the control posts a UserInput workflow event with the element
        /// actually clicked.
        /// </summary>
        private void AppWindow_MouseDown (object sender, MouseButtonEventArgs e)
        {
            Extensions.PostWorkFlowEventAsync(e.OriginalSource, WorkFlowEventType.UserInput);
        }

        public void CheckForPayments_Tick(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Opens the options menu overlay and moves keyboard focus to the hamburger menu element.
        /// </summary>
        private void HamburgerMenu_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");

            MainWindow.instance.OptionsMenuGUI.Visibility = Visibility.Visible;
            this.hamburgerMenu.Focus();
        }

        private void MenuCaption_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");

            MainWindow.instance.OptionsMenuGUI.Visibility = Visibility.Visible;
        }

        /// <summary>
        /// Only Escape is handled; it collapses the options menu overlay.
        /// </summary>
        private void Menu_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Escape)
            {
                Api.log.Info("CLICK");
                MainWindow.instance.OptionsMenuGUI.Visibility = Visibility.Collapsed;
            }
        }


        /// <summary>
        /// Start listening to the view model's pending payments and payments.
        /// </summary>
        /// <param name="clearLists">Wheter should clear current items immediately.</param>
        public void ResetPaymentsView(bool clearLists = false)
        {
            // Dispose current subscription
            DisposeBag?.Dispose();
            // A fresh bag is needed because a disposed CompositeDisposable cannot hold new
            // subscriptions.
            DisposeBag = new CompositeDisposable();

            // Passing an empty sequence hides both lists at once, so stale items never show before
            // the first emission arrives.
            if (clearLists)
            {
                var emptyList = Enumerable.Empty<PaymentViewModel>();

                SetPaymentsHistorySource(emptyList);
                SetPaymentsProposalsSource(emptyList);
            }

            // ObserveOnDispatcher moves each emission onto the UI thread, which is required
            // because the handlers set ItemsSource and Visibility on controls.
            DisposeBag.Add(
                viewModel.PendingPayments
                    .ObserveOnDispatcher()
                    .Subscribe(pendingPayments =>
                    {
                        this.SetPaymentsProposalsSource(pendingPayments);
                    })
            );

            DisposeBag.Add(
                viewModel.Payments
                    .ObserveOnDispatcher()
                    .Subscribe(payments =>
                    {
                        SetPaymentsHistorySource(payments);
                    })
            );
        }

        /// <summary>
        /// A null emission is ignored and leaves the previous list showing; an empty one collapses
        /// the control.
        /// </summary>
        private void SetPaymentsProposalsSource(IEnumerable<PaymentViewModel> payments)
        {
            if (payments == null) return;

            this.paymentsProposals.ItemsSource = payments;
            this.paymentsProposals.Visibility = payments.Count() > 0
                ? Visibility.Visible : Visibility.Collapsed;
        }

        private void SetPaymentsHistorySource(IEnumerable<PaymentViewModel> payments)
        {
            if (payments == null) return;

            // ToList enumerates the whole sequence just to decide visibility; zero items collapses
            // the history list.
            this.paymentsHistory.Visibility = payments.ToList().Count() > 0 ? Visibility.Visible : Visibility.Collapsed;


            this.paymentsHistory.ItemsSource = payments;

            // Grouping the default view by DayGroup makes the list show payments under per-day
            // headers; items with equal DayGroup values land in one group.
            CollectionView Itemlist = (CollectionView)CollectionViewSource.GetDefaultView(this.paymentsHistory.ItemsSource);

            var groupDescription = new PropertyGroupDescription("DayGroup");

            Itemlist.GroupDescriptions.Add(groupDescription);
        }

        private void Pinpoint_MouseDown(object sender, MouseButtonEventArgs e)
        {

        }

        /// <summary>
        /// Acts only when the button's Tag is the string CLOSURE_REQUEST, and only if a TextBlock
        /// child is found whose Tag holds the date.
        /// </summary>
        private void DailyClosure_Click(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            e.OriginalSource.PostWorkFlowEventAsync(WorkFlowEventType.UserInput);

            var lButton = ((Button)sender);

            var lAction = (string)lButton.Tag;

            if ("CLOSURE_REQUEST".Equals(lAction))
            {
                var lTextView = lButton.GetChildOfType<TextBlock>();

                if (lTextView != null)
                {
                    // The Tag holds the group's date (its first payment's dailyClosureDate), sent
                    // as the local day in eight digits, year then month then day.
                    this.selectedDay = TimeZoneInfo.ConvertTime((DateTime)lTextView.Tag, TimeZoneInfo.Local).ToString("yyyyMMdd");

                    if (String.IsNullOrEmpty(this.selectedDay)) return;

                    // The request carries an empty first argument and the selected day;
                    // CustomTask.Run runs ExecAPI with the accepting-button caption and then calls
                    // ThenDoThis.
                    var request = new DailyClosureRequest("", this.selectedDay);

                    CustomTask.Run(
                        request.ExecAPI,
                        true,
                        Properties.Resources.HomeAcceptingButton,
                        request.ThenDoThis
                    );
                }
            }
        }

        /// <summary>
        /// This handler, the grid click and the grid's Escape key all collapse the daily closure
        /// overlay.
        /// </summary>
        private void closeDaily_ClosurePopUp_Click(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            MainWindow.instance.DailyClosureGUI.Visibility = Visibility.Collapsed;
        }
        private void ClosureGrid_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            MainWindow.instance.DailyClosureGUI.Visibility = Visibility.Collapsed;
        }
        /// <summary>
        /// Process.Start hands urlPDFReceipt to the shell, which opens it with the default handler
        /// for that URL.
        /// </summary>
        private void DownloadReciptButton_Click(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            Process.Start(urlPDFReceipt);
        }
        private void ClosureGrid_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Escape)
            {
                Api.log.Info("CLICK");
                MainWindow.instance.DailyClosureGUI.Visibility = Visibility.Collapsed;
            }
        }
        /// <summary>
        /// Horizontal scroll bars are skipped; for vertical scrolling the end counts as reached
        /// when Value equals Maximum.
        /// </summary>
        private void PaymentsHistory_ScrollChanged(object sender, ScrollChangedEventArgs e)
        {
            ScrollViewer scrollViewer = e.OriginalSource as ScrollViewer;
            System.Windows.Controls.Primitives.ScrollBar scrollBar = scrollViewer.GetChildOfType<System.Windows.Controls.Primitives.ScrollBar>();
            if (scrollBar.Orientation == Orientation.Horizontal)
                return;

            // Maximum above zero excludes a list too short to scroll, where Value and Maximum are
            // both 0; for example, Value 840 with Maximum 840 counts as the end and stores 840 in
            // value.
            var rightLimitReached = scrollBar.Maximum > 0 && scrollBar.Value == scrollBar.Maximum;

            if (rightLimitReached)
            {
                AppWindow.value = scrollBar.Value;
                CheckForPayments_Tick(null, null);
            }
        }
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
        }

        #region Responsive
        /// <summary>
        /// Depth-first search: each child's subtree is searched before its next sibling, so the
        /// first match in that order is returned, or null when none exists.
        /// </summary>
        public static childItem FindVisualChild<childItem>(DependencyObject obj) where childItem : DependencyObject
        {
            for (int i = 0; i < VisualTreeHelper.GetChildrenCount(obj); i++)
            {
                DependencyObject child = VisualTreeHelper.GetChild(obj, i);

                if (child != null && child is childItem)
                    return (childItem)child;

                else
                {
                    childItem childOfChild = FindVisualChild<childItem>(child);

                    if (childOfChild != null)
                        return childOfChild;
                }
            }
            return null;
        }

        /// <summary>
        /// With the vertical scroll bar showing, the right margin drops from 10 to 0, so the bar
        /// takes that space; the left margin stays at -10.
        /// </summary>
        private void PaymentsHistory_SizeChanged(object sender, SizeChangedEventArgs e)
        {
            Visibility Visibility = FindVisualChild<ScrollViewer>(paymentsHistory).ComputedVerticalScrollBarVisibility;

            if (Visibility == Visibility.Visible)
            {
                paymentsHistory.Margin = new Thickness(-10, 0, 0, 0);
            }

            if (Visibility != Visibility.Visible)
            {
                paymentsHistory.Margin = new Thickness(-10, 0, 10, 0);
            }
          
        }
        /// <summary>
        /// Same rule as the history list, but with a left margin of 10.
        /// </summary>
        private void PaymentsProposals_SizeChanged(object sender, SizeChangedEventArgs e)
        {
            Visibility Visibility = FindVisualChild<ScrollViewer>(paymentsProposals).ComputedVerticalScrollBarVisibility;

            if (Visibility == Visibility.Visible)
            {
                paymentsProposals.Margin = new Thickness(10, 0, 0, 0);
            }

            if (Visibility != Visibility.Visible)
            {
                paymentsProposals.Margin = new Thickness(10, 0, 10, 0);
            }

        }
        #endregion
        /// <summary>
        /// Clicking the image sends a ProfileMeRequest through CustomTask.Run with the connecting
        /// caption, and ThenDoThis handles the result.
        /// </summary>
        private void EllipseShipImage_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            var request = new ProfileMeRequest();

            CustomTask.Run(
                request.ExecAPI,
                true,
                Properties.Resources.HomeConnecting,
                request.ThenDoThis
                );
        }
        /// <summary>
        /// The base implementation runs first; the handler is copied to a local so an unsubscribe
        /// between the null check and the call cannot leave it null.
        /// </summary>
        protected override void OnPropertyChanged(DependencyPropertyChangedEventArgs e)
        {
            base.OnPropertyChanged(e);
            var handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, e);
            }
        }
    }
}

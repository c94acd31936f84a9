/*
 * Builds the payment lists for the app window from a polling use case and a pagination use case,
 * whose payment streams are merged into one PaymentsPoll. Window events (load, focus, visibility)
 * and MainWindow workflow events call StartPollingIfNeeded. It starts polling only when the window
 * is visible, a shop ID is entered and no tutorial is showing. Once polling yields its first
 * nonempty batch, pagination starts from that batch's last payment id. The two public streams
 * filter the merged list into accepted and pending rows, and each row's updates feed back into
 * PaymentsPoll.PaymentUpdate.
 */
using ZalmeroNetSDK;
using System;
using System.Reactive;
using System.Reactive.Linq;
using System.Reactive.Concurrency;
using System.Reactive.Disposables;
using System.Reactive.Threading.Tasks;
using System.Reactive.Subjects;
using System.Windows;
using System.Windows.Controls;
using System.Linq;
using System.Collections.Generic;
using BelveZo.UseCases;
using BelveZo.Services;
using Microsoft.Win32;
using System.Windows.Media.Animation;
using log4net;
using static ZalmeroNetSDK.Payment;
using BelveZo.Utils;

namespace BelveZo.ViewModels
{
    public sealed class AppWindowViewModel
    {
        /// <summary>
        /// Passed to the pagination use case as well, and used as the day limit for accepted rows.
        /// </summary>
        const int MAX_DAY_COUNT = 3;

        public IObservable<IEnumerable<PaymentViewModel>> Payments {
            get {
                // Each read of the property builds its own chain and its own SerialDisposable, so
                // separate reads keep separate row subscriptions.
                var rows = new SerialDisposable();
                return PaymentsPoll.Payments
                    .Select((List<Payment> payments) => {
                        return payments.Where(payment => payment.status == Payment.Status.ACCEPTED);
                    })
                    .Select((IEnumerable<Payment> payments) => {
                        // Whole days from today's midnight back to insertDate: a payment inserted
                        // three days ago at 10:00 gives 2.58 and is kept, while one from four days
                        // ago at 10:00 gives 3.58 and is dropped. Future dates give negative
                        // values and pass.
                        return payments.Where(payment => DateTime.Today.Subtract(payment.insertDate).TotalDays <= MAX_DAY_COUNT);
                    })
                    .DistinctUntilChanged(new EnumerableComparer<Payment>())
                    .Select((IEnumerable<Payment> payments) => {
                        // View models are built once per emission; the previous batch's row
                        // subscriptions are released.
                        return GetViewModels(payments, rows);
                    });
            }
        }

        public IObservable<IEnumerable<PaymentViewModel>> PendingPayments {
            get {
                var rows = new SerialDisposable();
                return PaymentsPoll.Payments
                    .Select((List<Payment> payments) => {
                        return payments.Where(payment => payment.status == Payment.Status.PENDING);
                    })
                    .Select((IEnumerable<Payment> payments) => {
                        // Pending rows have no date limit; only charge flows are excluded.
                        return payments.Where(payment => payment.flow != Payment.Flow.CHARGE);
                    })
                    .DistinctUntilChanged(new EnumerableComparer<Payment>())
                    .Select((IEnumerable<Payment> payments) => {
                        return GetViewModels(payments, rows);
                    });
            }
        }

        readonly PaymentsService _paymentsService = new PaymentsService();
        readonly ImageDownloadService _imageDownloadService = new ImageDownloadService();

        private PaymentsPaginationUseCase PaymentsPagination { get; set; }

        private PaymentsPollingUseCase PaymentsPolling { get; set; }

        private PaymentsPoll PaymentsPoll { get; }

        public AppWindowViewModel(AppWindow gui)
        {
            PaymentsPagination = new PaymentsPaginationUseCase(_paymentsService, MAX_DAY_COUNT);
            PaymentsPolling = new PaymentsPollingUseCase(_paymentsService);
            // Polled and paged batches arrive interleaved on one stream, in the order they are
            // emitted.
            var mergedPayments = Observable.Merge(PaymentsPolling.Payments, PaymentsPagination.Payments);
            PaymentsPoll = new PaymentsPoll(mergedPayments);
            AppWindow = gui;
            AppWindow.Loaded += AppWindow_Loaded;
            AppWindow.GotFocus += AppWindow_GotFocus;
            AppWindow.PropertyChanged += AppWindow_PropertyChanged;
        }

        void AppWindow_PropertyChanged(object sender, DependencyPropertyChangedEventArgs e)
        {
            if (e.Property == Window.VisibilityProperty)
            {
                StartPollingIfNeeded();
            }
        }

        void AppWindow_GotFocus(object sender, RoutedEventArgs e)
        {
            StartPollingIfNeeded();
        }

        void AppWindow_Loaded(object sender, RoutedEventArgs e)
        {
            // Workflow events are hooked only once the window has loaded, so login and logout
            // handling starts then.
            if (MainWindow.instance != null)
                MainWindow.instance.WorkFlowEvent += new WorkFlowEventHandler(OnWorkFlowEvent);
            StartPollingIfNeeded();
        }

        private AppWindow AppWindow { get; }

        public void StartPollingIfNeeded()
        {
            // A null TutorialGUI makes the comparison null != Visible, which is true, so polling
            // may start as if no tutorial existed.
            if (MainWindow.instance == null 
                || MainWindow.instance.TutorialGUI?.Visibility != Visibility.Visible)
            {
                if (AppWindow.Visibility == Visibility.Visible && !String.IsNullOrEmpty(AppWindow.shopID.Text))
                {
                    StartPolling();
                }
            }
        }


        public void StartPolling()
        {
            if (MainWindow.instance != null)
            {
                // The first call creates the manager around the polling use case, and later calls
                // restart it. Without a MainWindow, the manager is not touched.
                if (AutoPollingManager.Instance == null)
                    AutoPollingManager.Init(PaymentsPolling);
                else
                    AutoPollingManager.Instance.Start();
            }

            // Keeps only one pending pagination start when StartPolling runs repeatedly, for
            // example on each focus event.
            PaginationDisposable?.Dispose();

            // FirstAsync takes the first nonempty polled batch and then completes, so pagination
            // starts once per StartPolling call, from that batch's last payment id.
            PaginationDisposable = PaymentsPolling.Payments
                .Where(payments => payments.Count > 0)
                .Select(payments => payments.Last().id)
                .FirstAsync()
                .Subscribe(paymentId => PaymentsPagination.StartLoadPaymentsFrom(paymentId));
        }

        void ResetPaymentsList()
        {
            AppWindow.ResetPaymentsView(true);

            // Clears both caches and drops the pending pagination start, so ids from the previous
            // session cannot seed pagination.
            PaymentsPolling?.ClearPayments();
			PaymentsPagination?.ClearPayments();
            PaginationDisposable?.Dispose();
        }

        private IDisposable PaginationDisposable { get; set; }

        private void OnWorkFlowEvent(object sender, WorkFlowEventArgs e)
        {
            switch (e.EventType)
            {
                case WorkFlowEventType.Login:
                    // Login resets the list first and then restarts polling if the window
                    // conditions hold.
                    ResetPaymentsList();
                    StartPollingIfNeeded();
                    break;
                case WorkFlowEventType.Logout:
                    ResetPaymentsList();
                    break;
                case WorkFlowEventType.TutorialClosed:
                case WorkFlowEventType.MainWindowCreated:
                    StartPollingIfNeeded();
                    break;
            }
        }

        PaymentViewModel GetViewModel(Payment payment)
        {
            // Each row gets its own update use case over the shared payments service.
            var paymentUpdate = new PaymentUpdateUseCase(_paymentsService);
            return new PaymentViewModel(payment, _imageDownloadService, paymentUpdate);
        }

        private IEnumerable<PaymentViewModel> GetViewModels(IEnumerable<Payment> payments, SerialDisposable rows)
        {
            // ToList fixes the instances; a deferred Select would build fresh, unsubscribed view
            // models each time the caller enumerated the result.
            var viewModels = payments.Select(GetViewModel).ToList();
            var subscriptions = new CompositeDisposable();
            foreach (var viewModel in viewModels)
                subscriptions.Add(viewModel.PaymentUpdate.Subscribe(PaymentsPoll.PaymentUpdate));
            // Assigning disposes the previous batch's subscriptions, so older rows stop forwarding
            // updates.
            rows.Disposable = subscriptions;
            return viewModels;
        }
    }
}

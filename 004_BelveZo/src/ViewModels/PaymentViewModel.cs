/*
 * Wraps one payment for list display and drives its accept and refuse flow through Rx. The
 * constructor computes the day group and then builds the status pipeline. Each command sets an
 * in-progress status and sends an update request to the shared use case. Payments coming back from
 * the use case set the final status on the dispatcher. Every status change raises PropertyChanged
 * for the visibility flags the view binds to, and the customer image loads lazily on the first
 * read of UserImage.
 */
using log4net;
using BelveZo.Services;
using BelveZo.UseCases;
using BelveZo.Utils;
using ZalmeroNetSDK;
using System;
using System.ComponentModel;
using System.Linq;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using System.Windows;
using System.Windows.Input;
using System.Windows.Media;

namespace BelveZo.ViewModels
{
    public class PaymentViewModel : INotifyPropertyChanged
    {
        /// <summary>
        /// Display state, kept separate from the payment's own status; ACCEPTING and REFUSING mean
        /// a request was sent but not yet answered.
        /// </summary>
        public enum Status
        {
            PENDING,
            ACCEPTING,
            ACCEPTED,
            REFUSING,
            REFUSED
        }

        private ImageDownloadService ImageDownloadService { get; }
        private PaymentUpdateUseCase PaymentUpdateUseCase { get; }

        public ICommand AcceptCommand => _acceptCommand;
        public ICommand RefuseCommand => _refuseCommand;
        public IObservable<Payment> PaymentUpdate => PaymentUpdateUseCase.UpdatedPayment;

        private readonly SubjectCommand _acceptCommand = new SubjectCommand();
        private readonly SubjectCommand _refuseCommand = new SubjectCommand();
        /// <summary>
        /// Its Value is read directly by the visibility properties, and new subscribers receive the
        /// current value at once.
        /// </summary>
        private BehaviorSubject<Status> _paymentStatus { get; set; }

        public event PropertyChangedEventHandler PropertyChanged;

        public string id => payment.id;
        private Payment payment { get; }
        /// <summary>
        /// For REFUND_TO_BUSINESS payments the other party is the receiver; for all others it is
        /// the sender.
        /// </summary>
        private Payment.Customer customer => payment.type == "REFUND_TO_BUSINESS" ? payment.receiver : payment.sender;
        public DateTime dailyClosureDate => payment.dailyClosure?.date ?? payment.insertDate;
        public DateTime insert_date => payment.insertDate;

        public string DayGroup { get; }

        private ImageBrush _userImage { get; set; }
        public ImageBrush UserImage
        {
            get
            {
                // The first read starts a download and returns null; the completed download stores
                // the brush and raises a change for UserImage. With no picture URL the image stays
                // null, and each read repeats the lookup.
                if (_userImage == null)
                {
                    LoadImage();
                }
                return _userImage;
            }
        }

        public string AmountToDisplay => Utilities.CentsToAmount(payment.amountUnit, payment.currency);
        public string SenderName => customer.name;
        public string InsertDate => TimeZoneInfo.ConvertTime(payment.insertDate, TimeZoneInfo.Local).ToShortTimeString();
        public bool IsNegative => payment.type == "REFUND_TO_BUSINESS";
        public bool IsRequest => payment.flow == Payment.Flow.CHARGE;

        public PaymentViewModel(Payment payment, ImageDownloadService imageDownloadService, PaymentUpdateUseCase paymentUpdate)
        {
            this.payment = payment;
            this.PaymentUpdateUseCase = paymentUpdate;
            this.ImageDownloadService = imageDownloadService;

            DayGroup = PrepareDayGroup(payment);
            SetupStatus();
        }

        private void SetupStatus()
        {
            // Only a PENDING payment starts as PENDING; every other payment status starts as
            // ACCEPTED, so a payment loaded as REFUND still shows Accepted.
            _paymentStatus = new BehaviorSubject<Status>(payment.status == Payment.Status.PENDING ? Status.PENDING : Status.ACCEPTED);

            // Each command emission fans out to two subscriptions: one moves the display status to
            // the in-progress value, and the other asks the use case for ACCEPTED on accept or
            // REFUND on refuse.
            _acceptCommand.AsObservable().Select(_ => Status.ACCEPTING).Subscribe(_paymentStatus);
            _acceptCommand.AsObservable().Select(_ => new PaymentUpdateUseCase.Update(payment, Payment.Status.ACCEPTED)).Subscribe(PaymentUpdateUseCase.UpdatePaymentRequest);
            _refuseCommand.AsObservable().Select(_ => Status.REFUSING).Subscribe(_paymentStatus);
            _refuseCommand.AsObservable().Select(_ => new PaymentUpdateUseCase.Update(payment, Payment.Status.REFUND)).Subscribe(PaymentUpdateUseCase.UpdatePaymentRequest);

            // Each answer from the use case both posts a workflow event and sets the final status,
            // where anything other than ACCEPTED becomes REFUSED. ObserveOnDispatcher keeps these
            // property notifications on the UI thread.
            PaymentUpdateUseCase.UpdatedPayment.Subscribe(payment => NotifyPaymentStatusChanged(payment));
            PaymentUpdateUseCase.UpdatedPayment.Select(payment => payment.status == Payment.Status.ACCEPTED ? Status.ACCEPTED : Status.REFUSED).ObserveOnDispatcher().Subscribe(_paymentStatus);
            // Every status, the in-progress ones too, is shown through the flags below.
            _paymentStatus.Subscribe(_ =>
            {
                // This also runs once during construction, because the BehaviorSubject replays its
                // current value on subscribe.
                NotifyPropertyChanged(nameof(Accepting));
                NotifyPropertyChanged(nameof(Refusing));
                NotifyPropertyChanged(nameof(Accepted));
                NotifyPropertyChanged(nameof(Refused));
                NotifyPropertyChanged(nameof(JustAccepted));
            });
        }

        private void NotifyPaymentStatusChanged(Payment payment)
        {
            // Only ACCEPTED and CANCELED payments post a workflow event.
            if (payment.status == Payment.Status.ACCEPTED)
            {
                this.PostWorkFlowEventAsync(WorkFlowEventType.IncomingPaymentAccepted, payment);
            }
            else if (payment.status == Payment.Status.CANCELED)
            {
                this.PostWorkFlowEventAsync(WorkFlowEventType.IncomingPaymentRejected, payment);
            }
        }

        private void NotifyPropertyChanged(String propertyName)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
        }

        private void LoadImage()
        {
            // Takes the first profile picture; a null anywhere in the chain or an empty picture
            // list leaves the image unset.
            var url = customer?.profilePictures?.data?.FirstOrDefault()?.url;
            if (url == null) return;

            // The brush is built and stored on the dispatcher, so the ImageBrush belongs to the UI
            // thread.
            ImageDownloadService.downloadImage(url).ObserveOnDispatcher().Select(bitmap => new ImageBrush()
            {
                ImageSource = bitmap
            }).Subscribe(brush =>
            {
                _userImage = brush;
                NotifyPropertyChanged(nameof(UserImage));
            });
        }

        private string PrepareDayGroup(Payment payment)
        {
            // Groups by the closure date when one exists, otherwise by the insert date, matching
            // dailyClosureDate.
            if (payment.dailyClosure?.date != null)
            {
                return Utilities.GetFuzzyDateGroup(payment.dailyClosure.date);
            }

            return Utilities.GetFuzzyDateGroup(payment.insertDate);
        }

        /// <summary>
        /// The four flags compare against the single current status, so at most one is Visible;
        /// while PENDING, all four are Collapsed.
        /// </summary>
        public Visibility Accepting
                    => _paymentStatus.Value == Status.ACCEPTING
                    ? Visibility.Visible
                    : Visibility.Collapsed;

        public Visibility Accepted
                    => _paymentStatus.Value == Status.ACCEPTED
                    ? Visibility.Visible
                    : Visibility.Collapsed;

        public Visibility Refusing
                    => _paymentStatus.Value == Status.REFUSING
                    ? Visibility.Visible
                    : Visibility.Collapsed;

        public Visibility Refused
                    => _paymentStatus.Value == Status.REFUSED
                    ? Visibility.Visible
                    : Visibility.Collapsed;

        public Visibility JustAccepted
                    => Visibility.Collapsed;

        public Visibility Failed
                    => Visibility.Collapsed;
    }
}

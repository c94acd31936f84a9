// WORKFLOW: on login, perform polling until logout

using System;
using System.Windows;
using ZalmeroApp = BelveZo;

namespace BelveZo.Utils
{
    public class AutoPollingManager
    {

        /// <summary>
        /// When this holds a number of seconds, each payment request arms a one-shot timer that
        /// posts PaymentRequestTimedOut after that delay; null skips it.
        /// </summary>
        public static readonly int? REMOTE_PAYMENT_TIMEOUT_SEC = null;  // null to disable

        /// <summary>
        /// This is the idle timer. When it elapses, the UI is locked and polling stops unless a
        /// payment is pending; incoming payments and user input restart its countdown.
        /// </summary>
        private LockGuiTimer LockGuiTimer;

        public static AutoPollingManager Instance { get; private set; }
        /// <summary>
        /// MainWindow.instance must already exist, because the constructor subscribes to its
        /// WorkFlowEvent. The idle timer and polling start at once, which matches LoggedIn starting
        /// as true.
        /// </summary>
        internal static void Init(ZalmeroApp.UseCases.PaymentsPollingUseCase pollingEngine)
        {
            Instance = new AutoPollingManager(pollingEngine);
            Instance.Start();
        }

        private ZalmeroApp.UseCases.PaymentsPollingUseCase PollingEngine { get; }

        private bool PendingPayment { get; set; }
        private bool LoggedIn { get; set; } = true;
        private bool UiLocked { get; set; }

        /// <summary>
        /// Monitor locks are re-entrant, so StopPolling and LockUI_StopPolling can take this lock
        /// again when they are reached from a handler that already holds it.
        /// </summary>
        private Object EvManLock = new Object();

        private void OnWorkFlowEvent(object sender, WorkFlowEventArgs e)
        {
            lock(EvManLock)
            {
                NordaVio.Api.log?.Debug($"{nameof(AutoPollingManager)}: WorkFlowEvent: {e.EventType}");

                switch (e.EventType)
                {
                    case WorkFlowEventType.PaymentRequestIssued:

                        // While a request is pending, the idle timer is stopped so the UI cannot
                        // lock in the middle of a payment.
                        PendingPayment = true;
                        LockGuiTimer.Stop();
                        PollingEngine.EnsureIsRunning();

                        SetPaymentRequestTimeout();

                        break;

                    case WorkFlowEventType.PaymentRequestAccepted:
                    case WorkFlowEventType.PaymentRequestRejected:
                    case WorkFlowEventType.PaymentRequestCancelled:
                    case WorkFlowEventType.PaymentRequestTimedOut:

                        // Start restarts the idle timer only if it is not already running, unlike
                        // ResetTimer_KeepPolling, which restarts the countdown.
                        PendingPayment = false;
                        if(LoggedIn) this.Start();
                        break;

                    case WorkFlowEventType.IncomingPaymentAccepted:
                    case WorkFlowEventType.IncomingPaymentRejected:
                    case WorkFlowEventType.IncomingPaymentArrived:

                        if(LoggedIn) this.ResetTimer_KeepPolling();
                        break;
                   
                    case WorkFlowEventType.UserInput:
                        // Input while the lock popup is shown does not restart the countdown; only
                        // UnlockUI_ResumePolling resumes polling.
                        if(!UiLocked && LoggedIn) this.ResetTimer_KeepPolling();
                        break;

                    case WorkFlowEventType.UILocked:
                        // UiLocked follows the events that LockUI_StopPolling and
                        // UnlockUI_ResumePolling post, not the popup calls themselves.
                        UiLocked = true;
                        break;
                    case WorkFlowEventType.UIUnlocked:
                        UiLocked = false;
                        break;

                    case WorkFlowEventType.Login:
                        LoggedIn = true;
                        this.ResetTimer_KeepPolling();
                        break;
                    case WorkFlowEventType.Logout:
                        // After logout, resolution, incoming-payment and input events check
                        // LoggedIn and leave polling stopped until Login.
                        LoggedIn = false;
                        StopPolling();
                        break;

                    
                }
            }
        }

        private AutoPollingManager(ZalmeroApp.UseCases.PaymentsPollingUseCase pollingEngine)
        {
            this.PollingEngine = pollingEngine ?? throw new ArgumentNullException(nameof(pollingEngine));

            // workflow event handling
            MainWindow.instance.WorkFlowEvent += this.OnWorkFlowEvent;

            // The timer uses the default interval and does not auto-reset, so it fires once per
            // Start or Reset.
            LockGuiTimer = new LockGuiTimer(this.OnLockTimerElapsed);
        }

        public void Start()
        {
            LockGuiTimer.Start();
            PollingEngine.EnsureIsRunning();
        }

        public void ResetTimer_KeepPolling()
        {
            // The countdown restarts from the full interval even if the timer is running. With the
            // default 60 seconds, input at 50 s pushes the lock to 110 s.
            NordaVio.Api.log?.Debug($"Resetting UILock timer...");
            LockGuiTimer.Reset();
            PollingEngine.EnsureIsRunning();
        }

        /// <summary>
        /// Called after idle timeout.
        /// </summary>
        private void OnLockTimerElapsed()
        {
            lock(EvManLock)
            {
                // A tick during a pending payment is ignored. The timer already stopped itself
                // before calling here, so it stays off until the request resolves and Start runs.
                if(!PendingPayment)
                {
                    LockUI_StopPolling();
                }
            }
        }

        // WORKFLOW

        private void StopPolling()
        {
            lock(EvManLock)
            {
                NordaVio.Api.log?.Debug($"{nameof(AutoPollingManager)}: Stopping polling.");
                PollingEngine.StopPolling();
                LockGuiTimer.Stop();
            }
        }

        private void LockUI_StopPolling()
        {
            lock(EvManLock)
            {
                NordaVio.Api.log?.Info($"{nameof(AutoPollingManager)}: Locking UI for inactivity...");
                PollingEngine.StopPolling();
                LockGuiTimer.Stop();
                // The popup receives UnlockUI_ResumePolling as its unlock callback.
                MainWindow.instance.PopupLockUIGui.Show(this.UnlockUI_ResumePolling);
                this.PostWorkFlowEventAsync(WorkFlowEventType.UILocked);

            }

        }

        public void UnlockUI_ResumePolling()
        {
            lock(EvManLock)
            {
                // Only the log line depends on UiLocked; the popup is hidden and polling restarts
                // in every case.
                if(UiLocked)
                {
                    NordaVio.Api.log?.Info($"{nameof(AutoPollingManager)}: Unlocking UI...");
                }

                // UI interaction must run in UI thread
                Application.Current.Dispatcher.BeginInvoke(
                    System.Windows.Threading.DispatcherPriority.Normal,
                    new System.Action(() => {
                        MainWindow.instance.PopupLockUIGui.Hide();
                    }));
                this.PostWorkFlowEventAsync(WorkFlowEventType.UIUnlocked);

                this.Start();
            }
        }

        // COMMUNICATION TIMEOUT

        private void SetPaymentRequestTimeout()
        {
            if(REMOTE_PAYMENT_TIMEOUT_SEC.HasValue)
            {
                // Each call creates its own unstored one-shot timer. For example, a value of 30
                // posts PaymentRequestTimedOut 30 seconds after the request is issued.
                new LockGuiTimer(
                    () => this.PostWorkFlowEventAsync(WorkFlowEventType.PaymentRequestTimedOut),
                    false,
                    REMOTE_PAYMENT_TIMEOUT_SEC.Value
                ).Start();
            }
        }


    }
}

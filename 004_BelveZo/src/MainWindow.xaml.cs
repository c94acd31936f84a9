/*
 * Runs the application's main window. The constructor hooks global exception reporting, builds the
 * SDK client (in sandbox mode when the environment reports staging), hides every overlay panel and
 * posts a MainWindowCreated workflow event. On load, the window applies the certificate preference
 * and renames saved token files so that authenticateWithToken.json belongs to the current
 * environment. If a token or stores.bin exists, it skips activation and runs a profile request
 * behind the loading screen; otherwise the user types an activation code, which runs an Auth
 * request. Each request is kept in the shared static lastRequest so the toast's retry can run it
 * again, and key, mouse and tutorial changes reach WorkFlowEvent subscribers.
 */
using NordaVio;
using System;
using System.Threading.Tasks;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Media.Effects;
using System.Windows.Threading;
using System.Diagnostics;
using System.IO;
using BelveZo.Requests;
using BelveZo.Utils;
using System.Windows.Interop;
using BelveZo.Properties;

namespace BelveZo
{
    /// <summary>
    /// Interaction logic for MainWindow.xaml
    /// </summary>
    public partial class MainWindow : System.Windows.Window
    {

        // common
        public static BaseClassRequest lastRequest = null;
        /// <summary>
        /// Set to the machine name in the constructor and later passed as the first argument to
        /// Api.UpdateExtraInfo.
        /// </summary>
        public static string friendlyName = "";

        // SDK
        internal Api apiSDK;
        internal WallyMessageResponse wmr;

        // widgets
        public static MainWindow instance;

        /// <summary>
        /// Raised directly by PostWorkFlowEventAsync, so subscribers run on the posting thread
        /// before the post returns.
        /// </summary>
        public event WorkFlowEventHandler WorkFlowEvent;

        // config constants
        private const string PREFERENCES_IGNORECERTIFICATE = "IgnoreCertificate";

        /// <summary>
        /// Named elements such as TutorialGUI are only usable after InitializeComponent, so every
        /// visibility setup comes after it.
        /// </summary>
        public MainWindow()
        {
            // global exceptions logger
            AppDomain.CurrentDomain.UnhandledException += new UnhandledExceptionEventHandler(CurrentDomain_UnhandledException);
            // Both handlers are registered before anything else, so an unhandled exception raised
            // later in this constructor or afterwards is shown in a message box.
            TaskScheduler.UnobservedTaskException += new EventHandler<UnobservedTaskExceptionEventArgs>(TaskScheduler_UnobservedTaskException);


            InitializeComponent();

            this.apiSDK = new Api();
            // Staging builds talk to the sandbox; Window_Loaded uses the same check to pick which
            // saved token file becomes active.
            if (FensaVan.Environment.IsStaging())
            {
                this.apiSDK.SetSandBox(true);
            }

            MainWindow.friendlyName = System.Environment.MachineName;
            // Static handle so other code can reach this window without holding a reference.
            instance = this;

            // Every overlay starts hidden; Window_Loaded shows the loading overlay only when saved
            // credentials exist.
            AppWindowGUI.Visibility = Visibility.Hidden;
            TutorialGUI.Visibility = Visibility.Hidden;
            // Both hooks post TutorialStarted or TutorialClosed, depending on the panel's current
            // visibility.
            TutorialGUI.IsVisibleChanged += TutorialGUI_IsVisibleChanged;
            TutorialGUI.TutorialVisibilityChanged += OnTutorialVisibilityChanged;
            LoadigGUI.Visibility = Visibility.Hidden;
            ActivationCodeRequestGUI.Visibility = Visibility.Hidden;
            ConfirmationPopupGUI.Visibility = Visibility.Hidden;
            DeviceTokenGUI.Visibility = Visibility.Hidden;
            OptionsMenuGUI.Visibility = Visibility.Hidden;
            DailyClosureGUI.Visibility = Visibility.Hidden;
            PopupGUI.Visibility = Visibility.Hidden;
            NewReleaseAvailableGUI.Visibility = Visibility.Hidden;
            ContactUsGUI.Visibility = Visibility.Hidden;
            PopupLockUIGui.Visibility = Visibility.Hidden;

            // If no handler has subscribed yet, this post does nothing, because
            // PostWorkFlowEventAsync skips a null event.
            PostWorkFlowEventAsync(this, WorkFlowEventType.MainWindowCreated);
        }

        /// <summary>
        /// Shows the message and the stack trace of a task exception that nothing observed.
        /// </summary>
        void TaskScheduler_UnobservedTaskException(object sender, UnobservedTaskExceptionEventArgs e)
        {
            MessageBox.Show(string.Format(
                    "An unhandled exception occurred: {0}", 
                    e.Exception.Message) + "\n" + e.Exception.StackTrace, 
                "Error",
                MessageBoxButton.OK, 
                MessageBoxImage.Error);
        }


        /// <summary>
        /// ExceptionObject is typed as object, so ToString is used rather than Exception members.
        /// </summary>
        void CurrentDomain_UnhandledException(object sender, UnhandledExceptionEventArgs e)
        {
            MessageBox.Show(
                string.Format(
                    "An unhandled exception occurred: {0}", 
                    e.ExceptionObject.ToString()), 
                "Error",
                MessageBoxButton.OK, 
                MessageBoxImage.Error);
        }

        /// <summary>
        /// Each edit clears the error state; confirm is enabled only at full length, e.g. with
        /// MaxLength 8, seven characters keep it grey and the eighth turns border and button to the
        /// Accent colour.
        /// </summary>
        private void ActivationCode_TextChanged(object sender, TextChangedEventArgs e)
        {
            activationCodeError.Visibility = Visibility.Hidden;
            activationCode.Foreground = Brushes.Black;

            // abilito il link "conferma" solo se quantomeno la lunghezza è sufficente
            if (activationCode.Text.Length == activationCode.MaxLength)
            {
                activationCode.BorderBrush = (System.Windows.Application.Current.Resources["Accent"] as SolidColorBrush);
                confirmButtonBorder.IsEnabled = true;

            }
            else
            {
                activationCode.BorderBrush = Brushes.LightGray;
                confirmButtonBorder.IsEnabled = false;
                
            }
        }

        private void ConfirmButton_MouseDown(object sender, MouseButtonEventArgs e)
        {

        }

        /// <summary>
        /// ActivationCode_KeyDown also calls this with null sender and args, so neither may be used
        /// here. Input and button are disabled while the Auth request runs, and the request is
        /// stored as lastRequest so Retry can resend it.
        /// </summary>
        private void ConfirmButtonBorder_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");

            if (!String.IsNullOrEmpty(activationCode.Text?.Trim()))
            {
                activationCode.IsEnabled = false;
                confirmButtonBorder.IsEnabled = false;

                var request = new Auth(
                    activationCode.Text, 
                    "");
                MainWindow.lastRequest = request;
                CustomTask.Run(request.ExecAPI, true, Properties.Resources.HomeAcceptingButton, request.ThenDoThis, false);


    		}
        }

        /// <summary>
        /// Background follows IsEnabled, so both the length check and the disabling on click
        /// recolour the button without setting colours themselves.
        /// </summary>
        private void ConfirmButtonBorder_IsEnabledChanged(object sender, DependencyPropertyChangedEventArgs e)
        {

            if ((bool)e.NewValue)
            {
                confirmButtonBorder.Background = ( System.Windows.Application.Current.Resources["Accent"] as SolidColorBrush);

            }
            else
            {
                confirmButtonBorder.Background = Brushes.LightGray;
            }

        }

        /// <summary>
        /// Opens the signup address from resources through the shell's default handler.
        /// </summary>
        private void RegisterOnSite_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            System.Diagnostics.Process.Start(Properties.Resources.URL_BUSINESS_SIGNUP);
        }

        /// <summary>
        /// Enter acts like clicking confirm.
        /// </summary>
        private void ActivationCode_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Return)
            {
                ConfirmButtonBorder_MouseDown(null, null);
            }
        }

        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            // A failed connectivity check shows the network toast; otherwise any earlier toast is
            // hidden.
            if (!FensaVan.Network.CheckForInternetConnection())
                Utilities.ShowToast(Properties.Resources.HomeNetworkError, Properties.Resources.errorConnectionMessage);
            else
                Utilities.HideToast();

            // ATTIVO IL FOCUS SUL CAMPO
            activationCode.Focus();


            // Only the exact strings "true" and "false" set the flag; anything else, including a
            // missing key or "True", writes "false" and leaves Api.IgnoreCertificate unchanged.
            switch (AppConfiguration.CheckConfiguration(PREFERENCES_IGNORECERTIFICATE))
            {
                case "true":
                    Api.IgnoreCertificate = true;
                    break;
                case "false":
                    Api.IgnoreCertificate = false;
                    break;
                default:
                    AppConfiguration.SaveConfiguration(PREFERENCES_IGNORECERTIFICATE, "false");
                    break;
            }


            // ENVIRONMENT MANAGEMENT
            if (FensaVan.Environment.IsStaging())
            {
                
                // In staging, an active token from another environment is first parked as _PROD,
                // which frees the name for a parked staging token to move in; the order of the two
                // moves matters.
                if (File.Exists("authenticateWithToken.json")
                    && this.apiSDK.GetAuthenticationFromJSON("").envType !="STAGING")
                {
                    File.Move("authenticateWithToken.json", "authenticateWithToken_PROD.json");
                }

                if (File.Exists("authenticateWithToken_STAGING.json"))
                {
                    File.Move("authenticateWithToken_STAGING.json", "authenticateWithToken.json");
                }
            }
            else
            {
                // Mirror of the staging branch: a staging token is parked aside before a parked
                // production token becomes active.
                if (File.Exists("authenticateWithToken.json")
                    && this.apiSDK.GetAuthenticationFromJSON("").envType == "STAGING")
                {
                    File.Move("authenticateWithToken.json", "authenticateWithToken_STAGING.json");
                }

                if (File.Exists("authenticateWithToken_PROD.json"))
                {
                    File.Move("authenticateWithToken_PROD.json", "authenticateWithToken.json");
                }
            }


            // Either file counts as a previous activation, so the activation screen is bypassed
            // and the saved credentials are checked with a profile request.
            if (System.IO.File.Exists("authenticateWithToken.json")
                || System.IO.File.Exists("stores.bin"))
            {
                Utilities.firstRun = false;

                Api.UpdateExtraInfo(
                    MainWindow.friendlyName,
                    "Zalmero",
                    "Zalmero Business",
                    Utilities.GetAppVersion(),
                    "");

                // Attivo la schermata di Loading sopra alle attività
                LoadigGUI.Visibility = Visibility.Visible;

                // Stored as lastRequest so the toast's Retry can repeat the profile request after
                // a connection failure.
                var request = new ProfileMeRequest();
                MainWindow.lastRequest = request;
                CustomTask.Run(request.ExecAPI, true, Properties.Resources.HomeConnecting, request.ThenDoThis, true);
            }
        }

        /// <summary>
        /// The handler unsubscribes while it rewrites the document, since clearing and adding
        /// blocks raise TextChanged again, and resubscribes at the end.
        /// </summary>
        private void Title_TextChanged(object sender, TextChangedEventArgs e)
        {
            this.title.TextChanged -= Title_TextChanged;
            string content = new TextRange(this.title.Document.ContentStart, this.title.Document.ContentEnd).Text;

            // Text with a "§TAG_" marker is rebuilt as one centred paragraph by
            // Utilities.ElaborateText; other text only has the fixed product phrase coloured with
            // Accent.
            if (content.Contains("§TAG_"))
            {
                this.title.Document.Blocks.Clear();

                Paragraph paragraphTitle = new Paragraph();
                paragraphTitle.TextAlignment = TextAlignment.Center;

                Utilities.ElaborateText(ref paragraphTitle, content);
                this.title.Document.Blocks.Add(paragraphTitle);

            }
            else
            {
                Utilities.HighLightText(this.title, "Zalmero Business",
                (SolidColorBrush)(System.Windows.Application.Current.Resources["Accent"] as SolidColorBrush));
            }

            this.title.TextChanged += Title_TextChanged;
        }

        private void Button_Click(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            // Closes the no-connection toast without retrying anything.
            noConnectionToast.Visibility = Visibility.Hidden;
        }

        /// <summary>
        /// Reruns whatever request was stored last, with the connecting message and true as the
        /// final argument, whatever the first call used; with no stored request it only hides the
        /// toast.
        /// </summary>
        private void Retry_PreviewMouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            Utilities.HideToast();

            var request = MainWindow.lastRequest;
            if (request == null)
                return;
            CustomTask.Run(request.ExecAPI, true, Properties.Resources.HomeConnecting, request.ThenDoThis, true);
        }

        private void NoActivationCode_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            ActivationCodeRequestGUI.Visibility = Visibility.Visible;
            // Focus moves to the panel's TAXVATCode field so the user can type at once.
            ActivationCodeRequestGUI.TAXVATCode.Focus();
        }

        private void TutorialGUI_IsVisibleChanged(object sender, DependencyPropertyChangedEventArgs e)
        {
            // IsVisibleChanged can be attached to other elements; only the tutorial panel posts
            // events.
            if (sender != this.TutorialGUI)
                return;

            if (this.TutorialGUI.Visibility == Visibility.Visible)
                PostWorkFlowEventAsync(this, WorkFlowEventType.TutorialStarted);
            else
                PostWorkFlowEventAsync(this, WorkFlowEventType.TutorialClosed);
        }

        private void OnTutorialVisibilityChanged(object sender, DependencyPropertyChangedEventArgs e)
        {
            if (this.TutorialGUI.Visibility == Visibility.Visible)
                PostWorkFlowEventAsync(this, WorkFlowEventType.TutorialStarted);
            else
                PostWorkFlowEventAsync(this, WorkFlowEventType.TutorialClosed);
        }

        /// <summary>
        /// The base handler runs first; OriginalSource is posted as sender so subscribers see the
        /// element actually hit.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            PostWorkFlowEventAsync(e.OriginalSource, WorkFlowEventType.UserInput, /* payload  */ null);
        }

        protected override void OnMouseDown(MouseButtonEventArgs e)
        {
            base.OnMouseDown(e);
            PostWorkFlowEventAsync(e.OriginalSource, WorkFlowEventType.UserInput, /* payload  */ null);
        }

        public void PostWorkFlowEventAsync(object sender, WorkFlowEventType eventType, object payload = null)
        {
            PostWorkFlowEventAsync(sender, new WorkFlowEventArgs(eventType, payload));
        }

        /// <summary>
        /// Throws on null args; with no subscribers the post is a no-op.
        /// </summary>
        public void PostWorkFlowEventAsync(object sender, WorkFlowEventArgs e)
        {
            if (e == null)
                throw new ArgumentNullException("e");

            if (WorkFlowEvent != null)
                WorkFlowEvent(sender, e);
        }
    }
}

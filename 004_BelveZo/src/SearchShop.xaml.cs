/*
 * A user types a tax code. After a one-second pause on a valid length, the control fetches the
 * matching shops page by page and fills the shop list. Picking a shop fills the contact list with
 * its email and phone. Picking a contact enables the button that requests an activation token for
 * that shop by EMAIL or SMS. The si array and the chooseShop items share indexes. Any edit to the
 * code, and hiding the control, resets the later steps.
 */
using BelveZo.Properties;
using NordaVio;
using System;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;
using System.Windows.Media;

namespace BelveZo
{
    /// <summary>
    /// Interaction logic for ActivationCode.xaml
    /// </summary>

    public partial class ActivationCodeRequest : UserControl
    {
        /// <summary>
        /// Text of exactly 11 or 16 characters is the only length that starts the lookup timer.
        /// </summary>
        public const int PIVA_LENGTH = 11;     //PARTITA IVA
        public const int CF_LENGTH = 16;      //CODICE FISCALE
        /// <summary>
        /// Debounce timer: each text change stops it and a valid length restarts it, so the lookup
        /// runs one second after the last keystroke.
        /// </summary>
        readonly System.Windows.Threading.DispatcherTimer finshTyping = new System.Windows.Threading.DispatcherTimer();
        /// <summary>
        /// Shops gathered across every page; index i matches chooseShop item i. It is null when no
        /// valid result is loaded.
        /// </summary>
        private ShopInfo[] si = null;

        /// <summary>
        /// Filled by JSON deserialization of the response's "data" array, so the field names must
        /// match the response keys.
        /// </summary>
        internal class ShopInfo
        {
            public string id = "";
            public string name = "";
            public string address = "";
            public string phone_number = "";
            public string email_address = "";
        }

        public ActivationCodeRequest()
        {
            InitializeComponent();
            // Setup delay detection of typing
            finshTyping.Interval = TimeSpan.FromSeconds(1);
            finshTyping.Tick += new EventHandler(FinshTyping_Tick);
        }
        /// <summary>
        /// Runs once per pause, because it stops the timer first. The calls are synchronous on the
        /// UI thread, and the input is disabled while they run.
        /// </summary>
        private void FinshTyping_Tick(object sender, EventArgs e)
        {
            string msgerr = "";
            // Stop timer
            finshTyping.Stop();
            TAXVATCode.IsEnabled = false;
            WallyMessageResponse resultCode = MainWindow.instance.apiSDK.RequestRecoveries("", TAXVATCode.Text, "");
            if (resultCode.Status)
            {
                //decodifico shop address 
                Newtonsoft.Json.Linq.JObject jsonAll = null;
                // Paging cursor: null for the first page, then the last shop of the previous page.
                ShopInfo prevId = null;
                do
                {
                    // Later pages pass the previous page's last shop id as the third argument to
                    // fetch the next batch.
                    if (prevId != null) resultCode = MainWindow.instance.apiSDK.RequestRecoveries("", TAXVATCode.Text, prevId.id);
                    // On a failed page it logs the error, shows a popup and re-enables input, then
                    // returns. Shops from earlier pages stay in si but are never added to the
                    // list.
                    if (!resultCode.Status)
                    {
                        if (resultCode.Error == ZalmeroErrors.ERROR_WALLY_ERROR_96)
                            msgerr = Properties.Resources.antiHammeringError;
                        else msgerr = Properties.Resources.HomeNetworkMessage;
                        Api.log?.Error("Exception during " + "FinshTyping_Tick" + ": " + resultCode.Error);
                        Api.log?.Error("Exception during " + "FinshTyping_Tick" + ": " + "Request (taxcode,shop id): " + TAXVATCode.Text + "," + (prevId != null ? prevId.id : null));
                        Api.log?.Debug(resultCode.Response);
                        TAXVATCode.IsEnabled = true;
                        MainWindow.instance.PopupGUI.DisplayPopUpAttention(msgerr);
                        return;
                    }
                    string fixstr = resultCode.Response;
                    jsonAll = Newtonsoft.Json.Linq.JObject.Parse(fixstr);
                    var SI = Newtonsoft.Json.JsonConvert.DeserializeObject<ShopInfo[]>(jsonAll.SelectToken("data").ToString());
                    // Pages are appended in order. For example, a first page of 3 shops and a
                    // second of 2 leave si with 5 entries.
                    if (si == null) si = SI;
                    else si = ((si ?? Enumerable.Empty<ShopInfo>()).Concat(SI)).ToArray();
                    if (SI.Length > 0) //esiste almeno un id
                        prevId = SI[SI.Length - 1];
                    else
                    {
                        // An empty page discards everything collected so far and shows the
                        // activation-not-complete message in the error box.
                        si = null;
                        ReactiveTaxCodeAfterError(Properties.Resources.activationNotCompleteLink);
                    }
                } while (((bool)jsonAll.SelectToken("has_more")) == true);

                if (si != null)
                {
                    if (si.Length > 0)
                    {
                        // Each shop becomes a "name - address" item, added in si order so
                        // SelectedIndex can index si directly.
                        foreach (var s in si)
                        {
                            chooseShop.Items.Add(s.name + " - " + s.address);
                            prevId = s;
                        }
                        chooseShopCodeTitle.Foreground = Brushes.Black;
                        chooseShop.IsEnabled = true;
                    }
                    else
                    {
                        ReactiveTaxCodeAfterError(Properties.Resources.errorNoShopFoundV2);
                    }
                }
            }
            else
            {
                // A failed first request shows the no-shop message inline rather than the popup
                // used for failed later pages.
                ReactiveTaxCodeAfterError(Properties.Resources.errorNoShopFoundV2);
            }
            TAXVATCode.IsEnabled = true;
        }

        /// <summary>
        /// Turns the code red and replaces the error box content with a paragraph built by
        /// Utilities.ElaborateText, which receives RejectRequest_MouseDown as its handler.
        /// </summary>
        private void ReactiveTaxCodeAfterError(string msgerr)
        {
            TAXVATCode.Foreground = Brushes.Red;
            TAXVATCodeError.Document.Blocks.Clear();
            var paragraph = new Paragraph();
            Utilities.ElaborateText(ref paragraph, msgerr, RejectRequest_MouseDown);
            TAXVATCodeError.Document.Blocks.Add(paragraph);
            TAXVATCodeError.Visibility = Visibility.Visible;
        }

        private void GetActivationCode_IsEnabledChanged(object sender, DependencyPropertyChangedEventArgs e)
        {
            // Accent background when enabled and light grey when disabled, so the button's look
            // follows IsEnabled.
            if ((bool)e.NewValue == true)
                getActivationCode.Background = Application.Current.Resources["Accent"] as System.Windows.Media.SolidColorBrush;
            else
                getActivationCode.Background = System.Windows.Media.Brushes.LightGray;
        }

        private void GetActivationCode_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            if (getActivationCode.IsEnabled == false)
            {
                return;
            }
            // Requires a loaded, non-empty shop list and a selected shop before it calls the API.
            if ((si == null) || (si != null && si.Length == 0) || chooseShop.SelectedIndex < 0)
            {
                return;
            }
            string where = "";
            // Index 0 is the email and 1 is the phone, the order ChooseShop_Selected adds them in.
            // Any other index leaves where empty.
            switch (chooseWhere.SelectedIndex)
            {
                case 0: where = "EMAIL"; break;
                case 1: where = "SMS"; break;
            }
            // Requests the token for the selected shop's id, sending the chosen channel name.
            WallyMessageResponse resultCode = MainWindow.instance.apiSDK.RequestActivationToken("", si[chooseShop.SelectedIndex].id, where);
            string caughtMessage = "";
            string title = "";
            if (resultCode.Status == false)
            {
                title = Properties.Resources.popUpTitleText;
                // Error 96 gets its own message; every other failure shows the network message.
                if (resultCode.Error == ZalmeroErrors.ERROR_WALLY_ERROR_96)
                    caughtMessage = Properties.Resources.antiHammeringError;
                else
                    caughtMessage = Properties.Resources.HomeNetworkMessage;
                MainWindow.instance.PopupGUI.DisplayPopUpAttention(caughtMessage);
            }
            else
            {
                title = Properties.Resources.codeSentTitle;
                switch (chooseWhere.SelectedIndex)
                {
                    case 0: caughtMessage = Properties.Resources.emailSent; break;
                    case 1: caughtMessage = Properties.Resources.smsSent; break;
                }
                // The channel-specific line comes first, followed by the common code-sent text on
                // a new line.
                caughtMessage += "\n" + Properties.Resources.codeSentMessage;
                MainWindow.instance.PopupGUI.DisplayPopUp(title, caughtMessage, true, "", "");
            }
            // The control hides after success or failure, which makes UserControl_IsVisibleChanged
            // reset its fields.
            this.Visibility = Visibility.Collapsed;
        }
        private void RejectRequest_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            this.Visibility = Visibility.Collapsed;
        }
        private void TextBox_KeyDown(object sender, KeyEventArgs e)
        {
            Key key = e.Key;
        }

        /// <summary>
        /// Every edit clears the earlier result and disables the later steps. For a 16-character
        /// code, the timer starts at 11 characters, the 12th character stops it, and it starts
        /// again only at 16.
        /// </summary>
        private void TextBox_TextChanged(object sender, TextChangedEventArgs e)
        {
            // Reset the timer
            finshTyping.Stop();
            TAXVATCodeError.Visibility = Visibility.Collapsed;
            TAXVATCodeError.Document.Blocks.Clear();
            TAXVATCode.Foreground = Brushes.Black;
            TAXVATCodeTitle.Foreground = Brushes.Black;
            chooseShop.IsEnabled = false;
            chooseShopCodeTitle.Foreground = Brushes.LightGray;
            chooseWhere.IsEnabled = false;
            chooseWhereTitle.Foreground = Brushes.LightGray;
            chooseShop.Items.Clear();
            si = null;
            chooseWhere.Items.Clear();
            if ((TAXVATCode.Text.Length == PIVA_LENGTH)
                || (TAXVATCode.Text.Length == CF_LENGTH)
                )
            {
                // Start the timer
                finshTyping.Start();
            }
        }

        /// <summary>
        /// Fills the contact list with the shop's email and then its phone. It disables the request
        /// button until a contact is picked.
        /// </summary>
        private void ChooseShop_Selected(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            if (chooseShop.SelectedIndex < 0) return;
            chooseWhereTitle.Foreground = Brushes.Black;
            chooseWhere.IsEnabled = true;
            chooseWhere.SelectedIndex = -1;
            chooseWhere.Items.Clear();
            chooseWhere.Items.Add(si[chooseShop.SelectedIndex].email_address);
            chooseWhere.Items.Add(si[chooseShop.SelectedIndex].phone_number);
            getActivationCode.IsEnabled = false;
            getActivationCode.Background = Brushes.LightGray;
        }
        private void ChooseWhere_Selected(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            // Enables the request button as soon as any contact is selected.
            getActivationCode.Background = (System.Windows.Media.Brush)this.FindResource("Accent");
            getActivationCode.IsEnabled = true;
        }

        private void UserControl_IsVisibleChanged(object sender, DependencyPropertyChangedEventArgs e)
        {
            // When shown, it focuses the code box so the user can type at once.
            if ((bool)e.NewValue == true)
            {
                TAXVATCode.Focus();
                Keyboard.Focus(TAXVATCode);
            }
            else
            {
                TAXVATCodeTitle.Foreground = Brushes.Black;
                TAXVATCodeError.Document.Blocks.Clear();
                TAXVATCodeError.Visibility = Visibility.Collapsed;
                // Clearing the text raises TextChanged if the text was not already empty, and that
                // also resets si and the lists.
                TAXVATCode.Text = "";
                chooseShopCodeTitle.Foreground = Brushes.Black;
                chooseShopCodeError.Document.Blocks.Clear();
                chooseShopCodeError.Visibility = Visibility.Collapsed;
                chooseShop.Items.Clear();

                chooseWhereTitle.Foreground = Brushes.Black;
                chooseWhereError.Document.Blocks.Clear();
                chooseWhereError.Visibility = Visibility.Collapsed;
                chooseWhere.Items.Clear();
            }
        }
    }
}

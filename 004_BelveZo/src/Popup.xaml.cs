/*
 * Fills a message popup's title and text, then shows either an OK button alone or OK beside a
 * sign-up button. The sign-up label and link come from the caller, or from resources when the
 * caller passes empty strings. The link is stored in the button's Tag until a click opens it with
 * the shell, and closing only hides the control.
 */
using NordaVio;
using System.Diagnostics;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace BelveZo
{
    public partial class Popup : UserControl
    {
        public Popup()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Uses the resource title; empty caption or link fall back to defaults in DisplayPopUp.
        /// </summary>
        public void DisplayPopUpAttention(string message, bool onlyOK = false, string caption = "", string newURL = "")
        {
            DisplayPopUp(Properties.Resources.popUpTitleText, message, onlyOK, caption, newURL);
        }

        public void DisplayPopUp(string title, string message, bool onlyOK, string caption, string newURL)
        {
            popUpTitle.Text = title;
            messagePopUp.Text = message;
            if (onlyOK)
            {
                signUpGrid.Visibility = Visibility.Hidden;
                // OK moves to column 1 when it stands alone and to column 2 when sign-up is shown.
                Grid.SetColumn(okGrid, 1);
            }
            else
            {
                signUpGrid.Visibility = Visibility.Visible;

                if (caption.Length != 0)
                {
                    signUp.Text = caption;
                } else
                {
                    signUp.Text = Properties.Resources.signUpButton;
                }

                if (newURL.Length != 0)
                {
                    signUp.Tag = newURL;
                } else
                {
                    signUp.Tag = Properties.Resources.URL_BUSINESS_SIGNUP;
                }

                Grid.SetColumn(okGrid, 2);
            }

            Visibility = Visibility.Visible;
        }

        private void ClosePopUp_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            Visibility = Visibility.Hidden;
        }

        private void SignUp_MouseDown(object sender, MouseButtonEventArgs e)
        {
            Api.log.Info("CLICK");
            // Tag holds the link set by the most recent DisplayPopUp call that showed the sign-up
            // button.
            Process.Start((string) signUp.Tag);
        }
    }
}

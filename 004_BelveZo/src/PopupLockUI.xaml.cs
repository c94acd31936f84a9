/*
 * Lock overlay whose texts come from localized resources. Show makes it visible and stores an
 * optional callback. Clicking the close element collapses it and runs that callback once. Hide
 * collapses it without running the callback.
 */
using System;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using System.Windows;
using System.Windows.Controls;
using BelveZo.Properties;
using NordaVio;

namespace BelveZo
{
    /// <summary>
    /// Interaction logic for PopupLockUI.xaml
    /// </summary>
    public partial class PopupLockUI : UserControl
    {
        /// <summary>
        /// Set by Show and cleared after ClosePopUp_MouseDown runs it, so each Show arms the
        /// callback for at most one close.
        /// </summary>
        private Action oneTimeOnCloseAction;

        private System.Resources.ResourceManager ResourceManager
        {
            get { return Properties.Resources.ResourceManager; }
        }

        public PopupLockUI()
        {
            InitializeComponent();
            // All three texts are read from resources at construction, so a culture change after
            // this point does not update them.
            lockUiTitle.Text = ResourceManager.GetString("lockUITitleText");
            lockUiMessage.Text = ResourceManager.GetString("lockUIMessageText");
            unlockUiBtn.Content = ResourceManager.GetString("lockUIButtonText");
            lockUiMessage.Visibility = Visibility.Visible;
            unlockUiBtn.Visibility = Visibility.Visible;
        }
        public void Show(Action onclose = null)
        {
            // Overwrites any callback still pending from an earlier Show; passing null leaves
            // nothing to run.
            this.oneTimeOnCloseAction = onclose;
            this.Visibility = Visibility.Visible;
        }
        public void Hide()
        {
            // Does not touch oneTimeOnCloseAction, so a callback stored earlier stays until the
            // next Show replaces it or a close click runs it.
            this.Visibility = Visibility.Collapsed;
        }
        private void ClosePopUp_MouseDown(object sender, EventArgs e)
        {
            Api.log?.Info("CLICK: ClosePopUp_MouseDown");
            // The overlay collapses before the callback runs, so the callback sees it already
            // hidden.
            this.Visibility = Visibility.Collapsed;
            if (oneTimeOnCloseAction != null)
            {
                oneTimeOnCloseAction();
                // Clearing afterwards stops a second close click from running the same callback
                // again.
                oneTimeOnCloseAction = null;
            }
        }
    }
}

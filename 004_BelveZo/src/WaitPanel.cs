/*
 * Runs a response-returning call on the calling thread while optionally showing the main window's
 * loading overlay, retrying the call on failure. Show locks, configures the overlay through the
 * window's dispatcher, and then calls HandleResponse up to three times. It stores the last result
 * in MainWindow.instance.wmr, runs the follow-up action, and finally hides the overlay unless a
 * background was requested. The shorter constructors fill in defaults and chain to the
 * five-argument one.
 */
using System;
using System.Threading;
using System.Windows;
using System.Windows.Media;
using NordaVio;

namespace BelveZo
{
    public class WaitPanel
    {
        string message;
        Func<WallyMessageResponse> APIToCall;
        Action ThenDoThis;
        bool showAnimation;
        bool showBackground;

        /// <summary>
        /// The follow-up action may be null; Show then skips it.
        /// </summary>
        public WaitPanel(Func<WallyMessageResponse> APIToCall, bool showAnimation, String message, Action ThenDoThis, bool showBackground)
        {
            this.APIToCall = APIToCall;
            this.message = message;
            this.ThenDoThis = ThenDoThis;
            this.showAnimation = showAnimation;
            this.showBackground = showBackground;
        }

        public WaitPanel(Func<WallyMessageResponse> func2Call, bool showAnimation, Action doThis) : this(func2Call, showAnimation, "", doThis, false) { }

        public WaitPanel(Func<WallyMessageResponse> func2Call, Action doThis) : this(func2Call, false, "", doThis, false) { }

        public WaitPanel(Func<WallyMessageResponse> func2Call, bool showAnimation, String message) : this(func2Call, showAnimation, message, null, false) { }
        public WaitPanel(Func<WallyMessageResponse> func2Call, bool showAnimation) : this(func2Call, showAnimation, "") { }
        /// <summary>
        /// With only a function, the animation is shown, the message is empty, there is no
        /// follow-up and no background.
        /// </summary>
        public WaitPanel(Func<WallyMessageResponse> func2Call) : this(func2Call, true) { }

        public WallyMessageResponse HandleResponse()
        {
            // Returns null when no function was given; Show turns that into an ERROR_EXCEPTION
            // response.
            return APIToCall?.Invoke();
        }

        public void Show()
        {
            // Locking the type object rather than the instance means Show runs one at a time
            // across every WaitPanel and thread.
            lock (typeof(WaitPanel))
            {
                if (showAnimation)
                {
                    // Invoke is synchronous, so the overlay is set up before the first call
                    // starts.
                    MainWindow.instance.Dispatcher.Invoke(
                          delegate ()
                          {
                              MainWindow.instance.LoadigGUI.Visibility = Visibility.Visible;
                              MainWindow.instance.LoadigGUI.backgroundLogo.Visibility = this.showBackground ? Visibility.Visible : Visibility.Collapsed;
                              MainWindow.instance.LoadigGUI.mainGrid.Background = MainWindow.instance.LoadigGUI.backgroundLogo.Visibility == Visibility.Visible ? Brushes.White : Brushes.Transparent;
                              MainWindow.instance.LoadigGUI.waitMessage.Text = message;
                              MainWindow.instance.LoadigGUI.waitMessage.Visibility = MainWindow.instance.LoadigGUI.waitMessage.Text.Length != 0 ? Visibility.Visible : Visibility.Collapsed;
                          }, System.Windows.Threading.DispatcherPriority.Normal);
                }

                int attempts = 0;
                // Example: three failures run the call at attempts 0, 1 and 2, with two 500 ms
                // sleeps between them, then leave the loop.
                while (true)
                {
                    // The follow-up action can read the final result from this shared field.
                    MainWindow.instance.wmr = HandleResponse();
                    if (MainWindow.instance.wmr == null)
                        MainWindow.instance.wmr = new WallyMessageResponse(ZalmeroErrors.ERROR_EXCEPTION);
                    if (MainWindow.instance.wmr.Status || (!MainWindow.instance.wmr.Status && attempts == 2))
                    {
                        break;
                    }

                    attempts++;
                    Thread.Sleep(500);
                }
                ThenDoThis?.Invoke();

                // This condition reduces to !showBackground, so with a background the overlay
                // stays visible after Show returns.
                if ((showAnimation && !showBackground) || (!showAnimation && !showBackground))
                {
                    MainWindow.instance.Dispatcher.Invoke(
                             delegate ()
                             {
                                 MainWindow.instance.LoadigGUI.Visibility = Visibility.Collapsed;
                             }, System.Windows.Threading.DispatcherPriority.Normal);
                }
            }
        }
    }
}

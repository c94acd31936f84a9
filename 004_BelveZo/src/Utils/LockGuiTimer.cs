/*
 * Wraps a WPF DispatcherTimer as a delayed callback. Start begins the countdown only when the
 * timer is idle, and Reset restarts it from the full interval. Each tick stops the timer before
 * running the handler and restarts it afterwards only when autoReset is true. Ticks that arrive
 * while Reset is between its Stop and Start are skipped through a TransactionalFlag, and Start,
 * Stop and Reset all lock on the timer object.
 */
using Microsoft.Win32;
using Microsoft.Win32.SafeHandles;
using System;
using System.Security.AccessControl;
using System.Windows;

namespace BelveZo.Utils
{
    using AutoResetTimer = System.Windows.Threading.DispatcherTimer;

    // GENERAL MECHANISM

    public class LockGuiTimer
    {
        public const int INTERVAL_SECONDS = 60;

        private AutoResetTimer timer;
        private Action Handler { get; }
        private bool AutoReset { get; }



        /// <summary>
        /// Allows a callback to be performed after delay. 
        /// </summary>
        /// <param name="onTimerElapsed"></param>
        /// <param name="autoReset"></param>
        /// <param name="overrideInterval"></param>
        public LockGuiTimer(Action onTimerElapsed, bool autoReset = false, int? overrideInterval = null)
        {
            this.Handler = onTimerElapsed ?? throw new ArgumentNullException(nameof(onTimerElapsed));
            this.AutoReset = autoReset;
            // overrideInterval is in seconds; null falls back to INTERVAL_SECONDS, which is 60
            // seconds.
            this.timer = new AutoResetTimer
            {
                Interval = TimeSpan.FromSeconds(overrideInterval ?? INTERVAL_SECONDS)
            };
            this.timer.Tick += Timer_Elapsed;
        }

        public void Start()
        {
            lock(timer)
            {
                if(!timer.IsEnabled)
                {
                    timer.Start();
                }
            }
        }

        public void Stop()
        {
            lock(timer)
            {
                timer.Stop();
            }
        }

        private void Timer_Elapsed(object sender, object e)
        {
            if(this.Resetting.IsSet)
            {
                return;
            }
            // Stopping first makes the default one-shot mode fire once per Start.
            this.Stop();
            this.Handler();

            if(AutoReset)
            {
                this.Reset();
            }
        }

        // SPECIAL FUNCTIONALITIES

        private TransactionalFlag Resetting { get; } = new TransactionalFlag();

        /// <summary>
        /// Restart timer after it has been stopped.
        /// </summary>
        public void Reset()
        {
            lock(timer)
            {
                // The flag covers the Stop/Start pair, so Timer_Elapsed ignores a tick raised in
                // between.
                using(Resetting.Set())
                {
                    timer.Stop();
                    timer.Start();
                }
            }
        }

    }
}

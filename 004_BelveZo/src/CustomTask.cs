using NordaVio;
using System;
using System.Threading.Tasks;

namespace BelveZo
{
    /// <summary>
    /// Runs a request through a WaitPanel on a worker thread, so the window stays responsive while
    /// the call, its retries and the follow-up run.
    /// </summary>
    public static class CustomTask
    {
        public static Task Run(Func<WallyMessageResponse> APIToCall, bool showAnimation, string message, Action ThenDoThis, bool showBackground = false)
        {
            return Task.Run(() => new WaitPanel(APIToCall, showAnimation, message, ThenDoThis, showBackground).Show());
        }
    }
}

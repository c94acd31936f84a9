using System;
using NordaVio;

namespace BelveZo.Utils
{
    public static class Extensions
    {
        /// <summary>
        /// Any exception from posting is logged and swallowed, so callers never see a posting
        /// failure.
        /// </summary>
        public static void PostWorkFlowEventAsync(this object s, WorkFlowEventType eventType, object payload = null)
        {
            try
            {
                MainWindow.instance.PostWorkFlowEventAsync(s, eventType, payload);
            }
            catch(Exception ex)
            {
                var sender = s?.GetType()?.Name;
                var eventName = eventType.GetType().Name + ": " + eventType.ToString();
                Api.log?.Error($"Exception during PostWorkFlowEventAsync.Sender {sender}, {eventName}", ex);
            }
        }
    }
}

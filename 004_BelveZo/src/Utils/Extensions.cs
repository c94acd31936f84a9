/*
 * Extension helpers usable on any object: one forwards a workflow event with an optional payload
 * to the main window, logging an error instead of throwing on failure; the other finds the first
 * visual descendant of a given type.
 */
using System;
using System.Windows;
using NordaVio;

namespace BelveZo.Utils
{
    public static class Extensions
    {
        public static void PostWorkFlowEventAsync(this object s, WorkFlowEventType eventType, object payload = null)
        {
            try
            {
                MainWindow.instance.PostWorkFlowEventAsync(s, eventType, payload);
            }
            catch(Exception ex)
            {
                var sender = s?.GetType()?.Name;
                // This produces, for example, "WorkFlowEventType: Login".
                var eventName = eventType.GetType().Name + ": " + eventType.ToString();
                Api.log?.Error($"Exception during PostWorkFlowEventAsync.Sender {sender}, {eventName}", ex);
            }
        }

        /// <summary>
        /// The first visual descendant of type T, or null.
        /// </summary>
        public static T GetChildOfType<T>(this DependencyObject obj) where T : DependencyObject
        {
            return AppWindow.FindVisualChild<T>(obj);
        }
    }
}

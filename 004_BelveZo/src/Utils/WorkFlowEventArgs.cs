/*
 * Carries a workflow event's type and an optional payload, null when omitted, to WorkFlowEvent
 * handlers such as AutoPollingManager's.
 */
using System;

namespace BelveZo.Utils
{ 
    // API

    public class WorkFlowEventArgs : EventArgs
    {
        public WorkFlowEventType EventType { get; }
        public object Payload { get; }

        public WorkFlowEventArgs(WorkFlowEventType eventType, object payload = null)
        {
            this.EventType = eventType;
            this.Payload = payload;
        }
    }
}

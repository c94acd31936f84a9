namespace BelveZo.Utils
{
    /// <summary>
    /// The steps of the app's workflow, posted by MainWindow.PostWorkFlowEventAsync to the
    /// handlers of MainWindow.WorkFlowEvent.
    /// </summary>
    public enum WorkFlowEventType
    {
        UserInput,
        MainWindowCreated,
        TutorialStarted,
        TutorialClosed,
        Login,
        Logout,
        PaymentRequestIssued,
        PaymentRequestAccepted,
        PaymentRequestRejected,
        PaymentRequestCancelled,
        PaymentRequestTimedOut,
        IncomingPaymentAccepted,
        IncomingPaymentRejected,
        IncomingPaymentArrived,
        UILocked,
        UIUnlocked
    }

    public delegate void WorkFlowEventHandler(object sender, WorkFlowEventArgs e);
}

namespace BelveZo
{
    /// <summary>
    /// A payment of the lists kept in AppWindow: the JSON record of BasePaymentItem.
    /// </summary>
    public class PaymentItem : BasePaymentItem
    {
    }
}

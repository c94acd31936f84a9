/*
 * Plain classes with only auto-properties that describe a payment item. The item carries an id,
 * type, amount in integer units, currency, status flags and two date strings. Nested objects hold
 * the sender (with profile pictures), receiver, status owner and daily closure, each with its own
 * id and type. None of these classes holds any logic.
 */
namespace BelveZo
{
    public class BasePaymentItem
    {
        public string id { get; set; }
        public string type { get; set; }
        /// <summary>
        /// The amount is an int in units, so values are whole numbers with no fractional part.
        /// </summary>
        public int amount_unit { get; set; }
        public string currency { get; set; }
        public string status { get; set; }
        public bool status_ownership { get; set; }
        public bool expired { get; set; }
        /// <summary>
        /// Metadata declares only a private property, so nothing on it is reachable from outside
        /// the class.
        /// </summary>
        public Metadata metadata { get; set; }
        public SenderData sender { get; set; }
        public ReceiverData receiver { get; set; }        
        public SatusOwner status_owner { get; set; }
        public DailyClosureData daily_closure { get; set; }
        /// <summary>
        /// Both dates stay as raw strings; nothing here parses or checks them.
        /// </summary>
        public string insert_date { get; set; }
        public string expire_date { get; set; }
    }

    public class Metadata
    {
        private string data { get; set; }
    }

    public class PictureData
    {
        public string id { get; set; }
        public string url { get; set; }
        public int width { get; set; }
        /// <summary>
        /// The property name is spelled "heigth"; any code or data that binds by name has to use
        /// that exact spelling.
        /// </summary>
        public int heigth { get; set; }
        public bool is_original { get; set; }
	}
    public class Profile_pictures
    {
        public bool has_more { get; set; }
        /// <summary>
        /// The picture array comes paired with a has_more flag in the same object.
        /// </summary>
        public PictureData[] data { get; set; }
    }
    public class DailyClosureData
    {       
        public string id { get; set; }
        public string date { get; set; }
    }
    public class SatusOwner
    {
        public string id { get; set; }
        public string type { get; set; }
    }
    public class ReceiverData
    {
        public string id { get; set; }
        public string type { get; set; }
    }
public class SenderData
{
public string id { get; set; }
public string type { get; set; }
public string name { get; set; }
public Profile_pictures profile_pictures { get; set; }
}
}

using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;

namespace ZalmeroNetSDK
{
    /// <summary>
    /// A payment as the payments API returns it; the JSON's snake_case fields (amount_unit,
    /// insert_date, daily_closure, profile_pictures) fill the camelCase members. Two payments are
    /// equal when every field is.
    /// </summary>
    public class Payment
    {
        public enum Status { PENDING, ACCEPTED, CANCELED, REFUND }

        /// <summary>
        /// CHARGE: a payment the shop asks of a customer; PAYMENT: one a customer sends.
        /// </summary>
        public enum Flow { CHARGE, PAYMENT }

        public class Customer
        {
            public string name { get; set; }
            public ProfilePictures profilePictures { get; set; }
        }

        public class ProfilePictures
        {
            public List<Picture> data { get; set; }
        }

        public class Picture
        {
            public string url { get; set; }
        }

        public class DailyClosure
        {
            public DateTime date { get; set; }
        }

        public string id { get; set; }
        public string type { get; set; }
        public Flow flow { get; set; }
        public Status status { get; set; }
        public int amountUnit { get; set; }
        public string currency { get; set; }
        public Customer sender { get; set; }
        public Customer receiver { get; set; }
        public DailyClosure dailyClosure { get; set; }
        public DateTime insertDate { get; set; }

        public override bool Equals(object obj)
        {
            return obj is Payment other && JToken.DeepEquals(JObject.FromObject(this), JObject.FromObject(other));
        }

        public override int GetHashCode()
        {
            return id?.GetHashCode() ?? 0;
        }
    }
}

namespace NordaVio
{
    /// <summary>
    /// Outcome of one API call: Status is true for a 2xx answer, Response holds the raw JSON text
    /// the server sent (also on an error), Error tells why a call failed.
    /// </summary>
    public class WallyMessageResponse
    {
        public bool Status { get; set; }
        public ZalmeroErrors Error { get; set; }
        public string Response { get; set; }

        public WallyMessageResponse() { }

        public WallyMessageResponse(ZalmeroErrors error)
        {
            Error = error;
            Status = false;
        }
    }

    /// <summary>
    /// Why a call failed. A server error body {"code": N, ...} maps to ERROR_WALLY_ERROR_N when that
    /// member exists, else to ERROR_WALLY_ERROR.
    /// </summary>
    public enum ZalmeroErrors
    {
        NO_ERROR,
        /// <summary>No answer from the server (network, address, timeout) or a local fault.</summary>
        ERROR_EXCEPTION,
        ERROR_WALLY_ERROR,
        /// <summary>Too many requests in a short time (anti-hammering).</summary>
        ERROR_WALLY_ERROR_96
    }
}

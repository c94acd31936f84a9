namespace NordaVio.Datatypes
{
    /// <summary>
    /// The device's credentials, kept in authenticateWithToken.json after activation: the token
    /// that signs requests and the environment ("PROD" or "STAGING") it was issued for.
    /// </summary>
    public class Authentication
    {
        public string token { get; set; }
        public string envType { get; set; }
    }
}

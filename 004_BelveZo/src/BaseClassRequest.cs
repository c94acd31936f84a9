/*
 * Abstract base for requests: subclasses implement ExecAPI, which returns a WallyMessageResponse,
 * and ThenDoThis; password starts null.
 */
using BelveZo.Properties;
using NordaVio;

namespace BelveZo
{
    public abstract class BaseClassRequest
    {
        protected string password = null;
        protected BaseClassRequest() { }
        public abstract WallyMessageResponse ExecAPI();
        public abstract void ThenDoThis();
    }
}

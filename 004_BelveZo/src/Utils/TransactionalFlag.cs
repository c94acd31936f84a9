/*
 * A flag that stays set while a disposable token is outstanding. Set creates the token or returns
 * the existing one, and disposing the token clears the flag. Because nested Set calls share one
 * token, the first Dispose clears the flag for every holder.
 */
using System;

namespace BelveZo.Utils
{
    public sealed class TransactionalFlag
    {
        public bool IsSet
        {
            get
            {
                lock(toklock)
                {
                    return this.token != null;
                }
            }
        }

        public IDisposable Set()
        {
            lock (toklock)
            {
                if (this.token == null)
	            {
                    token = new Token(this);
	            }
                return token;
            }
        }

        object toklock = new object();
        private Token token;

        private class Token : IDisposable
        {
            /// <summary>
            /// Null if disposed
            /// </summary>
            TransactionalFlag Owner { get; set; }

            public Token(TransactionalFlag owner)
            {
                this.Owner = owner;
            }

            public void Dispose()
            {
                // Repeated Dispose does nothing once Owner has been cleared.
                if(Owner == null)
                {
                    return;
                }

                lock(this.Owner.toklock)
                {
                    this.Owner.token = null;
                }
                this.Owner = null;
            }

        }


    }
}

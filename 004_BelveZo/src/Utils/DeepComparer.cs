using System;
using System.Linq;

namespace BelveZo.Utils
{
    /// <summary>
    /// Comparer needed by Observable's DistinctUntilChanged. 
    /// Two List<Payment> objects are considered distict if one of their Payment items has a different field, no matter how deep. 
    /// </summary>
    class DeepComparer<T> : System.Collections.Generic.IEqualityComparer<T>
    {
        /// <summary>
        /// Two enumerables are equal when their items are equal in the same order. Each item is
        /// compared with its own Equals.
        /// </summary>
        public bool Equals(T x, T y)
        {
            if (ReferenceEquals(x, y) || System.Collections.Generic.EqualityComparer<T>.Default.Equals(x, y))
            {
                return true;
            }
            if (x is System.Collections.IEnumerable ex && y is System.Collections.IEnumerable ey)
            {
                return ex.Cast<object>().SequenceEqual(ey.Cast<object>());
            }

            return false;
        }
        
        public int GetHashCode(T obj)
        {
            if (!(obj is System.Collections.IEnumerable e))
            {
                return obj.GetHashCode();
            }

            // The hash depends on order. For item hashes 1 then 2: 17*23+1 = 392, then 392*23+2 =
            // 9018. A null item throws.
            return e.Cast<object>().Select(o => o.GetHashCode()).Aggregate(17, (a, p) => 23 * a + p);
        }
    }
}

/*
 * Two sequences are equal when they are the same reference, equal by default, or hold equal
 * elements in order. Hashes combine element hashes as 23*a+p starting from 17, so [1,2] hashes to
 * 9018.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace BelveZo.Utils
{
    class EnumerableComparer<T> : System.Collections.Generic.IEqualityComparer<System.Collections.Generic.IEnumerable<T>>
    {
        public bool Equals(IEnumerable<T> x, IEnumerable<T> y)
        {
            return ReferenceEquals(x, y) || System.Collections.Generic.EqualityComparer<IEnumerable<T>>.Default.Equals(x, y) || x.SequenceEqual(y);
        }

        public int GetHashCode(IEnumerable<T> obj)
        {
            return obj.Select(e => e.GetHashCode()).Aggregate(17, (a, p) => 23 * a + p);
        }
    }
}

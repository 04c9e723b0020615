/*
 * Adds an in-place sort for observable collections. Items are moved one at a time, so bound views
 * get individual move changes instead of losing the whole collection.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;

namespace Obterex.TV.Helpers
{
    public static class MyExtensions
    {
        public static void Sort<T>(this ObservableCollection<T> observable, IComparer<T> comparer)
        {
            List<T> sorted = observable.ToList();
            sorted.Sort(comparer);
            var ptr = 0;
            // When the item at ptr is not the one the sorted copy has there, it is moved to its
            // sorted index and ptr stays put. For example, [c,a,b] becomes [a,b,c] after one move
            // at ptr 0, and ptr then walks to the end.
            while (ptr < sorted.Count)
            {
                if (!observable[ptr].Equals(sorted[ptr]))
                {
                    var t = observable[ptr];
                    observable.RemoveAt(ptr);
                    observable.Insert(sorted.IndexOf(t), t);
                }
                else
                    ptr++;
            }
        }
    }
}

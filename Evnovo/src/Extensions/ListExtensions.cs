namespace Evnovo.Extensions
{
    using System;
    using System.Collections.Generic;

    /// <summary>
    /// Extension methods for lists.
    /// </summary>
    public static class ListExtensions
    {
        private static readonly Random rnd = new Random();

        /// <summary>
        /// Puts the items of the list in a random order, in place (Fisher-Yates).
        /// </summary>
        public static void Shuffle<T>(this IList<T> list)
        {
            for (int i = list.Count - 1; i > 0; i--)
            {
                int j;
                lock (rnd) j = rnd.Next(i + 1);
                T tmp = list[i];
                list[i] = list[j];
                list[j] = tmp;
            }
        }
    }
}

/*
 * Holds a fixed set of key strings in one shared instance and answers whether a given key is among
 * them by exact, case-sensitive match.
 */
using System.Collections.Generic;

namespace Obterex.Engine.Helpers
{
    public class BlackList
    {
        public static BlackList Instance = new BlackList();

        private List<string> List = new List<string>
        {
            "5312T313T7D28",
            "5757R69746867",
            "8336357T2M372",
            "4G203620263L3",
            "520362026313G",
            "7362026313H20",
            "2T7173742Z444",
            "49463650545E4",
        };

        public bool IsBlackList(string key)
        {
            return List.Contains(key);
        }
        private BlackList() {}
    }
}

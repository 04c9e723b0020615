/*
 * Converts between the punching-system key strings used for control cards and the IofControlCard
 * enum, through one shared instance.
 */
using Obterex.Engine;

namespace Obterex.Impex
{
    public partial class IofUtils : ImportBase
    {
        public static IofUtils Instance = new IofUtils();

        private IofUtils() { }

        /// <summary>
        /// Matches exactly and case-sensitively. Any other key, including null, gives Unknown.
        /// </summary>
        public IofControlCard GetTypeCard(string key)
        {
            switch (key)
            {
                case "SI":
                    return IofControlCard.Sportident;
                case "Emit":
                    return IofControlCard.Emit;
                default:
                    return IofControlCard.Unknown;
            }
        }

        /// <summary>
        /// Unknown and any other value give "Default", which GetTypeCard maps back to Unknown. Only
        /// Sportident and Emit survive a round trip.
        /// </summary>
        public string GetKeyCard(IofControlCard type)
        {
            switch (type)
            {
                case IofControlCard.Sportident:
                    return "SI";
                case IofControlCard.Emit:
                    return "Emit";
                default:
                    return "Default";
            }
        }
    }
}

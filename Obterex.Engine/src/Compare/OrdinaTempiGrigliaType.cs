/*
 * Refines the OrdinaTempiGriglia base ordering with a tie-break chosen at construction. The
 * tie-break is Pettorale ascending, CalleRo ascending, or Cognome ignoring case. Any other
 * TypeOrdineStampa value leaves base ties at 0.
 */
using System;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
    public class OrdinaTempiGrigliaType : OrdinaTempiGriglia
    {
        /// <summary>
        /// Read only when the base comparison returns 0.
        /// </summary>
        private TypeOrdineStampa Type;

        public OrdinaTempiGrigliaType(TypeOrdineStampa type)
        {
            this.Type = type;
        }

        public override int Compare(DatiAtleta x, DatiAtleta y)
        {
            int baseO = base.Compare(x, y);

            if (baseO != 0)
            {
                return baseO;
            }
            else
            {
                switch (this.Type)
                {
                    case TypeOrdineStampa.Pettorale:
                        {
                            if (x.Pettorale == y.Pettorale)
                                return 0;

                            if (x.Pettorale < y.Pettorale)
                                return -1;

                            return 1;
                        }
                    case TypeOrdineStampa.Callero:
                        {
                            if (x.CalleRo == y.CalleRo)
                                return 0;

                            if (x.CalleRo < y.CalleRo)
                                return -1;

                            return 1;
                        }
                    case TypeOrdineStampa.Cognome:
                        {
                            // The true argument makes the comparison case-insensitive, so two
                            // spellings of the same surname that differ only in case tie.
                            return string.Compare(x.Cognome, y.Cognome, true);
                        }
                    default:
                        return 0;
                }

            }

        }
    }
}

/*
 * Ranks teams: complete ones come before those marked Incompleto, then lower Tempo comes first.
 * When Tempo is equal, the first relays' time lists, from GetTimes with each team's Gara1, are
 * compared item by item.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaTeamISF : IComparer<DatiTeamISF>
    {
        #region Costruttori

        public OrdinaTeamISF()
		{
        }

        #endregion
        #region Metodi di IComparer

        public int Compare(DatiTeamISF x, DatiTeamISF y)
		{
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

            if (!x.Incompleto && y.Incompleto)
                return -1;

            if (x.Incompleto && !y.Incompleto)
                return 1;

            if (x.Tempo == y.Tempo)
            {
                // The list tie-break runs only when both teams have a Staffetta1; otherwise equal
                // Tempo is a tie.
                if (x.Staffetta1 != null && y.Staffetta1 != null)
                {
                    List<TimeSpan> t1 = x.Staffetta1.GetTimes(x.Gara1);
                    List<TimeSpan> t2 = y.Staffetta1.GetTimes(y.Gara1);

                    // The first differing time decides, e.g. [10,20] sorts before [10,25]; with an
                    // equal prefix, the team with more times sorts first.
                    for (int n = 0; n < t1.Count; n++)
                    {
                        if (t2.Count <= n)
                            return -1;

                        if (t1[n] < t2[n])
                            return -1;

                        if (t1[n] > t2[n])
                            return 1;
                    }

                    if (t2.Count > t1.Count)
                        return 1;
                }

                return 0;
            }

            return x.Tempo < y.Tempo ? -1 : 1;
		}
		
		#endregion
    }
}

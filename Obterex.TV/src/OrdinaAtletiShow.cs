/*
 * Orders athletes by the ShowTime of their entry in a dictionary supplied at construction, so
 * earlier shows sort first.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.TV
{
    #region OrdinaAtleti
    public class OrdinaAtletiShow : IComparer<DatiAtleta>
    {
        /// <summary>
        /// The dictionary is held by reference, so entries added after construction are used too.
        /// </summary>
        private Dictionary<DatiAtleta, AutoTempi> AutoAtleti;
        public OrdinaAtletiShow(Dictionary<DatiAtleta, AutoTempi> autoAtleti)
        {
            AutoAtleti = autoAtleti;
        }

        #region IComparer Members

        /// <summary>
        /// Nulls and athletes with no entry sort first. For example, if x's ShowTime is one minute
        /// before y's, DateTime.Compare returns a negative value and x comes first.
        /// </summary>
        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;
            if (y == null)
                return 1;
            if (x == y)
                return 0;

            // Si assume che siano estratti dei dizionari
            // quindi le chiavi sono sicuramente presenti
            if (!AutoAtleti.TryGetValue(x, out AutoTempi tempiX))
                return -1;
            if (!AutoAtleti.TryGetValue(y, out AutoTempi tempiY))
                return 1;

            return DateTime.Compare(tempiX.ShowTime, tempiY.ShowTime);
        }
        #endregion

    }
    #endregion
}

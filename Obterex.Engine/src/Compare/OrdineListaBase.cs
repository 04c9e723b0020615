/*
 * Orders athletes by their Posizione in a base-list dictionary, looking each one up by Tessera and
 * then by WRE id. Athletes found under neither get int.MaxValue and so sort after every listed
 * one. A null argument sorts first.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdineListaBase : IComparer<DatiAtleta>
    {
        /// <summary>
        /// Dictionary given to the constructor and kept by reference; Tessera and WRE strings are
        /// looked up in the same key set.
        /// </summary>
        private Dictionary<string, ElencoListaBase> ListaBase;

        #region Costruttore

        public OrdineListaBase(Dictionary<string, ElencoListaBase> listabase)
        {
            this.ListaBase = listabase;
        }
        #endregion
        #region Metodi di IComparer

        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

            int px = this.GetPosizioneLista(x.Tessera, x.WRE);
            int py = this.GetPosizioneLista(y.Tessera, y.WRE);

            if (px == py)
                return 0;

            return px < py ? -1 : 1;
        }
        #endregion
        #region Metodi Privati

        /// <summary>
        /// Tries four keys in turn and the first hit wins: Tessera as given, Tessera upper-cased,
        /// WRE as given, WRE upper-cased. E.g. Tessera "ab12" missing but "AB12" at position 5
        /// gives 5.
        /// </summary>
        private int GetPosizioneLista(string tessera, string wreid)
        {
            if (!string.IsNullOrEmpty(tessera))
            {
                if (this.ListaBase.ContainsKey(tessera))
                {
                    return this.ListaBase[tessera].Posizione;
                }
                else
                {
                    // The upper-case retry helps only when keys are stored upper-case; a key
                    // stored in lower case is matched only by the exact try.
                    tessera = tessera.ToUpper();

                    if (this.ListaBase.ContainsKey(tessera))
                    {
                        return this.ListaBase[tessera].Posizione;
                    }
                }
            }

            if (!string.IsNullOrEmpty(wreid))
            {
                if (this.ListaBase.ContainsKey(wreid))
                {
                    return this.ListaBase[wreid].Posizione;
                }
                else
                {
                    wreid = wreid.ToUpper();

                    if (this.ListaBase.ContainsKey(wreid))
                    {
                        return this.ListaBase[wreid].Posizione;
                    }
                }
            }

            // Unlisted athletes all share int.MaxValue, so they tie and their mutual order is not
            // fixed.
            return int.MaxValue;
        }

        #endregion
    }
}

/*
 * Adapts DatiPosizioneKO.Compare to IComparer. It captures the position map and the
 * qualification-check flag at construction and passes both on every comparison.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaPosizioneKO : IComparer<DatiAtleta>
    {
        /// <summary>
        /// Held by reference, so any change the caller makes to the dictionary later is seen by
        /// subsequent comparisons.
        /// </summary>
        private Dictionary<string, DatiPosizioneKO> Posizioni;
        private bool ControllaQualificazione;

        public OrdinaPosizioneKO(Dictionary<string, DatiPosizioneKO> posizioni, bool controllaQualificazione)
        {
            this.Posizioni = posizioni;
            this.ControllaQualificazione = controllaQualificazione;
        }

        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            return DatiPosizioneKO.Compare(x, y, this.Posizioni, this.ControllaQualificazione);
        }
    }
}

/*
 * Holds one relay leg result: leg number, placing, time, status, gap and an athlete count, with no
 * behaviour of its own.
 */
using System;

namespace Obterex.Engine.Dati
{
    public class DatiPosizioneStaffetta
    {
        public int Frazione { get; set; }
        public int Posizione { get; set; }
        public TimeSpan Tempo { get; set; }
        public Obterex.Engine.Enums.TypeSituazione Situazione { get; set; }
        public TimeSpan Differenza { get; set; }
        public int AtletiCLA { get; set; }

        public DatiPosizioneStaffetta()
        {
        }
    }
}

/*
 * Holds one individual result row: placing, time, status, points, club points and a trail time,
 * with no behaviour of its own.
 */
using System;

namespace Obterex.Engine.Dati
{
    public class DatiPosizione
    {
        public int Posizione { get; set; }
        public TimeSpan Tempo { get; set; }
        public Obterex.Engine.Enums.TypeSituazione Situazione { get; set; }
        public double Punti { get; set; }

        public double PuntiSocieta { get; set; }
        public double TempoTrail { get; set; }

        public DatiPosizione()
        {
        }
    }
}

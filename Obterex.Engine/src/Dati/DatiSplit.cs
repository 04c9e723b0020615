using System;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// One leg of an athlete's course: leg and running time to a control, with its places.
    /// </summary>
    public class DatiSplit
    {
        /// <summary>Time of the leg alone.</summary>
        public TimeSpan TimeSplit { get; set; }
        /// <summary>Time from the start to the control.</summary>
        public TimeSpan TimeProgress { get; set; }
        public int Punto { get; set; }
        public bool Punzonato { get; set; }
        public bool Corretto { get; set; }
        /// <summary>The leg is a crossing (DatiAttraversamento).</summary>
        public bool Attraversamento { get; set; }
        /// <summary>The crossing took longer than its maximum.</summary>
        public bool SuperamentoMax { get; set; }
        public int PosSplit { get; set; }
        public int PosProgress { get; set; }
        /// <summary>The relay athlete who ran the leg.</summary>
        public int IdAtletaStaffetta { get; set; }
    }
}

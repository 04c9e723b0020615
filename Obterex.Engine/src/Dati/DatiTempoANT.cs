/*
 * Stores a timestamp flagged as start or finish; Finish is only the inverse view of Start, so only
 * Start is saved, and setting Finish to true makes Start false.
 */
using System;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiTempoANT : DatiSalvaBase
    {
        [SaveXml(Default = "")]
        public DateTime Tempo { get; set; }

        [SaveXml(Default = "True")]
        public bool Start { get; set; }

        public bool Finish
        {
            get
            {
                return !Start;
            }
            set
            {
                Start = !value;
            }
        }

        public DatiTempoANT()
        {
            Start = true;
        }
    }
}

/*
 * Holds one trail answer given at a point: time, answer and its original form, and flags for
 * doubles and lateness; DateTime and DTImportato carry no SaveXml attribute.
 */
using System;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiPuntoTrail : DatiSalvaBase
    {
        [SaveXml(Default = "0")]
        public int Tempo { get; set; }

        [SaveXml(Default = "")]
        public string Risposta { get; set; }

        [SaveXml(Default="")]
        public string RispostaOrig { get; set; }

        [SaveXml(Default = "False")]
        public bool Doppia { get; set; }

        [SaveXml(Default = "False")]
        public bool FuoriTempo { get; set; }

        public DateTime DateTime { get; set; }

        public bool DTImportato { get; set; }

        /// <summary>
        /// RispostaOrig is not set here, unlike Risposta, which starts empty.
        /// </summary>
        public DatiPuntoTrail()
        {
            Tempo = 0;
            Risposta = "";
            Doppia = false;
            FuoriTempo = false;
        }
    }
}

/*
 * Describes a checked leg between two control points, Punto1 and Punto2, with a maximum allowed
 * time TempoMax. The constructor sets defaults. The XML constructor chains to it, so values
 * missing from the node keep those defaults. Punto1Ex and Punto2Ex substitute fixed codes when the
 * leg begins at the start or ends at the finish.
 */
using System;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiAttraversamento : DatiSalvaBase
    {
        /// <summary>
        /// Keeps only hours, minutes and seconds of TempoMax, fixed on 1 January 2000, so an editor
        /// can show it.
        /// </summary>
        public DateTime TempoMaxEditor
        {
            get => new DateTime(2000, 1, 1, TempoMax.Hours, TempoMax.Minutes, TempoMax.Seconds);
            set => TempoMax = new TimeSpan(value.Hour, value.Minute, value.Second);
        }

        [SaveXml]
        public int Punto1 { get; set; }
        [SaveXml]
        public int Punto2 { get; set; }
        [SaveXml]
        public bool Punto1Start { get; set; }
        [SaveXml]
        public bool Punto2Finish { get; set; }
        [SaveXml]
        public TimeSpan TempoMax { get; set; }
        [SaveXml]
        public bool AnnullaTratta { get; set; }
        [SaveXml]
        public int Passaggio { get; set; }

        /// <summary>
        /// Returns -10 instead of Punto1 when Punto1Start is set, and Punto2Ex returns -20 when
        /// Punto2Finish is set.
        /// </summary>
        public int Punto1Ex => Punto1Start ? -10 : Punto1;
        public int Punto2Ex => Punto2Finish ? -20 : Punto2;

        public DatiAttraversamento()
        {
            Punto1 = 31;
            Punto2 = 32;
            TempoMax = new TimeSpan(0, 5, 0);
            AnnullaTratta = false;
            Punto1Start = false;
            Punto2Finish = false;
            Passaggio = 1;
        }

        internal DatiAttraversamento(XmlNode node) : this()
        {
            FromXml(node);
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("attraversamento");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            string a = "";
            if (Passaggio > 1)
                a = $" #{Passaggio}";
            // With defaults this yields "31 - 32 - " followed by TempoMax as formatted by
            // TsToString. Start and finish show as "ST" and "FN", and Passaggio 2 appends " #2".
            return $"{(Punto1Start ? "ST" : Punto1.ToString())} - {(Punto2Finish ? "FN" : Punto2.ToString())} - {Utils.Instance.TsToString(TempoMax)}{a}";
        }
    }
}

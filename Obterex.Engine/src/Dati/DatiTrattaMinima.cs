/*
 * Describes a leg from Punto1 to Punto2, where either end can instead be flagged as the start or
 * the finish, with a TempoMin time and a Passaggio number, and saves it as a tratta element.
 */
using System;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiTrattaMinima : DatiSalvaBase
    {
        [SaveXml]
        public int Punto1 { get; set; }

        [SaveXml]
        public int Punto2 { get; set; }

        [SaveXml]
        public bool Punto1Start { get; set; }

        [SaveXml]
        public bool Punto2Finish { get; set; }

        [SaveXml]
        public TimeSpan TempoMin { get; set; }

        /// <summary>
        /// Presents TempoMin as a time on 1 January 2000 and converts back keeping only hours,
        /// minutes and seconds: 0:01:30 becomes 2000-01-01 00:01:30. Days and milliseconds are
        /// dropped, so only values under 24 hours round-trip.
        /// </summary>
        public DateTime TempoMinEditor
        {
            get
            {
                return new DateTime(2000, 1, 1, TempoMin.Hours, TempoMin.Minutes, TempoMin.Seconds);
            }
            set
            {
                TempoMin = new TimeSpan(value.Hour, value.Minute, value.Second);
            }
        }
        /// <summary>
        /// Returns -10 in place of Punto1 when Punto1Start is set; Punto1 itself keeps its stored
        /// value either way.
        /// </summary>
        public int Punto1Ex
        {
            get
            {
                if (Punto1Start)
                {
                    return -10;
                }
                return Punto1;
            }
        }
        /// <summary>
        /// Same rule for the other end: -20 replaces Punto2 when Punto2Finish is set, and Punto2
        /// stays stored.
        /// </summary>
        public int Punto2Ex
        {
            get
            {
                if (Punto2Finish)
                {
                    return -20;
                }
                return Punto2;
            }

        }

        [SaveXml]
        public int Passaggio { get; set; }

        public DatiTrattaMinima()
        {
            Punto1 = 31;
            Punto2 = 32;
            TempoMin = new TimeSpan(0, 1, 0);
            Punto1Start = false;
            Punto2Finish = false;
            Passaggio = 1;
        }

        internal DatiTrattaMinima(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("tratta");

            base.ToXml(writer);

            writer.WriteEndElement();
        }

        /// <summary>
        /// Builds text such as "ST - 45 - &lt;time&gt; #2": ST or FN replace a flagged end, the
        /// time comes from Utils.Instance.TsToString, and the # suffix appears only when Passaggio
        /// is above 1.
        /// </summary>
        public override string ToString()
        {
            string passaggio = "";
            if (Passaggio > 1)
            {
                passaggio = string.Format(" #{0}", Passaggio);
            }
            return string.Format("{0} - {1} - {2}{3}", Punto1Start ? "ST" : Punto1.ToString(), Punto2Finish ? "FN" : Punto2.ToString(), Utils.Instance.TsToString(TempoMin), passaggio);
        }
    }
}

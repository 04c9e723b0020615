/*
 * Carries a race's identity and state without the full race data. CreaHeader copies five fields
 * from a DatiGara. The internal constructor marks the header as not open and sets ClassificaMD to
 * true. ToXml wraps the base serialization in a "gara" element.
 */
using System;
using System.Xml;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiGaraHeader : DatiSalvaBase
    {
        [SaveXml]
        public int IdGara { get; set; }
        [SaveXml]
        public string DescrizioneGara { get; set; }
        [SaveXml]
        public DateTime DataGara { get; set; }
        [SaveXml]
        public TypeStatoGara StatoGara { get; set; }
        [SaveXml]
        public string Uid { get; set; }
        [SaveXml(Default = "True")]
        public bool ClassificaMD { get; set; }
        /// <summary>
        /// Reading has a side effect: a DataGara with a year below 100, such as the default
        /// DateTime with year 1, is replaced by DateTime.Now, and only the date part is returned.
        /// </summary>
        public virtual DateTime DataEditor
        {
            get
            {
                if (DataGara.Year < 100)
                    DataGara = System.DateTime.Now;
                return DataGara.Date;
            }
            set => DataGara = value;
        }
        /// <summary>
        /// Not saved and not set by CreaHeader.
        /// </summary>
        public TimeSpan Partenza { get; set; }

        /// <summary>
        /// ClassificaMD and Partenza are not copied, so ClassificaMD stays true from the
        /// constructor. A null gara throws when its fields are read.
        /// </summary>
        public static DatiGaraHeader CreaHeader(DatiGara gara)
        {
            return new DatiGaraHeader
            {
                IdGara = gara.IdGara,
                DescrizioneGara = gara.DescrizioneGara,
                DataGara = gara.DataGara,
                StatoGara = gara.StatoGara,
                Uid = gara.Uid
            };
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("gara");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return DescrizioneGara;
        }

        internal DatiGaraHeader()
        {
            StatoGara = TypeStatoGara.FileNonAperto;
            ClassificaMD = true;
        }
    }
}

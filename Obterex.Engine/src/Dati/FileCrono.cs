/*
 * Stores race timing state and a list of recorded times in XML under an "opzioni" root stamped
 * with VERSION. ToXml writes the root, then the inherited content, then each time inside "ts".
 * LoadXml reverses this, accepting only a matching version. GetNextId hands out ids from the
 * persisted Counter, so ids continue across a save and reload.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using Evnovo.Xml;
using Obterex.Engine.Attributes;
using Obterex.Engine.Exceptions;

namespace Obterex.Engine.Dati
{
    public class FileCrono : DatiSalvaBase
    {
        private const string VERSION = "2.21";

        public List<DatiTempo> Tempi = new List<DatiTempo>();

        [SaveXml]
        public bool GaraAperta { get; set; }

        [SaveXml]
        public DateTime TempoPartenza { get; set; }

        [SaveXml]
        public int Counter { get; set; }

        [SaveXml]
        public bool Start { get; set; }

        public FileCrono()
        {
            GaraAperta = false;
            TempoPartenza = DateTime.Now;
            Counter = 0;
            Start = false;
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("opzioni");
            writer.WriteAttributeString("version", VERSION);
            base.ToXml(writer);
            writer.WriteStartElement("ts");
            foreach (var item in Tempi)
            {
                item.ToXml(writer);
            }
            writer.WriteEndElement();
            writer.WriteEndElement();
        }

        /// <summary>
        /// Ids start at 1. At int.MaxValue the counter resets to 0 and the next id is 1 again
        /// instead of overflowing.
        /// </summary>
        public int GetNextId()
        {
            if (Counter == int.MaxValue)
            {
                Counter = 0;
            }
            return ++Counter;
        }

        /// <summary>
        /// Tempi is cleared before loading, so an unreadable file or a missing root leaves an empty
        /// list with no error.
        /// </summary>
        public void LoadXml(string file)
        {
            Tempi.Clear();
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch
            {
                return;
            }

            var node = doc.SelectSingleNode("opzioni");
            if (node == null)
            {
                return;
            }

            // A missing version attribute defaults to VERSION and is accepted, while any other
            // value throws VersionException.
            var version = XmlLib.GetAttr(node, "version", VERSION);
            if (version != VERSION)
            {
                throw new VersionException(version, VERSION);
            }

            FromXml(node);

            foreach (XmlNode subNode in node.SelectNodes("ts/t"))
            {
                // A missing "i" gives id 0 and a missing "p" gives -4.
                DatiTempo dt = new DatiTempo(XmlLib.GetAttr(subNode, "i", 0));
                dt.Pettorale = XmlLib.GetAttr(subNode, "p", -4);
                dt.Tempo = Utils.Instance.StringToTs(XmlLib.GetAttr(subNode, "s"));
                Tempi.Add(dt);
            }
        }

        /// <summary>
        /// Only the times and GaraAperta are reset. TempoPartenza, Counter and Start keep their
        /// values.
        /// </summary>
        public void Reset()
        {
            Tempi.Clear();
            GaraAperta = false;
        }

    }
}

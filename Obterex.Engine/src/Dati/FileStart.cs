/*
 * Persists the start-gate settings and the list of start times. The root is "ObterexStart",
 * stamped with VERSION. SalvaFile and ApriFile record the path in NomeFile and delegate to ToXml
 * and LoadXml. Those two methods mirror each other: inherited content first, then one element per
 * time inside "ts". Loading clears Tempi first and gives up quietly when the file cannot be parsed
 * or lacks the root. A version mismatch throws VersionException.
 */
using System.Collections.Generic;
using System.Xml;
using Evnovo.Xml;
using Obterex.Engine.Attributes;
using Obterex.Engine.Exceptions;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Start-gate settings and the starting times list, saved under an "ObterexStart" root.
    /// </summary>
    public class FileStart : DatiSalvaBase
    {
        private const string VERSION = "1.00";

        public List<DatiTempo> Tempi { get; private set; }

        public string NomeFile { get; private set; }


        [SaveXml]
        public Enums.TypeStartMode ModPartenza { get; set; }

        [SaveXml]
        public Enums.TypeChiamata Chiamata { get; set; }

        [SaveXml]
        public bool ApriDaWebServer { get; set; }

        [SaveXml]
        public string WebServer { get; set; }

        [SaveXml]
        public string FileGara { get; set; }

        [SaveXml]
        public Enums.TypeStartInvio ModalitaInvio { get; set; }

        [SaveXml]
        public string FileInvioDati { get; set; }

        [SaveXml]
        public Enums.TypeStartTimeMode TempoPartenzaMode { get; set; }

        [SaveXml]
        public Enums.TypeStartIngresso Ingresso { get; set; }

        [SaveXml]
        public string AutoSendCom1 { get; set; }

        [SaveXml]
        public string AutoSendCom2 { get; set; }

        [SaveXml]
        public int AutoSendBaud1 { get; set; }

        [SaveXml]
        public int AutoSendBaud2 { get; set; }

        /// <summary>
        /// base.ToXml writes between the version attribute and the "ts" list, and LoadXml hands the
        /// same root to FromXml.
        /// </summary>
        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("ObterexStart");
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
        /// AutoSendCom1 and AutoSendCom2 have no default here and start as null.
        /// </summary>
        public FileStart()
        {
            Tempi = new List<DatiTempo>();
            ModPartenza = Enums.TypeStartMode.PartenzaLibera;
            Chiamata = Enums.TypeChiamata.Libera;
            ModalitaInvio = Enums.TypeStartInvio.No;
            ApriDaWebServer = false;
            WebServer = "http://192.168.0.2/";
            FileGara = "";
            FileInvioDati = "";
            TempoPartenzaMode = Enums.TypeStartTimeMode.Assegnato;
            Ingresso = Enums.TypeStartIngresso.Unico;
            
            AutoSendBaud1 = 38400;
            AutoSendBaud2 = 38400;
        }

        /// <summary>
        /// The writer is disposed by the using block, which flushes and closes the file even if
        /// ToXml throws.
        /// </summary>
        public void SalvaFile(string percorsofile)
        {
            NomeFile = percorsofile;
            using (XmlWriter writer = GetWriter(percorsofile))
            {
                ToXml(writer);
            }
        }

        /// <summary>
        /// NomeFile changes before the load runs, so it holds the new path even when LoadXml
        /// returns early or throws.
        /// </summary>
        public void ApriFile(string file)
        {
            NomeFile = file;
            LoadXml(file);
        }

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

            var node = doc.SelectSingleNode("ObterexStart");
            if (node == null)
            {
                return;
            }

            // A missing version attribute is treated as VERSION and accepted.
            var version = XmlLib.GetAttr(node, "version", VERSION);
            if (version != VERSION)
            {
                throw new VersionException(version, VERSION);
            }

            FromXml(node);

            foreach (XmlNode subNode in node.SelectNodes("ts/t"))
            {
                // A missing "i" gives id 0 and a missing "p" gives -4, as in the timing file.
                DatiTempo dt = new DatiTempo(XmlLib.GetAttr(subNode, "i", 0));
                dt.Pettorale = XmlLib.GetAttr(subNode, "p", -4);
                dt.Tempo = Utils.Instance.StringToTs(XmlLib.GetAttr(subNode, "s"));
                Tempi.Add(dt);
            }
        }
    }
}

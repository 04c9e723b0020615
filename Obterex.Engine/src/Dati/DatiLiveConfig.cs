/*
 * Holds the live punch settings: up to five USB ports, online sources read by event id with an API
 * key or a URL, a listening port, and targets to which data can be forwarded by address and port.
 * The parameterless constructor sets the non-empty starting values, and the XmlNode constructor
 * runs it first, so those defaults are in place before FromXml runs. Salva writes the whole object
 * to a file with liveconfig as the root element, and Apri looks for that same root element, so a
 * file written by one is what the other reads.
 */
using System;
using System.IO;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiLiveConfig : DatiSalvaBase
    {
        [SaveXml(Default = "False")]
        public bool UseUsb1 { get; set; }

        [SaveXml(Default = "")]
        public string Usb1 { get; set; }

        [SaveXml(Default = "False")]
        public bool UseUsb2 { get; set; }

        [SaveXml(Default = "")]
        public string Usb2 { get; set; }

        [SaveXml(Default = "False")]
        public bool UseUsb3 { get; set; }

        [SaveXml(Default = "")]
        public string Usb3 { get; set; }

        [SaveXml(Default = "False")]
        public bool UseUsb4 { get; set; }

        [SaveXml(Default = "")]
        public string Usb4 { get; set; }

        [SaveXml(Default = "False")]
        public bool UseUsb5 { get; set; }

        [SaveXml(Default = "")]
        public string Usb5 { get; set; }

        [SaveXml(Default = "False")]
        public bool SportidentLive { get; set; }

        [SaveXml(Default = "")]
        public string SILiveAPIKey { get; set; }

        [SaveXml(Default = "")]
        public string SILiveEventId { get; set; }

        [SaveXml(Default = "0")]
        public int SILiveControlFilter { get; set; }

        [SaveXml(Default = "False")]
        public bool SILiveCheckOldData { get; set; }

        [SaveXml(Default = "False")]
        public bool UseSirap { get; set; }

        [SaveXml(Default = "10000")]
        public int SirapPort { get; set; }

        [SaveXml(Default = "False")]
        public bool UseROC { get; set; }

        [SaveXml(Default = "False")]
        public bool ROCOldData { get; set; }

        [SaveXml(Default = "")]
        public int RocEventId { get; set; }

        [SaveXml(Default = "https://roc.olresultat.se/getpunches.php")]
        public string RocUrl { get; set; }

        [SaveXml(Default = "False")]
        public bool SendObterex { get; set; }

        [SaveXml(Default = "127.0.0.1")]
        public string ObterexAddress { get; set; }

        [SaveXml(Default = "8080")]
        public int ObterexPort { get; set; }

        [SaveXml(Default = "False")]
        public bool Beep { get; set; }

        [SaveXml(Default = "False")]
        public bool SendSirapClient { get; set; }

        [SaveXml(Default = "127.0.0.1")]
        public string SendSirapClientAddress { get; set; }

        [SaveXml(Default = "10000")]
        public int SendSirapClientPort { get; set; }

        [SaveXml(Default = "False")]
        public bool UseLearnjoy { get; set; }

        [SaveXml(Default = "")]
        public string LearnjoyUrl { get; set; }

        [SaveXml(Default = "")]
        public string LearnjoyFilter { get; set; }

        [SaveXml(Default = "0")]
        public int LearnjoyFilterControl { get; set; }

        [SaveXml(Default = "True")]
        public bool LearnjoyUseLocalTime { get; set; }

        /// <summary>
        /// Only these eight properties get constructor values; the rest keep the language defaults
        /// (false, 0 or null) until FromXml or a setter changes them.
        /// </summary>
        public DatiLiveConfig()
        {
            SirapPort = 10000;
            ObterexAddress = "127.0.0.1";
            ObterexPort = 8080;
            RocUrl = "https://roc.olresultat.se/getpunches.asp";
            LearnjoyUrl = "";
            SendSirapClientAddress = "127.0.0.1";
            SendSirapClientPort = 10000;
            LearnjoyUseLocalTime = true;
        }

        public DatiLiveConfig(XmlNode node) : this()
        {
            FromXml(node);
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("liveconfig");
            base.ToXml(writer);
            writer.WriteEndElement();
        }
        /// <summary>
        /// Writes a complete XML document: the declaration with standalone set to yes, then the
        /// liveconfig element produced by ToXml. The writer is closed at the end, after
        /// WriteEndDocument has closed any open elements.
        /// </summary>
        public void Salva(string file)
        {
            XmlWriter writer = GetWriter(file);
            writer.WriteStartDocument(true);
            ToXml(writer);
            writer.WriteEndDocument();
            writer.Close();
        }

        /// <summary>
        /// Leaves the current values untouched when the file does not exist or has no liveconfig
        /// root element; a file that fails to load as XML passes its exception on to the caller.
        /// </summary>
        public void Apri(string file)
        {
            if (!File.Exists(file))
            {
                return;
            }

            XmlDocument doc = new XmlDocument();

            try
            {
                doc.Load(file);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            // On an XmlDocument this path matches only a root element named liveconfig, which is
            // the name ToXml writes.
            XmlNode node = doc.SelectSingleNode("liveconfig");

            if (node == null)
            {
                return;
            }

            FromXml(node);
        }
    }
}

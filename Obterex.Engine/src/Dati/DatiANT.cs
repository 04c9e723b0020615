/*
 * Holds the ANT settings for one event: its identity, which items (ini file, start list, results)
 * are exported and to which URLs, and how results and punches are imported, either from a path or
 * automatically from download URLs. The constructor gives every property a starting value. ToXml
 * wraps whatever base.ToXml writes inside an ant element. The two URL checks only test that some
 * text is left once the http or https scheme text is removed.
 */
using System;
using System.Xml;
using Obterex.Engine.Attributes;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    public class DatiANT : DatiSalvaBase
    {
        [SaveXml(Default = "")]
        public string EventId { get; set; }

        [SaveXml(Default = "")]
        public string EventDescription { get; set; }

        [SaveXml]
        public DateTime EventDate { get; set; }

        // ini file
        [SaveXml(Default = "False")]
        public bool ExportIniFile { get; set; }

        [SaveXml(Default = "")]
        public string IniFileUrl { get; set; }

        // start list 
        [SaveXml(Default = "True")]
        public bool ExportStartList { get; set; }

        [SaveXml(Default= "False")]
        public bool ExportStartListUrl { get; set; }

        [SaveXml(Default= "False")]
        public bool ExportFullStartList { get; set; }

        [SaveXml(Default= "")]
        public string StartListUrl { get; set; }

        // results
        [SaveXml(Default="False")]
        public bool ExportResults { get; set; }

        [SaveXml(Default="")]
        public string ExportResultsUrl { get; set; }

        [SaveXml]
        public ANTUpdateFrequency ResultsFrequency { get; set; }

        [SaveXml]
        public ANTUpdateMode ResultsMode { get; set; }

        // import
        [SaveXml]
        public string Percorso { get; set; }

        [SaveXml]
        public ANTVersion ImportVersion { get; set; }

        [SaveXml]
        public ANTImportMode ImportMode { get; set; }

        [SaveXml(Default="False")]
        public bool ImportTimeCP { get; set; }

        [SaveXml(Default = "True")]
        public bool ControlloPunzDoppia { get; set; }

        [SaveXml(Default = "True")]
        public bool ControlloPunzTempo { get; set; }

        // auto import
        [SaveXml]
        public ANTVersion ImportAutoVersion { get; set; }

        [SaveXml(Default = "")]
        public string DownloadResultsUrl { get; set; }

        [SaveXml(Default = "")]
        public string DownloadPunchesUrl { get; set; }

        /// <summary>
        /// LastRowLoaded and LastRowLoadedCP both start at -1, in the SaveXml default and in the
        /// constructor.
        /// </summary>
        [SaveXml(Default="-1")]
        public int LastRowLoaded { get; set; }

        [SaveXml(Default = "-1")]
        public int LastRowLoadedCP { get; set; }

        [SaveXml(Default = "False")]
        public bool ImportTimeAutoCP { get; set; }

        public DatiANT()
        {
            EventId = "1";
            EventDescription = "";

            ExportIniFile = false;
            IniFileUrl = "";

            ExportStartList = true;
            ExportStartListUrl = false;
            ExportFullStartList = false;
            StartListUrl = "";

            ExportResults = false;
            ExportResultsUrl = "";
            ResultsFrequency = ANTUpdateFrequency.Automatic;
            ResultsMode = ANTUpdateMode.Full;

            ImportVersion = ANTVersion.v49;
            ImportMode = ANTImportMode.Auto;
            ImportTimeCP = false;

            ImportAutoVersion = ANTVersion.v49;
            DownloadResultsUrl = "";
            DownloadPunchesUrl = "";
            LastRowLoaded = -1;
            LastRowLoadedCP = -1;
            ImportTimeAutoCP = false;
            ControlloPunzDoppia = true;
            ControlloPunzTempo = true;
        }

        public override void ToXml(XmlWriter writer)
        {
            // Readers of this XML must look for the ant element name, since everything base.ToXml
            // writes ends up inside it.
            writer.WriteStartElement("ant");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        public bool IsValidDownloadResultsUrl()
        {
            return !string.IsNullOrEmpty(DownloadResultsUrl.Replace("http://", "").Replace("https://", ""));
        }
        /// <summary>
        /// Same test as IsValidDownloadResultsUrl, applied to DownloadPunchesUrl and with the same
        /// non-null requirement.
        /// </summary>
        public bool IsValidDownloadPunchesUrl()
        {
            return !string.IsNullOrEmpty(DownloadPunchesUrl.Replace("http://", "").Replace("https://", ""));
        }
    }
}

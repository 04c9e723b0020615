/*
 * Holds print options for reports: weather and snow conditions with temperatures, notes, flags for
 * optional printed items such as card backup, bibs, category, IOF id and date and time, and a
 * header specification with a set of FN header codes. ToXml wraps the base output in a stampaoris
 * element, and the XmlNode constructor applies the constructor defaults before FromXml runs.
 * Temperatures are stored as whole degrees Celsius and turned into a combined Celsius and
 * Fahrenheit label for printing.
 */
using System;
using System.Xml;
using Obterex.Engine.Attributes;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    public class DatiStampaOris : DatiSalvaBase
    {
        // meteo
        [SaveXml(Default = "False")]
        public bool StampaMeteo { get; set; }

        [SaveXml(Default = "False")]
        public bool StampaMeteoNeve { get; set; }

        [SaveXml(Default = "")]
        public string Condizioni { get; set; }

        [SaveXml(Default = "")]
        public string CondizioniNeve { get; set; }

        [SaveXml(Default = "0")]
        public int TemperaturaSnow { get; set; }

        [SaveXml(Default = "0")]
        public int TemperaturaNeve { get; set; }

        [SaveXml(Default = "0")]
        public int TemperaturaAria { get; set; }

        [SaveXml(Default = "False")]
        public bool StampaNote { get; set; }

        [SaveXml(Default = "")]
        public string Note { get; set; }

        [SaveXml(Default = "True")]
        public bool StampaCardBackup { get; set; }

        [SaveXml(Default = "True")]
        public bool StampaBibRelay { get; set; }

        [SaveXml(Default = "True")]
        public bool StampaBibEntryList { get; set; }

        [SaveXml(Default = "False")]
        public bool StampaCategoriaEntryList { get; set; }

        [SaveXml(Default = "False")]
        public bool StampaIofId { get; set; }

        [SaveXml(Default = "True")]
        public bool StampaDataOra { get; set; }

        [SaveXml(Default = "None")]
        public IOCHeaderSpecification HeaderSpecification { get; set; }

        [SaveXml]
        public DateTime HeaderSpecificationDate { get; set; }

        [SaveXml(Default = "SOR")]
        public string FNSport { get; set; }

        [SaveXml(Default = "X")]
        public string FNGender { get; set; }

        [SaveXml(Default = "SPRINT")]
        public string FNDiscipline { get; set; }

        [SaveXml(Default = "FNL")]
        public string FNPhase { get; set; }

        [SaveXml(Default = "000100")]
        public string FNEventUnit { get; set; }

        [SaveXml(Default = "1.0")]
        public string FNVersion { get; set; }

        [SaveXml(Default = "C74")]
        public string FNReport { get; set; }

        public DatiStampaOris()
        {
            StampaCardBackup = true;
            StampaBibRelay = true;
            StampaBibEntryList = true;
            StampaDataOra = true;
            HeaderSpecification = IOCHeaderSpecification.None;
            // HeaderSpecificationDate starts as the local date and time at which the object is
            // constructed.
            HeaderSpecificationDate = DateTime.Now;
            FNSport = "SOR";
            FNEventUnit = "000100";
            FNPhase = "FNL";
            FNDiscipline = "SPRINT";
            FNVersion = "1.0";
            FNGender = "M";
            FNReport = "C74";
        }

        public DatiStampaOris(XmlNode node) : this()
        {
            FromXml(node);
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("stampaoris");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Converts whole degrees Celsius to Fahrenheit, rounded to the nearest integer: 20 gives
        /// 68, 1 gives 33.8 and so 34, and -40 gives -40. Because 1.8 times an integer never ends
        /// in .5, the midpoint rule of Math.Round never comes into play.
        /// </summary>
        public int ConvertF(int c)
        {
            return (int)Math.Round(c * 1.8 + 32.0);
        }

        public string GetTemperaturaNeve()
        {
            return GetTemperatura(TemperaturaNeve);
        }

        public string GetTemperaturaAria()
        {
            return GetTemperatura(TemperaturaAria);
        }

        /// <summary>
        /// Produces text such as "20°C / 68°F"; the snow and air temperatures both go through here,
        /// so they share one label format.
        /// </summary>
        private string GetTemperatura(int temp)
        {
            return string.Format("{0}°C / {1}°F", temp, ConvertF(temp));
        }
    }
}

/*
 * Holds a language catalogue as four header strings plus six entry lists, one for each recognised
 * value of the type attribute. CaricaFile parses a Langs root element and sorts each Lang child
 * into its list. SalvaFile writes the headers back as root attributes, followed by the lists in a
 * fixed order. The lists are never reassigned outside the class, so callers may add entries
 * directly, as CheckVersion in LangConfig does.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Xml;
using Evnovo.Xml;

namespace Obterex.Langs
{
    public class LangFile
    {
        #region Membri pubblici
        public string Program { get; set; }
        public string Print { get; set; }
        public string TS { get; set; }
        public string TV { get; set; }
        public List<LangData> Langs { get; private set; }
        public List<LangData> PrintLangs { get; private set; }
        public List<LangData> CalleRoLangs { get; private set; }
        public List<LangData> PointsLangs { get; private set; }
        public List<LangData> TsLangs { get; private set; }
        public List<LangData> TvLangs { get; private set; }

        /// <summary>
        /// Starting everything empty rather than null lets SalvaFile and the merge code work on a
        /// catalogue that was never loaded.
        /// </summary>
        public LangFile()
        {
            this.Langs = new List<LangData>();
            this.PrintLangs = new List<LangData>();
            this.CalleRoLangs = new List<LangData>();
            this.PointsLangs = new List<LangData>();
            this.TsLangs = new List<LangData>();
            this.TvLangs = new List<LangData>();

            this.Program = "";
            this.Print = "";
            this.TS = "";
            this.TV = "";
        }

        public void CaricaFile(string file)
        {
            XmlDocument doc = new XmlDocument();
            doc.Load(file);
            this.CaricaFile(doc);
        }

        public void CaricaFile(XmlDocument doc)
        {
            // The lists are cleared first so that reloading does not duplicate entries. The header
            // strings are only overwritten when a Langs root exists, so a document without one
            // keeps the previous values.
            this.Langs.Clear();
            this.PrintLangs.Clear();
            this.CalleRoLangs.Clear();
            this.PointsLangs.Clear();
            this.TsLangs.Clear();
            this.TvLangs.Clear();

            // This path matches the document element only when it is named exactly Langs.
            XmlNode xnLangs = doc.SelectSingleNode("Langs");
            if (xnLangs == null) return;

            this.Program = XmlLib.GetAttr(xnLangs, "program");
            this.Print = XmlLib.GetAttr(xnLangs, "print");
            this.TS = XmlLib.GetAttr(xnLangs, "ts");
            this.TV = XmlLib.GetAttr(xnLangs, "tv");

            XmlNodeList xnList = xnLangs.SelectNodes("Lang");
            foreach (XmlNode xnLang in xnList)
            {
                LangData data = new LangData();
                data.FromXml(xnLang);
                // Type matching is case-sensitive. An entry whose type is none of the six values,
                // such as Program, is dropped and does not survive the next save.
                if (data.Type == "program")
                    this.Langs.Add(data);
                else if (data.Type == "print")
                    this.PrintLangs.Add(data);
                else if (data.Type == "callero")
                    this.CalleRoLangs.Add(data);
                else if (data.Type == "points")
                    this.PointsLangs.Add(data);
                else if (data.Type == "ts")
                    this.TsLangs.Add(data);
                else if (data.Type == "tv")
                    this.TvLangs.Add(data);
            }
        }

        public void SalvaFile(string path)
        {
            using (XmlWriter writer = this.GetWriter(path))
            {
                writer.WriteStartDocument();

                writer.WriteStartElement("Langs");
                writer.WriteAttributeString("program", this.Program);
                writer.WriteAttributeString("print", this.Print);
                writer.WriteAttributeString("ts", this.TS);
                writer.WriteAttributeString("tv", this.TV);
                // Entries are written grouped by category, so a file with mixed order comes back
                // sorted by type. Each entry carries its type, so reading it again restores the
                // same lists.
                foreach (LangData data in this.Langs) data.ToXml(writer);
                foreach (LangData data in this.PrintLangs) data.ToXml(writer);
                foreach (LangData data in this.CalleRoLangs) data.ToXml(writer);
                foreach (LangData data in this.PointsLangs) data.ToXml(writer);
                foreach (LangData data in this.TsLangs) data.ToXml(writer);
                foreach (LangData data in this.TvLangs) data.ToXml(writer);
                writer.WriteEndElement();

                writer.WriteEndDocument();
                writer.Flush();
            } 
        }
        #endregion

        #region Membri privati
        /// <summary>
        /// Uses tab indentation, CRLF line endings and UTF-8. XmlWriter.Create creates or
        /// overwrites the file, and the using block in SalvaFile closes it.
        /// </summary>
        private XmlWriter GetWriter(string path)
        {
            XmlWriterSettings settings = new XmlWriterSettings();
            settings.Indent = true;
            settings.IndentChars = "\t";
            settings.NewLineChars = "\r\n";
            settings.Encoding = UTF8Encoding.UTF8;

            return XmlWriter.Create(path, settings);
        }
        #endregion
    }
}

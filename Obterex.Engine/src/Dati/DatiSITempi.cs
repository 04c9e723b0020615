/*
 * Holds one punch-card reading: raw control codes and split times in fixed-size arrays, start,
 * finish, check and read times with second and third alternative start and finish times,
 * missing-start and missing-finish flags, battery data, result fields and an optional DatiScarico
 * payload. FromXml fills the raw arrays and NumeroPunzonature from a CalleRo element.
 * AppendXMLCalleRo writes the same element back, either into a caller's XmlWriter or into a
 * string. EliminaPunzunatureDoppie and CopiaArray each derive the whole parallel Ex set (codes,
 * times, per-punch state and count) from the raw arrays, so whichever of the two runs last decides
 * it.
 */
using Evnovo.Xml;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using System.Xml;

namespace Obterex.Engine.Dati
{
    public class DatiSITempi
    {
        /// <summary>
        /// Backing field for NumeroPunzonature. The setter keeps it at or below
        /// DatiAtleta.MAX_PUNTI, which is also the length Initialize gives the raw arrays.
        /// </summary>
        private byte _NumeroPunzonature;

        public int Callero { get; set; }
        public byte Type { get; set; }
        /// <summary>
        /// Count of valid entries at the start of CodicePunto and TempoSplit. Any larger value is
        /// clamped to DatiAtleta.MAX_PUNTI, so the stored count never exceeds the array length.
        /// </summary>
        public byte NumeroPunzonature
        {
            get
            {
                return _NumeroPunzonature;
            }
            set
            {
                _NumeroPunzonature = value;
                if (_NumeroPunzonature > DatiAtleta.MAX_PUNTI) _NumeroPunzonature = DatiAtleta.MAX_PUNTI;
            }
        }
        /// <summary>
        /// Count for the Ex arrays. After EliminaPunzunatureDoppie it is the length of the
        /// processed list, so it can differ from NumeroPunzonature.
        /// </summary>
        public byte NumeroPunzonatureEx { get; set; }
        /// <summary>
        /// Raw control codes, where index i pairs with TempoSplit[i]. Entries past
        /// NumeroPunzonature are never read by the loops here.
        /// </summary>
        public int[] CodicePunto { get; set; }
        /// <summary>
        /// Derived codes, paired by index with TempoSplitEx and StatoSequenzaEx. After CopiaArray
        /// this is the same array object as CodicePunto.
        /// </summary>
        public int[] CodicePuntoEx { get; set; }
        public TimeSpan[] TempoSplit { get; set; }
        public TimeSpan[] TempoSplitEx { get; set; }
        public TimeSpan TempoPartenzaSportident { get; set; }
        public TimeSpan TempoArrivoSportIdent { get; set; }
        /// <summary>
        /// Alias of TempoPartenzaSportident: reading or writing either name touches the same value.
        /// </summary>
        public TimeSpan TempoPartenza
        {
            get { return TempoPartenzaSportident; }
            set { TempoPartenzaSportident = value; }
        }
        /// <summary>
        /// Alias of TempoArrivoSportIdent in the same way.
        /// </summary>
        public TimeSpan TempoArrivo
        {
            get { return TempoArrivoSportIdent; }
            set { TempoArrivoSportIdent = value; }
        }
        /// <summary>
        /// Alternative start and finish times. A zero value is not written to XML, and FromXml sets
        /// each one only when its element exists.
        /// </summary>
        public TimeSpan TempoPartenza2 { get; set; }
        public TimeSpan TempoArrivo2 { get; set; }
        public TimeSpan TempoPartenza3 { get; set; }
        public TimeSpan TempoArrivo3 { get; set; }
        public DateTime TempoLettura { get; set; }
        public TimeSpan TempoCheck { get; set; }
        /// <summary>
        /// These six flags are serialized as the presence-only elements ms, mf, ms2, mf2, ms3 and
        /// mf3. FromXml can set them to true but never back to false.
        /// </summary>
        public bool MancaStart { get; set; }
        public bool MancaFinish { get; set; }
        public bool MancaStart2 { get; set; }
        public bool MancaFinish2 { get; set; }
        public bool MancaStart3 { get; set; }
        public bool MancaFinish3 { get; set; }
        public bool Disable { get; set; }
        public double BatteryVolt { get; set; }
        public string BatteryDate { get; set; }
        /// <summary>
        /// Per-punch state for the Ex arrays. It holds the result of the extra sequence check, or
        /// Ok/Invalid taken from each punch's Corretto value, or all Ok after CopiaArray.
        /// </summary>
        public TypeSequenza[] StatoSequenzaEx { get; set; }
        public string Categoria { get; set; }
        public string Stato { get; set; }
        public TimeSpan TempoFinale { get; set; }
        public int Punti { get; set; }
        public DatiScarico Extra { get; set; }
        public bool IsMerge { get; set; }

        /// <summary>
        /// Initialize allocates the raw arrays here, so FromXml can write into CodicePunto and
        /// TempoSplit straight away.
        /// </summary>
        public DatiSITempi()
        {
            Initialize();
        }
        /// <summary>
        /// Overload with no extra analysis. It passes a new empty mancanti list that the caller
        /// never gets back.
        /// </summary>
        public void EliminaPunzunatureDoppie(DatiPercorso percorso, Obterex.Engine.Enums.TypeGara tipogara)
        {
            EliminaPunzunatureDoppie(percorso, tipogara, new List<int>(), false);
        }
        /// <summary>
        /// Rebuilds the Ex set from the first NumeroPunzonature raw punches. They are wrapped as
        /// DatiSIPunto values, run through Utils.Instance.ElaboraSequenza with the course, race
        /// type and mancanti, and optionally through an extra check. The raw arrays are only read,
        /// and the Ex arrays receive new arrays, so any sharing set up by CopiaArray ends. Example:
        /// a raw count of 5 and a processed list of 4 leave NumeroPunzonature at 5 and
        /// NumeroPunzonatureEx at 4.
        /// </summary>
        public void EliminaPunzunatureDoppie(DatiPercorso percorso, Obterex.Engine.Enums.TypeGara tipogara, List<int> mancanti, bool analisiExtra = false)
        {
            var punti = new List<DatiSIPunto>();

            for (int i = 0; i < NumeroPunzonature; i++)
            {
                punti.Add(new DatiSIPunto { CodicePunto = CodicePunto[i], Tempo = TempoSplit[i] });
            }

            // The returned list replaces the one just built. Its order and length are what end up
            // in the Ex arrays.
            punti = Utils.Instance.ElaboraSequenza(punti, percorso, tipogara, mancanti);

            // The per-punch state from the extra check is used only for Normale, Staffetta and
            // SequenzaLibera. Any other race type clears the flag, so each punch falls back to Ok
            // or Invalid from its Corretto value.
            if (analisiExtra)
            {
                if (tipogara == TypeGara.Normale || tipogara == TypeGara.Staffetta) punti = Utils.Instance.VerificaSequenzaExtra(punti, percorso);
                else if (tipogara == TypeGara.SequenzaLibera) punti = Utils.Instance.VerificaSequenzaLiberaExtra(punti, percorso);
                else analisiExtra = false;
            }

            // Three parallel lists are filled in one pass, so index i in each refers to the same
            // punch.
            var codici = new List<int>();
            var tempi = new List<TimeSpan>();
            var stati = new List<TypeSequenza>();

            foreach (var punto in punti)
            {
                codici.Add(punto.CodicePunto);
                tempi.Add(punto.Tempo);
                if (analisiExtra) stati.Add(punto.Stato);
                else stati.Add(punto.Corretto ? TypeSequenza.Ok : TypeSequenza.Invalid);
            }

            TempoSplitEx = tempi.ToArray();
            CodicePuntoEx = codici.ToArray();
            StatoSequenzaEx = stati.ToArray();
            // Set from the same list that filled the arrays, so the count and the array lengths
            // agree.
            NumeroPunzonatureEx = (byte)punti.Count;
        }
        /// <summary>
        /// Makes the Ex set mirror the raw punches with no sequence processing. The Ex code and
        /// time properties receive the very same array objects, not copies, so later writes to
        /// CodicePunto or TempoSplit elements show through them. Only the state array is new.
        /// </summary>
        public void CopiaArray()
        {
            NumeroPunzonatureEx = NumeroPunzonature;
            TempoSplitEx = TempoSplit;
            CodicePuntoEx = CodicePunto;
            // With zero punches no state array is made, StatoSequenzaEx keeps whatever it held,
            // and the loop below does nothing.
            if (NumeroPunzonature > 0) StatoSequenzaEx = new TypeSequenza[NumeroPunzonature];
            for (int i = 0; i < NumeroPunzonature; i++)
            {
                StatoSequenzaEx[i] = TypeSequenza.Ok;
            }
        }
        /// <summary>
        /// Resets to an empty reading: fresh zeroed raw arrays of MAX_PUNTI entries, empty strings,
        /// zero final time and battery values, and no Extra. NumeroPunzonature, the Ex set, the
        /// alternative times and the second and third missing flags are not touched.
        /// </summary>
        public void Initialize()
        {
            CodicePunto = new int[DatiAtleta.MAX_PUNTI];
            TempoSplit = new TimeSpan[DatiAtleta.MAX_PUNTI];
            Categoria = "";
            Stato = "";
            TempoFinale = new TimeSpan(0, 0, 0);
            MancaFinish = false;
            MancaStart = false;
            Disable = false;
            Extra = null;
            BatteryVolt = 0;
            BatteryDate = "";
        }
        /// <summary>
        /// Writes one CalleRo element into a writer the caller owns, with no document start or end,
        /// so several readings can share one document.
        /// </summary>
        public void ToXml(XmlWriter writer)
        {
            AppendXMLCalleRo(writer);
        }
        /// <summary>
        /// Serializes to a standalone string with no XML declaration. Disposing the writer at the
        /// end of the using block completes its output before the StringBuilder is read.
        /// </summary>
        public string ToXml()
        {
            XmlWriterSettings settings = new XmlWriterSettings();
            settings.Encoding = Encoding.UTF8;
            settings.OmitXmlDeclaration = true;
            StringBuilder strXML = new StringBuilder();
            using (XmlWriter writer = XmlWriter.Create(strXML, settings))
            {
                writer.WriteStartDocument();
                AppendXMLCalleRo(writer);
                writer.WriteEndDocument();
                writer.Flush();
            }
            return strXML.ToString();
        }
        public void FromXml(XmlNode nodo)
        {
            // Attributes are read first. Start and Finish are then treated as mandatory, since
            // InnerText is taken straight from SelectSingleNode, which returns null when the
            // element is absent.
            Callero = nodo.GetAttr("number", 0);
            Type = (byte)nodo.GetAttr("type", 0);
            TempoPartenzaSportident = Utils.Instance.StringToTs(nodo.SelectSingleNode("Start").InnerText);
            TempoArrivoSportIdent = Utils.Instance.StringToTs(nodo.SelectSingleNode("Finish").InnerText);
            BatteryVolt = nodo.GetAttr("volt", 0.0);
            BatteryDate = nodo.GetAttr("batt");
            //Tempi di start alternativi
            XmlNode n2 = nodo.SelectSingleNode("Start2");
            if (n2 != null) TempoPartenza2 = Utils.Instance.StringToTs(n2.InnerText);
            XmlNode n3 = nodo.SelectSingleNode("Start3");
            if (n3 != null) TempoPartenza3 = Utils.Instance.StringToTs(n3.InnerText);
            //Tempi di arrivo alternativi
            n2 = nodo.SelectSingleNode("Finish2");
            if (n2 != null) TempoArrivo2 = Utils.Instance.StringToTs(n2.InnerText);
            n3 = nodo.SelectSingleNode("Finish3");
            if (n3 != null) TempoArrivo3 = Utils.Instance.StringToTs(n3.InnerText);
            // Only the exact text true enables Disable; any other value leaves it false.
            Disable = nodo.GetAttr("disable", "") == "true";
            // A missing or unparsable Read element is ignored, and TempoLettura keeps its previous
            // value. The invariant culture matches how AppendXMLCalleRo writes it.
            try { TempoLettura = DateTime.Parse(nodo.SelectSingleNode("Read").InnerText, CultureInfo.InvariantCulture); }
            catch { }
            // Each optional element below changes its field only when present, so absent ones keep
            // earlier values.
            var nodoextra = nodo.SelectSingleNode("extra");
            if (nodoextra != null) Extra = new DatiScarico(nodoextra);
            nodoextra = nodo.SelectSingleNode("Cat");
            if (nodoextra != null) Categoria = nodoextra.InnerText;
            nodoextra = nodo.SelectSingleNode("Check");
            if (nodoextra != null) TempoCheck = Utils.Instance.StringToTs(nodoextra.InnerText);
            nodoextra = nodo.SelectSingleNode("St");
            if (nodoextra != null) Stato = nodoextra.InnerText;
            nodoextra = nodo.SelectSingleNode("Final");
            if (nodoextra != null) TempoFinale = Utils.Instance.StringToTs(nodoextra.InnerText);
            nodoextra = nodo.SelectSingleNode("Pts");
            if (nodoextra != null) Punti = Evnovo.Utils.Instance.ConvertTo(nodoextra.InnerText, 0);

            // Presence alone sets a flag; the element's text is never read.
            nodoextra = nodo.SelectSingleNode("ms");
            if (nodoextra != null) MancaStart = true;
            nodoextra = nodo.SelectSingleNode("mf");
            if (nodoextra != null) MancaFinish = true;
            nodoextra = nodo.SelectSingleNode("ms2");
            if (nodoextra != null) MancaStart2 = true;
            nodoextra = nodo.SelectSingleNode("mf2");
            if (nodoextra != null) MancaFinish2 = true;
            nodoextra = nodo.SelectSingleNode("ms3");
            if (nodoextra != null) MancaStart3 = true;
            nodoextra = nodo.SelectSingleNode("mf3");
            if (nodoextra != null) MancaFinish3 = true;

            // Splits fill the raw arrays in document order. The prog attribute is not read, so
            // position, not numbering, gives the index.
            byte i = 0;
            foreach (XmlNode n in nodo.SelectNodes("SplitTime"))
            {
                // A Code that is not a valid number leaves CodicePunto[i] as it was, while its
                // time is still stored and the index still advances.
                if (Evnovo.Utils.Instance.IsValidNumber(n.SelectSingleNode("Code").InnerText)) CodicePunto[i] = Evnovo.Utils.Instance.ConvertTo(n.SelectSingleNode("Code").InnerText);
                TempoSplit[i] = Utils.Instance.StringToTs(n.SelectSingleNode("Time").InnerText);
                i++;
            }
            // Goes through the clamping setter, so the count never exceeds MAX_PUNTI even when
            // more SplitTime nodes were read.
            NumeroPunzonature = i;
        }
        /// <summary>
        /// <CalleRo number="" type="">
        /// <Start></Start>
        /// <Finish></Finish>
        /// <Read></Read>
        /// <SplitTime prog="0">
        /// <Code></Code>
        /// <Time></Time>
        /// </SplitTime>
        /// <SplitTime prog="1">
        /// <Code></Code>
        /// <Time></Time>
        /// </SplitTime>
        ///</CalleRo>
        /// </summary>

        private void AppendXMLCalleRo(XmlWriter writer)
        {
            writer.WriteStartElement("CalleRo");
            // XmlWriter requires every attribute before the first child element, so the battery
            // and disable attributes go here and Extra follows them.
            writer.WriteAttributeString("number", Callero.ToString(CultureInfo.InvariantCulture));
            writer.WriteAttributeString("type", Type.ToString(CultureInfo.InvariantCulture));
            // Zero volts, an empty battery date and a false Disable are simply omitted.
            if (BatteryVolt != 0) writer.WriteAttributeString("volt", BatteryVolt.ToString(CultureInfo.InvariantCulture));
            if (!string.IsNullOrEmpty(BatteryDate)) writer.WriteAttributeString("batt", BatteryDate);
            if (Disable) writer.WriteAttributeString("disable", "true");
            // Written as a child of CalleRo ahead of Start, while the element is still open.
            if (Extra != null) Extra.ToXml(writer);

            writer.WriteStartElement("Start");
            writer.WriteValue(Utils.Instance.TsToString(TempoPartenzaSportident, true));
            writer.WriteEndElement();
            // Alternative times are written only when nonzero, so a zero value comes back from
            // FromXml as an absent element that leaves the field unchanged.
            if (TempoPartenza2.TotalSeconds != 0)
            {
                writer.WriteStartElement("Start2");
                writer.WriteValue(Utils.Instance.TsToString(TempoPartenza2, true));
                writer.WriteEndElement();
            }
            if (TempoPartenza3.TotalSeconds != 0)
            {
                writer.WriteStartElement("Start3");
                writer.WriteValue(Utils.Instance.TsToString(TempoPartenza3, true));
                writer.WriteEndElement();
            }
            writer.WriteStartElement("Finish");
            writer.WriteValue(Utils.Instance.TsToString(TempoArrivoSportIdent, true));
            writer.WriteEndElement();
            if (TempoArrivo2.TotalSeconds != 0)
            {
                writer.WriteStartElement("Finish2");
                writer.WriteValue(Utils.Instance.TsToString(TempoArrivo2, true));
                writer.WriteEndElement();
            }
            if (TempoArrivo3.TotalSeconds != 0)
            {
                writer.WriteStartElement("Finish3");
                writer.WriteValue(Utils.Instance.TsToString(TempoArrivo3, true));
                writer.WriteEndElement();
            }
            // Check, Read, Cat, St, Final and Pts are always written, even when empty or zero.
            writer.WriteStartElement("Check");
            writer.WriteValue(Utils.Instance.TsToString(TempoCheck));
            writer.WriteEndElement();
            writer.WriteStartElement("Read");
            writer.WriteValue(TempoLettura.ToString(CultureInfo.InvariantCulture));
            writer.WriteEndElement();
            writer.WriteStartElement("Cat");
            writer.WriteValue(Categoria);
            writer.WriteEndElement();
            writer.WriteStartElement("St");
            writer.WriteValue(Stato);
            writer.WriteEndElement();
            writer.WriteStartElement("Final");
            writer.WriteValue(Utils.Instance.TsToString(TempoFinale));
            writer.WriteEndElement();
            writer.WriteStartElement("Pts");
            writer.WriteValue(Punti.ToString(CultureInfo.InvariantCulture));
            writer.WriteEndElement();
            // Missing flags are written only when true, as elements that FromXml recognizes by
            // name alone.
            if (MancaStart)
            {
                writer.WriteStartElement("ms");
                writer.WriteValue("true");
                writer.WriteEndElement();
            }
            if (MancaFinish)
            {
                writer.WriteStartElement("mf");
                writer.WriteValue("true");
                writer.WriteEndElement();
            }
            if (MancaStart2)
            {
                writer.WriteStartElement("ms2");
                writer.WriteValue("true");
                writer.WriteEndElement();
            }
            if (MancaFinish2)
            {
                writer.WriteStartElement("mf2");
                writer.WriteValue("true");
                writer.WriteEndElement();
            }
            if (MancaStart3)
            {
                writer.WriteStartElement("ms3");
                writer.WriteValue("true");
                writer.WriteEndElement();
            }
            if (MancaFinish3)
            {
                writer.WriteStartElement("mf3");
                writer.WriteValue("true");
                writer.WriteEndElement();
            }
            // Only the first NumeroPunzonature raw punches are written. The Ex set is not
            // serialized, so after FromXml it has to be rebuilt by EliminaPunzunatureDoppie or
            // CopiaArray.
            if (NumeroPunzonature > 0)
            {
                for (int i = 0; i <= NumeroPunzonature - 1; i++)
                {
                    writer.WriteStartElement("SplitTime");
                    writer.WriteAttributeString("prog", i.ToString(CultureInfo.InvariantCulture));
                    writer.WriteStartElement("Code");
                    writer.WriteValue(CodicePunto[i].ToString());
                    writer.WriteEndElement();
                    writer.WriteStartElement("Time");
                    writer.WriteValue(Utils.Instance.TsToString(TempoSplit[i]));
                    writer.WriteEndElement();
                    writer.WriteEndElement();
                }
            }
            // Closes CalleRo. Every child above was opened and closed in pairs, so this end
            // matches the start element at the top.
            writer.WriteEndElement();
        }
        /// <summary>
        /// Builds a tab-indented text form by string formatting, with fewer fields than
        /// AppendXMLCalleRo: no battery, disable, Extra, alternative times, Check or missing flags.
        /// Read is formatted with the invariant culture's default DateTime form.
        /// </summary>
        private void AppendXMLCalleRoOld(StringBuilder strXML)
        {
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t<CalleRo number=\"{0}\" type=\"{1}\">", Callero, Type);
            strXML.AppendLine();
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<Start>{0}</Start>", Utils.Instance.TsToString(TempoPartenzaSportident));
            strXML.AppendLine();
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<Finish>{0}</Finish>", Utils.Instance.TsToString(TempoArrivoSportIdent));
            strXML.AppendLine();
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<Read>{0}</Read>", TempoLettura);
            strXML.AppendLine();
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<Cat>{0}</Cat>", Categoria);
            strXML.AppendLine();
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<St>{0}</St>", Stato);
            strXML.AppendLine();
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<Final>{0}</Final>", Utils.Instance.TsToString(TempoFinale));
            strXML.AppendLine();
            strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<Pts>{0}</Pts>", Punti);
            strXML.AppendLine();
            if (NumeroPunzonature > 0)
            {
                for (int i = 0; i <= NumeroPunzonature - 1; i++)
                {
                    // No newline follows the SplitTime opening tag, so its Code element continues
                    // on the same text line.
                    strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t<SplitTime prog=\"{0}\">", i);
                    strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t\t<Code>{0}</Code>", CodicePunto[i]);
                    strXML.AppendLine();
                    strXML.AppendFormat(CultureInfo.InvariantCulture, "\t\t\t<Time>{0}</Time>", Utils.Instance.TsToString(TempoSplit[i]));
                    strXML.AppendLine();
                    strXML.Append("\t\t</SplitTime>");
                    strXML.AppendLine();
                }
            }
            strXML.AppendLine("\t</CalleRo>");
        }
    }
}

/*
 * Writes a race's results as an IOF 2.0.3 XML ResultList, and the exporter is reached through the
 * static Instance. ExportResults opens the writer and emits the document type, the ResultList root
 * with its version, and the event id. It then writes one ClassResult per category that is neither
 * Annullata nor Ludico. Each class writes its athletes in the order GetPosizioni returns, and each
 * athlete gets person, optional club and result elements, with split times matched against the
 * race's course for that athlete. Clock times are shifted by the race's SportIdent start time and
 * offset.
 */
using Evnovo;
using Evnovo.Nations;
using Obterex.Engine.Dati;
using System;
using System.Collections.Generic;
using System.Xml;

namespace Obterex.Impex
{
    public class ExportIof203 : ExportBase
    {
        public static ExportIof203 Instance = new ExportIof203();

        private List<DatiNazione> _Nazioni;

        /// <summary>
        /// Loaded from NationsManager on the first read and cached in _Nazioni for later reads.
        /// </summary>
        public List<DatiNazione> Nazioni
        {
            get
            {
                if (_Nazioni == null)
                {
                    _Nazioni = NationsManager.Instance.GetNazioniISO();
                }
                return _Nazioni;
            }
        }

        public void ExportResults(string file, DatiGara gara)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                writer.WriteStartDocument();
                writer.WriteDocType("ResultList", null, "IOFdata.dtd", null);
                WriteHeaderResult(writer, gara);
                WriteEvent(writer, gara);
                foreach (var categoria in gara.Categorie.Values)
                {
                    if (!categoria.Annullata && !categoria.Ludico)
                    {
                        WriteClass(writer, categoria, gara);
                    }
                }
                // Closes the ResultList element that WriteHeaderResult opened and left open; the
                // event and class elements must be written between those two calls to end up
                // inside the root.
                writer.WriteEndElement();
                writer.WriteEndDocument();
            }
        }

        private void WriteHeaderResult(XmlWriter writer, DatiGara gara)
        {
            writer.WriteStartElement("ResultList");
            // The list is marked complete only when the race state is GaraChiusa; any other state
            // exports it as a snapshot.
            writer.WriteAttributeString("status", gara.StatoGara == Obterex.Engine.Enums.TypeStatoGara.GaraChiusa ? "complete" : "snapshot");
            writer.WriteStartElement("IOFVersion");
            writer.WriteAttributeString("version", "2.0.3");
            writer.WriteEndElement();
        }

        private void WriteEvent(XmlWriter writer, DatiGara gara)
        {
            writer.WriteStartElement("EventId");
            writer.WriteAttributeString("type", "nat");
            writer.WriteAttributeString("idManager", "Obterex");
            writer.WriteString(gara.DescrizioneGara);
            writer.WriteEndElement();
        }

        private void WriteClass(XmlWriter writer, DatiCategoria categoria, DatiGara gara)
        {
            writer.WriteStartElement("ClassResult");
            WriteNode(writer, "ClassShortName", categoria.Nome);
            // The DIS value is passed through to GetAtletiCategoria unchanged; how it filters
            // the athletes depends on that method.
            var atleti = gara.GetAtletiCategoria(categoria, Obterex.Engine.Enums.TypeSituazione.DIS);
            // GetPosizioni orders the athletes returned for the category, and PersonResult
            // elements are written in exactly that order.
            var atletiOrdinati = gara.GetPosizioni(atleti, categoria, true);
            foreach (DatiAtleta atleta in atletiOrdinati)
            {
                WritePersonResult(writer, atleta, gara);
            }
            writer.WriteEndElement();
        }

        private void WritePersonResult(XmlWriter writer, DatiAtleta atleta, DatiGara gara)
        {
            writer.WriteStartElement("PersonResult");
            WritePerson(writer, atleta);
            // The Club element is written only for athletes whose club code is positive.
            if (atleta.CodiceSocieta > 0)
            {
                WriteOrganisation(writer, atleta);
            }
            WriteResult(writer, atleta, gara);
            writer.WriteEndElement();
        }

        private void WritePerson(XmlWriter writer, DatiAtleta atleta)
        {
            writer.WriteStartElement("Person");
            // Only TypeSesso.F is exported as F; every other value is written as M.
            writer.WriteAttributeString("sex", atleta.Sesso == Obterex.Engine.Enums.TypeSesso.F ? "F" : "M");
            writer.WriteStartElement("PersonName");
            WriteNode(writer, "Family", atleta.Cognome);
            WriteNode(writer, "Given", atleta.Nome);
            writer.WriteEndElement();
            WriteNode(writer, "PersonId", atleta.Tessera);
            writer.WriteStartElement("BirthDate");
            // Only the year of the athlete's date is written inside BirthDate/Date, formatted with
            // invariant culture.
            WriteNode(writer, "Date", "{0}", atleta.Data.Year);
            writer.WriteEndElement();
            writer.WriteEndElement();
        }

        private void WriteOrganisation(XmlWriter writer, DatiAtleta atleta)
        {
            writer.WriteStartElement("Club");
            WriteNode(writer, "ClubId", "{0}", atleta.CodiceSocieta);
            WriteNode(writer, "ShortName", atleta.Societa);
            writer.WriteStartElement("CountryId");
            // The country goes into the value attribute of CountryId, not into the element's text.
            writer.WriteAttributeString("value", atleta.NazioneSocieta);
            writer.WriteEndElement();
            writer.WriteEndElement();
        }

        private void WriteResult(XmlWriter writer, DatiAtleta atleta, DatiGara gara)
        {
            writer.WriteStartElement("Result");
            // StartNumber and BibNumber both carry the same value, Pettorale.
            WriteNode(writer, "StartNumber", "{0}", atleta.Pettorale);
            WriteNode(writer, "BibNumber", "{0}", atleta.Pettorale);
            writer.WriteStartElement("CCard");
            writer.WriteStartElement("CCardId");
            writer.WriteString(String.Format("{0}", atleta.CalleRo));
            writer.WriteEndElement();
            writer.WriteStartElement("PunchingUnitType");
            writer.WriteAttributeString("value", "SI");
            writer.WriteEndElement();
            writer.WriteEndElement();
            writer.WriteStartElement("StartTime");
            writer.WriteStartElement("Clock");
            writer.WriteString(GetFullTime(atleta.TempoPartenza, gara));
            writer.WriteEndElement();
            writer.WriteEndElement();
            writer.WriteStartElement("FinishTime");
            writer.WriteStartElement("Clock");
            writer.WriteString(GetFullTime(atleta.TempoArrivo, gara));
            writer.WriteEndElement();
            writer.WriteEndElement();
            writer.WriteStartElement("Time");
            // Total time is written from the TimeSpan components as hours, two-digit minutes and
            // two-digit seconds, so 42 minutes 5 seconds becomes 0:42:05.
            writer.WriteString(String.Format("{0}:{1:D2}:{2:D2}", atleta.TempoTotale.Hours, atleta.TempoTotale.Minutes, atleta.TempoTotale.Seconds));
            writer.WriteEndElement();
            writer.WriteStartElement("ResultPosition");
            writer.WriteString(String.Format("{0}", atleta.Posizione));
            writer.WriteEndElement();
            writer.WriteStartElement("CompetitorStatus");
            writer.WriteAttributeString("value", GetResultStatus(atleta.Situazione));
            writer.WriteEndElement();
            // CourseLength is written only when the race returns a course for the athlete;
            // WriteSplits looks the course up again and writes nothing when it is null.
            var percorso = gara.GetPercorso(atleta);
            if (percorso != null)
            {
                WriteNode(writer, "CourseLength", "{0}", percorso.LunghezzaM);
            }
            WriteSplits(writer, atleta, gara);
            writer.WriteEndElement();
        }

        private void WriteSplits(XmlWriter writer, DatiAtleta atleta, DatiGara gara)
        {
            var percorso = gara.GetPercorso(atleta);
            if (percorso == null)
            {
                return;
            }
            // usati collects the punch indexes already matched to a course position. It is shared
            // by every position of this athlete, so in the non-positional race types one punch is
            // never used for two positions.
            List<int> usati = new List<int>();
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                int codice = percorso.SequenzaPunti[i];
                writer.WriteStartElement("SplitTime");
                // Sequence numbers start at 1 while i counts course positions from 0; a SplitTime
                // with its ControlCode is written for every course position, even when no Time
                // follows.
                writer.WriteAttributeString("sequence", String.Format("{0}", i + 1));
                WriteNode(writer, "ControlCode", "{0}", codice);
                WriteSplitTime(writer, atleta, codice, i, gara.TipoGara, usati);
                writer.WriteEndElement();
            }
        }

        private void WriteSplitTime(XmlWriter writer, DatiAtleta atleta, int code, int id, Obterex.Engine.Enums.TypeGara type, List<int> usati)
        {
            // In the positional race types, course positions beyond the athlete's punch count get no Time element.
            if (id >= atleta.NumeroPunti && (type == Obterex.Engine.Enums.TypeGara.Normale || type == Obterex.Engine.Enums.TypeGara.Staffetta))
            {
                return;
            }
            // Normale and Staffetta match by position: the time is written only if the punch at
            // the same index has the course's code. A course 31, 45 punched as 31, 50 gives
            // position 1 a SplitTime without Time.
            if (type == Obterex.Engine.Enums.TypeGara.Normale || type == Obterex.Engine.Enums.TypeGara.Staffetta)
            {
                if (atleta.CodicePunto[id] == code)
                {
                    TimeSpan time = atleta.TempoSplit[id];
                    WriteNode(writer, "Time", "{0}:{1:D2}:{2:D2}", time.Hours, time.Minutes, time.Seconds);
                }
            }
            else
            {
                // Other race types search the punches in order for the first unused one with this
                // code and mark it used. For a course 31, 45, 31 punched as 31, 45, 31, position 0
                // takes punch 0, and position 2 skips it and takes punch 2.
                for (int i = 0; i < atleta.NumeroPunti; i++)
                {
                    if (atleta.CodicePunto[i] == code && !usati.Contains(i))
                    {
                        var time = atleta.TempoSplit[i];
                        WriteNode(writer, "Time", "{0}:{1:D2}:{2:D2}", time.Hours, time.Minutes, time.Seconds);
                        usati.Add(i);
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Turns a race-relative time into a clock time by adding the SportIdent start time and the
        /// offset from GetTempoSfasamento; 0:30:00 with a 10:00:00 start and a zero offset gives
        /// 10:30:00.
        /// </summary>
        private string GetFullTime(TimeSpan time, DatiGara gara)
        {
            TimeSpan giusto = time + gara.TempoPartenzaSportIdent + gara.GetTempoSfasamento();
            int ore = giusto.Hours;
            while (ore > 24)
            {
                ore -= 24;
            }
            return String.Format("{0}:{1:D2}:{2:D2}", ore, giusto.Minutes, giusto.Seconds);
        }

        private string GetResultStatus(Obterex.Engine.Enums.TypeSituazione type)
        {
            // Maps each situation to a CompetitorStatus value; any situation not listed below is
            // exported as Cancelled.
            switch (type)
            {
                case Obterex.Engine.Enums.TypeSituazione.PAR:
                    return "Inactive";
                case Obterex.Engine.Enums.TypeSituazione.CLA:
                    return "OK";
                case Obterex.Engine.Enums.TypeSituazione.FTM:
                    return "OverTime";
                case Obterex.Engine.Enums.TypeSituazione.NPA:
                    return "DidNotStart";
                case Obterex.Engine.Enums.TypeSituazione.ERR:
                    return "MisPunch";
                // MAN is reported as MisPunch, the same as ERR.
                case Obterex.Engine.Enums.TypeSituazione.MAN:
                    return "MisPunch";
                // RIT is reported as DidNotFinish, not MisPunch.
                case Obterex.Engine.Enums.TypeSituazione.RIT:
                    return "DidNotFinish";
                case Obterex.Engine.Enums.TypeSituazione.SQU:
                    return "Disqualified";
                case Obterex.Engine.Enums.TypeSituazione.DIS:
                    return "NotCompeting";
                case Obterex.Engine.Enums.TypeSituazione.GAR:
                    return "Active";
                default:
                    return "Cancelled";
            }
        }

        /// <summary>
        /// With no format arguments the value is written literally, so braces in names stay as
        /// text. With arguments it is used as a format string under invariant culture, so numbers
        /// do not depend on the machine's culture.
        /// </summary>
        private void WriteNode(XmlWriter writer, string name, string value, params object[] args)
        {
            writer.WriteStartElement(name);
            if (args == null || args.Length == 0)
            {
                writer.WriteString(value);
            }
            else
            {
                writer.WriteString(String.Format(System.Globalization.CultureInfo.InvariantCulture, value, args));
            }
            writer.WriteEndElement();
        }
    }
}

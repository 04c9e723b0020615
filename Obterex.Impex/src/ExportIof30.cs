/*
 * Writes race data as IOF XML 3.0 documents. It produces result lists (individual, relay, merged
 * classes, knockout and world-ranking variants), start lists (individual and relay) and competitor
 * lists, and can validate a written file against an embedded schema. Every result and start list
 * export opens the root element through a header helper and writes the Event, then the class
 * blocks. It then closes the root with WriteEndElement before WriteEndDocument, so the header
 * helpers leave the root open on purpose. Class writers rank athletes or teams, take the first
 * written entry as the time reference, and pass each entry down through the person, organisation
 * and result writers to the split, radio-control and trail-answer writers. The IofExtension value
 * travels down these calls and switches single elements on or off or changes their content.
 */
using Evnovo;
using Evnovo.Nations;
using Evnovo.Xml;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Engine.Helpers;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Xml;

namespace Obterex.Impex
{
    /// <summary>
    /// Exporter derived from ExportBase, which supplies GetWriter. Each writer method only appends
    /// to the XmlWriter it is given, so the nesting of the output depends on every
    /// WriteStartElement being paired with a WriteEndElement in the order shown.
    /// </summary>
    public class ExportIof30: ExportBase
    {
        #region variabili

        /// <summary>
        /// Shared instance. ExportMS routes its calls through it rather than through the current
        /// object.
        /// </summary>
        public static ExportIof30 Instance = new ExportIof30();
        List<DatiNazione> _Nazioni;
        /// <summary>
        /// The nation list is loaded from NationsManager on first use and then kept for the life of
        /// this object, so each later lookup reuses the same list. GetNomeNazione is its reader.
        /// </summary>
        public List<DatiNazione> Nazioni { get { if (_Nazioni == null) { _Nazioni = NationsManager.Instance.GetNazioniISO(); } return _Nazioni; } }

        #endregion

        #region EXPORT RESULTS

        /// <summary>
        /// Convenience overload that writes a standard result list to a file.
        /// </summary>
        public void ExportResults(String file, DatiGara gara)
        {
            ExportResults(file, gara, IofExtension.Standard);
        }

        /// <summary>
        /// Opens the file with GetWriter and disposes the writer when the XmlWriter overload
        /// returns, also when writing throws.
        /// </summary>
        public void ExportResults(String file, DatiGara gara, IofExtension extension)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                ExportResults(writer, gara, extension);
            }
        }

        /// <summary>
        /// Individual result list. WriteHeaderResult opens the ResultList root without closing it,
        /// and the WriteEndElement after the class loop closes it. Annullata and Ludico categories
        /// are left out; the others are written in the iteration order of gara.Categorie.
        /// </summary>
        public void ExportResults(XmlWriter writer, DatiGara gara, IofExtension extension)
        {
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderResult(writer, gara);
                    {
                        WriteEvent(writer, gara);
                        foreach (DatiCategoria categoria in gara.Categorie.Values)
                        {
                            if (!categoria.Annullata && !categoria.Ludico)
                            {
                                WriteClass(writer, categoria, gara, extension);
                            }
                        }
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        /// <summary>
        /// World-ranking variant with at most two classes. The men's category gets Femminile false
        /// and IdWre "1", and the women's gets Femminile true and IdWre "2". WriteClass reads these
        /// values as the sex attribute and the class Id. A null category is simply omitted.
        /// </summary>
        public void ExportResultsWRE(String file, DatiGara gara, DatiCategoria catM, DatiCategoria catF)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderResult(writer, gara);
                    {
                        WriteEvent(writer, gara);
                        if (catM != null)
                        {
                            catM.Femminile = false;
                            catM.IdWre = "1";
                            WriteClass(writer, catM, gara, IofExtension.Wre);
                        }
                        if (catF != null)
                        {
                            catF.Femminile = true;
                            catF.IdWre = "2";
                            WriteClass(writer, catF, gara, IofExtension.Wre);
                        }
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        /// <summary>
        /// Relay result list written to a file with the Standard extension.
        /// </summary>
        public void ExportResultsTeam(String file, DatiGara gara)
        {
            ExportResultsTeam(file, gara, IofExtension.Standard);
        }

        public void ExportResultsTeam(String file, DatiGara gara, IofExtension extension)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                ExportResultsTeam(writer, gara, extension);
            }
        }

        /// <summary>
        /// Relay result list with one ClassResult of TeamResult entries per category. Unlike
        /// ExportResults, only Annullata categories are skipped here; Ludico ones are kept.
        /// </summary>
        public void ExportResultsTeam(XmlWriter writer, DatiGara gara, IofExtension extension)
        {
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderResult(writer, gara);
                    {
                        WriteEvent(writer, gara);
                        foreach (DatiCategoria categoria in gara.Categorie.Values)
                        {
                            if (!categoria.Annullata)
                            {
                                WriteClassTeam(writer, categoria, gara, extension);
                            }
                        }
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        /// <summary>
        /// Result list for the merged classes in gara.Accorpate, written with the Standard
        /// extension.
        /// </summary>
        public void ExportResultsAccorpate(String file, DatiGara gara)
        {
            ExportResultsAccorpate(file, gara, IofExtension.Standard);
        }

        public void ExportResultsAccorpate(String file, DatiGara gara, IofExtension extension)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderResult(writer, gara);
                    {
                        WriteEvent(writer, gara);
                        // Annullata and Ludico merged classes are skipped. Each remaining one
                        // becomes a single ClassResult built by WriteClassAccorpata.
                        foreach (DatiCategoriaAccorpata accorpata in gara.Accorpate)
                        {
                            if (!accorpata.Annullata && !accorpata.Ludico)
                            {
                                WriteClassAccorpata(writer, accorpata, gara, extension);
                            }
                        }
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        /// <summary>
        /// Knockout result list: a single ClassResult built from the ranking in dati, always
        /// written with the Knockout extension.
        /// </summary>
        public void ExportResultsKnockout(String file, DatiGara gara, DatiKhockoutStampa dati)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderResult(writer, gara);
                    {
                        WriteEvent(writer, gara);
                        WriteKnockout(writer, dati, gara, IofExtension.Knockout);
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        /// <summary>
        /// Writes the embedded iof.xsd resource to a fresh temporary file, validates xmlFile
        /// against it through XmlLib, then deletes the temporary file. A failed delete is
        /// swallowed, so it cannot change the returned validation result. logs is passed straight
        /// to the validator.
        /// </summary>
        public Boolean Validate(String xmlFile, List<String> logs)
        {
            String iofFile = Path.GetTempFileName();
            Evnovo.Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Impex.Iof30.Resources.iof.xsd", iofFile);
            Boolean result = XmlLib.ValidateXml(xmlFile, iofFile, logs);
            try { File.Delete(iofFile); } catch { }
            return result;
        }

        /// <summary>
        /// Opens the ResultList root in the IOF 3.0 namespace and declares the xsi prefix; the
        /// calling export closes the element after all classes. status is Complete only when
        /// StatoGara is Partenza, otherwise Snapshot. createTime is the current local time without
        /// fractions.
        /// </summary>
        private void WriteHeaderResult(XmlWriter writer, DatiGara gara)
        {
            writer.WriteStartElement("ResultList", "http://www.orienteering.org/datastandard/3.0");
            writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
            writer.WriteAttributeString("iofVersion", "3.0");
            writer.WriteAttributeString("createTime", FormatDateEx(DateTime.Now, false));
            writer.WriteAttributeString("creator", "Obterex " + MyEngine.Instance.GetVersioneAggiornamento());
            // The creator attribute carries the version string returned by MyEngine.
            writer.WriteAttributeString("status", gara.StatoGara == TypeStatoGara.Partenza ? "Complete" : "Snapshot");
        }

        /// <summary>
        /// Event block. StartTime is the race base time TempoPartenzaSportIdent on DataGara, and
        /// EndTime is that time plus TempoMassimo. Example: a base of 09:00:00 and a TempoMassimo
        /// of 3:30:00 give an EndTime of 12:30:00 on the same date.
        /// </summary>
        private void WriteEvent(XmlWriter writer, DatiGara gara)
        {
            writer.WriteStartElement("Event");
            WriteNode(writer, "Name", gara.DescrizioneGara);
            WriteDateTimeEvent(writer, "StartTime", gara.DataGara, gara.TempoPartenzaSportIdent);
            WriteDateTimeEvent(writer, "EndTime", gara.DataGara, gara.TempoPartenzaSportIdent + gara.TempoMassimo);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Writes separate Date and Time children under nodename. FormatTime keeps only the hours,
        /// minutes and seconds components and drops fractions.
        /// </summary>
        private void WriteDateTimeEvent(XmlWriter writer, String nodename, DateTime date, TimeSpan time)
        {
            writer.WriteStartElement(nodename);
            writer.WriteStartElement("Date"); writer.WriteString(FormatDate(date)); writer.WriteEndElement();
            writer.WriteStartElement("Time"); writer.WriteString(FormatTime(time)); writer.WriteEndElement();
            writer.WriteEndElement();
        }

        /// <summary>
        /// Organisation block. With Wre, the Id is the team IOF id with type IOF, written only when
        /// it is non-empty and not "0" after trimming; otherwise no Id is written. Other extensions
        /// write CodiceSocieta padded to four digits, so 42 becomes 0042.
        /// </summary>
        private void WriteOrganisation(XmlWriter writer, DatiAtleta atleta, IofExtension extension)
        {
            writer.WriteStartElement("Organisation");
            if (extension == IofExtension.Wre)
            {
                String iof = atleta.GetTeamIofId();
                if (!String.IsNullOrEmpty(iof)) { iof = iof.Trim(); if (iof != "0") { writer.WriteStartElement("Id"); writer.WriteAttributeString("type", "IOF"); writer.WriteString(String.Format(CultureInfo.InvariantCulture, "{0}", iof)); writer.WriteEndElement(); } }
            }
            else
            {
                WriteNode(writer, "Id", "{0:D4}", atleta.CodiceSocieta);
            }

            if (extension == IofExtension.EmmaClient)
            {
                // For EmmaClient, an empty or null Societa is replaced by an empty string on the
                // athlete itself, so the Replace below always has a string. Double quotes are
                // stripped, and the same text is used for both ShortName and Name.
                if (String.IsNullOrEmpty(atleta.Societa)) atleta.Societa = "";
                String nome = atleta.Societa.Replace("\"", "");
                WriteNode(writer, "ShortName", nome);
                WriteNode(writer, "Name", nome);
            }
            else
            {
                WriteNode(writer, "Name", atleta.Societa);
            }

            // The code attribute is NazioneSocieta as stored. The text is the nation name found by
            // IOC or ISO alpha-3 code, or empty when neither matches.
            writer.WriteStartElement("Country");
            writer.WriteAttributeString("code", atleta.NazioneSocieta);
            writer.WriteString(GetNomeNazione(atleta.NazioneSocieta));
            writer.WriteEndElement();
            writer.WriteEndElement();
        }

        /// <summary>
        /// Course block for multi-course races. It uses the course MyId as Id and writes LunghezzaM
        /// and DislivelloM as stored.
        /// </summary>
        private void WriteCourse(XmlWriter writer, DatiPercorso percorso)
        {
            writer.WriteStartElement("Course");
            WriteNode(writer, "Id", "{0}", percorso.MyId);
            WriteNode(writer, "Name", percorso.Nome);
            WriteNode(writer, "Length", "{0}", percorso.LunghezzaM);
            WriteNode(writer, "Climb", "{0}", percorso.DislivelloM);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Person block. For Wre and Knockout, an empty WRE is first filled from GetIofId and
        /// stored on the athlete, so later reads of WRE see that value. The trimmed Id with type
        /// IOF is written only if a value exists. Other extensions write Tessera as a plain Id.
        /// </summary>
        private void WritePerson(XmlWriter writer, DatiAtleta atleta, IofExtension extension)
        {
            writer.WriteStartElement("Person");
            if (extension == IofExtension.Wre || extension == IofExtension.Knockout)
            {
                if (String.IsNullOrEmpty(atleta.WRE) ) atleta.WRE = atleta.GetIofId();
                if (!String.IsNullOrEmpty(atleta.WRE))
                {
                    writer.WriteStartElement("Id");
                    writer.WriteAttributeString("type", "IOF");
                    writer.WriteString(String.Format(CultureInfo.InvariantCulture, "{0}", atleta.WRE.Trim()));
                    writer.WriteEndElement();
                }
 
            }
            else
            {
                WriteNode(writer, "Id", atleta.Tessera);
            }
            writer.WriteStartElement("Name");
            WriteNode(writer, "Family", atleta.Cognome);
            WriteNode(writer, "Given", atleta.Nome);
            writer.WriteEndElement();
            // Nationality uses the athlete's own Nazione, not the club's NazioneSocieta.
            writer.WriteStartElement("Nationality");
            writer.WriteAttributeString("code", atleta.Nazione);
            writer.WriteString(GetNomeNazione(atleta.Nazione));
            writer.WriteEndElement();
            writer.WriteEndElement();
        }

        /// <summary>
        /// Individual ClassResult. Split times are ordered for the category before any athlete is
        /// written, because WriteSplitTime reads each athlete's Splits by position. Length and
        /// climb stay 0 when the category has no course.
        /// </summary>
        private void WriteClass(XmlWriter writer, DatiCategoria categoria, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("ClassResult");
            Int32 lunghezza = 0;
            Int32 dislivello = 0;
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso != null) { lunghezza = percorso.LunghezzaM; dislivello = percorso.DislivelloM; }
            Splits.Instance.OrdinaSplitTime(categoria, gara.GetPercorso(categoria), gara);
            writer.WriteStartElement("Class");
            // The class Id depends on the extension. Wre writes IdWre plus a sex attribute.
            // EmmaClient puts an XML comment listing the course's radio controls before NomeBreve.
            // The others write NomeBreve.
            if (extension == IofExtension.Wre)
            {
                writer.WriteAttributeString("sex", categoria.Femminile ? "F" : "M");
                WriteNode(writer, "Id", "{0}", categoria.IdWre);
            }
            else if (extension == IofExtension.EmmaClient)
            {
                String punti = GetPuntiRadio(gara, categoria);
                if (!String.IsNullOrEmpty(punti)) writer.WriteComment(String.Format(" SplitTimeControls: {0} ", punti));
                WriteNode(writer, "Id", "{0}", categoria.NomeBreve);
            }
            else
            {
                WriteNode(writer, "Id", "{0}", categoria.NomeBreve);
            }
            WriteNode(writer, "Name", categoria.Nome);
            writer.WriteEndElement();
            writer.WriteStartElement("Course");
            WriteNode(writer, "Length", "{0}", lunghezza);
            WriteNode(writer, "Climb", "{0}", dislivello);
            writer.WriteEndElement();
            Boolean primo = true;
            Double tempoPrimo = 0;
            var atleti = gara.GetAtletiCategoria(categoria, TypeSituazione.DIS);
            // Trail races use the trail ranking and other races use the general one. The resulting
            // order decides which athlete becomes the time reference.
            if (gara.TipoGara == TypeGara.Trail) atleti = gara.GetPosizioniTrail(atleti, categoria); else atleti = gara.GetPosizioni(atleti, categoria, true);
            foreach (DatiAtleta atl in atleti)
            {
                // Wre drops athletes whose WRE is empty or "0", and EmmaClient drops vacant
                // entries. Skipped entries never become the time reference.
                if (extension == IofExtension.Wre && (String.IsNullOrEmpty(atl.WRE) || atl.WRE.Trim() == "0")) continue;
                if (extension == IofExtension.EmmaClient && atl.Vacante) continue;
                // The first written athlete's time becomes tempoPrimo, which WriteResult subtracts
                // to get TimeBehind. Example: a leader at 1800 s and an athlete at 1925 s give a
                // TimeBehind of 125.
                if (primo)
                {
                    if (gara.TipoGara == TypeGara.Trail) tempoPrimo = atl.TempoTrail; else tempoPrimo = atl.TempoTotaleD.TotalSeconds;
                    primo = false;
                }

                WritePersonResult(writer, atl, gara, tempoPrimo, extension);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Knockout ClassResult. The class data come from the final category, else the first
        /// qualification category, else a new empty category, so the writes below always have an
        /// object. Athletes are written in the order returned by dati.GetClassifica, and splits are
        /// not reordered here.
        /// </summary>
        private void WriteKnockout(XmlWriter writer, DatiKhockoutStampa dati, DatiGara gara, IofExtension extension)
        {
            DatiCategoria categoria = dati.CatFinale;
            if (categoria == null) categoria = dati.CatQ1;
            if (categoria == null) categoria = new DatiCategoria();

            writer.WriteStartElement("ClassResult");
            Int32 lunghezza = 0;
            Int32 dislivello = 0;
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso != null) { lunghezza = percorso.LunghezzaM; dislivello = percorso.DislivelloM; }
            writer.WriteStartElement("Class");
            // ExportResultsKnockout always passes Knockout, so from there this branch, with its
            // sex attribute and IdWre, is the one taken.
            if (extension == IofExtension.Wre || extension == IofExtension.Knockout)
            {
                writer.WriteAttributeString("sex", categoria.Femminile ? "F" : "M");
                WriteNode(writer, "Id", "{0}", categoria.IdWre);
            }
            else
            {
                WriteNode(writer, "Id", "{0}", categoria.NomeBreve);
            }
            WriteNode(writer, "Name", categoria.Nome);
            writer.WriteEndElement();
            writer.WriteStartElement("Course");
            WriteNode(writer, "Length", "{0}", lunghezza);
            WriteNode(writer, "Climb", "{0}", dislivello);
            writer.WriteEndElement();
            Boolean primo = true;
            Double tempoPrimo = 0;


            foreach (DatiAtleta atl in dati.GetClassifica())
            {
                if (extension == IofExtension.Wre && (String.IsNullOrEmpty(atl.WRE) || atl.WRE.Trim() == "0")) continue;

                if (primo)
                {
                    // The reference time is taken as in WriteClass. In Knockout, however,
                    // WriteResult writes no TimeBehind from it except the fixed 0 of the zero-time
                    // case.
                    if (gara.TipoGara == TypeGara.Trail) tempoPrimo = atl.TempoTrail; else tempoPrimo = atl.TempoTotaleD.TotalSeconds;
                    primo = false;
                }

                // The knockout time mode is passed to WriteResult through MyData["KnockoutTime"].
                // No stores 0, which makes WriteResult write zero start/finish times.
                // Time01 stores 1, written as Time 1. LastTime stores the real seconds.
                switch (dati.ExportTimeModeXml)
                {
                    case TypeKnockoutExportTime.No:
                        atl.MyData["KnockoutTime"] = 0D;
                        break;
                    case TypeKnockoutExportTime.Time01:
                        atl.MyData["KnockoutTime"] = 1D;
                        break;
                    case TypeKnockoutExportTime.LastTime:
                        atl.MyData["KnockoutTime"] = atl.TempoTotaleD.TotalSeconds;
                        break;
                }

                WritePersonResult(writer, atl, gara, tempoPrimo, extension);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Merged-class ClassResult. Splits are ordered for each member category found by key, and
        /// keys with no category are skipped, because athletes from all member categories are
        /// written together. Id and Name come from the merged class itself.
        /// </summary>
        private void WriteClassAccorpata(XmlWriter writer, DatiCategoriaAccorpata categoria, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("ClassResult");
            Int32 lunghezza = 0;
            Int32 dislivello = 0;
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso != null) { lunghezza = percorso.LunghezzaM; dislivello = percorso.DislivelloM; }
            foreach (String key in categoria.Categorie)
            {
                DatiCategoria cat = gara.GetCategoria(key);
                if (cat != null) Splits.Instance.OrdinaSplitTime(cat, gara.GetPercorso(cat), gara);
            }
            writer.WriteStartElement("Class");
            WriteNode(writer, "Id", "{0}", categoria.NomeBreve);
            WriteNode(writer, "Name", categoria.Nome);
            writer.WriteEndElement();
            writer.WriteStartElement("Course");
            WriteNode(writer, "Length", "{0}", lunghezza);
            WriteNode(writer, "Climb", "{0}", dislivello);
            writer.WriteEndElement();
            Boolean primo = true;
            Double tempoPrimo = 0;
            var atleti = gara.GetAtletiCategoria(categoria, TypeSituazione.DIS);
            if (gara.TipoGara == TypeGara.Trail) atleti = gara.GetPosizioniTrail(atleti, categoria); else atleti = gara.GetPosizioni(atleti);
            foreach (DatiAtleta atl in atleti)
            {
                // Same filters and first-entry reference as WriteClass. For non-trail races the
                // reference is read from TempoTotale.
                if (extension == IofExtension.Wre && (String.IsNullOrEmpty(atl.WRE) || atl.WRE.Trim() == "0")) continue;
                if (extension == IofExtension.EmmaClient && atl.Vacante) continue;
                if (primo)
                {
                    if (gara.TipoGara == TypeGara.Trail) tempoPrimo = atl.TempoTrail; else tempoPrimo = atl.TempoTotale.TotalSeconds;
                    primo = false;
                }

                WritePersonResult(writer, atl, gara, tempoPrimo, extension);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// PersonResult writes the Person, then an Organisation only when CodiceSocieta is
        /// positive, then a Result with no team. Without a team, no Leg, no leg or course positions
        /// and no OverallResult appear.
        /// </summary>
        private void WritePersonResult(XmlWriter writer, DatiAtleta atleta, DatiGara gara, Double timeFirst, IofExtension extension)
        {
            writer.WriteStartElement("PersonResult");
            WritePerson(writer, atleta, extension);
            if (atleta.CodiceSocieta > 0) WriteOrganisation(writer, atleta, extension);
            WriteResult(writer, atleta, gara, timeFirst, null, extension);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Writes one Result element, either for an individual (staffetta null) or for a relay leg.
        /// The child elements come out in the fixed order below; Validate checks written files
        /// against the embedded iof.xsd.
        /// </summary>
        private void WriteResult(XmlWriter writer, DatiAtleta atleta, DatiGara gara, Double timeFirst, DatiStaffetta staffetta, IofExtension extension)
        {
            writer.WriteStartElement("Result");
            // raceNumber is written only for Wre, and only when the race enables
            // IofExportRaceNumber.
            if (extension == IofExtension.Wre && gara.IofExportRaceNumber) { writer.WriteAttributeString("raceNumber", gara.IofRaceNumber.ToString()); }
            if (staffetta != null)
            {
                WriteNode(writer, "Leg", "{0}", atleta.Frazione);
            }
            WriteNode(writer, "BibNumber", "{0}", atleta.Pettorale);
            if (extension != IofExtension.Knockout)
            {
                // StartTime is the athlete's relative TempoPartenza converted to a date-time by
                // GetFullTime, with milliseconds only when ImportaDecimi is set. Knockout is
                // excluded here and gets start times only in its zero-time case below.
                WriteNode(writer, "StartTime", FormatDateEx(GetFullTime(gara.DataGara, atleta.TempoPartenza, gara), gara.ImportaDecimi));
            }

            // write controls FinishTime, Time, TimeBehind and Position. EmmaClient writes them
            // only for CLA athletes, Knockout never writes them, and every other extension always
            // does.
            Boolean write = true;
            if (extension == IofExtension.EmmaClient)
            {
                if (atleta.Situazione != TypeSituazione.CLA) write = false;
            }
            else if (extension == IofExtension.Knockout)
            {
                write = false;
            }

            if (write)
            {
                WriteNode(writer, "FinishTime", FormatDateEx(GetFullTime(gara.DataGara, atleta.TempoArrivo, gara), gara.ImportaDecimi));
                if (gara.TipoGara == TypeGara.Trail)
                {
                    // Sprint trail mode scales both times by 60 and floors them before
                    // subtracting. Example: a TempoTrail of 1.25 and a reference of 1.1 give Time
                    // 75 and TimeBehind 75 - 66 = 9.
                    if (gara.TrailMode == TrailMode.Sprint)
                    {
                        Double tempoTrail = Math.Floor(atleta.TempoTrail * 60);
                        WriteNode(writer, "Time", "{0}", tempoTrail);
                        WriteNode(writer, "TimeBehind", "{0}", tempoTrail - Math.Floor(timeFirst * 60));
                    }
                    else
                    {
                        // The other trail modes write TempoTrail and its difference from the
                        // reference unscaled.
                        WriteNode(writer, "Time", "{0}", atleta.TempoTrail);
                        WriteNode(writer, "TimeBehind", "{0}", atleta.TempoTrail - timeFirst);
                    }
                    WriteNode(writer, "Position", "{0}", atleta.Posizione);
                }
                else
                {
                    WriteNode(writer, "Time", "{0}", atleta.TempoTotaleD.TotalSeconds);
                    // For a relay leg, the Leg time behind is DifferenzaPrimo. The Course time
                    // behind is the team total minus the reference, which for relays is the first
                    // written team's total. Example: a team at 5400 s against a leader at 5100 s
                    // gives 300.
                    if (staffetta != null)
                    {
                        WriteNodeType(writer, "TimeBehind", "Leg", "{0}", atleta.DifferenzaPrimo);
                        WriteNodeType(writer, "TimeBehind", "Course", "{0}", staffetta.TempoTotale.TotalSeconds - timeFirst);
                        // For Wre, leg and course positions are written only when GetSituazioneNC
                        // reports CLA; every other extension always writes them.
                        if (extension != IofExtension.Wre || atleta.GetSituazioneNC(gara, extension == IofExtension.EventorTeamNC) == TypeSituazione.CLA)
                        {
                            WriteNodeType(writer, "Position", "Leg", "{0}", atleta.PosizioneFrazione);
                            WriteNodeType(writer, "Position", "Course", "{0}", staffetta.Posizione);
                        }
                    }
                    else
                    {
                        // For an individual, TimeBehind is this athlete's total seconds minus the
                        // first written athlete's. Position follows the same Wre rule as above.
                        WriteNode(writer, "TimeBehind", "{0}", atleta.TempoTotaleD.TotalSeconds - timeFirst);
                        if (extension != IofExtension.Wre || atleta.GetSituazioneNC(gara, extension == IofExtension.EventorTeamNC) == TypeSituazione.CLA)
                        {
                            WriteNode(writer, "Position", "{0}", atleta.Posizione);
                        }
                    }
                }
            }
            // In Knockout, the value WriteKnockout stored is unboxed as Double, so it must be
            // stored as a Double, as 0D, 1D and TotalSeconds are. A zero value writes StartTime
            // and FinishTime both at GetFullTime of a zero span, meaning the base time plus
            // GetTempoSfasamento on the race date. With no stored value, none of these nodes are
            // written.
            if (extension == IofExtension.Knockout)
            {
                Object knockTime;
                if (atleta.MyData.TryGetValue("KnockoutTime", out knockTime))
                {
                    Double knockTimeD = (Double)knockTime;
                    if (knockTimeD > 0)
                    {
                        WriteNode(writer, "Time", "{0}", knockTimeD);
                    }
                    else
                    {
                        WriteNode(writer, "StartTime", FormatDateEx(GetFullTime(gara.DataGara, new TimeSpan(), gara), gara.ImportaDecimi));
                        WriteNode(writer, "FinishTime", FormatDateEx(GetFullTime(gara.DataGara, new TimeSpan(), gara), gara.ImportaDecimi));
                        WriteNode(writer, "TimeBehind", "{0}", 0);
                        
                    }
                }

            }

            // Status: Knockout always reports OK, after writing the knockout position PosizioneKO.
            // EventorTeamNC uses GetSituazioneNC(gara, true). Wre and all other extensions use
            // Situazione directly.
            if (extension == IofExtension.Knockout)
            {
                WriteNode(writer, "Position", "{0}", atleta.PosizioneKO);
                WriteNode(writer, "Status", GetResultStatus(TypeSituazione.CLA));
            }
            else if (extension == IofExtension.Wre)
            {
                WriteNode(writer, "Status", GetResultStatus(atleta.Situazione));
            }
            else if (extension == IofExtension.EventorTeamNC)
            {
                WriteNode(writer, "Status", GetResultStatus(atleta.GetSituazioneNC(gara, true)));
            }
            else
            {
                WriteNode(writer, "Status", GetResultStatus(atleta.Situazione));
            }

            // Score races write PuntiTotali. Trail races write PunteggioTrail only in the PreO and
            // Sprint modes. Other races write Punti, except with Wre and Knockout.
            if (gara.TipoGara == TypeGara.Score)
            {
                WriteNode(writer, "Score", "{0}", atleta.PuntiTotali);
            }
            else if (gara.TipoGara == TypeGara.Trail)
            {
                if (gara.TrailMode == TrailMode.PreO || gara.TrailMode == TrailMode.Sprint)
                {
                    WriteNode(writer, "Score", "{0}", atleta.PunteggioTrail);
                }
            }
            else
            {
                //scoring
                if (!(extension == IofExtension.Wre || extension == IofExtension.Knockout)) WriteNode(writer, "Score", "{0}", atleta.Punti);
            }

            // OverallResult appears only for relay legs whose team has a partial for that leg
            // number.
            WriteOverallResult(writer, staffetta, atleta.Frazione);

            // In multi-course races, the athlete's own course is added, except in Knockout; a
            // course that is not found writes nothing.
            if (gara.MultiPercorso && extension != IofExtension.Knockout)
            {
                DatiPercorso percorso = gara.GetPercorso(atleta.Percorso);
                if (percorso != null) WriteCourse(writer, percorso);
            }
            // EmmaClient writes radio-control SplitTime entries ahead of the course splits below.
            if (extension == IofExtension.EmmaClient)
            {
                WriteSplitsRadio(writer, atleta, gara, extension);
            }
            // Outside Knockout, trail races write ControlAnswer entries, and other races write a
            // SplitTime for each course control.
            if (extension != IofExtension.Knockout)
            {
                if (gara.TipoGara == TypeGara.Trail)
                {
                    WriteControlsAnswer(writer, atleta, gara, extension);
                }
                else
                {
                    WriteSplits(writer, atleta, gara);
                }

            }

            WriteNode(writer, "ControlCard", "{0}", atleta.CalleRo);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Writes one SplitTime per course control, in course order, each with a ControlCode even
        /// when no time matches. usati is shared across the whole course, so in non-sequential
        /// races each punch is matched at most once.
        /// </summary>
        private void WriteSplits(XmlWriter writer, DatiAtleta atleta, DatiGara gara)
        {
            DatiPercorso percorso = gara.GetPercorso(atleta);
            if (percorso == null) return;
            List<Int32> usati = new List<Int32>();
            for (Int32 i = 0; i < percorso.NumeroPunti; i++)
            {
                Int32 code = percorso.SequenzaPunti[i];
                writer.WriteStartElement("SplitTime");
                WriteNode(writer, "ControlCode", "{0}", code);
                WriteSplitTime(writer, atleta, code, i, gara.TipoGara, usati);
                writer.WriteEndElement();
            }
        }

        /// <summary>
        /// Radio splits for EmmaClient. CalcolaTempiRelativiPuntiRadio fills PuntiRadioRelative
        /// first. Each key holds the control code in its lower 16 bits, and only that part is
        /// written as ControlCode.
        /// </summary>
        private void WriteSplitsRadio(XmlWriter writer, DatiAtleta atleta, DatiGara gara, IofExtension extension)
        {
            atleta.CalcolaTempiRelativiPuntiRadio(gara);
            foreach (Int32 code in atleta.PuntiRadioRelative.Keys)
            {
                writer.WriteStartElement("SplitTime");
                WriteNode(writer, "ControlCode", "{0}", (code & 0x0000ffff));

                TimeSpan tempo = atleta.PuntiRadioRelative[code];
                if (extension == IofExtension.EmmaClient)
                {
                    // For relay legs after the first, the radio time is shifted by this athlete's
                    // start minus the first team member's start, so it counts from the team start.
                    // Example: the first runner starts at 10:00 and this leg at 10:45; a radio
                    // split 5:00 after the leg start becomes 50:00, written as 3000.
                    if (gara.TipoGara == TypeGara.Staffetta && atleta.Frazione > 1)
                    {
                        TimeSpan offset = GetTempoOffsetPuntoRadio(gara, atleta);
                        tempo = tempo + atleta.TempoPartenza - offset;
                    }
                    WriteNode(writer, "Time", "{0}", tempo.TotalSeconds);
                }
                else
                {
                    WriteNode(writer, "Time", "{0}", tempo.TotalSeconds);
                }
                writer.WriteEndElement();
            }
        }

        /// <summary>
        /// Returns zero for leg 1, when no team is found, or when the team yields no athletes.
        /// Otherwise it returns the TempoPartenza of the first athlete that GetAtleti yields.
        /// </summary>
        private TimeSpan GetTempoOffsetPuntoRadio(DatiGara gara, DatiAtleta atleta)
        {
            if (atleta.Frazione == 1) return new TimeSpan(0, 0, 0);
            DatiStaffetta staffetta = gara.GetStaffetta(atleta);
            if (staffetta == null) return new TimeSpan(0, 0, 0);
            foreach (DatiAtleta credit in staffetta.GetAtleti())
            {
                return credit.TempoPartenza; // mi serve il tempo di partenza del primo staffettista
            }
            return new TimeSpan(0, 0, 0);
        }

        /// <summary>
        /// Writes the Time child for one course position, or nothing. When Splits is present it
        /// takes precedence over the CodicePunto and TempoSplit arrays, and both paths follow the
        /// same matching rules.
        /// </summary>
        private void WriteSplitTime(XmlWriter writer, DatiAtleta atleta, Int32 code, Int32 id, TypeGara type, List<Int32> usati)
        {
            //nel TempoSplit ci sono anche i punti extra marcati dal concorrente
            //questo rende problematico l'indice assumendo una certa dimensione dell'array
            if (atleta.Splits != null)
            {
                if (id >= atleta.Splits.Count) { return; }
                // Normal and relay races match by position: the punch at index id is used only if
                // its code equals the course control, otherwise the SplitTime gets no Time. An id
                // at or beyond the number of punches returns early for every race type.
                if (type == TypeGara.Normale || type == TypeGara.Staffetta)
                {
                    if (atleta.Splits[id].Punto == code) WriteNode(writer, "Time", "{0}", atleta.Splits[id].TimeProgress.TotalSeconds);
                }
                else
                {
                    // Other race types search for the first punch with this code that has not been
                    // used yet. Example: for a course of 31,45,31 and punches 31,45,31, the first
                    // 31 takes index 0, 45 takes index 1, and the second 31 skips 0 and takes 2.
                    for (Int32 i = 0; i < atleta.NumeroPunti; i++)
                    {
                        if (atleta.Splits[i].Punto == code && !usati.Contains(i))
                        {
                            WriteNode(writer, "Time", "{0}", atleta.Splits[i].TimeProgress.TotalSeconds);
                            usati.Add(i); return;
                        }
                    }
                }
                return;
            }
            if (id >= atleta.NumeroPunti) { return; }
            if (type == TypeGara.Normale || type == TypeGara.Staffetta)
            {
                if (atleta.CodicePunto[id] == code) WriteNode(writer, "Time", "{0}", atleta.TempoSplit[id].TotalSeconds);
            }
            else
            {
                for (Int32 i = 0; i < atleta.NumeroPunti; i++)
                {
                    if (atleta.CodicePunto[i] == code && !usati.Contains(i))
                    {
                        WriteNode(writer, "Time", "{0}", atleta.TempoSplit[i].TotalSeconds);
                        usati.Add(i); return;
                    }
                }
            }
        }

        #region relay

        /// <summary>
        /// Relay ClassResult. For EmmaClient, one Leg is written per Frazionisti, each carrying the
        /// same radio-control comment. Splits are then ordered, partials and leg positions
        /// computed, and the teams ranked. EventorTeamNC ranks with
        /// GetClassificaStaffetteSoloPrime, the others with GetClassificaStaffette.
        /// </summary>
        private void WriteClassTeam(XmlWriter writer, DatiCategoria categoria, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("ClassResult");
            writer.WriteStartElement("Class");
            WriteNode(writer, "Id", "{0}", categoria.NomeBreve);
            WriteNode(writer, "Name", categoria.Nome);
            Splits.Instance.OrdinaSplitTime(categoria, gara.GetPercorso(categoria), gara);
            if (extension == IofExtension.EmmaClient)
            {
                for (Int32 i = 0; i < categoria.Frazionisti; i++)
                {
                    writer.WriteStartElement("Leg");
                    String punti = GetPuntiRadio(gara, categoria);
                    if (!String.IsNullOrEmpty(punti)) writer.WriteComment(String.Format(" SplitTimeControls: {0} ", punti));
                    WriteNode(writer, "Name", (i + 1).ToString());
                    writer.WriteEndElement(); //leg
                }
            }
            writer.WriteEndElement(); //class
            Boolean primo = true;
            Double tempoPrimo = 0;
            List<DatiStaffetta> staffette = gara.GetStaffetteCategoria(categoria);
            gara.CalcolaParzialiStaffette(categoria, staffette);
            gara.CalcolaPosizioniFrazioni(categoria);
            if (extension == IofExtension.EventorTeamNC) staffette = gara.GetClassificaStaffetteSoloPrime(categoria, staffette); else staffette = gara.GetClassificaStaffette(categoria, staffette);
            foreach (DatiStaffetta staf in staffette)
            {
                if (extension == IofExtension.EmmaClient && staf.StaffettaVacante) continue;
                // The first written team's total is the reference for every member's Course
                // TimeBehind. Vacant teams are skipped for EmmaClient and never become the
                // reference.
                if (primo)
                {
                    tempoPrimo = staf.TempoTotale.TotalSeconds;
                    primo = false;
                }

                WriteTeamResult(writer, categoria, staf, gara, tempoPrimo, extension);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Builds a comma-separated list, in course order, of the course controls that are radio
        /// controls. usati counts how often each code has already matched, and that count is the
        /// pass index that ControlloPunto checks. Example: a course 31,100,45,100 with radio keys
        /// for 100 at pass 0 and pass 1 gives "100,100"; with pass 0 only it gives "100". No course
        /// gives an empty string.
        /// </summary>
        private String GetPuntiRadio(DatiGara gara, DatiCategoria categoria)
        {
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso == null) return "";
            List<Int32> punti = new List<Int32>();
            Dictionary<Int32, Int32> usati = new Dictionary<Int32, Int32>();
            for (Int32 i = 0; i < percorso.NumeroPunti; i++)
            {
                Int32 code = percorso.SequenzaPunti[i];
                Int32 pass = 0;
                usati.TryGetValue(code, out pass);
                // The counter grows only on a match, so when one occurrence is not a radio
                // control, the next occurrence of that code is checked against the same pass.
                if (ControlloPunto(gara, code, pass))
                {
                    pass++;
                    punti.Add(code);
                    usati[code] = pass;
                }
            }
            return String.Join(",", punti);
        }
        /// <summary>
        /// Radio keys hold the control code in the lower 16 bits and the pass index above them.
        /// Example: key 65636 is (1 &lt;&lt; 16) + 100, which is code 100 at pass 1, while key 100
        /// is code 100 at pass 0.
        /// </summary>
        private Boolean ControlloPunto(DatiGara gara, Int32 punto, Int32 passaggio)
        {
            foreach (Int32 key in gara.PuntiRadio.Keys)
            {
                Int32 codice = key & 0x0000ffff;
                Int32 cont = key >> 16;
                if (codice == punto && passaggio == cont) return true;
            }
            return false;
        }

        private Boolean ControlloPunto(DatiPercorso percorso, Int32 punto, Int32 passaggio)
        {
            for (Int32 i = 0; i < percorso.NumeroPunti; i++)
            {
                if (percorso.SequenzaPunti[i] == punto) passaggio--;
            }
            return passaggio <= 0;
        }

        /// <summary>
        /// TeamResult writes the Name (without double quotes for EmmaClient), then one Organisation
        /// per distinct club code among the members in first-seen order, then BibNumber, then a
        /// TeamMemberResult per member. Example: members from clubs 12, 12 and 30 give Organisation
        /// 12, then 30.
        /// </summary>
        private void WriteTeamResult(XmlWriter writer, DatiCategoria categoria, DatiStaffetta staffetta, DatiGara gara, Double timeFirst, IofExtension extension)
        {
            writer.WriteStartElement("TeamResult");
            if (extension == IofExtension.EmmaClient)
            {
                WriteNode(writer, "Name", staffetta.Nome.Replace("\"", ""));
            }
            else
            {
                WriteNode(writer, "Name", staffetta.Nome);
            }
            List<Int32> usati = new List<Int32>();
            foreach (DatiAtleta atleta in staffetta.GetAtleti())
            {
                if (extension == IofExtension.EmmaClient && atleta.Vacante) continue;
                if (!usati.Contains(atleta.CodiceSocieta))
                {
                    WriteOrganisation(writer, atleta, extension);
                    usati.Add(atleta.CodiceSocieta);
                }
            }
            WriteNode(writer, "BibNumber", "{0}", staffetta.Pettorale);
            foreach (DatiAtleta atleta in staffetta.GetAtleti())
            {
                if (extension == IofExtension.EmmaClient && atleta.Vacante) continue;
                WriteTeamMemberResult(writer, staffetta, atleta, gara, timeFirst, extension);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// The member's Person is always written with the Standard extension, so its Id is Tessera
        /// whatever extension the Result uses. The team is passed on so that Result writes the leg
        /// data.
        /// </summary>
        private void WriteTeamMemberResult(XmlWriter writer, DatiStaffetta staffetta, DatiAtleta atleta, DatiGara gara, Double timeFirst, IofExtension extension)
        {
            writer.WriteStartElement("TeamMemberResult");
            WritePerson(writer, atleta, IofExtension.Standard);
            WriteResult(writer, atleta, gara, timeFirst, staffetta, extension);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Writes the team's standing after this leg from staffetta.Parziali, keyed by leg number.
        /// Nothing is written for individual results or when no partial exists for the leg.
        /// </summary>
        private void WriteOverallResult(XmlWriter writer, DatiStaffetta staffetta, Int32 frazione)
        {
            if (staffetta == null) return;
            if (!staffetta.Parziali.ContainsKey(frazione)) return;
            DatiPosizioneStaffetta parziale = staffetta.Parziali[frazione];
            writer.WriteStartElement("OverallResult");
            WriteNode(writer, "Time", "{0}", parziale.Tempo.TotalSeconds);
            WriteNode(writer, "TimeBehind", "{0}", parziale.Differenza.TotalSeconds);
            WriteNode(writer, "Position", "{0}", parziale.Posizione);
            WriteNode(writer, "Status", GetResultStatus(parziale.Situazione));
            writer.WriteEndElement();
        }

        #endregion relay

        #region trail orienteering

        /// <summary>
        /// Writes one ControlAnswer per trail control. Controls come from GetPuntiTrail and answers
        /// from atleta.PuntiTrail at the same index, so PuntiTrail needs at least as many entries,
        /// in the same order. Timed controls write Tempo divided by 10, so 235 becomes 23.5.
        /// </summary>
        private void WriteControlsAnswer(XmlWriter writer, DatiAtleta atleta, DatiGara gara, IofExtension extension)
        {
            DatiPercorso percorso = gara.GetPercorso(atleta);
            if (percorso == null) return;
            List<DatiPuntoPercorsoTrail> puntiPercorso = percorso.GetPuntiTrail(gara, atleta); //preso dal percorso, per gestire i punti duenni

            for (Int32 i = 0; i < puntiPercorso.Count; i++)
            {
                writer.WriteStartElement("ControlAnswer");
                DatiPuntoPercorsoTrail p = puntiPercorso[i];
                DatiPuntoTrail a = atleta.PuntiTrail[i];

                WriteNode(writer, "Answer", a.Risposta);
                WriteNode(writer, "CorrectAnswer", p.Corretto);
                if (p.ATempo)
                {
                    Double tempo = a.Tempo / 10D;
                    WriteNode(writer, "Time", "{0}", tempo);
                }

                writer.WriteEndElement();
            }
        }

        #endregion

        #endregion

        #region EXPORT STARTLIST

        public void ExportStartList(String file, DatiGara gara)
        {
            ExportStartList(file, gara, IofExtension.Standard, 0);
        }

        /// <summary>
        /// A partenza of 0 exports every class; a positive value keeps only classes whose Partenza
        /// equals it.
        /// </summary>
        public void ExportStartList(String file, DatiGara gara, IofExtension extension, Int32 partenza = 0)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                ExportStartList(writer, gara, extension, partenza);
            }
        }

        /// <summary>
        /// Start list. WriteHeaderStartList opens the root, and the WriteEndElement after the loop
        /// closes it. Unlike the result lists, no Annullata filter is applied.
        /// </summary>
        public void ExportStartList(XmlWriter writer, DatiGara gara, IofExtension extension, Int32 partenza = 0)
        {
            writer.WriteStartDocument();
            {
                WriteHeaderStartList(writer, gara);
                {
                    WriteEvent(writer, gara);
                    foreach (DatiCategoria categoria in gara.Categorie.Values)
                    {
                        if (partenza > 0 && categoria.Partenza != partenza) continue;
                        WriteStartClass(writer, categoria, gara, extension);
                    }
                }
                writer.WriteEndElement();
            }
            writer.WriteEndDocument();
        }

        /// <summary>
        /// Relay start list for every category, written with the Standard extension.
        /// </summary>
        public void ExportStartListRelay(String file, DatiGara gara)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderStartList(writer, gara);
                    {
                        WriteEvent(writer, gara);
                        foreach (DatiCategoria categoria in gara.Categorie.Values)
                        {
                            WriteStartRelayClass(writer, categoria, gara, IofExtension.Standard);
                        }
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        /// <summary>
        /// Applies the same men's and women's setup as ExportResultsWRE, then calls WriteStartClass
        /// with Wre.
        /// </summary>
        public void ExportStartListWRE(String file, DatiGara gara, DatiCategoria catM, DatiCategoria catF)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderStartList(writer, gara);
                    {
                        WriteEvent(writer, gara);
                        if (catM != null)
                        {
                            catM.Femminile = false;
                            catM.IdWre = "1";
                            WriteStartClass(writer, catM, gara, IofExtension.Wre);
                        }
                        if (catF != null)
                        {
                            catF.Femminile = true;
                            catF.IdWre = "2";
                            WriteStartClass(writer, catF, gara, IofExtension.Wre);
                        }
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        #region export preview
        /// <summary>
        /// esporta su <paramref name="stream"/> in formato IOF xml, pensato per essere usato per anteprime.
        /// Il documento è scritto senza dichiarazione xml: la lista di partenza, oppure (Risultati, Full)
        /// la lista dei risultati, a squadre nelle staffette.
        /// </summary>
        /// <param name="stream"></param>
        /// <param name="exportType"></param>
        /// <param name="extension"></param>
        /// <param name="gara"></param>
        public void ExportMS(MemoryStream stream, IofExport exportType, IofExtension extension, DatiGara gara)
        {
            XmlWriterSettings settings = new XmlWriterSettings();
            settings.OmitXmlDeclaration = true;
            settings.Encoding = Encoding.UTF8;
            // XmlWriterSettings.CloseOutput defaults to false, so disposing the writer leaves
            // stream open for the caller to read. Flush pushes the buffered XML into the stream
            // first.
            using (XmlWriter xmlWriter = XmlWriter.Create(stream, settings))
            {
                if (exportType == IofExport.StartList)
                {
                    Instance.ExportStartList(xmlWriter, gara, extension);
                }
                else if (gara.TipoGara == TypeGara.Staffetta)
                {
                    Instance.ExportResultsTeam(xmlWriter, gara, extension);
                }
                else
                {
                    Instance.ExportResults(xmlWriter, gara, extension);
                }
                xmlWriter.Flush();
            }
        }
        #endregion

        /// <summary>
        /// ClassStart for one category. StartName is P followed by the category's Partenza, so
        /// Partenza 2 gives P2. Athletes are sorted with OrdinaTempiGriglia, and Wre drops vacant
        /// entries and those without a world-ranking id.
        /// </summary>
        private void WriteStartClass(XmlWriter writer, DatiCategoria categoria, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("ClassStart");
            Int32 lunghezza = 0;
            Int32 dislivello = 0;
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso != null) { lunghezza = percorso.LunghezzaM; dislivello = percorso.DislivelloM; }
            writer.WriteStartElement("Class");
            if (extension == IofExtension.Wre)
            {
                writer.WriteAttributeString("sex", categoria.Femminile ? "F" : "M");
                // Ids are written without format arguments, so IdWre and NomeBreve go out
                // unchanged.
                WriteNode(writer, "Id", categoria.IdWre);
            }
            else
            {
                WriteNode(writer, "Id", categoria.NomeBreve);
            }
            WriteNode(writer, "Name", categoria.Nome);
            writer.WriteEndElement();
            writer.WriteStartElement("Course");
            WriteNode(writer, "Length", "{0}", lunghezza);
            WriteNode(writer, "Climb", "{0}", dislivello);
            writer.WriteEndElement();
            writer.WriteStartElement("StartName");
            writer.WriteString(String.Format("P{0}", categoria.Partenza));
            writer.WriteEndElement();
            var atleti = gara.GetAtletiCategoria(categoria);
            atleti.Sort(new OrdinaTempiGriglia());
            foreach (DatiAtleta atl in atleti)
            {
                if (extension == IofExtension.Wre && (atl.Vacante || String.IsNullOrEmpty(atl.WRE) || atl.WRE.Trim() == "0")) continue;
                WritePersonStart(writer, atl, gara, extension);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// PersonStart leaves out EntryId, the athlete's MyId, for Wre. Organisation is always
        /// written here, whereas results write it only for a positive club code.
        /// </summary>
        private void WritePersonStart(XmlWriter writer, DatiAtleta atleta, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("PersonStart");
            if (extension != IofExtension.Wre) WriteNode(writer, "EntryId", "{0}", atleta.MyId);
            WritePerson(writer, atleta, extension);
            WriteOrganisation(writer, atleta, extension);
            WriteStart(writer, atleta, gara, extension);
            writer.WriteEndElement();
        }

        /// <summary>
        /// StartTime is written only when TipoGriglia is not Nessuna. ObterexStart adds
        /// StartTimeTS, the raw relative TempoPartenza as hh:mm:ss, and types the cards as card1
        /// and, when CalleRo2 is positive, card2.
        /// </summary>
        private void WriteStart(XmlWriter writer, DatiAtleta atleta, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("Start");
            if (extension == IofExtension.Wre && gara.IofExportRaceNumber) { writer.WriteAttributeString("raceNumber", gara.IofRaceNumber.ToString()); }
            WriteNode(writer, "BibNumber", "{0}", atleta.Pettorale);
            if (gara.TipoGriglia != GrigliaType.Nessuna) WriteStartTime(writer, atleta, gara);
            if (extension == IofExtension.ObterexStart)
            {
                TimeSpan timeSpan = atleta.TempoPartenza;
                writer.WriteStartElement("StartTimeTS");
                writer.WriteString(String.Format("{0:D2}:{1:D2}:{2:D2}", timeSpan.Hours, timeSpan.Minutes, timeSpan.Seconds));
                writer.WriteEndElement();

                WriteNodeType(writer, "ControlCard", "card1", "{0}", atleta.CalleRo);
                if (atleta.CalleRo2 > 0) WriteNodeType(writer, "ControlCard", "card2", "{0}", atleta.CalleRo2);
            }
            else
            {
                WriteNode(writer, "ControlCard", "{0}", atleta.CalleRo);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// The absolute start is TempoPartenzaSportIdent plus the athlete's TempoPartenza, placed
        /// on the race date with whole seconds only; GetTempoSfasamento is not added here. Example:
        /// a base of 10:00:00 plus 0:12:30 gives 10:12:30.
        /// </summary>
        private void WriteStartTime(XmlWriter writer, DatiAtleta atleta, DatiGara gara)
        {
            TimeSpan timeSpan = gara.TempoPartenzaSportIdent;
            timeSpan = timeSpan.Add(atleta.TempoPartenza);
            DateTime startTime = gara.DataGara.Date;
            startTime = new DateTime(startTime.Year, startTime.Month, startTime.Day, timeSpan.Hours, timeSpan.Minutes, timeSpan.Seconds);
            writer.WriteStartElement("StartTime");
            writer.WriteString(FormatDateEx(startTime, false));
            writer.WriteEndElement();
        }

        /// <summary>
        /// Relay ClassStart: one empty Leg per Frazionisti inside Class, then one TeamStart per
        /// team in the order given by OrdinaGrigliaStaffette.
        /// </summary>
        private void WriteStartRelayClass(XmlWriter writer, DatiCategoria categoria, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("ClassStart");
            Int32 lunghezza = 0;
            Int32 dislivello = 0;
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso != null) { lunghezza = percorso.LunghezzaM; dislivello = percorso.DislivelloM; }
            writer.WriteStartElement("Class");
            WriteNode(writer, "Id", categoria.NomeBreve);
            WriteNode(writer, "Name", categoria.Nome);
            for (Int32 f = 0; f < categoria.Frazionisti; f++)
            {
                writer.WriteStartElement("Leg");
                writer.WriteEndElement();
            }
            writer.WriteEndElement(); //class
            foreach (DatiStaffetta staf in gara.OrdinaGrigliaStaffette(categoria))
            {
                WriteTeamStart(writer, staf, gara, extension);
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Uses the same club de-duplication as WriteTeamResult. first is true only for the first
        /// member GetAtleti yields, and only that member gets a StartTime.
        /// </summary>
        private void WriteTeamStart(XmlWriter writer, DatiStaffetta staffetta, DatiGara gara, IofExtension extension)
        {
            writer.WriteStartElement("TeamStart");
            WriteNode(writer, "Name", staffetta.Nome);
            List<Int32> usati = new List<Int32>();
            foreach (DatiAtleta atleta in staffetta.GetAtleti())
            {
                if (!usati.Contains(atleta.CodiceSocieta))
                {
                    WriteOrganisation(writer, atleta, extension);
                    usati.Add(atleta.CodiceSocieta);
                }
            }
            WriteNode(writer, "BibNumber", "{0}", staffetta.Pettorale);
            Boolean first = true;
            foreach (DatiAtleta atleta in staffetta.GetAtleti())
            {
                WriteTeamMemberStart(writer, staffetta, atleta, gara, first);
                first = false;
            }
            writer.WriteEndElement();
        }

        private void WriteTeamMemberStart(XmlWriter writer, DatiStaffetta staffetta, DatiAtleta atleta, DatiGara gara, Boolean first)
        {
            writer.WriteStartElement("TeamMemberStart");
            WritePerson(writer, atleta, IofExtension.Standard);
            writer.WriteStartElement("Start");
            WriteNode(writer, "Leg", "{0}", atleta.Frazione);
            WriteNode(writer, "BibNumber", "{0}", atleta.Pettorale);
            if (first) WriteStartTime(writer, atleta, gara);
            WriteNode(writer, "ControlCard", "{0}", atleta.CalleRo);
            writer.WriteEndElement();
            writer.WriteEndElement();
        }

        #endregion

        /// <summary>
        /// Competitor list: each IofCompetitor becomes a Competitor whose Person has an IOF-typed
        /// Id, family and given names, and a Nationality code with no country-name text.
        /// </summary>
        public void ExportCompetitorList(String file, List<IofCompetitor> competitors)
        {
            using (XmlWriter writer = GetWriter(file))
            {
                writer.WriteStartDocument();
                {
                    WriteHeaderCompetitorList(writer);
                    {
                        foreach (IofCompetitor competitor in competitors)
                        {
                            WritePersonCompetitorList(writer, competitor);
                        }
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndDocument();
            }
        }

        /// <summary>
        /// Opens the CompetitorList root in the IOF 3.0 namespace, which ExportCompetitorList
        /// closes after the last competitor.
        /// </summary>
        private void WriteHeaderCompetitorList(XmlWriter writer)
        {
            writer.WriteStartElement("CompetitorList", "http://www.orienteering.org/datastandard/3.0");
            writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
            writer.WriteAttributeString("iofVersion", "3.0");
            writer.WriteAttributeString("createTime", FormatDateEx(DateTime.Now, false));
            writer.WriteAttributeString("creator", "Obterex");
        }

        private void WritePersonCompetitorList(XmlWriter writer, IofCompetitor competitor)
        {
            writer.WriteStartElement("Competitor");
            writer.WriteStartElement("Person");
            writer.WriteStartElement("Id");
            writer.WriteAttributeString("type", "IOF");
            writer.WriteString(competitor.Id);
            writer.WriteEndElement();
            writer.WriteStartElement("Name");
            WriteNode(writer, "Family", competitor.Family);
            WriteNode(writer, "Given", competitor.Given);
            writer.WriteEndElement();
            writer.WriteStartElement("Nationality");
            writer.WriteAttributeString("code", competitor.Nationality);
            writer.WriteEndElement();
            writer.WriteEndElement();
            writer.WriteEndElement();
        }

        /// <summary>
        /// Start list counterpart of WriteHeaderResult, with no status attribute and a creator
        /// string without a version.
        /// </summary>
        private void WriteHeaderStartList(XmlWriter writer, DatiGara gara)
        {
            writer.WriteStartElement("StartList", "http://www.orienteering.org/datastandard/3.0");
            writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
            writer.WriteAttributeString("iofVersion", "3.0");
            writer.WriteAttributeString("createTime", FormatDateEx(DateTime.Now, false));
            writer.WriteAttributeString("creator", "Obterex");
        }

        /// <summary>
        /// The invariant culture keeps the yyyy-MM-dd form independent of machine settings.
        /// </summary>
        private String FormatDate(DateTime date)
        {
            return String.Format(CultureInfo.InvariantCulture, "{0:yyyy-MM-dd}", date);
        }

        /// <summary>
        /// Timestamp with the UTC offset from zzz, such as +02:00. With decimi, three fractional
        /// digits are added. For DateTime values of local or unspecified kind, zzz takes the offset
        /// from the machine's time zone.
        /// </summary>
        private String FormatDateEx(DateTime date, Boolean decimi)
        {
            if (decimi)
            {
                return date.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz", CultureInfo.InvariantCulture);
            }
            else
            {
                return date.ToString("yyyy-MM-ddTHH:mm:sszzz", CultureInfo.InvariantCulture);
            }
        }

        private String FormatTime(TimeSpan ts)
        {
            return String.Format(CultureInfo.InvariantCulture, "{0:D2}:{1:D2}:{2:D2}", ts.Hours, ts.Minutes, ts.Seconds);
        }

        /// <summary>
        /// Converts a time relative to the race into a date-time by adding TempoPartenzaSportIdent
        /// and GetTempoSfasamento, then moving whole days into the date. Example: relative 15:30:00
        /// with a base of 10:00:00 and no offset gives 25:30:00, so hours drops to 1 and the date
        /// moves one day ahead, yielding 01:30:00 the next day. Milliseconds are kept only with
        /// ImportaDecimi.
        /// </summary>
        private DateTime GetFullTime(DateTime date, TimeSpan time, DatiGara gara)
        {
            TimeSpan tempo = time + gara.TempoPartenzaSportIdent + gara.GetTempoSfasamento();
            Int32 hours = (Int32)tempo.TotalHours;
            while (hours >= 24) { hours -= 24; date = date.AddDays(1); }
            return new DateTime(date.Year, date.Month, date.Day, hours, tempo.Minutes, tempo.Seconds, gara.ImportaDecimi ? tempo.Milliseconds : 0);
        }

        /// <summary>
        /// Without format arguments, value is written literally, so braces in it go out unchanged.
        /// With arguments it is formatted in the invariant culture, so 1234.5 stays 1234.5 whatever
        /// the machine's decimal separator.
        /// </summary>
        private void WriteNode(XmlWriter writer, String name, String value, params Object[] args)
        {
            writer.WriteStartElement(name);
            if (args == null || args.Length == 0) { writer.WriteString(value); }
            else { writer.WriteString(String.Format(CultureInfo.InvariantCulture, value, args)); }
            writer.WriteEndElement();
        }

		/// <summary>
		/// Like WriteNode but with a type attribute; it always formats value, even with no
		/// arguments.
		/// </summary>
		private void WriteNodeType(XmlWriter writer, String name, String type, String value, params Object[] args)
		{
			writer.WriteStartElement(name);
			writer.WriteAttributeString("type", type);
			 writer.WriteString(String.Format(CultureInfo.InvariantCulture, value, args));
			writer.WriteEndElement();
		}

        /// <summary>
        /// Looks up a nation by IOC code first and only then by ISO alpha-3 code, so an IOC match
        /// wins when a code appears in both. Returns an empty string when neither matches.
        /// </summary>
        private String GetNomeNazione(String code)
        {
            foreach (DatiNazione naz in Nazioni)
            {
                if (naz.IOC == code) return naz.Nome;
            }

            foreach (DatiNazione naz in Nazioni)
            {
                if (naz.IsoA3 == code) return naz.Nome;
            }
            return "";
        }

        /// <summary>
        /// Maps the internal situation to an IOF result status. ERR and MAN both become
        /// MissingPunch, and any value not listed becomes Cancelled.
        /// </summary>
        private String GetResultStatus(TypeSituazione type)
        {
            IofResultStatus result;
            switch (type)
            {
                case TypeSituazione.PAR:
                    result = IofResultStatus.Inactive;
                    break;
                case TypeSituazione.CLA:
                    result = IofResultStatus.OK;
                    break;
                case TypeSituazione.FTM:
                    result = IofResultStatus.OverTime;
                    break;
                case TypeSituazione.NPA:
                    result = IofResultStatus.DidNotStart;
                    break;
                case TypeSituazione.ERR:
                    result = IofResultStatus.MissingPunch;
                    break;
                case TypeSituazione.MAN:
                    result = IofResultStatus.MissingPunch;
                    break;
                case TypeSituazione.RIT:
                    result = IofResultStatus.DidNotFinish;
                    break;
                case TypeSituazione.SQU:
                    result = IofResultStatus.Disqualified;
                    break;
                case TypeSituazione.DIS:
                    result = IofResultStatus.NotCompeting;
                    break;
                case TypeSituazione.GAR:
                    result = IofResultStatus.Active;
                    break;
                default:
                    result = IofResultStatus.Cancelled;
                    break;
            }
            // The enum member's name is the text written to the XML, so renaming an
            // IofResultStatus member changes the output.
            return result.ToString();
        }
    }
}

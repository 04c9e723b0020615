using System;
using System.Collections.Generic;
using System.IO;
using System.Text.RegularExpressions;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Impex
{
    /// <summary>
    /// One data row of an ANT results file: "bib;control;answer[;time]", or "bib;time" for
    /// starts and finishes. The control counts from 1 along the competitor's trail course; the
    /// time is the time of day, for timed controls the seconds taken.
    /// </summary>
    public class ANTResponse
    {
        public int Row { get; private set; }
        public ANTTypeFile410 Type { get; private set; }
        public int Bib { get; private set; }
        public int Control { get; private set; }
        public string Answer { get; private set; }
        public string Time { get; private set; }

        public ANTResponse(int row, ANTTypeFile410 type, string line)
        {
            string[] f = line.Split(';');
            Row = row;
            Type = type;
            Bib = int.Parse(f[0].Trim());
            if (IsTime(type))
            {
                Time = f[1].Trim();
                return;
            }
            Control = int.Parse(f[1].Trim());
            Answer = f[2].Trim().ToUpperInvariant();
            Time = f.Length > 3 ? f[3].Trim() : "";
        }

        public static bool IsTime(ANTTypeFile410 type)
        {
            return type == ANTTypeFile410.PunchingStart || type == ANTTypeFile410.ToePunchStart
                || type == ANTTypeFile410.PunchingFinish || type == ANTTypeFile410.ToePunchFinish;
        }
    }

    /// <summary>
    /// Trail-O answers and times from the ANT app into the open race. A file holds data rows,
    /// and "#" lines that name the kind of the rows after them (an ANTTypeFile410 name, or TC/CP
    /// of the 4.8/4.9 files). Rows are counted from 0 across the file; those up to lastRow were
    /// read before and are skipped.
    /// </summary>
    public class ImportANT
    {
        public static ImportANT Instance = new ImportANT();

        private ImportANT()
        {
        }

        /// <summary>
        /// The kind of a 4.8/4.9 file from its name (TC, CP, PS, SS or FS as a word of it), else Auto.
        /// </summary>
        public ANTImportMode GetFileType(string file)
        {
            string name = Path.GetFileNameWithoutExtension(file).ToUpperInvariant();
            foreach (ANTImportMode mode in new[] { ANTImportMode.TC, ANTImportMode.CP, ANTImportMode.PS, ANTImportMode.SS, ANTImportMode.FS })
                if (Regex.IsMatch(name, "(^|[^A-Z])" + mode + "([^A-Z]|$)"))
                    return mode;
            return ANTImportMode.Auto;
        }

        /// <summary>
        /// A 4.8/4.9 file of timed (TC) or Pre-O (CP) answers; 4.8 files carry no times. Returns
        /// the last row read.
        /// </summary>
        public int LoadFile(string file, List<DatiErrore> errori, ref int imported, ANTImportMode mode, ANTVersion version, bool importTime, int lastRow)
        {
            ANTTypeFile410 type = GetType(mode.ToString());
            if (type == ANTTypeFile410.Unknown)
            {
                errori.Add(new DatiErrore(TypeErrore.Errore, MyEngine.Instance.LM.T("Importazione {0} file '{1}' non supportata", mode, Path.GetFileName(file))));
                return lastRow;
            }
            return Load(File.ReadAllLines(file), type, errori, ref imported, importTime && version != ANTVersion.v48, false, false, lastRow);
        }

        /// <summary>
        /// A 4.10 file, its sections named by "#" lines. doppia marks a control answered twice
        /// differently, tempo an answer given outside the competitor's start and finish.
        /// </summary>
        public int LoadFile410(string file, List<DatiErrore> errori, ref int imported, bool importTime, bool doppia, bool tempo, int lastRow)
        {
            return Load(File.ReadAllLines(file), ANTTypeFile410.Unknown, errori, ref imported, importTime, doppia, tempo, lastRow);
        }

        /// <summary>
        /// Rows sent to the web server by a 4.8/4.9 app, with the race's automatic import settings.
        /// </summary>
        public DatiErrore LoadServer(IEnumerable<string> rows, ANTImportMode mode)
        {
            DatiANT ant = MyEngine.Instance.Gara.ANT;
            return LoadServer(rows, GetType(mode.ToString()), ant.ImportTimeAutoCP && ant.ImportAutoVersion != ANTVersion.v48, false, false);
        }

        public DatiErrore LoadServer410(IEnumerable<string> rows)
        {
            DatiANT ant = MyEngine.Instance.Gara.ANT;
            return LoadServer(rows, ANTTypeFile410.Unknown, ant.ImportTimeAutoCP, ant.ControlloPunzDoppia, ant.ControlloPunzTempo);
        }

        private DatiErrore LoadServer(IEnumerable<string> rows, ANTTypeFile410 type, bool importTime, bool doppia, bool tempo)
        {
            List<DatiErrore> errori = new List<DatiErrore>();
            int imported = 0;
            Load(rows, type, errori, ref imported, importTime, doppia, tempo, -1);
            if (errori.Count > 0)
                return new DatiErrore(TypeErrore.Errore, "ANT: " + string.Join("; ", errori.ConvertAll(e => e.Messaggio)));
            return new DatiErrore(TypeErrore.Info, MyEngine.Instance.LM.T("ANT: importate {0} righe", imported));
        }

        private int Load(IEnumerable<string> lines, ANTTypeFile410 type, List<DatiErrore> errori, ref int imported, bool importTime, bool doppia, bool tempo, int lastRow)
        {
            DatiGara gara = MyEngine.Instance.Gara;
            List<DatiAtleta> letti = new List<DatiAtleta>();
            int row = -1;
            foreach (string line in lines)
            {
                if (string.IsNullOrWhiteSpace(line))
                    continue;
                if (line.StartsWith("#"))
                {
                    type = GetType(line.Substring(1).Trim());
                    continue;
                }
                row++;
                if (row <= lastRow)
                    continue;
                string errore;
                try
                {
                    errore = Apply(gara, new ANTResponse(row, type, line), importTime, doppia, letti);
                }
                catch (FormatException)
                {
                    errore = MyEngine.Instance.LM.T("Riga {0} non valida: {1}", row, line);
                }
                catch (IndexOutOfRangeException)
                {
                    errore = MyEngine.Instance.LM.T("Riga {0} non valida: {1}", row, line);
                }
                if (errore == null)
                    imported++;
                else
                    errori.Add(new DatiErrore(TypeErrore.Errore, errore));
            }
            foreach (DatiAtleta atleta in letti)
            {
                if (tempo)
                    ControllaTempi(gara, atleta);
                atleta.CalcolaPuntiTrail(gara);
            }
            return Math.Max(row, lastRow);
        }

        private ANTTypeFile410 GetType(string name)
        {
            ANTTypeFile410 type;
            if (name == ANTImportMode.TC.ToString()) return ANTTypeFile410.TimedControl;
            if (name == ANTImportMode.CP.ToString()) return ANTTypeFile410.CoursePart;
            return name.Length > 0 && !char.IsDigit(name[0]) && Enum.TryParse(name, true, out type) ? type : ANTTypeFile410.Unknown;
        }

        /// <summary>
        /// Puts one row on its competitor; the error text, or null.
        /// </summary>
        private string Apply(DatiGara gara, ANTResponse r, bool importTime, bool doppia, List<DatiAtleta> letti)
        {
            DatiAtleta atleta = gara.GetAtletaFromPettorale(r.Bib);
            if (atleta == null)
                return MyEngine.Instance.LM.T("Riga {0}: pettorale {1} non trovato", r.Row, r.Bib);
            TimeSpan zero = gara.TempoPartenza + gara.GetTempoSfasamento();
            bool valid;
            TimeSpan time = Utils.Instance.StringToTs(r.Time, out valid);
            switch (r.Type)
            {
                case ANTTypeFile410.Unknown:
                    return MyEngine.Instance.LM.T("Riga {0}: tipo di dato sconosciuto", r.Row);
                case ANTTypeFile410.PunchingStart:
                case ANTTypeFile410.ToePunchStart:
                    if (!valid) throw new FormatException();
                    atleta.TempoPartenza = time - zero;
                    break;
                case ANTTypeFile410.PunchingFinish:
                case ANTTypeFile410.ToePunchFinish:
                    if (!valid) throw new FormatException();
                    atleta.TempoArrivo = time - zero;
                    atleta.TempoTotale = atleta.TempoArrivo - atleta.TempoPartenza;
                    break;
                default:
                    DatiPercorso percorso = gara.GetPercorso(atleta);
                    if (percorso == null)
                        return MyEngine.Instance.LM.T("Riga {0}: pettorale {1} senza percorso", r.Row, r.Bib);
                    atleta.AllineaPuntiTrail(gara);
                    if (r.Control < 1 || r.Control > atleta.PuntiTrail.Count)
                        return MyEngine.Instance.LM.T("Riga {0}: punto {1} non presente nel percorso", r.Row, r.Control);
                    DatiPuntoTrail punto = atleta.PuntiTrail[r.Control - 1];
                    if (r.Type == ANTTypeFile410.TimedControl)
                    {
                        if (!valid) throw new FormatException();
                        punto.Tempo = (int)Math.Round(time.TotalSeconds * 10);
                    }
                    else
                    {
                        if (doppia && !string.IsNullOrEmpty(punto.Risposta) && punto.Risposta != r.Answer)
                        {
                            punto.Doppia = true;
                            punto.RispostaOrig = punto.Risposta;
                        }
                        if (importTime && valid)
                        {
                            punto.DateTime = gara.DataGara.Date + time;
                            punto.DTImportato = true;
                        }
                    }
                    punto.Risposta = r.Answer;
                    break;
            }
            if (!letti.Contains(atleta))
                letti.Add(atleta);
            return null;
        }

        /// <summary>
        /// Marks the answers given before the competitor's start or after the finish.
        /// </summary>
        private void ControllaTempi(DatiGara gara, DatiAtleta atleta)
        {
            TimeSpan zero = gara.TempoPartenza + gara.GetTempoSfasamento();
            foreach (DatiPuntoTrail punto in atleta.PuntiTrail)
            {
                if (!punto.DTImportato)
                    continue;
                TimeSpan t = punto.DateTime.TimeOfDay;
                if (t < zero + atleta.TempoPartenza || (atleta.TempoArrivo > TimeSpan.Zero && t > zero + atleta.TempoArrivo))
                {
                    punto.FuoriTempo = true;
                    if (string.IsNullOrEmpty(punto.RispostaOrig))
                        punto.RispostaOrig = punto.Risposta;
                }
            }
        }
    }
}

using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Text;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine
{
    /// <summary>
    /// The engine's helpers: time text, status order and labels, punch-sequence checks, card
    /// models, names and temp folders.
    /// </summary>
    public class Utils
    {
        public static readonly Utils Instance = new Utils();

        private Utils()
        {
        }

        #region Times

        /// <summary>
        /// Hours (all of them, days included), minutes and seconds, e.g. "01:05:09"; with decimi the
        /// tenths follow after a dot ("01:05:09.4"). Negative times start with "-".
        /// </summary>
        public string TsToString(TimeSpan ts, bool decimi = false)
        {
            TimeSpan t = ts.Duration();
            string s = string.Format(CultureInfo.InvariantCulture, "{0}{1:00}:{2:00}:{3:00}", ts < TimeSpan.Zero ? "-" : "", (int)t.TotalHours, t.Minutes, t.Seconds);
            if (decimi) s += "." + (t.Milliseconds / 100).ToString(CultureInfo.InvariantCulture);
            return s;
        }

        public TimeSpan StringToTs(string text)
        {
            bool valid;
            return StringToTs(text, out valid);
        }

        /// <summary>
        /// Reads "h:mm:ss", "m:ss" or "s", each with optional decimals after "." or ",", and a leading
        /// "-"; dots may stand for the colons ("10.30.15"). Text that does not fit gives zero and
        /// isValid false.
        /// </summary>
        public TimeSpan StringToTs(string text, out bool isValid)
        {
            isValid = false;
            if (string.IsNullOrWhiteSpace(text)) return TimeSpan.Zero;
            string s = text.Trim().Replace(',', '.');
            bool negativo = s.StartsWith("-");
            if (negativo) s = s.Substring(1);
            if (!s.Contains(":") && s.Split('.').Length > 2)
            {
                string[] p = s.Split('.');
                s = p.Length > 3 ? string.Join(":", p, 0, 3) + "." + p[3] : string.Join(":", p);
            }
            string[] parts = s.Split(':');
            if (parts.Length > 3) return TimeSpan.Zero;
            double secondi;
            if (!double.TryParse(parts[parts.Length - 1], NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out secondi)) return TimeSpan.Zero;
            if (parts.Length > 1 && secondi >= 60) return TimeSpan.Zero;
            double totale = secondi;
            double fattore = 60;
            for (int i = parts.Length - 2; i >= 0; i--)
            {
                int v;
                if (!int.TryParse(parts[i], NumberStyles.None, CultureInfo.InvariantCulture, out v)) return TimeSpan.Zero;
                if (i > 0 && v >= 60) return TimeSpan.Zero;
                totale += v * fattore;
                fattore *= 60;
            }
            isValid = true;
            TimeSpan ts = TimeSpan.FromTicks((long)Math.Round(totale * TimeSpan.TicksPerSecond));
            return negativo ? ts.Negate() : ts;
        }

        public bool IsValidStringTs(string text)
        {
            bool valid;
            StringToTs(text, out valid);
            return valid;
        }

        /// <summary>
        /// Seconds since 1970-01-01 UTC.
        /// </summary>
        public long GetTimeStamp(DateTime date)
        {
            return (long)(date.ToUniversalTime() - new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds;
        }

        #endregion

        #region Status

        /// <summary>
        /// Order of the statuses in a ranking (lower first): classified, still racing, over time,
        /// missing or wrong punch, retired, disqualified, lost, not started.
        /// </summary>
        public int GetPriority(TypeSituazione situazione)
        {
            switch (situazione)
            {
                case TypeSituazione.CLA: return 0;
                case TypeSituazione.GAR: return 1;
                case TypeSituazione.PAR: return 2;
                case TypeSituazione.FTM: return 3;
                case TypeSituazione.MAN: return 4;
                case TypeSituazione.ERR: return 5;
                case TypeSituazione.RIT: return 6;
                case TypeSituazione.SQU: return 7;
                case TypeSituazione.DIS: return 8;
                default: return 9;
            }
        }

        /// <summary>
        /// The status in words (untranslated; callers translate it).
        /// </summary>
        public string GetDescrizioneStato(TypeSituazione situazione)
        {
            switch (situazione)
            {
                case TypeSituazione.CLA: return "Classificato";
                case TypeSituazione.FTM: return "Fuori Tempo Massimo";
                case TypeSituazione.NPA: return "Non Partito";
                case TypeSituazione.ERR: return "Punzonatura Errata";
                case TypeSituazione.MAN: return "Punzonatura Mancante";
                case TypeSituazione.RIT: return "Ritirato";
                case TypeSituazione.SQU: return "Squalificato";
                case TypeSituazione.DIS: return "Disperso";
                case TypeSituazione.GAR: return "In Gara";
                default: return "Partenza";
            }
        }

        /// <summary>
        /// The two-letter code of the status.
        /// </summary>
        public string GetSituazioneString(TypeSituazione situazione)
        {
            switch (situazione)
            {
                case TypeSituazione.CLA: return "CL";
                case TypeSituazione.FTM: return "FT";
                case TypeSituazione.NPA: return "NP";
                case TypeSituazione.ERR: return "PE";
                case TypeSituazione.MAN: return "PM";
                case TypeSituazione.RIT: return "RI";
                case TypeSituazione.SQU: return "SQ";
                case TypeSituazione.DIS: return "DI";
                case TypeSituazione.GAR: return "GA";
                default: return "IP";
            }
        }

        public string GetPosizioneOSituazione(DatiAtleta atleta)
        {
            if (atleta.Situazione == TypeSituazione.CLA) return atleta.Posizione.ToString(CultureInfo.InvariantCulture);
            return GetSituazioneString(atleta.Situazione);
        }

        public string FormatPunteggio(double punti, PunteggiType tipo)
        {
            return punti.ToString(Math.Round(punti) == punti ? "0" : "0.00", CultureInfo.InvariantCulture);
        }

        public DatiErrore CreaErrore(TypeErrore tipo, string messaggio)
        {
            return new DatiErrore(tipo, messaggio);
        }

        /// <summary>
        /// GSS tie-break of two clubs: their best, second and third results in turn, fewer points
        /// first.
        /// </summary>
        public int CompareAtletiGSS(Helpers.PosGSS x, Helpers.PosGSS y)
        {
            for (int i = 0; i < 3; i++)
            {
                int c = x.GetPunti(i).CompareTo(y.GetPunti(i));
                if (c != 0) return c;
            }
            return 0;
        }

        /// <summary>
        /// GSS tie-break of two relays: the points of their athletes in GSS order, up to maxAtleti;
        /// a relay with fewer athletes there comes after.
        /// </summary>
        public int CompareAtletiGSS(DatiStaffetta x, DatiStaffetta y, int maxAtleti)
        {
            List<DatiAtleta> ax = x.GetAtletiGSS();
            List<DatiAtleta> ay = y.GetAtletiGSS();
            for (int i = 0; i < maxAtleti; i++)
            {
                bool hx = i < ax.Count, hy = i < ay.Count;
                if (!hx || !hy) return hx == hy ? 0 : (hx ? -1 : 1);
                int c = ax[i].Punti.CompareTo(ay[i].Punti);
                if (c != 0) return c;
            }
            return 0;
        }

        public double Median(double[] values)
        {
            if (values == null || values.Length == 0) return 0;
            double[] v = (double[])values.Clone();
            Array.Sort(v);
            int m = v.Length / 2;
            return v.Length % 2 == 1 ? v[m] : (v[m - 1] + v[m]) / 2;
        }

        #endregion

        #region Punch sequence

        /// <summary>
        /// Drops repeated punches of the same control one after the other, then marks Corretto the
        /// punches that count for the course: in course order (each matched at most once, a
        /// skipped control, e.g. a station listed in mancanti, does not stop the rest) or, for
        /// Score and free-order races, any first punch of a course control.
        /// </summary>
        public List<DatiSIPunto> ElaboraSequenza(List<DatiSIPunto> punti, DatiPercorso percorso, TypeGara tipogara, List<int> mancanti)
        {
            List<DatiSIPunto> ret = new List<DatiSIPunto>();
            foreach (DatiSIPunto p in punti)
            {
                if (ret.Count > 0 && ret[ret.Count - 1].CodicePunto == p.CodicePunto) continue;
                ret.Add(p);
            }
            List<int> corso = GetSequenza(percorso);
            bool libera = tipogara == TypeGara.Score || tipogara == TypeGara.SequenzaLibera;
            List<int> visti = new List<int>();
            int j = 0;
            foreach (DatiSIPunto p in ret)
            {
                p.Corretto = false;
                if (libera)
                {
                    p.Corretto = corso.Contains(p.CodicePunto) && !visti.Contains(p.CodicePunto);
                    visti.Add(p.CodicePunto);
                    continue;
                }
                int k = corso.IndexOf(p.CodicePunto, Math.Min(j, corso.Count));
                if (k >= 0)
                {
                    p.Corretto = true;
                    j = k + 1;
                }
            }
            return ret;
        }

        /// <summary>
        /// State of each punch against the course order: Ok, Duplicate (control already punched),
        /// Extra (not in the course) or Invalid (course control out of order).
        /// </summary>
        public List<DatiSIPunto> VerificaSequenzaExtra(List<DatiSIPunto> punti, DatiPercorso percorso)
        {
            List<int> corso = GetSequenza(percorso);
            List<int> visti = new List<int>();
            int j = 0;
            foreach (DatiSIPunto p in punti)
            {
                int k = corso.IndexOf(p.CodicePunto, Math.Min(j, corso.Count));
                if (k >= 0)
                {
                    p.Stato = TypeSequenza.Ok;
                    j = k + 1;
                }
                else if (visti.Contains(p.CodicePunto)) p.Stato = TypeSequenza.Duplicate;
                else if (!corso.Contains(p.CodicePunto)) p.Stato = TypeSequenza.Extra;
                else p.Stato = TypeSequenza.Invalid;
                visti.Add(p.CodicePunto);
            }
            return punti;
        }

        /// <summary>
        /// State of each punch in a free-order race: Ok, Duplicate or Extra.
        /// </summary>
        public List<DatiSIPunto> VerificaSequenzaLiberaExtra(List<DatiSIPunto> punti, DatiPercorso percorso)
        {
            List<int> corso = GetSequenza(percorso);
            List<int> visti = new List<int>();
            foreach (DatiSIPunto p in punti)
            {
                if (visti.Contains(p.CodicePunto)) p.Stato = TypeSequenza.Duplicate;
                else if (!corso.Contains(p.CodicePunto)) p.Stato = TypeSequenza.Extra;
                else p.Stato = TypeSequenza.Ok;
                visti.Add(p.CodicePunto);
            }
            return punti;
        }

        /// <summary>
        /// The athlete's punches checked in course order (the state of each punch goes to
        /// StatoSequenza); returns one item a course control, in course order: Ok with its punch
        /// time, or Missing.
        /// </summary>
        public List<DatiSIPunto> VerificaSequenzaExtra(DatiAtleta atleta, DatiPercorso percorso)
        {
            List<DatiSIPunto> punti = VerificaSequenzaExtra(GetPunti(atleta), percorso);
            atleta.StatoSequenza = new List<TypeSequenza>();
            foreach (DatiSIPunto p in punti) atleta.StatoSequenza.Add(p.Stato);
            List<DatiSIPunto> ret = new List<DatiSIPunto>();
            int j = 0;
            foreach (int codice in GetSequenza(percorso))
            {
                DatiSIPunto item = new DatiSIPunto { CodicePunto = codice, Stato = TypeSequenza.Missing };
                for (int k = j; k < punti.Count; k++)
                {
                    if (punti[k].Stato == TypeSequenza.Ok && punti[k].CodicePunto == codice)
                    {
                        item.Stato = TypeSequenza.Ok;
                        item.Tempo = punti[k].Tempo;
                        item.Corretto = true;
                        j = k + 1;
                        break;
                    }
                }
                ret.Add(item);
            }
            return ret;
        }

        /// <summary>
        /// One item a course control, in course order: Ok with the time of its first punch, or
        /// Missing where the athlete did not punch it.
        /// </summary>
        public List<DatiSIPunto> VerificaSequenzaLiberaExtra(DatiAtleta atleta, DatiPercorso percorso)
        {
            List<DatiSIPunto> punti = GetPunti(atleta);
            List<DatiSIPunto> ret = new List<DatiSIPunto>();
            foreach (int codice in GetSequenza(percorso))
            {
                DatiSIPunto p = punti.Find(x => x.CodicePunto == codice);
                ret.Add(new DatiSIPunto { CodicePunto = codice, Tempo = p != null ? p.Tempo : TimeSpan.Zero, Corretto = p != null, Stato = p != null ? TypeSequenza.Ok : TypeSequenza.Missing });
            }
            return ret;
        }

        private List<int> GetSequenza(DatiPercorso percorso)
        {
            List<int> ret = new List<int>();
            if (percorso == null || percorso.SequenzaPunti == null) return ret;
            for (int i = 0; i < percorso.NumeroPunti && i < percorso.SequenzaPunti.Length; i++)
                ret.Add(percorso.SequenzaPunti[i]);
            return ret;
        }

        private List<DatiSIPunto> GetPunti(DatiAtleta atleta)
        {
            List<DatiSIPunto> ret = new List<DatiSIPunto>();
            for (int i = 0; i < atleta.NumeroPunti; i++)
                ret.Add(new DatiSIPunto { CodicePunto = atleta.CodicePunto[i], Tempo = atleta.TempoSplit[i] });
            return ret;
        }

        #endregion

        #region Cards

        /// <summary>
        /// The card model from its number range.
        /// </summary>
        public TypeCalleRo GetTypeCalleRo(int card)
        {
            if (card >= 1 && card <= 499999) return TypeCalleRo.CalleRo5;
            if (card >= 500000 && card <= 999999) return TypeCalleRo.CalleRo6;
            if (card >= 1000000 && card <= 1999999) return TypeCalleRo.CalleRo9;
            if (card >= 2000000 && card <= 2999999) return TypeCalleRo.CalleRo8;
            if (card >= 4000000 && card <= 4999999) return TypeCalleRo.PCard;
            if (card >= 6000000 && card <= 6999999) return TypeCalleRo.TCard;
            if (card >= 7000000 && card <= 7999999) return TypeCalleRo.CalleRo10;
            if (card >= 8000000 && card <= 8999999) return TypeCalleRo.Siac1;
            if (card >= 9000000 && card <= 9999999) return TypeCalleRo.CalleRo11;
            if (card >= 14000000 && card <= 14999999) return TypeCalleRo.FCard;
            if (card >= 16711680 && card <= 16777215) return TypeCalleRo.CalleRo6S;
            return TypeCalleRo.Unknown;
        }

        /// <summary>
        /// How many punches the card model holds; 128 (all that a readout keeps) where unknown.
        /// </summary>
        public int GetMaxPunches(int card)
        {
            switch (GetTypeCalleRo(card))
            {
                case TypeCalleRo.CalleRo5: return 36;
                case TypeCalleRo.CalleRo6: return 64;
                case TypeCalleRo.CalleRo6S: return 192;
                case TypeCalleRo.CalleRo8: return 30;
                case TypeCalleRo.CalleRo9: return 50;
                case TypeCalleRo.PCard: return 20;
                default: return 128;
            }
        }

        public SiacBattery GetSiacBattery(double volt)
        {
            if (volt < 2.44) return SiacBattery.Critical;
            if (volt < 2.6) return SiacBattery.Low;
            if (volt < 2.75) return SiacBattery.Medium;
            if (volt < 2.9) return SiacBattery.Ok;
            return SiacBattery.Full;
        }

        /// <summary>
        /// The battery date as a short date where it can be read, else as it is.
        /// </summary>
        public string FormatBatteryDate(string data)
        {
            DateTime d;
            if (DateTime.TryParse(data, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d.ToShortDateString();
            return data ?? "";
        }

        /// <summary>
        /// The card's battery date (as the station gives it, e.g. 2024-03-01); a date that can't be
        /// read gives MinValue, which the callers take as no date.
        /// </summary>
        public static DateTime ConvertBatteryDate(string data)
        {
            DateTime d;
            if (DateTime.TryParse(data, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
            return DateTime.MinValue;
        }

        public bool IsMVP(int card)
        {
            TypeMVP mvp;
            return IsMVP(card, out mvp);
        }

        /// <summary>
        /// No list of MVP cards is shipped with the program, so no card is one.
        /// </summary>
        public bool IsMVP(int card, out TypeMVP mvp)
        {
            mvp = TypeMVP.None;
            return false;
        }

        #endregion

        #region Names

        /// <summary>
        /// A vacant entry is named "{Libero}" (braces, case and spaces aside, also "Vacante").
        /// </summary>
        public bool IsVacant(string nome)
        {
            if (string.IsNullOrEmpty(nome)) return false;
            string n = nome.Trim().Trim('{', '}').Trim().ToUpperInvariant();
            return n == "LIBERO" || n == "VACANTE";
        }

        /// <summary>
        /// Splits "Cognome Nome" at the last space: the last word is the first name.
        /// </summary>
        public void SeparaNome(string testo, out string nome, out string cognome)
        {
            string t = (testo ?? "").Trim();
            int i = t.LastIndexOf(' ');
            nome = i < 0 ? "" : t.Substring(i + 1);
            cognome = i < 0 ? t : t.Substring(0, i).Trim();
        }

        private static readonly string[][] Abbreviazioni = {
            new[] { "ASSOCIAZIONE SPORTIVA DILETTANTISTICA", "ASD" },
            new[] { "SOCIETA' SPORTIVA DILETTANTISTICA", "SSD" },
            new[] { "ASSOCIAZIONE SPORTIVA", "AS" },
            new[] { "GRUPPO SPORTIVO", "GS" },
            new[] { "POLISPORTIVA", "POL." },
            new[] { "ORIENTEERING", "OR." }
        };

        public string NormalizzaNomeSocieta(string nome, ModNomiSocieta mod)
        {
            if (string.IsNullOrEmpty(nome) || mod == ModNomiSocieta.Nessuna) return nome;
            string n = nome.Trim();
            if (mod == ModNomiSocieta.AbbreviaMaiuscolo || mod == ModNomiSocieta.AbbreviaMinuscolo)
            {
                foreach (string[] a in Abbreviazioni)
                {
                    int i = n.IndexOf(a[0], StringComparison.OrdinalIgnoreCase);
                    if (i >= 0) n = n.Substring(0, i) + a[1] + n.Substring(i + a[0].Length);
                }
            }
            if (mod == ModNomiSocieta.Maiuscolo || mod == ModNomiSocieta.AbbreviaMaiuscolo) return n.ToUpper(CultureInfo.InvariantCulture);
            return n.ToLower(CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// The text with accented letters as plain ones (è → e).
        /// </summary>
        public string ReplaceExtendedChars(string testo)
        {
            if (string.IsNullOrEmpty(testo)) return testo;
            StringBuilder sb = new StringBuilder();
            foreach (char c in testo.Normalize(NormalizationForm.FormD))
                if (CharUnicodeInfo.GetUnicodeCategory(c) != UnicodeCategory.NonSpacingMark) sb.Append(c);
            return sb.ToString().Normalize(NormalizationForm.FormC);
        }

        #endregion

        #region Files and folders

        /// <summary>
        /// The program's temp folder (created where missing).
        /// </summary>
        public string GetTempPath()
        {
            return CreaCartella(Path.Combine(Path.GetTempPath(), "Obterex"));
        }

        public string GetTempPath(string file)
        {
            return Path.Combine(GetTempPath(), file);
        }

        /// <summary>
        /// A new empty folder in the program's temp folder.
        /// </summary>
        public string GetTempPathGuid()
        {
            return CreaCartella(Path.Combine(GetTempPath(), Guid.NewGuid().ToString("N")));
        }

        /// <summary>
        /// The temp folder shared by running instances; each keeps its folders there as
        /// "&lt;process id&gt;_&lt;name&gt;" (see MyEngine.PulisciTempDirectory).
        /// </summary>
        public string GetUserTempPath()
        {
            return CreaCartella(Path.Combine(Path.GetTempPath(), "ObterexUser"));
        }

        public string GetUserTempPathGuid()
        {
            return CreaCartella(Path.Combine(GetUserTempPath(), Process.GetCurrentProcess().Id + "_" + Guid.NewGuid().ToString("N")));
        }

        public void CopiaDirectory(string source, string dest)
        {
            CreaCartella(dest);
            foreach (string file in Directory.GetFiles(source))
                File.Copy(file, Path.Combine(dest, Path.GetFileName(file)), true);
            foreach (string dir in Directory.GetDirectories(source))
                CopiaDirectory(dir, Path.Combine(dest, Path.GetFileName(dir)));
        }

        public string AppPath(string file)
        {
            return Evnovo.Utils.Instance.AppPath(file);
        }

        public int ConvertTo(string text, int defaultvalue)
        {
            return Evnovo.Utils.Instance.ConvertTo(text, defaultvalue);
        }

        public string GetWindowsVersion()
        {
            return Evnovo.Utils.Instance.GetWindowsVersion();
        }

        public string GetWindowsBuild()
        {
            return Evnovo.Utils.Instance.GetWindowsBuild();
        }

        private static string CreaCartella(string dir)
        {
            if (!Directory.Exists(dir)) Directory.CreateDirectory(dir);
            return dir;
        }

        #endregion
    }
}

/*
 * Serializes race data (grids, results, arrivals, radio splits, multi-day standings, trail scores,
 * podiums, race info and full web dumps) into hand-built JSON on a UTF-8 StreamWriter, optionally
 * wrapped as a 'var json= ...;' script. Public data overloads write either to a path or to a
 * MemoryStream, and the stream forms return the open writer or the byte count. Each data overload
 * funnels into a private Export method. That method writes the outer object and loops over
 * categories, athletes or teams, using a first-element flag to place commas. It hands each record
 * to a Write helper, and text fields pass through SostituisciCaratteri. ExportFullDataWEB passes
 * values between its helpers through MyData, so its call order matters.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using Evnovo.Image;
using Evnovo.Nations;
using Ionic.Zip;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Exports
{
    /// <summary>
    /// A single shared exporter: each data method writes one complete JSON or JavaScript document
    /// per call. The two list fields hold flag-generation state that every caller of Instance
    /// shares.
    /// </summary>
    public class ExportJson
    {
        /// <summary>
        /// The only instance, since the constructor is private; all exports are reached through it.
        /// </summary>
        public static ExportJson Instance = new ExportJson();
        /// <summary>
        /// Cleared at the start of each CreaBandiere run that has a race, and consulted by
        /// CreateImmagineNazione before it writes a flag.
        /// </summary>
        private List<string> Nazioni = new List<string>();
        /// <summary>
        /// Nation table loaded by CreateImmagineNazione the first time it needs to look a code up,
        /// then kept for the lifetime of Instance.
        /// </summary>
        private List<DatiNazione> NazioniISO;

        private ExportJson()
        {
        }

        /// <summary>
        /// Decides whether result points appear in classifica records. They never appear when the
        /// race has no scoring type and always appear once the race is closed. Otherwise they
        /// follow the opposite of the StampaPunteggiGaraChiusa option, so with that option on,
        /// points stay hidden until the race is closed.
        /// </summary>
        private bool MostraPunti(DatiGara gara)
        {
            if (gara.TipoPunteggio == PunteggiType.Nessuno)
                return false;
            if (gara.StatoGara == TypeStatoGara.GaraChiusa)
                return true;
            return !MyEngine.Instance.Opzioni.StampaPunteggiGaraChiusa;
        }

        /// <summary>
        /// The category list is only written to a file; there is no MemoryStream form.
        /// </summary>
        public void Categorie(string path, bool variabileJS, DatiGara gara)
        {
            ExportCategorie(path, gara, variabileJS);
        }

        /// <summary>
        /// Start-grid export for all categories; the empty category string turns off the name
        /// filter in Export.
        /// </summary>
        public void Griglie(string path, bool variabileJS, DatiGara gara)
        {
            Export(path, gara, variabileJS, false, "");
        }

        /// <summary>
        /// Same as the previous overload, but limited to the category whose NomeBreve equals
        /// categoria; an unknown name yields an empty griglie array.
        /// </summary>
        public void Griglie(string path, bool variabileJS, DatiGara gara, string categoria)
        {
            Export(path, gara, variabileJS, false, categoria);
        }

        /// <summary>
        /// MemoryStream form of the grid export, which can switch start times to absolute clock
        /// times. The return value is the stream position after Flush, which is the number of bytes
        /// written when ms starts empty. It must be read inside the using block, because disposing
        /// the writer also closes ms.
        /// </summary>
        public long Griglie(MemoryStream ms, bool variabileJS, DatiGara gara, bool tempoAssoluto = false)
        {
            long nLen = 0;
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                // Positional arguments: no category filter, not an overall standing, no points
                // ranking, no circuit, then the absolute-time flag.
                Export(write, gara, variabileJS, false, "", false, false, false, tempoAssoluto);
                write.Flush();
                nLen = ms.Position;
            }
            return nLen;
        }

        /// <summary>
        /// Relay grids to a file. Relay categories get team entries, and single-runner categories
        /// fall back to the per-athlete grid.
        /// </summary>
        public void GriglieStaffette(string path, bool variabileJS, DatiGara gara, bool tempoAssoluto = false)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportStaffette(write, gara, variabileJS, false, "", tempoAssoluto);
                write.Flush();
            }
        }

        /// <summary>
        /// Same relay grid as the file form; returns the position reached in ms, read before
        /// disposing the writer closes the stream.
        /// </summary>
        public long GriglieStaffette(MemoryStream ms, bool variabileJS, DatiGara gara, bool tempoAssoluto = false)
        {
            long nLen = 0;
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                ExportStaffette(write, gara, variabileJS, false, "", tempoAssoluto);
                write.Flush();
                nLen = ms.Position;
            }
            return nLen;
        }

        /// <summary>
        /// Results for every category to a file, using the single-race ranking (generale false).
        /// </summary>
        public void Classifiche(string path, bool variabileJS, DatiGara gara)
        {
            Export(path, gara, variabileJS, true, "");
        }

        /// <summary>
        /// Returns how far ms advanced. After the writer is disposed ms is closed, so its content
        /// can only be read through members that still work after closing, such as ToArray.
        /// </summary>
        public long Classifiche(MemoryStream ms, bool variabileJS, DatiGara gara)
        {
            long nLen = 0;
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                Export(write, gara, variabileJS, true, "");
                write.Flush();
                nLen = ms.Position;
            }
            return nLen;
        }

        /// <summary>
        /// Results limited to one category by short name.
        /// </summary>
        public void Classifiche(string path, bool variabileJS, DatiGara gara, string categoria)
        {
            Export(path, gara, variabileJS, true, categoria);
        }

        /// <summary>
        /// Relay results to a file: team rankings for relay categories, individual rankings for the
        /// others.
        /// </summary>
        public void ClassificheStaffette(string path, bool variabileJS, DatiGara gara)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportStaffette(write, gara, variabileJS, true, "");
                write.Flush();
            }
        }

        public long ClassificheStaffette(MemoryStream ms, bool variabileJS, DatiGara gara)
        {
            long nLen = 0;
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                ExportStaffette(write, gara, variabileJS, true, "");
                write.Flush();
                nLen = ms.Position;
            }
            return nLen;
        }

        /// <summary>
        /// Overall multi-day standing (generale true) for all categories. classificaAPunti ranks by
        /// points instead of total time, and circuito drops the minimum-races threshold to zero.
        /// </summary>
        public void ClassificheMD(string path, bool variabileJS, DatiGara gara, bool classificaAPunti, bool circuito)
        {
            Export(path, gara, variabileJS, true, "", true, classificaAPunti, circuito);
        }

        public long ClassificheMD(MemoryStream ms, bool variabileJS, DatiGara gara, bool classificaAPunti,
            bool circuito)
        {
            long nLen = 0;
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                Export(write, gara, variabileJS, true, "", true, classificaAPunti, circuito);
                write.Flush();
                nLen = ms.Position;
            }
            return nLen;
        }

        /// <summary>
        /// Overall multi-day standing for a single category.
        /// </summary>
        public void ClassificheMD(string path, bool variabileJS, DatiGara gara, string categoria, bool classificaAPunti,
            bool circuito)
        {
            Export(path, gara, variabileJS, true, categoria, true, classificaAPunti, circuito);
        }

        /// <summary>
        /// Latest arrivals to a file; max caps how many are written, taken from the end of the
        /// sorted list.
        /// </summary>
        public void Arrivi(string path, bool variabileJS, DatiGara gara, int max)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportArrivi(write, gara, variabileJS, max);
            }
        }

        /// <summary>
        /// Returns the writer undisposed, so the caller owns it and the stream stays open until
        /// that writer is disposed. Flush is needed because StreamWriter buffers, and the bytes
        /// would otherwise not yet be in stream.
        /// </summary>
        public StreamWriter Arrivi(MemoryStream stream, bool variabileJS, DatiGara gara, int max)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportArrivi(write, gara, variabileJS, max);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Ranking at one radio point for one category; this output is always a JavaScript
        /// assignment.
        /// </summary>
        public void ClassificaPuntoRadio(string path, DatiGara gara, string categoria, int punto)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportClassificaRadio(write, gara, categoria, punto);
            }
        }

        public StreamWriter ClassificaPuntoRadio(MemoryStream stream, DatiGara gara, string categoria, int punto)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportClassificaRadio(write, gara, categoria, punto);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Radio point list to a file, always wrapped as a JavaScript variable by the two-argument
        /// ExportPuntiRadio.
        /// </summary>
        public void PuntiRadio(string path, DatiGara gara)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportPuntiRadio(write, gara);
            }
        }

        public StreamWriter PuntiRadio(MemoryStream stream, DatiGara gara)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportPuntiRadio(write, gara);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Unlike the other PuntiRadio overloads, the caller chooses the JavaScript wrapping here.
        /// The writer is disposed, which closes ms, and no length is returned.
        /// </summary>
        public void PuntiRadio(MemoryStream ms, bool variabileJS, DatiGara gara)
        {
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                ExportPuntiRadio(write, gara, variabileJS);
                write.Flush();
            }
        }

        /// <summary>
        /// Passages at every radio point in one document; returns the stream position after
        /// flushing.
        /// </summary>
        public long ExportPassaggiRadio(MemoryStream ms, bool variabileJS, DatiGara gara)
        {
            long nLen = 0;
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                ExportPassaggiRadio(write, gara, variabileJS);
                write.Flush();
                nLen = ms.Position;
            }
            return nLen;
        }

        public void ExportPassaggiRadio(string file, bool variabileJS, DatiGara gara)
        {
            using (var write = new StreamWriter(file, false, Encoding.UTF8))
            {
                ExportPassaggiRadio(write, gara, variabileJS);
                write.Flush();
            }
        }

        /// <summary>
        /// Chronological radio list for one point to a file, limited to the last max entries of the
        /// sorted list.
        /// </summary>
        public void CronologicoPuntoRadio(string path, DatiGara gara, int punto, int max)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportCronologicoRadio(write, gara, punto, max);
            }
        }

        public StreamWriter CronologicoPuntoRadio(MemoryStream stream, DatiGara gara, int punto, int max)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportCronologicoRadio(write, gara, punto, max);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Full dump of one category: a header, the radio points of its course and its competitors.
        /// The caller owns the returned writer.
        /// </summary>
        public StreamWriter FullData(MemoryStream stream, DatiGara gara, string categoria)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportFullData(write, gara, categoria);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Relay dump for one category. leg selects a leg, and 0 keeps all legs in the partial
        /// list. full switches between passing every team of the category to the ranking and the
        /// category-only ranking.
        /// </summary>
        public StreamWriter FullDataRelay(MemoryStream stream, DatiGara gara, string categoria, int leg, bool full)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportStaffette(write, gara, categoria, leg, full);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Complete web dump of the race. The four flags add courses, switch multi-day totals to
        /// points, drop the minimum-race threshold and add merged classes.
        /// </summary>
        public StreamWriter FullDataWeb(MemoryStream stream, DatiGara gara, bool classificaPunti, bool circuito,
            bool courses, bool accorpate)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportFullDataWEB(write, gara, classificaPunti, circuito, courses, accorpate);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Race header only, without the extended time-zone and id fields.
        /// </summary>
        public void RaceInfo(string path, DatiGara gara)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportRaceInfo(write, gara);
            }
        }

        public StreamWriter RaceInfo(MemoryStream stream, DatiGara gara)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportRaceInfo(write, gara);
            write.Flush();
            return write;
        }


        /// <summary>
        /// Podium per category, with positions up to max.
        /// </summary>
        public void Podi(string path, DatiGara gara, int max)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportPodi(write, gara, max);
            }
        }

        public StreamWriter Podi(MemoryStream stream, DatiGara gara, int max)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportPodi(write, gara, max);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Trail results; risposte adds the correct answers for each category and each athlete's
        /// own answers.
        /// </summary>
        public void TrailData(string path, DatiGara gara, string categoria, bool risposte, bool variabileJS = false)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                ExportTrail(write, gara, categoria, risposte, variabileJS);
            }
        }

        public StreamWriter TrailData(MemoryStream stream, DatiGara gara, string categoria, bool risposte,
            bool variabileJS = false)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportTrail(write, gara, categoria, risposte, variabileJS);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Same trail export, but the writer is disposed and the stream length is returned.
        /// </summary>
        public long TrailDataLive(MemoryStream ms, DatiGara gara, string categoria, bool risposte,
            bool variabileJS = false)
        {
            long nLen = 0;
            using (var write = new StreamWriter(ms, Encoding.UTF8))
            {
                ExportTrail(write, gara, categoria, risposte, variabileJS);
                write.Flush();
                nLen = ms.Position;
            }
            return nLen;
        }

        /// <summary>
        /// Overall multi-day listing for one category, capped at max competitors.
        /// </summary>
        public StreamWriter OverallMDData(MemoryStream stream, DatiGara gara, string categoria, bool full, bool circuito,
            bool classificaPunti, int max)
        {
            var write = new StreamWriter(stream, Encoding.UTF8);
            ExportMDData(write, gara, categoria, full, circuito, classificaPunti, max);
            write.Flush();
            return write;
        }

        /// <summary>
        /// Builds a static mobile site in folder: template files, flags, results and grids as
        /// scripts, then the project logo.
        /// </summary>
        public void HtmlMobile(string folder, DatiGara gara)
        {
            // Extraction runs first with overwrite, so the data files, flags and logo generated
            // afterwards replace any same-named files the template carries.
            using (ZipFile zip = ZipFile.Read(Utils.Instance.AppPath("Mobile.zip")))
            {
                zip.ExtractAll(folder, ExtractExistingFileAction.OverwriteSilently);
            }
            CreaBandiere(gara, folder);
            // Both data files use the JavaScript wrapping, so the template pages can load them as
            // scripts that define json.
            Classifiche(Path.Combine(folder, "classifiche.js"), true, gara);
            Griglie(Path.Combine(folder, "griglie.js"), true, gara);
            CaricaLogo(folder);
        }

        /// <summary>
        /// Builds the web-server folder from its template, writes flags and then overlays the
        /// optional ExtraWeb folder from the data folder.
        /// </summary>
        public void CreaWebServer(string folder, DatiGara gara)
        {
            using (ZipFile zip = ZipFile.Read(Utils.Instance.AppPath("WebServer.zip")))
            {
                zip.ExtractAll(folder, ExtractExistingFileAction.OverwriteSilently);
            }
            // Flags go under images/flags here, unlike the images folder used by HtmlMobile.
            CreaBandiere(gara, folder, "images/flags");
            // Copying ExtraWeb is best-effort: any exception is swallowed, and the folder keeps
            // the template contents already extracted.
            try
            {
                var di = new DirectoryInfo(Path.Combine(MyEngine.Instance.CartellaDati, "ExtraWeb"));
                CopyFolder(di, folder);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Recursively mirrors di into folder, overwriting existing files. A missing source ends
        /// the call quietly. A file that cannot be copied is skipped without stopping the rest, but
        /// errors from listing the directories propagate to the caller.
        /// </summary>
        private void CopyFolder(DirectoryInfo di, string folder)
        {
            if (!di.Exists) return;
            Directory.CreateDirectory(folder);
            foreach (var fi in di.GetFiles())
            {
                try
                {
                    File.Copy(fi.FullName, Path.Combine(folder, fi.Name), true);
                }
                catch
                {
                }
            }
            foreach (var subfolder in di.GetDirectories())
            {
                // Each subfolder gets its own target below folder, so the tree shape is kept.
                CopyFolder(subfolder, Path.Combine(folder, subfolder.Name));
            }
        }

        /// <summary>
        /// The default flag location is the images subfolder.
        /// </summary>
        public void CreaBandiere(DatiGara gara, string folder)
        {
            CreaBandiere(gara, folder, "images");
        }

        /// <summary>
        /// Writes one PNG for each nation code used by the race's athletes into folder/subfolder,
        /// creating that folder when it is missing.
        /// </summary>
        public void CreaBandiere(DatiGara gara, string folder, string subfolder)
        {
            folder = Path.Combine(folder, subfolder);
            if (!Directory.Exists(folder))
            {
                Directory.CreateDirectory(folder);
            }
            // Without a race, three fixed codes are written so the page still has flag images.
            if (gara == null)
            {
                CreateImmagineNazione("ITA", folder);
                CreateImmagineNazione("GER", folder);
                CreateImmagineNazione("SUI", folder);
                return;
            }
            Nazioni.Clear();
            // Every athlete is visited; empty nation codes are dropped inside
            // CreateImmagineNazione.
            foreach (DatiAtleta at in gara.Atleti.Values)
            {
                CreateImmagineNazione(at.Nazione, folder);
            }
        }

        /// <summary>
        /// Makes text fit between JSON double quotes; null and empty input come back unchanged.
        /// </summary>
        public string SostituisciCaratteri(string text)
        {
            if (string.IsNullOrEmpty(text))
                return text;
            // Backslashes are doubled before quotes are escaped. In the other order, the backslash
            // added in front of each quote would be doubled too. For example, the input a"b\
            // becomes a\"b\\.
            text = text.Replace("\\", @"\\");
            text = text.Replace(@"""", @"\""");
            // Line breaks are removed rather than escaped, so a multi-line note is joined into one
            // line. CR-LF is handled before lone CR and LF, and other control characters such as
            // tabs pass through unchanged.
            text = text.Replace("\r\n", "");
            text = text.Replace("\r", "");
            text = text.Replace("\n", "");
            return text;
        }

        /// <summary>
        /// File form of Export: opens path for overwrite as UTF-8 and disposes the writer, which
        /// flushes it.
        /// </summary>
        private void Export(string path, DatiGara gara, bool variabileJS, bool classifiche, string categoria,
            bool generale = false, bool classificaAPunti = false, bool circuito = false)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                Export(write, gara, variabileJS, classifiche, categoria, generale, classificaAPunti, circuito);
            }
        }

        /// <summary>
        /// Writes the list document for results or grids: the wrapper, the timestamp and one
        /// category object per selected category.
        /// </summary>
        private void Export(StreamWriter write, DatiGara gara, bool variabileJS, bool classifiche, string categoria,
            bool generale = false, bool classificaAPunti = false, bool circuito = false,
            bool tempoGrigliaAssoluto = false)
        {
            // With variabileJS the document becomes the statement 'var json= {...};'; the closing
            // semicolon is added at the end under the same flag.
            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            // TextWriter.Write with arguments treats the string as a format pattern. The timestamp
            // uses the current culture's short date and long time, so its shape follows the
            // machine's regional settings.
            write.Write("\"aggiornamento\" : \"{0} {1}\"", DateTime.Now.ToShortDateString(),
                DateTime.Now.ToLongTimeString());
            if (classifiche)
            {
                write.Write(", \"classifiche\" : [ ");
            }
            else
            {
                write.Write(", \"griglie\" : [ ");
            }
            var first = true;
            // The first flag puts a comma before every written category except the first, so
            // skipped categories never leave a stray comma.
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                // An empty or null categoria means all categories; otherwise the exact,
                // case-sensitive NomeBreve must match.
                if (!string.IsNullOrEmpty(categoria) && cat.NomeBreve != categoria)
                    continue;
                // Non-competitive categories are left out unless the StampaClassificaLudico option
                // is set. Because Export serves both, this applies to grids as well as results.
                if (cat.Ludico && !MyEngine.Instance.Opzioni.StampaClassificaLudico)
                    continue;
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                ExportCategoria(write, cat, gara, classifiche, generale, classificaAPunti, circuito, tempoGrigliaAssoluto);
            }
            write.Write(" ] }");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// Writes one category object. The name is escaped and then passed through
        /// ReplaceExtendedChars, which the relay and trail exports do not apply.
        /// </summary>
        private void ExportCategoria(StreamWriter write, DatiCategoria cat, DatiGara gara, bool classifiche,
            bool generale = false, bool classificaAPunti = false, bool circuito = false, bool tempoGrigliaAssoluto = false)
        {
            string nomeCategoria = SostituisciCaratteri(cat.Nome);
            nomeCategoria = Utils.Instance.ReplaceExtendedChars(nomeCategoria);
            // A single-string Write is not a format pattern, so single braces are written
            // literally here. The Write calls with arguments elsewhere need doubled braces
            // instead.
            write.Write(@"{ ""name"" : """ + nomeCategoria + @""", ""values"": [");
            ExportCategoriaEx(write, cat, gara, classifiche, generale, classificaAPunti, circuito, tempoGrigliaAssoluto);
            write.Write("]}");
        }

        /// <summary>
        /// Chooses the athlete list for one category and writes their records without the
        /// surrounding brackets, so ExportCategoria and the single-runner branch of ExportStaffette
        /// can wrap them.
        /// </summary>
        private void ExportCategoriaEx(StreamWriter write, DatiCategoria cat, DatiGara gara, bool classifiche,
            bool generale = false, bool classificaAPunti = false, bool circuito = false, bool tempoGrigliaAssoluto = false)
        {
            var mostraPunti = MostraPunti(gara);
            List<DatiAtleta> atleti;
            var garevalide = 0;
            // Three sources: the overall multi-day standing, the single-race ranking, or the grid
            // order.
            if (classifiche)
            {
                if (generale)
                {
                    var md = gara as DatiMultiGara;
                    // When the race is not a multi-day aggregate, the overall standing is empty
                    // and the category gets an empty values array.
                    if (md == null)
                    {
                        atleti = new List<DatiAtleta>();
                    }
                    else
                    {
                        var count = 0;
                        // Counts races of the whole project, not of gara, that are at least closed
                        // and marked for the overall standing.
                        foreach (DatiGaraHeader gh in MyEngine.Instance.Progetto.Gare)
                        {
                            if (gh.StatoGara >= TypeStatoGara.GaraChiusa)
                            {
                                if (gh.ClassificaMD)
                                {
                                    count++;
                                }
                            }
                        }
                        // This is the minimum number of counted races an athlete needs to get a
                        // position. For example, 5 closed counting races with 2 discards give 3,
                        // and an athlete with GareClassificato 2 then shows '-'. A circuit ranking
                        // sets it to 0, so every athlete qualifies.
                        garevalide = count - md.GareScarto;
                        if (circuito) garevalide = 0;
                        atleti = md.GetPosizioniMD(cat, classificaAPunti, circuito);
                    }
                }
                else
                {
                    // mostraPunti is passed on, so the ranking and the punti field follow the same
                    // rule.
                    atleti = gara.GetPosizioni(cat, mostraPunti);
                }
            }
            else
            {
                atleti = gara.OrdinaTempiGriglia(cat);
            }

            var first = true;
            foreach (DatiAtleta at in atleti)
            {
                // Vacant entries are skipped before the comma logic, so they never produce an
                // empty slot.
                if (at.Vacante)
                    continue;
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                if (classifiche)
                {
                    WriteAtletaClassifica(write, at, gara, mostraPunti, generale, classificaAPunti, garevalide);
                }
                else
                {
                    WriteAtletaGriglia(write, at, gara, tempoGrigliaAssoluto);
                }
            }
        }

        /// <summary>
        /// Results or grids for relay races. Relay categories get team objects with nested
        /// athletes, and single-runner categories get ordinary athlete records.
        /// </summary>
        private void ExportStaffette(StreamWriter write, DatiGara gara, bool variabileJS, bool classifiche,
            string categoria, bool tempoGrigliaAssoluto = false)
        {
            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            write.Write("\"aggiornamento\" : \"{0} {1}\"", DateTime.Now.ToShortDateString(),
                DateTime.Now.ToLongTimeString());
            if (classifiche)
            {
                write.Write(", \"classifiche\" : [ ");
            }
            else
            {
                write.Write(", \"griglie\" : [ ");
            }
            var first = true;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (!string.IsNullOrEmpty(categoria) && cat.NomeBreve != categoria)
                    continue;
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                var nomeCategoria = SostituisciCaratteri(cat.Nome);
                // relay is true only for categories with more than one leg runner; it is written
                // as a bare JSON boolean.
                var single = cat.Frazionisti > 1 ? "true" : "false";
                // Unlike Export, this loop neither applies ReplaceExtendedChars to the name nor
                // filters out non-competitive categories.
                write.Write(@"{ ""name"" : """ + nomeCategoria + @""",""relay"":"+single+@", ""values"": [");
                if (cat.Frazionisti > 1)
                {
                    List<DatiStaffetta> staffette;
                    if (classifiche)
                    {
                        // Results use the team ranking; grids use the team start order.
                        staffette = gara.GetClassificaStaffette(cat);
                    }
                    else
                    {
                        staffette = gara.OrdinaGrigliaStaffette(cat);
                    }
                    var first2 = true;
                    foreach (DatiStaffetta sta in staffette)
                    {
                        // Vacant teams are skipped before the comma decision.
                        if (sta.StaffettaVacante)
                            continue;
                        if (first2)
                        {
                            first2 = false;
                        }
                        else
                        {
                            write.Write(",");
                        }
                        if (classifiche)
                        {
                            WriteStaffettaClassifica(write, sta, gara);
                        }
                        else
                        {
                            WriteStaffettaGriglia(write, sta, gara, tempoGrigliaAssoluto);
                        }
                    }
                    write.Write("]}");
                }
                else
                {
                    // Single-runner categories fall back to the individual writer with default
                    // flags, so absolute grid times are not applied to them.
                    ExportCategoriaEx(write, cat, gara, classifiche);
                    write.Write("]}");
                }
            }

            write.Write(" ] }");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// Writes the category list to a file: short name, full name, and an optional single or
        /// freestart flag for each category.
        /// </summary>
        private void ExportCategorie(string path, DatiGara gara, bool variabileJS)
        {
            using (var write = new StreamWriter(path, false, Encoding.UTF8))
            {
                if (variabileJS)
                {
                    write.Write("var json= ");
                }
                write.Write("{\"categorie\" : [ ");
                var first = true;
                foreach (DatiCategoria cat in gara.Categorie.Values)
                {
                    if (first)
                    {
                        first = false;
                    }
                    else
                    {
                        write.Write(",");
                    }
                    var nomeCategoria = SostituisciCaratteri(cat.NomeBreve);
                    var nomeCompleto = SostituisciCaratteri(cat.Nome);
                    var add = "";
                    // single marks one-runner categories, and only in relay races.
                    if (gara.TipoGara == TypeGara.Staffetta && cat.Frazionisti == 1)
                    {
                        add = ",\"single\":true";
                    }
                    // freestart replaces add rather than appending to it, so a category that is
                    // both single-runner and free-start is written with freestart only.
                    if (cat.PartenzaLibera)
                    {
                        add = ",\"freestart\":true";
                    }
                    write.Write(@"{ ""name"" : """ + nomeCategoria + @""", ""fullname"" : """ + nomeCompleto + @"""" +
                                add + @"}");
                }
                write.Write(" ] }");
                if (variabileJS)
                {
                    write.Write(";");
                }
            }
        }

        /// <summary>
        /// Writes the most recent finishers. It collects finished athletes, sorts them
        /// chronologically, keeps the last max, recalculates rankings for their categories and then
        /// writes each entry.
        /// </summary>
        private void ExportArrivi(StreamWriter write, DatiGara gara, bool variabileJS, int max)
        {
            var atArrivi = new List<DatiAtleta>();
            // A null race gives an empty arrivi array with the usual header.
            if (gara != null)
            {
                foreach (DatiAtleta at in gara.Atleti.Values)
                {
                    // Athletes still marked PAR or GAR, and those without a finish time (zero
                    // seconds), are not arrivals.
                    if (at.Situazione == TypeSituazione.PAR)
                        continue;
                    if (at.Situazione == TypeSituazione.GAR)
                        continue;
                    if (at.TempoArrivo.TotalSeconds == 0.0) 
                        continue;
                    atArrivi.Add(at);
                }
                // Sorted with OrdinaCronologico; the loop below then reads the list from its end.
                atArrivi.Sort(new OrdinaCronologico());
            }

            var filtered = new List<DatiAtleta>();
            var listCat = new List<string>();
            // max becomes the lowest index to keep. With 10 arrivals and max 3 it is 7, so indices
            // 9, 8 and 7 are written in that order. A max larger than the list keeps everything. A
            // negative max puts the start index above the last index, so nothing is written.
            max = Math.Max(0, atArrivi.Count - max);
            for (var position = atArrivi.Count - 1; position >= max; position--)
            {
                DatiAtleta at = atArrivi[position];
                filtered.Add(at);
                // Collects the distinct category names among the kept arrivals.
                if (!listCat.Contains(at.Categoria))
                {
                    listCat.Add(at.Categoria);
                }
            }
            if (gara != null)
            {
                // Rankings and leader gaps are calculated only for categories that appear among
                // the kept arrivals, and before any record is written.
                foreach (string cat in listCat)
                {
                    DatiCategoria categoria = gara.GetCategoria(cat);
                    if (categoria != null)
                    {
                        List<DatiAtleta> posizioni = gara.GetPosizioni(categoria, false);
                        gara.CalcolaDifferenzaPrimo(posizioni);
                    }
                }
            }

            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            write.Write("\"aggiornamento\" : \"{0} {1}\"", DateTime.Now.ToShortDateString(),
                DateTime.Now.ToLongTimeString());
            write.Write(", \"arrivi\" : [ ");
            var first = true;
            foreach (DatiAtleta at in filtered)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                WriteAtletaArrivo(write, at, gara);
            }
            write.Write("]}");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// The two-argument form always wraps the output as a JavaScript variable.
        /// </summary>
        private void ExportPuntiRadio(StreamWriter write, DatiGara gara)
        {
            ExportPuntiRadio(write, gara, true);
        }

        /// <summary>
        /// Lists the race's radio points, one object per key of PuntiRadio.
        /// </summary>
        private void ExportPuntiRadio(StreamWriter write, DatiGara gara, bool variabileJS)
        {
            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            write.Write(@"""punti"" : [ ");
            var first = true;
            // Each key packs the control code in its low 16 bits and a pass index above them, as
            // built in GetPuntiRadio. punto gets the code and codex the full key: key 65567 (1 <<
            // 16 plus 31) gives punto 31 and codex 65567. The doubled braces are literal braces in
            // the format pattern.
            foreach (int keyCode in gara.PuntiRadio.Keys)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                write.Write(@"{{ ""punto"":""{0}"",""codex"":""{1}"",""desc"":""{2}"" }}", keyCode & 0xFFFF, keyCode,
                    gara.PuntiRadio[keyCode]);
            }
            write.Write("]}");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// Ranks one category at one radio key and writes the athletes in that order, numbered from
        /// 1.
        /// </summary>
        private void ExportClassificaRadio(StreamWriter write, DatiGara gara, string categoria, int punto)
        {
            // The wrapping flag is fixed, so this output is always a 'var json= ...;' script.
            var variabileJS = true;
            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            write.Write("\"aggiornamento\" : \"{0} {1}\"", DateTime.Now.ToShortDateString(),
                DateTime.Now.ToLongTimeString());
            write.Write(", \"punto\" : \"{0}\"", punto);
            write.Write(", \"classifiche\" : [ ");
            var atletiFatti = new List<DatiAtleta>();
            // The category is looked up by its short name.
            DatiCategoria cat = gara.GetCategoriaFromNomeBreve(categoria);
            if (cat != null)
            {
                foreach (DatiAtleta at in gara.GetAtletiCategoria(cat))
                {
                    // Only athletes with a punch stored under this exact key, pass index included,
                    // are ranked; relative times are computed for each one before the sort.
                    if (at.PuntiRadio.ContainsKey(punto))
                    {
                        at.CalcolaTempiRelativiPuntiRadio(gara);
                        atletiFatti.Add(at);
                    }
                }
                // The false flag selects the ranking order of OrdinaPuntiRadio, while the
                // chronological exports pass true.
                atletiFatti.Sort(new OrdinaPuntiRadio(punto, false));
                string nomeCategoria = SostituisciCaratteri(categoria);
                write.Write(@"{ ""name"" : """ + nomeCategoria + @""", ""values"": [");
                var first = true;
                // Positions here are simply 1, 2, 3 and so on in sorted order, so tied athletes
                // still get consecutive numbers. The chronological exports instead read positions
                // stored by CalcolaPosizionePuntiRadio.
                var position = 1;
                foreach (DatiAtleta at in atletiFatti)
                {
                    if (first)
                    {
                        first = false;
                    }
                    else
                    {
                        write.Write(",");
                    }
                    WriteAtletaRadio(write, at, gara, punto, position, false);
                    position++;
                }
            }
            write.Write("]}");
            write.Write(" ] }");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// Writes the latest passages at one radio key across all categories, each with its
        /// category position at that point.
        /// </summary>
        private void ExportCronologicoRadio(StreamWriter write, DatiGara gara, int punto, int max)
        {
            var variabileJS = true;
            var atletiFatti = new List<DatiAtleta>();
            if (gara != null)
            {
                // Athletes of every category are collected, not just one.
                foreach (DatiAtleta at in gara.Atleti.Values)
                {
                    if (at.PuntiRadio.ContainsKey(punto))
                    {
                        at.CalcolaTempiRelativiPuntiRadio(gara);
                        atletiFatti.Add(at);
                    }
                }
                // Per-category positions at punto are computed before writing; they are read back
                // from PosizioniRadio below.
                foreach (DatiCategoria cat in gara.Categorie.Values)
                {
                    gara.CalcolaPosizionePuntiRadio(cat, punto);
                }
            }
            atletiFatti.Sort(new OrdinaPuntiRadio(punto, true));

            var filtered = new List<DatiAtleta>();
            // Same windowing as ExportArrivi: only the last max entries of the sorted list are
            // kept, emitted from the end backwards.
            max = Math.Max(0, atletiFatti.Count - max);
            for (var position = atletiFatti.Count - 1; position >= max; position--)
            {
                DatiAtleta at = atletiFatti[position];
                filtered.Add(at);
            }

            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            write.Write("\"aggiornamento\" : \"{0} {1}\"", DateTime.Now.ToShortDateString(),
                DateTime.Now.ToLongTimeString());
            write.Write(", \"punto\" : \"{0}\"", punto);
            write.Write(", \"cronologico\" : [ ");
            var first = true;
            foreach (DatiAtleta at in filtered)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                int position;
                // Athletes without a stored position for this key get 0.
                if (!at.PosizioniRadio.TryGetValue(punto, out position))
                {
                    position = 0;
                }
                WriteAtletaRadio(write, at, gara, punto, position, true);
            }
            write.Write("]}");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// Writes one object per radio key, each with its decoded code, pass number, description
        /// and chronological list of athletes.
        /// </summary>
        private void ExportPassaggiRadio(StreamWriter write, DatiGara gara, bool variabileJS)
        {
            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            write.Write("\"aggiornamento\" : \"{0} {1}\"", DateTime.Now.ToShortDateString(),
                DateTime.Now.ToLongTimeString());
            write.Write(@",""punti"" : [");
            var first = true;
            foreach (int keyCode in gara.PuntiRadio.Keys)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                // Everything below runs once per radio key. The relative times of every athlete
                // with that key, and the positions of every category, are recomputed each time.
                var atletiFatti = new List<DatiAtleta>();
                foreach (DatiAtleta at in gara.Atleti.Values)
                {
                    if (at.PuntiRadio.ContainsKey(keyCode))
                    {
                        at.CalcolaTempiRelativiPuntiRadio(gara);
                        atletiFatti.Add(at);
                    }
                }
                foreach (DatiCategoria cat in gara.Categorie.Values)
                {
                    gara.CalcolaPosizionePuntiRadio(cat, keyCode);
                }
                atletiFatti.Sort(new OrdinaPuntiRadio(keyCode, true));

                write.Write("{");
                write.Write(@"""punto"" : ""{0}""", keyCode);
                // codice is the control code from the low 16 bits, and passaggio is bit 16 plus
                // one. Key 31 gives pass 1 and key 65567 (65536 plus 31) gives pass 2. Higher pass
                // bits are not read by this mask.
                write.Write(@",""codice"" : ""{0}""", (keyCode & 0xFFFF));
                write.Write(@",""passaggio"" : ""{0}""", ((keyCode & 0x10000) >> 16) + 1);
                // desc is written as stored, without SostituisciCaratteri.
                write.Write(@",""desc"" : ""{0}""", gara.PuntiRadio[keyCode]);
                write.Write(@",""cronologico"" : [ ");
                var c = true;
                foreach (DatiAtleta at in atletiFatti)
                {
                    if (c)
                    {
                        c = false;
                    }
                    else
                    {
                        write.Write(",");
                    }
                    int position;
                    if (!at.PosizioniRadio.TryGetValue(keyCode, out position))
                    {
                        position = 0;
                    }
                    WriteAtletaRadio(write, at, gara, keyCode, position, true);
                }
                write.Write("]}");
            }
            write.Write("]}");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// Full dump of one category: a main header, the radio keys on its course, ranked
        /// competitors, and then the unranked statuses appended after them.
        /// </summary>
        private void ExportFullData(StreamWriter writer, DatiGara gara, string nomeCategoria)
        {
            writer.Write("{");
            writer.Write(@"""main"": {");
            // Dates here use the invariant culture with fixed dd/MM/yyyy patterns, unlike the
            // culture-dependent aggiornamento field of the list exports.
            writer.Write(@"""update"" : """ + String.Format(CultureInfo.InvariantCulture, "{0:dd/MM/yyyy HH:mm:ss}", DateTime.Now) + @"""");
            writer.Write(@",""description"" : ""{0}""", SostituisciCaratteri(gara.DescrizioneGara));
            writer.Write(@",""category"" : ""{0}""", SostituisciCaratteri(nomeCategoria));
            writer.Write(@",""racedate"" : """ + String.Format(CultureInfo.InvariantCulture, "{0:dd/MM/yyyy}", gara.DataGara) + @"""");
            // Milliseconds are printed only when the start time has a non-zero millisecond part.
            writer.Write(@",""racestart"" : ""{0}""", Utils.Instance.TsToString(gara.TempoPartenzaSportIdent, gara.TempoPartenzaSportIdent.Milliseconds > 0));
            writer.Write(" }");
            DatiCategoria cat = gara.GetCategoriaFromNomeBreve(nomeCategoria);
            // Unknown category: the document holds only main and is closed here.
            if (cat == null)
            {
                writer.Write(" }");
                return;
            }
            var codiciRadio = new List<int>();
            DatiPercorso percorso = gara.GetPercorso(cat);
            if (percorso != null)
            {
                // Keeps the radio keys whose control code appears anywhere in the category's
                // course. Matching ignores the pass index, so every pass of a control on the
                // course is kept, in PuntiRadio key order rather than course order.
                foreach (int keyDB in gara.PuntiRadio.Keys)
                {
                    var keyCode = keyDB & 0xFFFF;
                    foreach (var codice in percorso.SequenzaPunti)
                    {
                        if (keyCode == codice)
                        {
                            codiciRadio.Add(keyDB);
                            // break stops scanning the course once a key matches, so a control
                            // listed twice in the course still adds each key only once.
                            break;
                        }
                    }
                }
            }
            writer.Write(@",""radiopoints"": [");
            var first = true;
            foreach (int codice in codiciRadio)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                // Here code and codex are bare numbers, whereas ExportPuntiRadio quotes them.
                writer.Write(@"{{""code"":{0},""codex"":{1},""desc"":""{2}"" }} ", codice & 0xFFFF, codice,
                    gara.PuntiRadio[codice]);
            }
            writer.Write(" ]");
            writer.Write(@",""competitors"": [");
            // Radio positions for this category are computed before the competitors are written.
            gara.CalcolaPosizionePuntiRadio(cat);
            first = true;
            // Ranked athletes come first, and CalcolaDifferenzaPrimo runs on that same list before
            // it is written.
            List<DatiAtleta> fatti = gara.GetPosizioni(cat, false);
            gara.CalcolaDifferenzaPrimo(fatti);
            foreach (DatiAtleta at in fatti)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                WriteAtletaFull(writer, at, gara, codiciRadio, true);
            }
            // After the ranked list, runners whose status is PAR, NPA, SQU or DIS are added at the
            // end. Runners with any other status are not added by this loop.
            foreach (DatiAtleta at in gara.GetAtletiCategoria(cat))
            {
                switch (at.Situazione)
                {
                    case TypeSituazione.PAR:
                    case TypeSituazione.NPA:
                    case TypeSituazione.SQU:
                    case TypeSituazione.DIS:
                        {
                            if (first)
                            {
                                first = false;
                            }
                            else
                            {
                                writer.Write(",");
                            }
                            WriteAtletaFull(writer, at, gara, codiciRadio, true);
                            break;
                        }
                }
            }
            writer.Write("]");
            writer.Write(" }");
        }

        /// <summary>
        /// Relay dump for one category. Its header includes the leg count, and then each team of
        /// the chosen ranking is written with partials and athletes.
        /// </summary>
        private void ExportStaffette(StreamWriter writer, DatiGara gara, string nomeCategoria, int frazione, bool full)
        {
            writer.Write("{");
            writer.Write(@"""main"": {");
            writer.Write(@"""update"" : """ + String.Format(CultureInfo.InvariantCulture, "{0:dd/MM/yyyy HH:mm:ss}", DateTime.Now) + @"""");
            writer.Write(@",""description"" : ""{0}""", SostituisciCaratteri(gara.DescrizioneGara));
            writer.Write(@",""category"" : ""{0}""", SostituisciCaratteri(nomeCategoria));
            writer.Write(@",""racedate"" : """ + String.Format(CultureInfo.InvariantCulture, "{0:dd/MM/yyyy}", gara.DataGara) + @"""");
            // Unlike ExportFullData, racestart is formatted here without the milliseconds flag.
            writer.Write(@",""racestart"" : ""{0}""", Utils.Instance.TsToString(gara.TempoPartenzaSportIdent));
            DatiCategoria cat = gara.GetCategoriaFromNomeBreve(nomeCategoria);
            // Unknown category: both main and the outer object are closed, so legs and relay are
            // absent.
            if (cat == null)
            {
                writer.Write(" }");
                writer.Write(" }");
                return;
            }
            // legs is written as a quoted number.
            writer.Write(@",""legs"" : ""{0}""", cat.Frazionisti);
            writer.Write(" }");
            writer.Write(@",""relay"": [");
            // Leg positions and team split times are calculated before any team ranking is
            // requested.
            gara.CalcolaPosizioniFrazioni(cat);
            gara.CalcolaParzialiStaffette(cat);
            gara.GetPosizioni(cat, false);
            List<DatiStaffetta> classifica;
            // full passes every team of the category explicitly to the ranking for frazione;
            // otherwise the category-only overload is used.
            if (full)
            {
                classifica = gara.GetClassificaStaffette(cat, gara.GetStaffetteCategoria(cat), frazione);
            }
            else
            {
                classifica = gara.GetClassificaStaffette(cat, frazione);
            }
            var first = true;
            foreach (DatiStaffetta sta in classifica)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                // Partial leg results are always included in this export.
                WriteStaffettaFull(writer, sta, gara, frazione, true);
            }
            writer.Write("]");
            writer.Write(" }");
        }

        /// <summary>
        /// Builds the whole-race web document. It ranks categories, merged classes and multi-day
        /// standings first, then writes courses, clubs, classes, merged classes and competitors.
        /// </summary>
        private void ExportFullDataWEB(StreamWriter writer, DatiGara gara, bool classificaPunti, bool circuito,
            bool courses, bool accorpate)
        {
            writer.Write("{");
            // update is the current time in UTC ISO 8601 round-trip form, ending in Z.
            writer.Write(@"""update"": ""{0}""", FormatDateUTC(DateTime.Now));
            writer.Write(@",""race"": ");
            // The extended race header adds the time zone, the UTC start and a zero-based race id.
            ExportRaceInfo(writer, gara, true);
            // Without a race, the document holds only update and race, whose isopen is false.
            if (gara == null)
            {
                writer.Write(" }");
                return;
            }
            // Each category is ranked first, on the athlete list GetAtletiCategoria returns for
            // the given flag and statuses.
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                gara.GetPosizioni(gara.GetAtletiCategoria(true, cat, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR), cat, false);
            }
            // Relay races also get a team ranking for each category.
            if (gara.TipoGara == TypeGara.Staffetta)
            {
                foreach (DatiCategoria cat in gara.Categorie.Values)
                {
                    gara.GetClassificaStaffette(cat);
                }
            }
            if (accorpate)
            {
                // For each merged class, the athletes of all its member categories are gathered
                // and ranked together as one list.
                foreach (var cac in gara.Accorpate)
                {
                    var atletiAccorpati = new List<DatiAtleta>();
                    DatiCategoria catBase = null;
                    foreach (DatiCategoria cat in gara.Categorie.Values)
                    {
                        if (catBase == null) catBase = cat;
                        if (cac.Categorie.Contains(cat.Nome))
                        {
                            atletiAccorpati.AddRange(gara.GetAtletiCategoria(true, cat, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR));
                        }
                    }
                    gara.GetPosizioni(atletiAccorpati, catBase, false);
                }
            }
            var circuitoOld = circuito;
            var classificaPuntiOld = classificaPunti;
            var max = 0;
            var gareValide = new List<DatiGaraHeader>();
            // Multi-day projects: the counted races, the minimum qualifying count and the overall
            // positions are prepared here for WriteCompetitors.
            if (MyEngine.Instance.Progetto.IsMultidays)
            {
                var count = 0;
                foreach (DatiGaraHeader gh in MyEngine.Instance.Progetto.Gare)
                {
                    if (gh.StatoGara >= TypeStatoGara.GaraChiusa)
                    {
                        if (gh.ClassificaMD)
                        {
                            gareValide.Add(gh);
                            count++;
                        }
                    }
                }
                // Minimum qualifying races equals closed counting races minus the main race's
                // discards; for example, 4 races and 1 discard give 3. circuito forces it to 0.
                max = count - MyEngine.Instance.Progetto.GaraMain.GareScarto;
                if (circuito) max = 0;
                gara.CalcolaPosizioniMD();

                foreach (DatiCategoria cat in gara.Categorie.Values)
                {
                    // The overall position is stored in each athlete's MyData as overpos, and
                    // overstatus is set to CL only for a positive position. WriteCompetitors reads
                    // these keys back through each DatiAtletaMD's MyAtleta.
                    foreach (DatiAtleta at in MyEngine.Instance.Progetto.GaraMain.GetPosizioniMD(cat, classificaPuntiOld, circuitoOld, true))
                    {
                        at.MyData["overpos"] = at.Posizione;
                        if (at.Posizione > 0)
                        {
                            at.MyData["overstatus"] = "CL";
                        }
                    }
                }
            }
            // Courses must be written before competitors, because WriteCourses stores each
            // course's index as PercorsoID and WriteCompetitors uses it for courseid.
            if (courses)
            {
                writer.Write(@",""courses"":");
                WriteCourses(writer, gara);
            }
            writer.Write(@",""clubs"":");
            WriteClubs(writer, gara);
            writer.Write(@",""classes"":");
            WriteClasses(writer, gara, courses);
            if (accorpate)
            {
                writer.Write(@",""mergedclasses"":");
                WriteClassesMerged(writer, gara, courses);
            }
            writer.Write(@",""competitors"":");
            WriteCompetitors(writer, gara, gareValide, max, accorpate);
            // relays is always an empty array in this export.
            writer.Write(@",""relays"":[]");
            writer.Write(" }");
        }

        /// <summary>
        /// The short race header form, without the extended time fields.
        /// </summary>
        private void ExportRaceInfo(StreamWriter writer, DatiGara gara)
        {
            ExportRaceInfo(writer, gara, false);
        }

        /// <summary>
        /// Writes the race header object. The extended form adds the time zone, UTC start, UTC
        /// offset and zero-based id; licence fields are always written.
        /// </summary>
        private void ExportRaceInfo(StreamWriter writer, DatiGara gara, bool extended)
        {
            writer.Write("{");
            // Without a race, only isopen false and the licence fields are written.
            if (gara == null)
            {
                writer.Write(@"""isopen"" : ""false""");
            }
            else
            {
                writer.Write(@"""isopen"" : ""true""");
                if (extended)
                {
                    writer.Write(@",""timezone"" : ""{0}""", TimeZoneInfo.Local.Id);
                    // The race start combines the race date with the hour, minute, second and
                    // millisecond parts of the zero time, so any day part of that TimeSpan is
                    // dropped. The result has unspecified kind, so FormatDateUTC converts it as
                    // local time.
                    var raceStart = new DateTime(gara.DataGara.Year, gara.DataGara.Month, gara.DataGara.Day, gara.TempoPartenzaSportIdent.Hours, gara.TempoPartenzaSportIdent.Minutes, gara.TempoPartenzaSportIdent.Seconds,gara.TempoPartenzaSportIdent.Milliseconds);
                    writer.Write(@",""startutc"" : ""{0}""", FormatDateUTC(raceStart));
                    // offsetutc is the local UTC offset at this moment, in TimeSpan's default form
                    // such as 01:00:00 or -05:00:00.
                    writer.Write(@",""offsetutc"" : ""{0}""", TimeZoneInfo.Local.GetUtcOffset(DateTime.UtcNow));
                    // raceid is the zero-based form of racenumber, so a race not found in the
                    // project gives -1.
                    writer.Write(String.Format(CultureInfo.InvariantCulture, @",""raceid"":{0}", GetRaceNumber(gara) - 1));
                }
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""desc"":""{0}""", SostituisciCaratteri(gara.DescrizioneGara)));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""team"":""{0}""", SostituisciCaratteri(gara.Societa)));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""date"":""{0}""", gara.DataGara.ToShortDateString()));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""type"":""{0}""", gara.TipoGara.ToString()));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""gridmode"":""{0}""", gara.TipoGriglia.ToString()));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""onemanrelay"":""{0}""", gara.OneManRelay ? "true" : "false"));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""punchmode"":""{0}""", gara.Sistema.ToString()));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""startmode"":""{0}""", gara.TipoTempoPartenza.ToString()));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""finishmode"":""{0}""", gara.TipoTempoFine.ToString()));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""racestart"":""{0}""", Utils.Instance.TsToString(gara.TempoPartenzaSportIdent)));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""timemax"":""{0}""", Utils.Instance.TsToString(gara.TempoMassimo)));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""timestamp"":""{0}""", Utils.Instance.GetTimeStamp(DateTime.UtcNow)));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""version"":""{0}""", MyEngine.Instance.GetVersioneAggiornamento()));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""racenumber"":""{0}""", GetRaceNumber(gara)));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""ismd"":{0}", MyEngine.Instance.Progetto.IsMultidays ? "true" : "false"));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""printTenths"":{0}", MyEngine.Instance.Opzioni.StampaDecimi ? "true" : "false"));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""guid"":""{0}""", gara.Uid));
                // Multi-day projects list every race description and guid in project order. Items
                // are joined with a comma from the second one on, and only the descriptions are
                // escaped.
                if (MyEngine.Instance.Progetto.IsMultidays)
                {
                    var strNomi = "";
                    var strGuid = "";
                    foreach (DatiGaraHeader gh in MyEngine.Instance.Progetto.Gare)
                    {
                        strNomi = String.Format("{0}{1}\"{2}\"",strNomi,String.IsNullOrEmpty(strNomi) ? "" : ",",SostituisciCaratteri(gh.DescrizioneGara));
                        strGuid = String.Format("{0}{1}\"{2}\"", strGuid, String.IsNullOrEmpty(strGuid) ? "" : ",", gh.Uid);
                    }
                    writer.Write(String.Format(CultureInfo.InvariantCulture, @",""races"":[{0}]", strNomi));
                    var main = MyEngine.Instance.Progetto.GaraMain;
                    if (main != null)
                    {
                        writer.Write(String.Format(CultureInfo.InvariantCulture, @",""mainguid"":""{0}""", main.Uid));
                    }
                    writer.Write(String.Format(CultureInfo.InvariantCulture, @",""guids"":[{0}]", strGuid));
                }
            }

            // The licence fields are written in both branches.
            writer.Write(String.Format(CultureInfo.InvariantCulture,@",""license"":""{0}""",SostituisciCaratteri(MyEngine.Instance.GetNomeChiave())));
            writer.Write(String.Format(CultureInfo.InvariantCulture,@",""licenseType"":""{0}""", MyEngine.Instance.TipoVersione.ToString()));
            writer.Write(String.Format(CultureInfo.InvariantCulture, @",""licenseV4"":{0}", MyEngine.Instance.IsEnableAlertMonitor ? "true" : "false"));
            writer.Write("}");
        }

        /// <summary>
        /// Returns the 1-based position of gara in the project's race list, matched by IdGara. No
        /// project gives 0, a project without a main race gives 1, and a race missing from the list
        /// gives 0.
        /// </summary>
        private int GetRaceNumber(DatiGara gara)
        {
            if (MyEngine.Instance.Progetto == null)
            {
                return 0;
            }
            if (MyEngine.Instance.Progetto.GaraMain == null)
            {
                return 1;
            }
            var count = 1;
            foreach (var gh in MyEngine.Instance.Progetto.Gare)
            {
                if (gh.IdGara == gara.IdGara)
                {
                    return count;
                }
                count++;
            }
            return 0;
        }

        /// <summary>
        /// Writes up to max podium positions per category, either teams or individual athletes
        /// depending on the race type.
        /// </summary>
        private void ExportPodi(StreamWriter writer, DatiGara gara, int max)
        {
            writer.Write("{");
            writer.Write(@"""categories"": [");
            var first0 = true;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (first0)
                {
                    first0 = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write("{");
                writer.Write(@"""shortname"":""{0}""", SostituisciCaratteri(cat.NomeBreve));
                writer.Write(@",""fullname"":""{0}""", SostituisciCaratteri(cat.Nome));
                writer.Write(@",""podium"":[");
                var first = true;
                // Relay races list teams: leg positions and the individual ranking are computed
                // first, then the team ranking is walked.
                if (gara.TipoGara == TypeGara.Staffetta)
                {
                    gara.CalcolaPosizioniFrazioni(cat);
                    gara.GetPosizioni(cat, false);
                    foreach (DatiStaffetta at in gara.GetClassificaStaffette(cat))
                    {
                        // The loop stops at the first entry whose position exceeds max, so ties
                        // are kept. With max 3 and positions 1, 2, 2, 3, 4, four entries are
                        // written.
                        if (at.Posizione > max)
                            break;
                        if (first)
                        {
                            first = false;
                        }
                        else
                        {
                            writer.Write(",");
                        }
                        // Leg 0 with no partials: team status and total only, plus the athlete
                        // list.
                        WriteStaffettaFull(writer, at, gara, 0, false);
                    }
                }
                else
                {
                    first = true;
                    List<DatiAtleta> p = gara.GetPosizioni(cat, false);
                    gara.CalcolaDifferenzaPrimo(p);
                    foreach (DatiAtleta at in p)
                    {
                        if (at.Posizione > max)
                            break;

                        if (first)
                        {
                            first = false;
                        }
                        else
                        {
                            writer.Write(",");
                        }
                        // A null radio list is passed because exportaPunti is false, so
                        // WriteAtletaFull never reads it.
                        WriteAtletaFull(writer, at, gara, null, false);
                    }
                }
                writer.Write("]}");
            }
            writer.Write("]}");
        }

        /// <summary>
        /// Writes the overall multi-day standing of one category from the project's main race,
        /// capped at max competitors.
        /// </summary>
        private void ExportMDData(StreamWriter writer, DatiGara gara, string nomeCategoria, bool full, bool circuito,
            bool classificaPunti, int max)
        {
            writer.Write("{");
            writer.Write(@"""main"": {");
            writer.Write(@"""update"" : """ + String.Format(CultureInfo.InvariantCulture, "{0:dd/MM/yyyy HH:mm:ss}", DateTime.Now) + @"""");
            writer.Write(@",""category"" : ""{0}""", SostituisciCaratteri(nomeCategoria));
            writer.Write(" }");
            DatiCategoria cat = gara.GetCategoriaFromNomeBreve(nomeCategoria);
            if (cat == null)
            {
                writer.Write(" }");
                return;
            }
            writer.Write(@",""competitors"": [");

            // Same qualifying rule as elsewhere: closed races marked for the overall standing,
            // minus the main race's discards, or 0 for a circuit.
            var count = 0;
            var gh1 = new List<DatiGaraHeader>();
            foreach (DatiGaraHeader gh in MyEngine.Instance.Progetto.Gare)
            {
                if (gh.StatoGara >= TypeStatoGara.GaraChiusa)
                {
                    if (gh.ClassificaMD)
                    {
                        gh1.Add(gh);
                        count++;
                    }
                }
            }
            // The standings come from the project's main race, not from gara; gara only supplies
            // the category and the position calculation.
            DatiMultiGara gMD1 = MyEngine.Instance.Progetto.GaraMain;
            var max1 = count - gMD1.GareScarto;
            if (circuito) max1 = 0;
            gara.CalcolaPosizioniMD();
            List<DatiAtleta> atParz = gMD1.GetPosizioniMD(cat, classificaPunti, circuito);

            count = 0;
            var first = true;
            foreach (DatiAtleta at in atParz)
            {
                if (at.Vacante)
                    continue;
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                WriteAtletaMD(writer, at, full, classificaPunti, max1, gh1);
                count++;
                // The cap is checked after writing, so max 3 writes three competitors and a max of
                // zero or less still writes one. Vacant entries are not counted.
                if (count >= max)
                {
                    break;
                }
            }
            writer.Write(" ]");
            writer.Write(" }");
        }

        /// <summary>
        /// Writes trail results per category, optionally with the correct answers and each
        /// athlete's answers.
        /// </summary>
        private void ExportTrail(StreamWriter write, DatiGara gara, string categoria, bool risposte, bool variabileJS)
        {
            if (variabileJS)
            {
                write.Write("var json= ");
            }
            write.Write("{");
            write.Write("\"update\" : \"{0} {1}\"", DateTime.Now.ToShortDateString(), DateTime.Now.ToLongTimeString());
            // The results array is named classifiche in the script form and results in plain JSON.
            if (variabileJS)
            {
                write.Write(", \"classifiche\" : [ ");
            }
            else
            {
                write.Write(", \"results\" : [ ");
            }
            var first = true;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (!string.IsNullOrEmpty(categoria) && cat.NomeBreve != categoria)
                    continue;
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                string nomeCategoria = SostituisciCaratteri(cat.Nome);
                write.Write(@"{ ""name"" : """ + nomeCategoria + @""", ");
                // When answers are requested and the category has a course, the correct answers
                // come before values. WriteAnswers ends with a comma, so the values key can
                // follow.
                if (risposte)
                {
                    WriteAnswers(write, gara, cat);
                }
                write.Write(@"""values"": [");
                List<DatiAtleta> atleti = gara.GetPosizioniTrail(cat);
                var first2 = true;
                foreach (DatiAtleta at in atleti)
                {
                    if (at.Vacante)
                        continue;
                    if (first2)
                    {
                        first2 = false;
                    }
                    else
                    {
                        write.Write(",");
                    }
                    WriteAtletaTrail(write, at, gara, risposte);
                }
                write.Write("]}");
            }
            write.Write(" ] }");
            if (variabileJS)
            {
                write.Write(";");
            }
        }

        /// <summary>
        /// Writes the answers array from the trail points of the category's course. With no course
        /// it writes nothing, and the enclosing object stays well formed.
        /// </summary>
        private void WriteAnswers(StreamWriter writer, DatiGara gara, DatiCategoria categoria)
        {
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso == null) return;
            writer.Write(@"""answers"":[");
            var first = true;
            foreach (DatiPuntoPercorsoTrail pt in percorso.PuntiTrail)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write("{");
                // Point names and answers are written as stored, without escaping.
                writer.Write(@"""point"":""{0}"",", pt.Nome);
                writer.Write(@"""answer"":""{0}""", pt.Corretto);
                writer.Write("}");
            }
            writer.Write(@"], ");
        }

        /// <summary>
        /// Writes one athlete result object; the position and time text depend on overall mode and
        /// status.
        /// </summary>
        private void WriteAtletaClassifica(StreamWriter write, DatiAtleta at, DatiGara gara, bool mostraPunti,
            bool generale = false, bool classificaPunti = false, int garevalide = 0)
        {
            string tempoAtleta;
            string posizione;
            if (generale)
            {
                // Overall standing: athletes below the qualifying count get '-' for both position
                // and value. Qualified athletes get points or total time, following
                // classificaPunti.
                if (at.GareClassificato >= garevalide)
                {
                    if (classificaPunti)
                    {
                        tempoAtleta = at.Punti.ToString();
                        posizione = at.Posizione.ToString();
                    }
                    else
                    {
                        tempoAtleta = Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                        posizione = at.Posizione.ToString();
                    }
                }
                else
                {
                    tempoAtleta = "-";
                    posizione = "-";
                }
            }
            else if (at.Situazione == TypeSituazione.CLA)
            {
                tempoAtleta = Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                // Score races append the collected points to the time, as the time followed by ' -
                // 340Pt'.
                if (gara.TipoGara == TypeGara.Score)
                {
                    tempoAtleta = string.Format("{0} - {1}Pt", tempoAtleta, at.PuntiTotali);
                }
                posizione = at.Posizione.ToString();
            }
            else
            {
                // Athletes who are not classified show their state description, translated through
                // LMP.
                tempoAtleta = MyEngine.Instance.LMP.T(Utils.Instance.GetDescrizioneStato(at.Situazione));
                posizione = "-";
            }
            // Points show only when mostraPunti allows. Relay members are written with false, so
            // their punti is always '-'.
            var sPunti = mostraPunti ? Utils.Instance.FormatPunteggio(at.Punti, gara.TipoPunteggio) : "-";
            var nome = SostituisciCaratteri(at.GetNome());
            var soc = SostituisciCaratteri(at.Societa);
            // pos, tempo and punti are strings here, and the nation code is written unescaped.
            write.Write(@"{ ""pos"": """ + posizione + @""",""nome"": """ + nome + @""",""tempo"": """ + tempoAtleta +
                        @""",""soc"": """ + soc + @""",""naz"": """ + at.Nazione + @""",""punti"": """ + sPunti +
                        @""" }");
        }

        /// <summary>
        /// Writes one grid entry with relative and absolute start times, bib and card.
        /// </summary>
        private void WriteAtletaGriglia(StreamWriter write, DatiAtleta at, DatiGara gara, bool tempoGrigliaAssoluto = false)
        {
            var sTempo = Utils.Instance.TsToString(at.TempoPartenza);
            var nome = SostituisciCaratteri(at.GetNome());
            var soc = SostituisciCaratteri(at.Societa);
            // The absolute start is the relative start plus the race zero time: 00:12:00 plus
            // 10:00:00 gives 10:12:00. It is always written as abs, and tempo holds it too when
            // tempoGrigliaAssoluto is set.
            var sTempoAss = Utils.Instance.TsToString(at.TempoPartenza + gara.TempoPartenzaSportIdent);
            var sPettorale = String.Format("{0}", at.Pettorale);
            var sCard = String.Format("{0}", at.CalleRo);
            if (tempoGrigliaAssoluto)
            {
                sTempo = sTempoAss;
            }
            // pett and card are written as bare numbers.
            write.Write(@"{ ""nome"": """ + nome + @""",""tempo"": """ + sTempo + @""",""abs"": """ + sTempoAss +
                        @""",""soc"": """ + soc + @""",""naz"": """ + at.Nazione + @""",""pett"": " + sPettorale +
                        @",""card"": " + sCard + @" }");
        }

        /// <summary>
        /// Writes one arrival entry: position over category size, finish times, result and gap to
        /// the leader.
        /// </summary>
        private void WriteAtletaArrivo(StreamWriter write, DatiAtleta at, DatiGara gara)
        {
            string tempoAtleta;
            string posizione;
            string diffPrimo;
            if (at.Situazione == TypeSituazione.CLA)
            {
                tempoAtleta = Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                if (gara.TipoGara == TypeGara.Score)
                {
                    tempoAtleta = string.Format("{0} - {1}Pt", tempoAtleta, at.PuntiTotali);
                }
                // The position is written as rank over category size, such as '3/25', with '  *SJ'
                // appended when SubJudice is set.
                posizione = string.Format("{0}/{1}{2}", at.Posizione, at.AtletiCategoria, at.SubJudice ? "  *SJ" : "");
                diffPrimo =
                    string.Format("+{0}",
                        Utils.Instance.TsToString(at.TempoDiffPrimo, MyEngine.Instance.Opzioni.StampaDecimi));
            }
            else
            {
                // Here the state description is not translated, unlike in WriteAtletaClassifica.
                tempoAtleta = Utils.Instance.GetDescrizioneStato(at.Situazione);
                posizione = "-";
                diffPrimo = "";
            }
            var nome = SostituisciCaratteri(at.GetNome());
            var soc = SostituisciCaratteri(at.Societa);
            var orarioDiArrivo = Utils.Instance.TsToString(at.TempoArrivo);
            string cat;
            // Uses the short category name when the category exists, otherwise the stored category
            // string.
            DatiCategoria datiCat = gara.GetCategoria(at.Categoria);
            if (datiCat != null)
            {
                cat = SostituisciCaratteri(datiCat.NomeBreve);
            }
            else
            {
                cat = SostituisciCaratteri(at.Categoria);
            }
            // arrabs is the finish time plus the race zero time.
            var orarioDiArrivoAss = Utils.Instance.TsToString(at.TempoArrivo + gara.TempoPartenzaSportIdent);

            write.Write(@"{ ""pos"": """ + posizione + @""",""nome"": """ + nome + @""",""arrivo"": """ +
                        orarioDiArrivo + @""",""arrabs"": """ + orarioDiArrivoAss + @""",""tempo"": """ + tempoAtleta +
                        @""",""soc"": """ + soc + @""",""cat"": """ + cat + @""",""naz"": """ + at.Nazione +
                        @""",""diff"": """ + diffPrimo + @""" }");
        }

        /// <summary>
        /// Writes one athlete at a radio key. Chronological lists add the absolute time and
        /// category names.
        /// </summary>
        private void WriteAtletaRadio(StreamWriter write, DatiAtleta at, DatiGara gara, int punto, int posizione,
            bool cronologico)
        {
            TimeSpan timeRadio;
            string tempoAtleta;
            var add = "";
            // The relative split at punto comes from PuntiRadioRelative, which the callers fill
            // through CalcolaTempiRelativiPuntiRadio; a missing value prints '--:--:--'.
            if (at.PuntiRadioRelative.TryGetValue(punto, out timeRadio))
            {
                if (cronologico)
                {
                    // The absolute time adds the athlete's start and the race zero time: split
                    // 00:25:10, start 00:12:00 and zero 10:00:00 give 10:37:10. It is written only
                    // in chronological lists.
                    add = String.Format(@",""abs"": ""{0}""", Utils.Instance.TsToString(timeRadio + at.TempoPartenza + gara.TempoPartenzaSportIdent));
                }
                tempoAtleta = Utils.Instance.TsToString(timeRadio);
            }
            else
            {
                tempoAtleta = "--:--:--";
            }
            string posiz = posizione.ToString();
            string nome = SostituisciCaratteri(at.GetNome());
            string soc = SostituisciCaratteri(at.Societa);

            var extra = "";
            // Chronological lists mix categories, so each entry names its own: categoria is the
            // short name and cat the full name, both empty when the category is unknown.
            if (cronologico)
            {
                DatiCategoria cat = gara.GetCategoria(at.Categoria);
                extra = String.Format(@",""categoria"": ""{0}""",SostituisciCaratteri(cat == null ? "" : cat.NomeBreve));
                extra += String.Format(@",""cat"": ""{0}""", SostituisciCaratteri(cat == null ? "" : cat.Nome));
            }

            write.Write(@"{ ""pos"": """ + posiz + @""",""nome"": """ + nome + @""",""tempo"": """ + tempoAtleta +
                        @""",""soc"": """ + soc + @""",""naz"": """ + at.Nazione + @"""" + add + extra + @" }");
        }

        /// <summary>
        /// Writes one full athlete object, optionally followed by that athlete's punches at the
        /// given radio keys.
        /// </summary>
        private void WriteAtletaFull(StreamWriter writer, DatiAtleta at, DatiGara gara, List<int> punti,
            bool exportaPunti)
        {
            writer.Write("{");
            // The position is written only for classified athletes; every other status prints '-'.
            writer.Write(@"""pos"":""{0}"",", (at.Situazione == TypeSituazione.CLA) ? at.Posizione.ToString() : "-");
            writer.Write(@"""surname"":""{0}"",", SostituisciCaratteri(at.Cognome));
            writer.Write(@"""name"":""{0}"",", SostituisciCaratteri(at.Nome));
            writer.Write(@"""bib"":""{0}"",", at.Pettorale);
            writer.Write(@"""naz"":""{0}"",", at.Nazione);
            writer.Write(@"""soc"":""{0}"",", SostituisciCaratteri(at.Societa));
            writer.Write(@"""score"":""{0}"",", at.PuntiTotali);
            writer.Write(@"""status"":""{0}"",", Utils.Instance.GetSituazioneString(at.Situazione));
            writer.Write(@"""start"":""{0}"",", Utils.Instance.TsToString(at.TempoPartenza, MyEngine.Instance.Opzioni.StampaDecimi));
            writer.Write(@"""time"":""{0}"",", Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi));
            writer.Write(@"""sj"":""{0}"",", at.SubJudice ? "*" : "");
            // diff carries a leading '+' for classified athletes and is empty otherwise.
            if (at.Situazione == TypeSituazione.CLA)
            {
                writer.Write(@"""diff"":""{0}""",
                    string.Format("+{0}", Utils.Instance.TsToString(at.TempoDiffPrimo, MyEngine.Instance.Opzioni.StampaDecimi)));
            }
            else
            {
                writer.Write(@"""diff"":""""");
            }
            // punti is read only when exportaPunti is true.
            if (exportaPunti)
            {
                writer.Write(@",""points"":[");
                var first = true;
                foreach (int keyCode in punti)
                {
                    // Only keys the athlete has punched are written, in the order of punti. point
                    // is the full key including the pass index, and time is the stored PuntiRadio
                    // value, not the relative one.
                    if (at.PuntiRadio.ContainsKey(keyCode))
                    {
                        if (first)
                        {
                            first = false;
                        }
                        else
                        {
                            writer.Write(",");
                        }
                        writer.Write("{");
                        writer.Write(@"""point"":""{0}"",", keyCode);
                        writer.Write(@"""time"":""{0}""",
                            Utils.Instance.TsToString(at.PuntiRadio[keyCode], MyEngine.Instance.Opzioni.StampaDecimi));
                        writer.Write("}");
                    }
                }

                writer.Write("]");
            }
            writer.Write("}");
        }

        /// <summary>
        /// Writes one trail athlete with score, time, errors and status, and optionally the answer
        /// at each point.
        /// </summary>
        private void WriteAtletaTrail(StreamWriter writer, DatiAtleta at, DatiGara gara, bool risposte)
        {
            writer.Write("{");
            writer.Write(@"""pos"":""{0}"",", (at.Situazione == TypeSituazione.CLA) ? at.Posizione.ToString() : "-");
            writer.Write(@"""surname"":""{0}"",", SostituisciCaratteri(at.Cognome));
            writer.Write(@"""name"":""{0}"",", SostituisciCaratteri(at.Nome));
            // Fields are duplicated under English and Italian keys (name/nome, score/punti,
            // time/tempo), and nome uses GetNome.
            writer.Write(@"""nome"":""{0}"",", SostituisciCaratteri(at.GetNome()));
            writer.Write(@"""bib"":""{0}"",", at.Pettorale);
            writer.Write(@"""naz"":""{0}"",", at.Nazione);
            writer.Write(@"""soc"":""{0}"",", SostituisciCaratteri(at.Societa));
            writer.Write(@"""score"":""{0}"",", at.PunteggioTrail);
            writer.Write(@"""punti"":""{0}"",", at.PunteggioTrail);
            // Sprint mode treats TempoTrail as minutes: multiplying by 60 and by 10^7 ticks per
            // second builds a TimeSpan. It is printed as total minutes, a dot and two-digit
            // seconds. 2.5 gives 150 s and '2.30', and 75.25 gives '75.15' because hours are
            // folded into minutes.
            if (gara.TrailMode == TrailMode.Sprint)
            {
                var tempoTrail = new TimeSpan((long)(1e7 * (at.TempoTrail * 60)));
                var newTempoTrail = string.Format("{0}.{1:D2}", tempoTrail.Hours*60 + tempoTrail.Minutes, tempoTrail.Seconds);
                writer.Write(String.Format(CultureInfo.InvariantCulture, @"""time"":""{0}"",", newTempoTrail));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @"""tempo"":""{0}"",", newTempoTrail));
            }
            else
            {
                // Other modes write TempoTrail with invariant formatting, so a decimal point is
                // used.
                writer.Write(String.Format(CultureInfo.InvariantCulture, @"""time"":""{0}"",", at.TempoTrail));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @"""tempo"":""{0}"",", at.TempoTrail));
            }
            writer.Write(@"""errors"":""{0}"",", at.ErroriTrail);
            writer.Write(@"""answerstime"":""{0}"",", at.TempoRisposteTrail);
            writer.Write(@"""status"":""{0}"",", Utils.Instance.GetSituazioneString(at.Situazione));
            writer.Write(@"""start"":""{0}"",", Utils.Instance.TsToString(at.TempoPartenza, MyEngine.Instance.Opzioni.StampaDecimi));
            writer.Write(@"""total"":""{0}"" ", Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi));
            if (risposte)
            {
                DatiPercorso percorso = gara.GetPercorso(at);
                if (percorso != null)
                {
                    writer.Write(",\"answers\":[");
                    var first = true;
                    // The athlete's answers are paired by index with the course's trail points for
                    // this athlete, and both lists are read up to punti.Count.
                    List<DatiPuntoPercorsoTrail> punti = percorso.GetPuntiTrail(gara, at);
                    for (var index = 0; index < punti.Count; index++)
                    {
                        DatiPuntoPercorsoTrail p = punti[index];
                        DatiPuntoTrail pt = at.PuntiTrail[index];
                        if (first)
                        {
                            first = false;
                        }
                        else
                        {
                            writer.Write(",");
                        }
                        writer.Write("{");
                        writer.Write(@"""point"":""{0}"",", p.Nome);
                        writer.Write(@"""answer"":""{0}""", pt.Risposta);
                        // For timed points the stored time is divided by ten before it is written.
                        if (p.ATempo)
                        {
                            writer.Write(@",""time"":""{0:D1}""", pt.Tempo / 10);
                        }
                        writer.Write("}");
                    }
                    writer.Write("]");
                }
            }
            writer.Write("}");
        }

        /// <summary>
        /// Writes one overall multi-day entry, optionally with per-race columns, and totals only
        /// when the athlete qualifies.
        /// </summary>
        private void WriteAtletaMD(StreamWriter writer, DatiAtleta at, bool full, bool classificaPunti, int gareValide,
            List<DatiGaraHeader> gare)
        {
            // An athlete qualifies when their number of classified races reaches gareValide; a
            // value of 0 qualifies everyone.
            string posizione = (at.GareClassificato >= gareValide) ? at.Posizione.ToString() : "-";

            writer.Write("{");
            writer.Write(@"""pos"":""{0}"",", posizione);
            writer.Write(@"""surname"":""{0}"",", SostituisciCaratteri(at.Cognome));
            writer.Write(@"""name"":""{0}"",", SostituisciCaratteri(at.Nome));
            writer.Write(@"""bib"":""{0}"",", at.Pettorale);
            writer.Write(@"""naz"":""{0}"",", at.Nazione);
            writer.Write(@"""soc"":""{0}"",", SostituisciCaratteri(at.Societa));
            writer.Write(@"""valid"":""{0}""", at.GareClassificato);
            // Without per-race data, the record ends after valid.
            if (at.Posizioni == null)
            {
                writer.Write("}");
                return;
            }
            if (full)
            {
                var index = 0;
                // Each counted race gets a 1-based suffix from its place in gare. index advances
                // even when the athlete lacks that race, so T3 always refers to the third counted
                // race.
                foreach (DatiGaraHeader header in gare)
                {
                    index++;
                    DatiPosizione pos;
                    if (at.Posizioni.TryGetValue(header.IdGara, out pos))
                    {
                        if (classificaPunti)
                        {
                            writer.Write(@",""PT{0}"":""{1}""", index, pos.Punti);
                        }
                        writer.Write(@",""T{0}"":""{1}""", index,
                            Utils.Instance.TsToString(pos.Tempo, MyEngine.Instance.Opzioni.StampaDecimi));
                        writer.Write(@",""P{0}"":""{1}""", index, pos.Posizione);
                        writer.Write(@",""S{0}"":""{1}""", index, Utils.Instance.GetSituazioneString(pos.Situazione));
                    }
                }
            }
            // Totals appear only for qualified athletes, and PTTOT only in points mode.
            if (at.GareClassificato >= gareValide)
            {
                if (classificaPunti)
                {
                    writer.Write(@",""PTTOT"":""{0}""", at.Punti);
                }
                writer.Write(@",""TOT"":""{0}""",
                    Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi));
            }
            writer.Write("}");
        }

        /// <summary>
        /// Writes one relay team grid entry, with its athletes nested as individual grid records.
        /// </summary>
        private void WriteStaffettaGriglia(StreamWriter write, DatiStaffetta sta, DatiGara gara, bool tempoGrigliaAssoluto = false)
        {
            // The team's start is the first runner's start; with no first runner, both times are
            // empty strings.
            DatiAtleta at1 = sta.PrimoAtleta();
            var sTempo = at1 == null ? "" : Utils.Instance.TsToString(at1.TempoPartenza);
            var nome = SostituisciCaratteri(sta.Nome);
            var sTempoAss = at1 == null
                ? ""
                : Utils.Instance.TsToString(at1.TempoPartenza + gara.TempoPartenzaSportIdent);
            var sPettorale = String.Format("{0}", sta.Pettorale);
            if (tempoGrigliaAssoluto)
            {
                sTempo = sTempoAss;
            }
            write.Write(@"{ ""nome"": """ + nome + @""",""tempo"": """ + sTempo + @""",""abs"": """ + sTempoAss +
                        @""",""pett"": " + sPettorale + @",");
            var first = true;
            write.Write(@"""atleti"":[");
            foreach (DatiAtleta at in sta.GetAtleti())
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                // Members use the three-argument call, so their tempo is always relative.
                WriteAtletaGriglia(write, at, gara);
            }
            write.Write("]");
            write.Write("}");
        }

        /// <summary>
        /// Writes one relay team result with its athletes nested as individual results.
        /// </summary>
        private void WriteStaffettaClassifica(StreamWriter write, DatiStaffetta sta, DatiGara gara)
        {
            string tempoAtleta;
            string posizione;
            if (sta.Situazione == TypeSituazione.CLA)
            {
                tempoAtleta = Utils.Instance.TsToString(sta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                posizione = sta.Posizione.ToString();
            }
            else
            {
                tempoAtleta = MyEngine.Instance.LMP.T(Utils.Instance.GetDescrizioneStato(sta.Situazione));
                posizione = "-";
            }
            var nome = SostituisciCaratteri(sta.Nome);
            write.Write(@"{ ""pos"": """ + posizione + @""",""nome"": """ + nome + @""",""tempo"": """ + tempoAtleta +
                        @""",");
            var first = true;
            write.Write(@"""atleti"":[");
            foreach (DatiAtleta at in sta.GetAtleti())
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    write.Write(",");
                }
                // Members go through the individual writer with points hidden and single-race
                // rules.
                WriteAtletaClassifica(write, at, gara, false);
            }
            write.Write("]");
            write.Write("}");
        }

        /// <summary>
        /// Writes one relay team: its status (optionally taken from a leg), total time, optional
        /// partials, and its athletes.
        /// </summary>
        private void WriteStaffettaFull(StreamWriter writer, DatiStaffetta st, DatiGara gara, int frazione,
            bool parziali)
        {
            TypeSituazione s = st.Situazione;
            // When a leg is selected and a partial is stored for it, the status comes from that
            // leg; the position is still the team position.
            if (frazione > 0 && st.Parziali.ContainsKey(frazione))
            {
                s = st.Parziali[frazione].Situazione;
            }
            writer.Write("{");
            writer.Write(@"""pos"":""{0}"",", (s == TypeSituazione.CLA) ? st.Posizione.ToString() : "-");
            writer.Write(@"""name"":""{0}"",", SostituisciCaratteri(st.Nome));
            writer.Write(@"""bib"":""{0}"",", st.Pettorale);
            writer.Write(@"""soc"":""{0}"",", SostituisciCaratteri(st.GetNomeSocieta()));
            writer.Write(@"""status"":""{0}"",", Utils.Instance.GetSituazioneString(s));
            writer.Write(@"""time"":""{0}"",", Utils.Instance.TsToString(st.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi));
            var first = true;
            // time ends with a comma because either partial or athletes follows, and partial ends
            // with '],' for the same reason.
            if (parziali)
            {
                writer.Write(@"""partial"":[");
                foreach (var frazioni in st.Parziali.Keys)
                {
                    // Only legs up to the selected one are listed; frazione 0 lists all of them.
                    if (frazione > 0 && frazioni > frazione)
                        continue;
                    if (st.Parziali.ContainsKey(frazioni))
                    {
                        if (first)
                        {
                            first = false;
                        }
                        else
                        {
                            writer.Write(",");
                        }
                        writer.Write("{");
                        writer.Write(@"""leg"":""{0}"",", frazioni);
                        // Each partial carries its leg number, its stored position and the time
                        // stored in Parziali.
                        writer.Write(@"""pos"":""{0}"",", st.Parziali[frazioni].Posizione);
                        writer.Write(@"""time"":""{0}""",
                            Utils.Instance.TsToString(st.Parziali[frazioni].Tempo, MyEngine.Instance.Opzioni.StampaDecimi));
                        writer.Write("}");
                    }
                }
                writer.Write("],");
            }
            writer.Write(@"""athletes"":[");
            first = true;
            foreach (DatiAtleta at in st.GetAtleti())
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                WriteAtletaStaffettaFull(writer, at, gara);
            }
            writer.Write("]");
            writer.Write("}");
        }

        /// <summary>
        /// Writes a relay member. pos is the athlete's Posizione and legpos is PosizioneFrazione,
        /// both only for classified athletes; card is a bare number.
        /// </summary>
        private void WriteAtletaStaffettaFull(StreamWriter writer, DatiAtleta at, DatiGara gara)
        {
            writer.Write("{");
            writer.Write(@"""pos"":""{0}"",", (at.Situazione == TypeSituazione.CLA) ? at.Posizione.ToString() : "-");
            writer.Write(@"""legpos"":""{0}"",", (at.Situazione == TypeSituazione.CLA) ? at.PosizioneFrazione.ToString() : "-");
            writer.Write(@"""surname"":""{0}"",", SostituisciCaratteri(at.Cognome));
            writer.Write(@"""name"":""{0}"",", SostituisciCaratteri(at.Nome));
            writer.Write(@"""card"":{0},", at.CalleRo);
            writer.Write(@"""bib"":""{0}"",", at.Pettorale);
            writer.Write(@"""naz"":""{0}"",", at.Nazione);
            writer.Write(@"""status"":""{0}"",", Utils.Instance.GetSituazioneString(at.Situazione));
            writer.Write(@"""start"":""{0}"",", Utils.Instance.TsToString(at.TempoPartenza, MyEngine.Instance.Opzioni.StampaDecimi));
            writer.Write(@"""time"":""{0}"",", Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi));
            writer.Write(@"""sj"":""{0}""", at.SubJudice ? "*" : "");
            writer.Write("}");
        }

        /// <summary>
        /// Writes the course array and numbers the courses in the same pass.
        /// </summary>
        private void WriteCourses(StreamWriter writer, DatiGara gara)
        {
            writer.Write("[");
            var first = true;
            var num = 0;
            foreach (DatiPercorso percorso in gara.Percorsi.Values)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write("{");
                writer.Write(@"""name"":""{0}""", SostituisciCaratteri(percorso.Nome));
                writer.Write(@",""length"":{0}", percorso.LunghezzaM);
                writer.Write(@",""climbing"":{0}", percorso.DislivelloM);
                writer.Write(@",""entriesMax"":{0}", percorso.MaxIscrizioni);
                writer.Write(@",""controls"":[");
                // controls pair each code with its score by index, up to NumeroPunti.
                for (var i = 0; i < percorso.NumeroPunti; i++)
                {
                    writer.Write(@"{0} {{""code"":{1},""score"":{2}}}", i > 0 ? "," : "", percorso.SequenzaPunti[i],
                        percorso.PuntiScore[i]);
                }
                writer.Write("]");
                writer.Write("}");
                // Stores the course's 0-based index as text in MyData; WriteCompetitors writes it
                // as courseid.
                percorso.MyData["PercorsoID"] = num.ToString();
                num++;
            }
            writer.Write(" ]");
        }

        /// <summary>
        /// Writes the clubs with entries, each with country, code, name and a short name.
        /// </summary>
        private void WriteClubs(StreamWriter writer, DatiGara gara)
        {
            writer.Write("[");
            var first = true;
            foreach (DatiSocieta soc in gara.GetSocietaIscritte())
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write("{");
                writer.Write(@"""country"":""{0}""", soc.Nazione);
                writer.Write(@",""countryId"":""{0}""", soc.Codice);
                writer.Write(@",""name"":""{0}""", SostituisciCaratteri(soc.Nome));
                // shortName is the club name normalized with the AbbreviaMinuscolo mode.
                writer.Write(@",""shortName"":""{0}""",
                    SostituisciCaratteri(Utils.Instance.NormalizzaNomeSocieta(soc.Nome,
                        ModNomiSocieta.AbbreviaMinuscolo)));
                writer.Write("}");
            }
            writer.Write(" ]");
        }

        /// <summary>
        /// Writes every category with its name and short name, followed by the shared class
        /// settings.
        /// </summary>
        private void WriteClasses(StreamWriter writer, DatiGara gara, bool courses)
        {
            writer.Write("[");
            var first = true;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write("{");
                writer.Write(@"""name"":""{0}""", SostituisciCaratteri(cat.Nome));
                writer.Write(@",""shortName"":""{0}""", SostituisciCaratteri(cat.NomeBreve));
                WriteCommonClasses(writer, gara, cat, courses);
                writer.Write("}");
            }
            writer.Write(" ]");
        }

        /// <summary>
        /// Appends the class settings shared by normal and merged classes: offsets, limits,
        /// courses, fee, flags, age range, legs and radio points.
        /// </summary>
        private void WriteCommonClasses(StreamWriter writer, DatiGara gara, DatiCategoria categoria, bool courses)
        {
            // racestart is the class start offset in seconds.
            writer.Write(@",""racestart"":{0}", categoria.OffsetPartenza.TotalSeconds);
            writer.Write(@",""entriesMax"":{0}", categoria.MaxIscrizioni);
            if (courses)
            {
                writer.Write(@",""courses"":[");
                // Multi-course races list every course name of the class; otherwise the single
                // course name is written as the only item.
                if (gara.MultiPercorso)
                {
                    for (var i = 0; i < categoria.Percorsi.Count; i++)
                    {
                        writer.Write(@"{0}""{1}""", i > 0 ? "," : "", SostituisciCaratteri(categoria.Percorsi[i]));
                    }
                }
                else
                {
                    writer.Write(@"""{0}""", categoria.Percorso);
                }
                writer.Write("]");
            }
            // fee uses the invariant culture with two decimals, so 12.5 becomes 12.50.
            writer.Write(
                string.Format(CultureInfo.InvariantCulture, @",""fee"":{0:F2}", categoria.Quota));
            writer.Write(@",""start"":{0}", categoria.Partenza);
            writer.Write(@",""freestart"":{0}", (categoria.PartenzaLibera) ? "true" : "false");
            writer.Write(@",""ludica"":{0}", (categoria.Ludico) ? "true" : "false");
            writer.Write(@",""ago"":{0}", (categoria.Agonista) ? "true" : "false");
            writer.Write(@",""sex"":""{0}""", categoria.Sesso);
            writer.Write(@",""ageMin"":{0}", categoria.EtaMin);
            writer.Write(@",""ageMax"":{0}", categoria.EtaMax);
            writer.Write(@",""leg"":{0}", categoria.Frazionisti);
            // The radio points of the class course, in course order.
            WriteRadioPoints(writer, gara, categoria);
        }

        /// <summary>
        /// Writes merged classes, each with its member category names and the settings of one
        /// member.
        /// </summary>
        private void WriteClassesMerged(StreamWriter writer, DatiGara gara, bool courses)
        {
            writer.Write("[");
            var first = true;
            foreach (var cac in gara.Accorpate)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write("{");
                writer.Write(@"""name"":""{0}""", SostituisciCaratteri(cac.Nome));
                writer.Write(@",""shortName"":""{0}""", SostituisciCaratteri(cac.NomeBreve));
                writer.Write(@",""classes"":[");
                DatiCategoria catBase = null;
                for (var i = 0; i < cac.Categorie.Count; i++)
                {
                    // Class settings are taken from the first member name that resolves to a
                    // category. If none resolves, the object holds only the names and the member
                    // list.
                    if (catBase == null) catBase = gara.GetCategoria(cac.Categorie[i]);
                    writer.Write(@"{0}""{1}""", i > 0 ? "," : "", SostituisciCaratteri(cac.Categorie[i]));
                }
                writer.Write("]");
                if (catBase != null)
                {
                    WriteCommonClasses(writer, gara, catBase, courses);
                }
                writer.Write("}");
            }
            writer.Write(" ]");
        }

        /// <summary>
        /// Writes the radio keys of the category's course as code, full key and description.
        /// </summary>
        private void WriteRadioPoints(StreamWriter writer, DatiGara gara, DatiCategoria categoria)
        {
            List<int> codici = GetPuntiRadio(gara, categoria);
            writer.Write(@",""radiopoints"": [");
            var first = true;
            foreach (var keyCode in codici)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write(@"{{""code"":{0},""codex"":{1},""desc"":""{2}"" }} ", (keyCode & 0xFFFF), keyCode,
                    gara.PuntiRadio[keyCode]);
            }
            writer.Write(" ]");
        }

        /// <summary>
        /// Writes every athlete of the race with identity, times in seconds, status, course, relay
        /// and multi-day data, radio punches and splits.
        /// </summary>
        private void WriteCompetitors(StreamWriter writer, DatiGara gara, List<DatiGaraHeader> gare, int gareValide,
            bool accorpate)
        {
            writer.Write("[");
            var first = true;
            var codiciCategoria = new List<DatiPercorso>();
            // The course list in Percorsi order is the fallback id when WriteCourses has not set
            // PercorsoID; both give the same index.
            codiciCategoria.AddRange(gara.Percorsi.Values);
            // Every athlete is written, whatever their status.
            foreach (DatiAtleta a in gara.Atleti.Values)
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    writer.Write(",");
                }
                writer.Write("{");
                writer.Write(@"""class"":""{0}""", SostituisciCaratteri(a.Categoria));
                if (accorpate)
                {
                    var ac = gara.GetCategoriaAccorpata(a.Categoria);
                    if (ac != null)
                    {
                        writer.Write(@",""merged"":""{0}""", SostituisciCaratteri(ac.Nome));                        
                    }
                }

                // mdid is written only in multi-day projects.
                writer.Write(@",""id"":{0}", a.MyId);
                if (MyEngine.Instance.Progetto.IsMultidays)
                {
                    writer.Write(@",""mdid"":{0}", a.MyMainId);
                }
                writer.Write(@",""idWre"":""{0}""", a.WRE);
                writer.Write(@",""birth"":""{0:yyyy-MM-dd}""", a.Data);
                writer.Write(@",""card"":{0}", a.CalleRo);
                writer.Write(@",""card2"":{0}", a.CalleRo2);
                // Times are seconds relative to the race zero, written with the invariant culture.
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""check"":{0}", a.TempoCheck.TotalSeconds));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""start"":{0}", a.TempoPartenza.TotalSeconds));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""finish"":{0}", a.TempoArrivo.TotalSeconds));
                // The readout keeps only the time of day of TempoScarico and subtracts the race
                // zero time: a readout at 11:05:00 with zero 10:00:00 gives 3900. Unlike the other
                // times, this value is quoted.
                var tempoScarico = new TimeSpan(a.TempoScarico.Hour,a.TempoScarico.Minute,a.TempoScarico.Second);
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""readout"":""{0}""", (tempoScarico - gara.TempoPartenzaSportIdent).TotalSeconds));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""time"":{0}", a.TempoTotale.TotalSeconds));
                writer.Write(@",""sj"":{0}", FormatBool(a.SubJudice));
                writer.Write(@",""status"":""{0}""", Utils.Instance.GetSituazioneString(a.Situazione));
                // The overall status and position come from the MyData entries set by
                // ExportFullDataWEB; keys that were never set are skipped.
                if (a.AtletaMD)
                {
                    var aMD = a as DatiAtletaMD;
                    if (aMD != null && aMD.MyAtleta != null)
                    {
                        if (aMD.MyAtleta.MyData.ContainsKey("overstatus"))
                        {
                            writer.Write(@",""overstatus"":""{0}""", aMD.MyAtleta.MyData["overstatus"]);
                        }
                        if (aMD.MyAtleta.MyData.ContainsKey("overpos"))
                        {
                            writer.Write(@",""overpos"":""{0}""", aMD.MyAtleta.MyData["overpos"]);
                        }
                    }
                }
                // score depends on the race type: score points, trail points, or 0.
                if (gara.TipoGara == TypeGara.Score)
                {
                    writer.Write(@",""score"":{0}", a.PuntiTotali);
                }
                else if (gara.TipoGara == TypeGara.Trail)
                {
                    writer.Write(@",""score"":{0}", a.PunteggioTrail);
                }
                else
                {
                    writer.Write(@",""score"":0");
                }
                writer.Write(@",""pos"":""{0}""", a.Posizione);
                writer.Write(@",""surname"":""{0}""", SostituisciCaratteri(a.Cognome));
                writer.Write(@",""name"":""{0}""", SostituisciCaratteri(a.Nome));
                writer.Write(@",""bib"":{0}", a.Pettorale);
                writer.Write(@",""naz"":""{0}""", a.Nazione);
                writer.Write(@",""clubCountry"":""{0}""", a.NazioneSocieta);
                writer.Write(@",""clubId"":""{0}""", a.CodiceSocieta);
                writer.Write(@",""rentCard"":{0}", FormatBool(a.Noleggio0));
                writer.Write(@",""cardorg"":""{0}""", a.Tessera);
                writer.Write(@",""sex"":""{0}""", a.SessoEditor);
                writer.Write(@",""ago"":{0}", FormatBool(a.Agonista));
                writer.Write(@",""note"":""{0}""", SostituisciCaratteri(a.Note));
                writer.Write(@",""notesq"":""{0}""", SostituisciCaratteri(a.NoteAuto));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""bonustime"":{0}", a.TempoAbbuono.TotalSeconds));

                if (a.Fotofinish > 0)
                {
                    writer.Write(String.Format(CultureInfo.InvariantCulture, @",""photofinish"":{0}", a.Fotofinish));
                }

                // courses holds the course name unescaped, and courseid holds the index stored by
                // WriteCourses or, failing that, the index in Percorsi.
                DatiPercorso percorso = gara.GetPercorso(a);
                if (percorso != null)
                {
                    writer.Write(@",""courses"":""{0}""", percorso.Nome);
                    object recCourse;
                    if (!percorso.MyData.TryGetValue("PercorsoID", out recCourse))
                    {
                        recCourse = codiciCategoria.IndexOf(percorso);
                    }
                    writer.Write(@",""courseid"":{0}", recCourse);
                }
                // Relay races add the leg and, when a team is found, the team's position and bib.
                if (gara.TipoGara == TypeGara.Staffetta)
                {
                    writer.Write(@",""leg"":{0}", a.Frazione);
                    DatiStaffetta sta = gara.GetStaffetta(a);
                    if (sta != null)
                    {
                        writer.Write(@",""team_pos"":{0}", sta.Posizione);
                        writer.Write(@",""team_bib"":{0}", sta.Pettorale);
                    }
                }
                if (MyEngine.Instance.Progetto.IsMultidays)
                {
                    WriteCompetitorMD(writer, gara, gare, gareValide, a);
                }
                writer.Write(@",""radio"":[");
                var c = true;
                // Radio times follow the race's PuntiRadio key order, in seconds from
                // GetTempoRadio.
                foreach (var codice in gara.PuntiRadio.Keys)
                {
                    if (a.PuntiRadio.ContainsKey(codice))
                    {
                        if (c)
                        {
                            c = false;
                        }
                        else
                        {
                            writer.Write(",");
                        }
                        writer.Write("{");
                        writer.Write(@"""point"":{0},", codice);
                        writer.Write(String.Format(CultureInfo.InvariantCulture, @"""time"":{0}", a.GetTempoRadio(gara, codice).TotalSeconds));
                        writer.Write("}");
                    }
                }
                writer.Write("]");
                writer.Write(@",""intermediates"":[");
                c = true;
                // intermediates lists every split: CodicePunto and TempoSplit are read together by
                // index, up to NumeroPunti.
                for (var i = 0; i < a.NumeroPunti; i++)
                {
                    if (c)
                    {
                        c = false;
                    }
                    else
                    {
                        writer.Write(",");
                    }
                    writer.Write("{");
                    writer.Write(@"""point"":{0}", a.CodicePunto[i]);
                    writer.Write(String.Format(CultureInfo.InvariantCulture, @",""time"":{0}", a.TempoSplit[i].TotalSeconds));
                    writer.Write("}");
                }
                writer.Write("]");
                writer.Write("}");
            }
            writer.Write(" ]");
        }

        /// <summary>
        /// Appends per-race multi-day results and overall totals for athletes that are DatiAtletaMD
        /// with a linked MyAtleta; it writes nothing otherwise.
        /// </summary>
        private void WriteCompetitorMD(StreamWriter writer, DatiGara gara, List<DatiGaraHeader> gare, int gareValide,
            DatiAtleta at)
        {
            var aMD = at as DatiAtletaMD;
            if (aMD == null) return;
            DatiAtleta gai = aMD.MyAtleta;
            if (gai == null)
            {
                return;
            }
            writer.Write(@",""mdRaces"":[");
            var index = 0;
            // race is the 0-based index of the race in the project's list. Races without data for
            // this athlete are skipped, and index counts only written entries to place commas.
            foreach (DatiGaraHeader header in MyEngine.Instance.Progetto.Gare)
            {
                DatiPosizione pos;
                if (gai.Posizioni != null && gai.Posizioni.TryGetValue(header.IdGara, out pos))
                {
                    index++;
                    if (index > 1)
                    {
                        writer.Write(",");
                    }
                    writer.Write("{");
                    writer.Write(@"""race"":{0}", MyEngine.Instance.Progetto.Gare.IndexOf(header));
                    writer.Write(String.Format(CultureInfo.InvariantCulture, @",""time"":{0}", pos.Tempo.TotalSeconds));
                    writer.Write(String.Format(CultureInfo.InvariantCulture, @",""score"":{0}", pos.Punti));
                    writer.Write(@",""pos"":{0}", pos.Posizione);
                    writer.Write(@",""status"":""{0}""", Utils.Instance.GetSituazioneString(pos.Situazione));
                    writer.Write("}");
                }
            }
            writer.Write("]");
            // Overall time and score are written only once the athlete reaches gareValide counted
            // races.
            if (at.GareClassificato >= gareValide)
            {
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""mdTime"":{0}", at.TempoTotale.TotalSeconds));
                writer.Write(String.Format(CultureInfo.InvariantCulture, @",""mdScore"":{0}", at.Punti));
            }
        }

        /// <summary>
        /// Writes CODE.png for one nation code into folder, using the matching nation's flag or a
        /// generic image.
        /// </summary>
        private void CreateImmagineNazione(string nazione, string folder)
        {
            if (string.IsNullOrEmpty(nazione))
            {
                return;
            }
            // Codes are upper-cased, so 'ita' and 'ITA' produce the same file name.
            nazione = nazione.ToUpper();
            if (Nazioni.Contains(nazione))
            {
                return;
            }
            if (NazioniISO == null)
            {
                NazioniISO = NationsManager.Instance.GetAll();
            }
            // A nation matches on IsoA3 or IOC; the first match writes the file and returns.
            foreach (DatiNazione naz in NazioniISO)
            {
                if ((naz.IsoA3 == nazione) || (naz.IOC == nazione))
                {
                    string resource = Path.Combine(folder, String.Format("{0}.png", nazione));
                    DatiNazione.SalvaFileBandiera(naz, resource);
                    return;
                }
            }

            // With no match, the generic flag image from the nations assembly resources is written
            // under the same name, and any failure is ignored.
            try
            {
                string resource = Path.Combine(folder, String.Format("{0}.png", nazione));
                ImgLib.CreateResImageFile(typeof (DatiNazione).Assembly, "Evnovo.Nations.flags.null.png", resource);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Copies the project's PDF image into folder as logo.png, re-encoded as PNG. Any failure,
        /// such as a missing or unreadable file, leaves the folder without a logo.
        /// </summary>
        private void CaricaLogo(string folder)
        {
            try
            {
                using (var inFile = new FileStream(MyEngine.Instance.Progetto.ImmaginePdf, FileMode.Open))
                {
                    var bitmap = new System.Drawing.Bitmap(inFile);
                    bitmap.Save(Path.Combine(folder, "logo.png"), System.Drawing.Imaging.ImageFormat.Png);
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Formats the UTC instant in the ISO 8601 round-trip form; a Local or Unspecified value is
        /// treated as local time before conversion.
        /// </summary>
        private string FormatDateUTC(DateTime date)
        {
            return date.ToUniversalTime().ToString("o", CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Returns a lowercase JSON literal, since bool.ToString would give True.
        /// </summary>
        private string FormatBool(Boolean value)
        {
            if (value)
            {
                return "true";
            }
            return "false";
        }

        /// <summary>
        /// Returns the radio keys met along the category's course, in course order, with the pass
        /// index encoded in each key.
        /// </summary>
        private List<int> GetPuntiRadio(DatiGara gara, DatiCategoria categoria)
        {
            var tmp = new List<int>();
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso == null)
            {
                return tmp;
            }
            var passaggiPunto = new Dictionary<int, int>();
            // Walks the course in order, counting how many times each control code has been
            // matched. A control gets key (pass << 16) + code only when that exact key is a radio
            // point, and only then does its count grow. Course 31, 45, 31 with radio keys 31 and
            // 65567 gives [31, 65567]. If only 65567 were a radio point, nothing would be added,
            // because pass 0 never matches and the count stays at 0.
            for (var i = 0; i < percorso.NumeroPunti; i++)
            {
                var codice = percorso.SequenzaPunti[i];
                int numPassaggi;
                passaggiPunto.TryGetValue(codice, out numPassaggi);
                if (ControlloPunto(gara, codice, numPassaggi))
                {
                    tmp.Add((numPassaggi << 16) + codice);
                    numPassaggi++;
                    passaggiPunto[codice] = numPassaggi;
                }
            }
            return tmp;
        }

        /// <summary>
        /// Linear scan of all radio keys, splitting each into code and pass the same way
        /// GetPuntiRadio packs them.
        /// </summary>
        private bool ControlloPunto(DatiGara gara, int punto, int passaggio)
        {
            foreach (int keyDb in gara.PuntiRadio.Keys)
            {
                var keyCode = keyDb & 0xFFFF;
                var passNumber = keyDb >> 16;
                if (keyCode == punto && passNumber == passaggio)
                    return true;
            }
            return false;
        }
    }
}

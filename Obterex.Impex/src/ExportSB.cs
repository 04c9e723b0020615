using System;
using System.IO;

using Obterex.Engine.Dati;

namespace Obterex.Impex {
    /// <summary>
    /// Espone la logica di esportazione dei risultati nei formati supportati da Startbuddy.
    /// </summary>
    public class ExportSB : ExportBase {
        /// <summary>
        /// Istanza unica, modello Singleton.
        /// </summary>
        public static ExportSB Instance = new ExportSB();
        
        /// <summary>
        /// Esporta gara in formato CSV.
        /// </summary>
        public void ExportCSV(string file, DatiGara gara) {
            ExportCSV(file, gara, false);
        }

        public void ExportCSV(string file, DatiGara gara, bool beta) {
            using (StreamWriter sw = new StreamWriter(file)) {
                foreach (DatiCategoria dc in gara.Categorie.Values)
                    ExportCategoria(dc, sw, gara, beta);
            }
        }

        /// <summary>
        /// Esporta singola categoria in formato CSV.
        /// </summary>
        /// <param name="categoria">Categoria da cui leggere i dati</param>
        /// <param name="sw">Flusso di output</param>
        /// <param name="gara">Contesto gara</param>
        private void ExportCategoria(DatiCategoria categoria, StreamWriter sw, DatiGara gara, bool beta) {
            // Trova percorso e verifica se presente
            DatiPercorso percorso = gara.GetPercorso(categoria);
            // Categories without a course produce no rows and no blank separator line.
            if (percorso == null) return;

            // Commas are stripped so a name cannot shift the CSV columns.
            string nome = categoria.Nome.Replace(",", "");
            sw.WriteLine("{0},{1}", nome, percorso.NumeroPunti);

            // Recupera posizioni ed esporta atleti
            foreach (DatiAtleta da in gara.GetPosizioniSplit(categoria)) {
                sw.Write("{0},", da.Nome.Replace(",", ""));
                sw.Write("{0},", da.Cognome.Replace(",", ""));
                sw.Write("{0},", (da.Societa ?? "").Replace(",", ""));
                // Only hours and minutes of the start time are written; seconds are dropped.
                sw.Write("{0:D2}:{1:D2},", da.TempoPartenza.Hours, da.TempoPartenza.Minutes);

                // Controlli abilitati (punti corretti)
                for (int i = 0; i < percorso.NumeroPunti; i++) {
                    // The index check covers runners with fewer recorded splits than the course.
                    // In multi-course races every recorded split is written, even one not marked
                    // correct.
                    if (i < da.NumeroPunti && (gara.MultiPercorso || da.Splits[i].Corretto)) {
                        TimeSpan split = SoloTempoPositivo(da.Splits[i].TimeSplit);
                        // Hours are folded into minutes, so a 1:05:30 split is written as "65:30"
                        // rather than wrapping to "5:30".
                        sw.Write("{0:D1}:{1:D2},", split.Hours * 60 + split.Minutes, split.Seconds);
                    }
                    else {
                        // Inserisce 00:00 per i punti non superati oppure,
                        // inserisce vuoto (solo per esportazione BETA)
                        sw.Write(beta ? "," : "00:00,");
                    }
                }
               
                TimeSpan split2 = SoloTempoPositivo(da.TempoSprintFinale);
                sw.WriteLine("{0:D1}:{1:D2}", split2.Hours * 60 + split2.Minutes, split2.Seconds);
            }
            // A blank line separates one category from the next.
            sw.WriteLine();
        }

        /// <summary>
        /// Trasforma tempi negativi (errori) in tempi ufficiali.
        /// </summary>
        /// <param name="time">Tempo</param>
        /// <returns>Tempo positivo</returns>
        private TimeSpan SoloTempoPositivo(TimeSpan time) {
            // Negative times become zero, written as "0:00".
            return time.TotalSeconds < 0 ? new TimeSpan(0, 0, 0) : time;
        }
    }
}

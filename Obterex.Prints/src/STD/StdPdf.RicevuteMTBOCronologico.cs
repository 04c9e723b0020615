/*
 * Draws receipts, bib labels and a chronological arrival list onto PdfSharp pages for the race
 * held in Gara, and counts the athletes that the receipts need. The three public export methods
 * each open a document with InizializzaPdf, get pages and an XGraphics through CreatePage, place
 * every string at fixed coordinates and save to the given path; if anything throws they return
 * false instead of passing the exception on. The two receipt methods draw onto a graphics object
 * they are given. They share the same header choice, amount block and signature fallback, and read
 * their switches from MyEngine.Instance.Opzioni. The counting helpers scan Gara's athletes by club
 * code and nation and read each athlete's rental flags.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using SourceGrid;

namespace Obterex.Prints.STD
{
    /// <summary>
    /// Classe per la gestione della stampa in pdf
    /// </summary>
    public partial class StdPdf
    {
        #region STAMPA RICEVUTE

        /// <summary>
        /// Draws one club receipt on the page the caller supplies, without creating or saving a
        /// document. Only the receipt number, the club line and the registered-count line move with
        /// deltaRicevuta; every other element sits at a fixed position. The rental lines are
        /// stacked one ROW_HEIGHT apart, so their count decides how far down the last one lands.
        /// </summary>
        private void StampaRicevutaSocieta(XGraphics gfx, int intSocieta, string nazSocieta, string nome, double quota, int numero, DateTime dataStampa)
        {
            // Stays 0 for the logo layout; the standard layout sets it to 3.5 so the number and
            // club line fall below the header drawn by AggiungiIntestazione.
            double deltaRicevuta = 0;

            if (MyEngine.Instance.Opzioni.RicevutaStandard)
            {
                // ricevuta senza logo: titolo ribassato per stare sotto la intestazione
                AggiungiIntestazione(gfx, FontIntestazioneUnicode, Font, LMP.T("RICEVUTA"), Gara.DescrizioneGara, Gara.Luogo, dataStampa);
                deltaRicevuta = 3.5;
            }
            else
            {
                // ricevuta con immagine
                if (ImmagineRicevuta != null)
                {
                    // Receipt image is stretched into an 18 by 5 box; with no image loaded the
                    // area is simply left blank and the title still prints at 5.7.
                    gfx.DrawImage(ImmagineRicevuta, 1.5, 0.5, 18, 5);
                }
                gfx.DrawString(LMP.T("Ricevuta"), FontIntestazioneUnicode, XBrushes.Black, 1, 5.7);
                gfx.DrawString(Gara.DescrizioneGara + "    Data: " + Gara.DataGara.ToString("D"), FontDesc, XBrushes.Black, 1, 6.1);
                gfx.DrawString(LMP.T("Data stampa:") + " " + dataStampa.ToString("G"), FontDesc, XBrushes.Black, 1, 6.6);
                XPen p = new XPen(XColors.Black, 0.025f);
                // Thin rule under the header block, across the page from x 1 to x 20.
                gfx.DrawLine(p, 1, 6.9, 20, 6.9);
            }

            // numero ricevuta
            gfx.DrawString(String.Format("N°: {0}", numero), FontIntestazioneUnicode, XBrushes.Black, 1, deltaRicevuta);

            // testo ricevuta
            gfx.DrawString(LMP.T("Società:") + String.Format(" {0:0000} - {1}", intSocieta, nome), FontIntestazioneUnicode, XBrushes.Black, 3, 0.8 + deltaRicevuta);

            // stampa totale atleti iscritti in generale
            int cont = CalcolaTotaleAtleti(intSocieta, nazSocieta);
            // cont counts every athlete whose club code and nation both match, with no rental
            // filter, because all optional flags were left false.
            gfx.DrawString(LMP.T("Iscritti:") + String.Format(" {0}", cont), FontDesc, XBrushes.Black, 5, 9.1 + deltaRicevuta);

            // stampa noleggi
            double y = 9.5;
            // Passing true for the first flag counts only athletes whose Noleggi[0] is set.
            int noleggi = CalcolaTotaleAtleti(intSocieta, nazSocieta, true);
            if (noleggi > 0)
            {
                // Printed only when at least one athlete has that first rental, so clubs without
                // rentals get no empty line.
                gfx.DrawString(LMP.T("Noleggio Si-Card:") + String.Format(" {0}", noleggi), FontDesc, XBrushes.Black, 5, y);
                y += ROW_HEIGHT;
            }
            // Types 1 to 3 are counted through HasNoleggio. The t < Gara.Noleggi.Length check
            // keeps the description lookup from indexing past the array, so a type with no
            // description is skipped even when its count is positive.
            for (int t = 1; t <= 3; t++)
            {
                int contanoleggi = CalcolaTotaleAtletiNoleggio(intSocieta, nazSocieta, t);
                if (contanoleggi > 0 && (t < Gara.Noleggi.Length))
                {
                    gfx.DrawString(String.Format("{0}: {1}", Gara.Noleggi[t].Descrizione.Trim(), contanoleggi), FontDesc, XBrushes.Black, 5, y);
                    y += ROW_HEIGHT;
                }
            }

            // solo se la stampa è enabilitata e la quota maggiore del limite
            if (MyEngine.Instance.Opzioni.StampaMarcaDaBollo && quota > MyEngine.Instance.Opzioni.LimiteMarcaDaBollo)
            {
                // tassa di bollo
                XPen p = new XPen(XColors.Black, 0.01f);
                // The four lines form the box for the revenue stamp, from (14.5, 7.2) to (20,
                // 11.2), with the stamp value printed inside near its bottom edge.
                gfx.DrawLine(p, 20, 7.2, 14.5, 7.2);
                gfx.DrawLine(p, 14.5, 7.2, 14.5, 11.2);
                gfx.DrawLine(p, 14.5, 11.2, 20, 11.2);
                gfx.DrawLine(p, 20, 11.2, 20, 7.2);
                // Appears only when the option is on and the amount is strictly above the limit:
                // with a limit of 50, a quota of 50 gets no box and 50.01 does.
                gfx.DrawString(LMP.T("Marca da bollo {0:F2} {1}", MyEngine.Instance.Opzioni.QuotaMarcaDaBollo, Gara.Valuta), FontSmall, XBrushes.Black, 15, 11);
            }

            // stampa esenzione da bollo se richiesto
            if (MyEngine.Instance.Opzioni.StampaEsenzioneBollo)
            {
                // Exemption wording does not depend on the amount or on the stamp option, so both
                // the box and this text can print on the same receipt.
                gfx.DrawString(LMP.T("esente da imposta di bollo"), FontSmall, XBrushes.Black, 15.2, 11.9);
                gfx.DrawString(LMP.T("ex art.27-bis, Tabella B, DPR 642/1972"), FontSmall, XBrushes.Black, 14.5, 12.2);
            }

            // importo della quota
            gfx.DrawString(LMP.T("Si dichiara di aver ricevuto la somma di:"), Font, XBrushes.Black, 5, 12.2);
            // F2 always shows two decimals, for example a quota of 12.5 prints as "12.50" followed
            // by the currency.
            gfx.DrawString(String.Format("{0:F2} {1}", quota, Gara.Valuta), FontIntestazioneUnicode, XBrushes.Black, 12, 12.2);

            // secondo scrittura della stessa cifra
            if (Gara.AbilitaValuta2)
            {
                // Second currency amount is the quota times CambioValuta, for example 20 at a rate
                // of 1.1 prints as "22.00" in Valuta2.
                gfx.DrawString(String.Format("{0:F2} {1}", quota * Gara.CambioValuta, Gara.Valuta2), FontSmall, XBrushes.Black, 12, 12.6);
            }

            // campo libero
            String[] strCampo = MyEngine.Instance.Opzioni.TestoPersonalizzatoRicevuta.Split(new String[] { "\r\n", "\n" }, StringSplitOptions.None);
            // Custom text is split on CRLF or LF. "\r\n" is listed first, so a Windows line end
            // gives one line, not an extra empty one. Each piece is trimmed and drawn ROW_HEIGHT
            // lower than the last, starting at 13.3. An empty setting still yields one empty line.
            double deltaY = 13.3;
            foreach (String s in strCampo)
            {
                gfx.DrawString(s.Trim(), Font, XBrushes.Black, 1, deltaY);
                deltaY += ROW_HEIGHT;
            }

            // firma società organizzatrice
            if (MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata && !String.IsNullOrEmpty(MyEngine.Instance.Progetto.ImmagineRicevutaFirma))
            {
                // Any exception from loading or drawing the signature file falls back to the
                // printed standard signature, so a missing or unreadable image never stops the
                // receipt.
                try
                {
                    XImage img = XImage.FromFile(MyEngine.Instance.Progetto.ImmagineRicevutaFirma);
                    gfx.DrawImage(img, 14, 12.7, 6, 1.8);
                }
                catch
                {
                    // fallback alla firma standard se l'immagine non può essere caricata
                    StampaFirmaStandard(gfx);
                }
            }
            else
            {
                // Custom signature disabled or no file configured: use the text signature.
                StampaFirmaStandard(gfx);
            }

            // footer versione
            gfx.DrawString("Obterex " + Footer, FontSmall, XBrushes.Black, 1.4, 15.2);
        }

        /// <summary>
        /// Writes the organising club's name and a dotted line for the signer in the same area that
        /// a custom signature image would occupy, starting at x 14.
        /// </summary>
        private void StampaFirmaStandard(XGraphics gfx)
        {
            gfx.DrawString(LMP.T("La Società / Comitato Organizzatore"), Font, XBrushes.Black, 14, 13.3);
            gfx.DrawString(Gara.Societa, Font, XBrushes.Black, 14, 13.7);
            gfx.DrawString(LMP.T("Il Responsabile") + " ....................................", Font, XBrushes.Black, 14, 14.4);
        }

        /// <summary>
        /// Draws one athlete's receipt with the same header choice, amount block and signature
        /// fallback as the club receipt. Here the amount is atleta.Quota, the lines list the entry
        /// and the athlete's rentals, and there is no stamp box or custom text.
        /// </summary>
        private void StampaRicevutaAtleta(XGraphics gfx, Obterex.Engine.Dati.DatiAtleta atleta, Obterex.Engine.Dati.DatiRicevuta ricevuta, DateTime dataStampa)
        {
            // Same 3.5 offset as the club receipt, applied to the number, the name and society
            // lines, and the entry and rentals lines.
            double deltaRicevuta = 0;

            if (MyEngine.Instance.Opzioni.RicevutaStandard)
            {
                // ricevuta senza logo: titolo ribassato per stare sotto la intestazione
                AggiungiIntestazione(gfx, FontIntestazioneUnicode, Font, LMP.T("RICEVUTA"), Gara.DescrizioneGara, Gara.Luogo, dataStampa);
                deltaRicevuta = 3.5;
            }
            else
            {
                // ricevuta con immagine
                if (ImmagineRicevuta != null)
                {
                    // Logo layout: the image is optional, while the title, race description with
                    // date, print date and rule are always drawn.
                    gfx.DrawImage(ImmagineRicevuta, 1.5, 0.5, 18, 5);
                }
                gfx.DrawString(LMP.T("Ricevuta"), FontIntestazioneUnicode, XBrushes.Black, 1, 5.7);
                gfx.DrawString(Gara.DescrizioneGara + "    " + LMP.T("Data:") + " " + Gara.DataGara.ToString("D"), FontDesc, XBrushes.Black, 1, 6.1);
                gfx.DrawString(LMP.T("Data stampa:") + " " + dataStampa.ToString("G"), FontDesc, XBrushes.Black, 1, 6.6);
                XPen p = new XPen(XColors.Black, 0.025f);
                gfx.DrawLine(p, 1, 6.9, 20, 6.9);
            }

            // numero ricevuta se presente
            if (ricevuta != null)
            {
                // A null ricevuta only drops the number line; the rest of the receipt is still
                // drawn.
                gfx.DrawString(String.Format("N°: {0}", ricevuta.Numero), FontIntestazioneUnicode, XBrushes.Black, 1, deltaRicevuta);
            }

            // nome atleta
            gfx.DrawString(LMP.T("Nome:") + " " + atleta.GetNome(), FontIntestazioneUnicode, XBrushes.Black, 3, deltaRicevuta + 0.8);
            gfx.DrawString(LMP.T("Società:") + " " + atleta.Societa, FontIntestazioneUnicode, XBrushes.Black, 3, deltaRicevuta + 1.6);

            gfx.DrawString(LMP.T("- Iscrizione gara"), FontDesc, XBrushes.Black, 5, 9.5 + deltaRicevuta);
            string sNoleggi = GetDescrizioneNoleggi(atleta);
            if (!String.IsNullOrWhiteSpace(sNoleggi))
            {
                // Rentals line appears only when GetDescrizioneNoleggi found at least one flag
                // set, for example "- Noleggi: A, C".
                gfx.DrawString(LMP.T("- Noleggi: ") + sNoleggi, FontDesc, XBrushes.Black, 5, 9.9 + deltaRicevuta);
            }

            // importo della quota
            gfx.DrawString(LMP.T("Si dichiara di aver ricevuto la somma di:"), Font, XBrushes.Black, 5, 12.2);
            // Amount printed is the athlete's own quota, formatted with two decimals like the club
            // receipt.
            gfx.DrawString(String.Format("{0:F2} {1}", atleta.Quota, Gara.Valuta), FontIntestazioneUnicode, XBrushes.Black, 12, 12.2);
            if (Gara.AbilitaValuta2)
            {
                gfx.DrawString(String.Format("{0:F2} {1}", atleta.Quota * Gara.CambioValuta, Gara.Valuta2), FontSmall, XBrushes.Black, 12, 12.6);
            }

            // firma società organizzatrice
            if (MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata && !String.IsNullOrEmpty(MyEngine.Instance.Progetto.ImmagineRicevutaFirma))
            {
                try
                {
                    XImage img = XImage.FromFile(MyEngine.Instance.Progetto.ImmagineRicevutaFirma);
                    gfx.DrawImage(img, 14, 12.7, 6, 1.8);
                }
                catch
                {
                    // fallback alla firma standard se l'immagine non può essere caricata
                    StampaFirmaStandard(gfx);
                }
            }
            else
            {
                // Same signature rule as the club receipt: the text signature is used unless a
                // custom image is both enabled and configured.
                StampaFirmaStandard(gfx);
            }

            // footer versione
            gfx.DrawString("Obterex " + Footer, FontSmall, XBrushes.Black, 1.4, 15.2);
        }

        #endregion STAMPA RICEVUTE

        #region METODI TROVA ATLETI

        /// <summary>
        /// Calcolo numero atleti iscritti per società
        /// </summary>
        /// <param name="intCodice">Codice società</param>
        /// <param name="nazione">nazione</param>
        /// <param name="noleggio1">Solo iscritti che hanno effettuato un noleggio</param>
        /// <param name="noleggio2">Solo iscritti che hanno effettuato un noleggio2</param>
        /// <param name="noleggio3">Solo iscritti che hanno effettuato un noleggio3</param>
        /// <param name="noleggio4">Solo iscritti che hanno effettuato un noleggio4</param>
        /// <returns>Numero di iscritti</returns>
        public int CalcolaTotaleAtleti(int intCodice, string nazione, bool noleggio1 = false, bool noleggio2 = false, bool noleggio3 = false, bool noleggio4 = false)
        {
            // Counter starts at zero, so a club with no matching athletes, or an empty athlete
            // list, returns 0.
            int cont = 0;
            foreach (Obterex.Engine.Dati.DatiAtleta player in Gara.Atleti.Values)
            {
                // Both code and nation must match: two clubs with the same code in different
                // nations are counted apart.
                if (intCodice == player.CodiceSocieta && nazione == player.NazioneSocieta)
                {
                    // The first flag set wins, in the order noleggio1 to noleggio4, so passing
                    // several flags filters on the earliest one only. With none set, every
                    // matching athlete is counted.
                    if (noleggio1)
                    {
                        if (player.Noleggi[0])
                        {
                            cont++;
                        }
                    }
                    else if (noleggio2)
                    {
                        if (player.Noleggi[1])
                        {
                            cont++;
                        }
                    }
                    else if (noleggio3)
                    {
                        if (player.Noleggi[2])
                        {
                            cont++;
                        }
                    }
                    else if (noleggio4)
                    {
                        if (player.Noleggi[3])
                        {
                            cont++;
                        }
                    }
                    else
                    {
                        cont++;
                    }
                }
            }
            return cont;
        }

        /// <summary>
        /// Counts the club's athletes from Gara.GetAtletiSocieta that have the given rental type
        /// set, as decided by HasNoleggio.
        /// </summary>
        private int CalcolaTotaleAtletiNoleggio(int intSocieta, string nazSocieta, int tipoNoleggio)
        {
            return Gara.GetAtletiSocieta(nazSocieta, intSocieta).Count(a => HasNoleggio(a, tipoNoleggio));
        }

        /// <summary>
        /// Maps types 1, 2 and 3 to the properties Noleggio1 to Noleggio3; any other value,
        /// including 0 or 4, counts as no rental.
        /// </summary>
        private bool HasNoleggio(Obterex.Engine.Dati.DatiAtleta atleta, int tipoNoleggio)
        {
            switch (tipoNoleggio)
            {
                case 1: return atleta.Noleggio1;
                case 2: return atleta.Noleggio2;
                case 3: return atleta.Noleggio3;
                default: return false;
            }
        }

        /// <summary>
        /// Builds a comma-separated list of the descriptions of the rentals the athlete has.
        /// Example: flags true, false, true, false with descriptions A, B, C, D give "A, C". With
        /// no flag set it returns an empty string, which the callers treat as nothing to print.
        /// </summary>
        private string GetDescrizioneNoleggi(Obterex.Engine.Dati.DatiAtleta atleta)
        {
            string res = "";
            // Reads indices 0 to 3, so both the athlete's Noleggi array and Gara.Noleggi must have
            // at least four entries.
            for (int t = 0; t <= 3; t++)
            {
                if (atleta.Noleggi[t])
                {
                    // Separator is added only when res already holds text, so there is no leading
                    // comma.
                    res = String.Format("{0}{1}{2}", res, String.IsNullOrEmpty(res) ? "" : ", ", Gara.Noleggi[t].Descrizione);
                }
            }
            return res;
        }

        #endregion METODI TROVA ATLETI
        #region STAMPA TERMICHE

        /// <summary>
        /// Stampa una ricevuta del atleta in formato stampante termica
        /// </summary>
        /// <param name="strPercorsoFilePdf">Path del file</param>
        /// <param name="atleta">Atleta da stampare</param>
        public bool ExpPDFRicevutaTermica(string strPercorsoFilePdf, Obterex.Engine.Dati.DatiAtleta atleta)
        {
            // Every failure, from creating the document to saving it, is turned into a false
            // return value.
            try
            {
                // Crea il documento
                DateTime dataStampa = DateTime.Now;
                // Document is created for the target path and saved to that same path at the end.
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Ricevuta"));

                // Disegna la pagina
                XGraphics gfx = null;
                PdfPage page = null;
                // Single portrait page; the layout below uses fixed coordinates and the thermal
                // fonts.
                CreatePage(document, out page, out gfx, PageOrientation.Portrait);

                double deltaY = 0;

                if (LogoStampa != null)
                {
                    // Logo is optional and drawn small at the top left.
                    gfx.DrawImage(LogoStampa, 1, 0.7, 3.58, 0.87);
                }
                gfx.DrawString(LMP.T("Ricevuta"), FontTermica14, XBrushes.Black, 1, START_Y_AREA);
                gfx.DrawString(Gara.DescrizioneGara, FontTermica12, XBrushes.Black, 1, START_Y_AREA_PRINT);
                gfx.DrawString(LMP.T("Data:") + " " + Gara.DataGara.ToString("D"), FontTermica12, XBrushes.Black, 1, 3.5);
                gfx.DrawString(LMP.T("Data stampa:") + " " + dataStampa.ToString("G"), FontTermica12, XBrushes.Black, 1, 3.9);
                gfx.DrawString(LMP.T("Nome:") + " " + atleta.GetNome(), FontTermica12B, XBrushes.Black, 1, 4.5);
                gfx.DrawString(LMP.T("Società:") + " " + atleta.Societa, FontTermica12B, XBrushes.Black, 1, 4.9);
                gfx.DrawString(LMP.T("Categoria") + ": " + atleta.Categoria, FontTermica12B, XBrushes.Black, 1, 5.3);
                gfx.DrawString(LMP.T("- Iscrizione gara"), FontTermica12, XBrushes.Black, 1, 5.9);
                // Lines below this point move with deltaY, so an optional rentals line pushes the
                // amount and the later lines down one row.
                deltaY = 6.3;
                string sNoleggi = GetDescrizioneNoleggi(atleta);
                if (!String.IsNullOrWhiteSpace(sNoleggi))
                {
                    // Unlike the other lines, the rentals text starts at x 5.
                    gfx.DrawString(LMP.T("- Noleggi: ") + sNoleggi, FontTermica12, XBrushes.Black, 5, deltaY);
                    deltaY += ROW_HEIGHT;
                }

                // Extra row of space before the amount.
                deltaY += ROW_HEIGHT;
                // Marked as paid only when atleta.Pagato is set; otherwise the suffix is empty and
                // only the amount and currency print.
                string sPagato = atleta.Pagato ? LMP.T("(PAGATO)") : "";
                gfx.DrawString(String.Format("{0:F2} {1} {2}", atleta.Quota, Gara.Valuta, sPagato), FontTermica16B, XBrushes.Black, 2, deltaY);
                deltaY += 0.6;
                // Start time is formatted by Utils.Instance.TsToString and placed 0.6 below the
                // amount.
                gfx.DrawString(LMP.T("Partenza") + ": " + Utils.Instance.TsToString(atleta.TempoPartenza), FontTermica14B, XBrushes.Black, 1, deltaY);
                deltaY += 0.6;
                gfx.DrawString(LMP.T("La Società / Comitato Organizzatore"), FontTermica10, XBrushes.Black, 1, deltaY);
                deltaY += ROW_HEIGHT;
                gfx.DrawString(Gara.Societa, FontTermica10, XBrushes.Black, 1, deltaY);

                // Saved only after all text is drawn; an exception before this returns false.
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch
            {
                return false;
            }
        }

        #endregion STAMPA TERMICHE

        #region STAMPA PETTORALI Mtbo

        /// <summary>
        /// Stampa pettorali MTBO
        /// </summary>
        /// <param name="strPercorsoFilePdf">percorso del file pdf</param>
        /// <param name="modalita">modalità di selezione degli atleti da stampare</param>
        /// <param name="opzioni">opzioni di stampa pettorali</param>
        /// <returns>Ritorna <b><i>true</i></b> se la stampa è OK</returns>
        public bool StampaNumeroMTBO(string strPercorsoFilePdf, TipoModalitaEtichetta modalita, StampaPettorale opzioni, Obterex.Engine.Dati.DatiSocieta societa = null, int pettoraleMin = 0, int pettoraleMax = 0, bool a5 = false, bool ordinaPerPettorale = true, Obterex.Engine.Dati.DatiCategoria categoria = null)
        {
            // Bib labels go two per page, or one per page when a5 is set. cont holds the slot on
            // the current page, and first tells the loop to open a new page before the next
            // athlete.
            try
            {
                // Slot index on the current page, passed to NumeroMTBO as the label position: 0
                // for the first label and 1 for the second.
                byte cont = 0;
                bool stampa = false;
                bool first = true;
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Pettorali / Numeri MTBO");

                // la pagina dove verranno disegnate le griglie
                XGraphics gfx = null;
                PdfPage page = null;
                // Wait cursor is shown during generation; the finally block restores it on success
                // or failure.
                Cursor.Current = Cursors.WaitCursor;

                // creazione dei font dalle opzioni
                XFont fontStampaNumero = (opzioni.stampaNumero) ? new XFont(opzioni.StrCarNumero, ConvertFontSize(opzioni.IntDimCarNumero), opzioni.BlnBoldNumero ? XFontStyleEx.Bold : XFontStyleEx.Regular, Options) : null;
                // Each font is built only when its element is enabled, and stays null otherwise.
                // Sizes go through ConvertFontSize, while the club-code font is a fixed Arial
                // 0.42.
                XFont fontStampaNome = (opzioni.stampaNome) ? new XFont(opzioni.StrCarNome, ConvertFontSize(opzioni.IntDimCarNome), opzioni.BlnBoldNome ? XFontStyleEx.Bold : XFontStyleEx.Regular, Options) : null;
                XFont fontStampaTempo = (opzioni.stampaTempo) ? new XFont(opzioni.StrCarTempo, ConvertFontSize(opzioni.IntDimCarTempo), opzioni.BlnBoldTempo ? XFontStyleEx.Bold : XFontStyleEx.Regular, Options) : null;
                XFont fontStampaIntestazione = (opzioni.stampaIntestazione) ? new XFont(opzioni.StrCarIntestazione, ConvertFontSize(opzioni.IntDimCarIntestazione), opzioni.BlnBoldIntestazione ? XFontStyleEx.Bold : XFontStyleEx.Regular, Options) : null;
                XFont fontStampaSocieta = opzioni.stampaCodiceSocieta ? new XFont("Arial", 0.42, XFontStyleEx.Regular, Options) : null;
                // Barcode text uses a font named "BARCODE" at the configured size.
                XFont fontStampaBarCode = (opzioni.stampaBarCode) ? new XFont("BARCODE", ConvertFontSize(opzioni.IntDimCarBarcode), XFontStyleEx.Regular, Options) : null;
                XImage immagine = null;
                if (opzioni.stampaSfondo && !String.IsNullOrEmpty(opzioni.StrSfondo))
                {
                    try
                    {
                        // A background that cannot be loaded is dropped silently, and the labels
                        // print without it.
                        immagine = XImage.FromFile(opzioni.StrSfondo);
                    }
                    catch
                    {
                        immagine = null;
                    }
                }
                cont = 0;

                // Ordina la lista atleti
                List<Obterex.Engine.Dati.DatiAtleta> listaAtleti = new List<Obterex.Engine.Dati.DatiAtleta>();
                // Copies the athletes into a new list so that sorting does not reorder
                // Gara.Atleti.
                listaAtleti.AddRange(Gara.Atleti.Values);
                if (ordinaPerPettorale)
                {
                    // Sort order only changes which labels share a page and in what sequence; the
                    // selection below is the same either way.
                    listaAtleti.Sort(new OrdinaPettorale());
                }
                else
                {
                    listaAtleti.Sort(new OrdinaPerSocieta());
                }

                foreach (Obterex.Engine.Dati.DatiAtleta atleta in listaAtleti)
                {
                    // inizializzo la pagina

                    if (first)
                    {
                        // Page is opened at the top of the loop, before the selection check. The
                        // first athlete in the list therefore opens a page even if it is not
                        // printed, while an empty list creates no page at all.
                        CreatePage(document, out page, out gfx, PageOrientation.Portrait);
                        first = false;
                    }

                    // controllo le differenti modalità di stampa
                    switch (modalita)
                    {
                        case TipoModalitaEtichetta.Tutte:
                            stampa = true;
                            break;

                        case TipoModalitaEtichetta.Societa:
                            // Club mode needs a club, and both its code and nation must match;
                            // with a null societa nothing is printed.
                            stampa = ((societa != null) && atleta.CodiceSocieta == societa.Codice && atleta.NazioneSocieta == societa.Nazione);
                            break;

                        case TipoModalitaEtichetta.Pettorali:
                            // Bib range is inclusive on both ends: min 10 and max 12 print bibs
                            // 10, 11 and 12. With the defaults of 0 and 0 only bib 0 matches.
                            stampa = ((atleta.Pettorale >= pettoraleMin) && (atleta.Pettorale <= pettoraleMax));
                            break;

                        case TipoModalitaEtichetta.Categoria:
                            // Category mode compares the athlete's category with categoria.Nome; a
                            // null categoria prints nothing.
                            stampa = ((categoria != null) && atleta.Categoria == categoria.Nome);
                            break;
                    }

                    // se devo stampare il numero per questo atleta
                    if (stampa)
                    {
                        // With a5 every label goes to position 1 on its own page; otherwise the
                        // current slot 0 or 1 is used.
                        NumeroMTBO(gfx, a5 ? (byte)1 : cont, opzioni, atleta, fontStampaNumero, fontStampaNome, fontStampaTempo, fontStampaIntestazione, fontStampaSocieta, fontStampaBarCode, immagine);

                        cont++;
                        // Trace without a5: the first label goes to slot 0 and cont becomes 1. The
                        // second goes to slot 1 and cont becomes 2, which resets it to 0 and sets
                        // first. The next athlete then opens a new page. With a5 the reset happens
                        // after every label.
                        if ((cont == 2) | a5)
                        {
                            cont = 0;
                            first = true;
                        }
                    }
                }

                // Page numbers are added once after the loop, when all pages already exist.
                PrintPagesNo(Gfxs);

                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch
            {
                return false;
            }
            finally
            {
                // Runs after both the return true and the return false paths.
                Cursor.Current = Cursors.Default;
            }
        }

        #endregion STAMPA PETTORALI MTBO

        #region STAMPA CRONOLOGICO

        /// <summary>
        /// Stampa del cronologico in formato pdf <br/>
        /// Gli atleti stampati sono quelli che hanno la situazione scelta
        /// </summary>
        /// <param name="strPercorsoFilePdf">Path del file</param>
        /// <param name="pettorale">include il pettorale nella stampa</param>
        /// <param name="nome">include il nome dell'atleta nella stampa</param>
        /// <param name="societa">include il nome della società nella stampa</param>
        /// <param name="stato">Include lo stato dell'atleta se finale, ritirato, squalificato etc.</param>
        /// <param name="include">Lista degli atleti da includere nel cronologico</param>
        /// <returns>Ritorna <i><b>true</b></i> se ok false in caso di errore</returns>
        public bool StampaCronologico(string strPercorsoFilePdf, bool pettorale, bool nome, bool societa, bool stato, TypeSituazione[] include)
        {
            // Rows are written under a column header, and a new page with the same header is
            // started once the row position reaches STOP_Y_AREA.
            try
            {
                DateTime dataStampa = DateTime.Now;
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Cronologico");

                // la pagina dove verranno disegnate le griglie
                XGraphics gfx = null;
                PdfPage page = null;
                bool pagebreak = false;

                // This starting value is replaced below by START_Y_AREA_PRINT + 0.2, so the first
                // row sits just under the header.
                double deltay = START_Y_AREA_PRINT;
                double deltax = 3.0;
                // Row numbers start at 1 and keep counting across pages.
                int cont = 1;

                Cursor.Current = Cursors.WaitCursor;

                // inizializzo la pagina
                CreatePage(document, "CRONOLOGICO", dataStampa, out page, out gfx, PageOrientation.Portrait);

                // scrivo le intestazioni delle colonne
                StampaIntestazioneCronologico(gfx, pettorale, nome, societa, stato, dataStampa);

                // imposto i limiti della pagina
                deltay = START_Y_AREA_PRINT + 0.2;

                // Athletes come from Gara.GetCronologico filtered by the chosen situations, and
                // are printed in the order it returns them.
                foreach (Obterex.Engine.Dati.DatiAtleta p in Gara.GetCronologico(include))
                {
                    // devo andare a capo pagina?
                    if (pagebreak)
                    {
                        // nuova pagina
                        CreatePage(document, "CRONOLOGICO", dataStampa, out page, out gfx, PageOrientation.Portrait);

                        // scrivo le intestazioni delle colonne
                        StampaIntestazioneCronologico(gfx, pettorale, nome, societa, stato, dataStampa);

                        // imposto i limiti della pagina
                        deltay = START_Y_AREA_PRINT + 0.2;

                        // Page break is deferred until another athlete is waiting to be drawn, so
                        // a list that ends exactly at the page limit leaves no empty trailing
                        // page.
                        pagebreak = false;
                    }

                    // numero progressivo
                    deltax = 1.5;
                    // Column x positions with every option on: the row number right-aligned to
                    // 2.5, time at 3.0, bib right-aligned to 6.0, name at 7.0, club at 11.0, state
                    // at 15.0. These match the header offsets in StampaIntestazioneCronologico.
                    DrawTextRight(gfx, FontSmall, deltax + 1, deltay, cont.ToString());
                    deltax += 1.5;

                    // tempo
                    gfx.DrawString(Utils.Instance.TsToString(p.TempoArrivo), FontSmall, XBrushes.Black, deltax, deltay);
                    // Each optional column adds its width only when enabled, so the columns after
                    // it shift left when it is off, exactly as the header does.
                    deltax += 2;

                    // pettorale
                    if (pettorale)
                    {
                        DrawTextRight(gfx, FontSmall, deltax + 1, deltay, p.Pettorale.ToString());
                        deltax += 2;
                    }

                    // nome
                    if (nome)
                    {
                        // Name is cut by TroncaStringa to a 3.9 width so it does not run into the
                        // next 4-wide column.
                        gfx.DrawString(TroncaStringa(gfx, FontSmall, p.GetNome(), 3.9), FontSmall, XBrushes.Black, deltax, deltay);
                        deltax += 4;
                    }

                    // societa
                    if (societa)
                    {
                        // Club code is padded to four digits, for example code 12 with club X
                        // gives "0012-X", and the result is then truncated like the name.
                        string strSoc = String.Format("{0:D4}-{1}", p.CodiceSocieta, p.Societa);
                        gfx.DrawString(TroncaStringa(gfx, FontSmall, strSoc, 3.9), FontSmall, XBrushes.Black, deltax, deltay);
                        deltax += 4;
                    }

                    // stato
                    if (stato)
                    {
                        gfx.DrawString(GetSituazione(p.Situazione), FontSmall, XBrushes.Black, deltax, deltay);
                    }

                    // aumento delta
                    deltay += ROW_HEIGHT - 0.1;
                    cont++;
                    // Checked after drawing, so a row can be placed at any y below STOP_Y_AREA,
                    // and the next athlete then goes to a new page.
                    if (deltay >= STOP_Y_AREA)
                    {
                        pagebreak = true;
                    }
                }

                PrintPagesNo(Gfxs);

                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch
            {
                // Any failure while building or saving returns false.
                return false;
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Draws the bold column titles at START_Y_AREA_PRINT. The x offsets are the same as in the
        /// row loop, so the titles line up with their columns; the two must change together.
        /// </summary>
        private void StampaIntestazioneCronologico(XGraphics gfx, bool pettorale, bool nome, bool societa, bool stato, DateTime dataStampa)
        {
            double deltay = START_Y_AREA_PRINT;
            double deltax = 1.5;

            // Prog. starts at 1.5 while the row numbers are right-aligned to 2.5, so the numbers
            // end under the title.
            gfx.DrawString(LMP.T("Prog."), FontHeader10B, XBrushes.Black, deltax, deltay);
            deltax += 1.5;
            gfx.DrawString(LMP.T("Tempo"), FontHeader10B, XBrushes.Black, deltax, deltay);
            deltax += 2;
            if (pettorale)
            {
                // Pett. title starts at x 5; bib numbers are right-aligned to 6 below it.
                gfx.DrawString(LMP.T("Pett."), FontHeader10B, XBrushes.Black, deltax, deltay);
                deltax += 2;
            }
            if (nome)
            {
                gfx.DrawString(LMP.T("Nome"), FontHeader10B, XBrushes.Black, deltax, deltay);
                deltax += 4;
            }
            if (societa)
            {
                gfx.DrawString(LMP.T("Società"), FontHeader10B, XBrushes.Black, deltax, deltay);
                deltax += 4;
            }
            if (stato)
            {
                // Stato is the last column, so deltax is not advanced after it.
                gfx.DrawString(LMP.T("Stato"), FontHeader10B, XBrushes.Black, deltax, deltay);
            }
        }

        #endregion STAMPA CRONOLOGICO
    }
}

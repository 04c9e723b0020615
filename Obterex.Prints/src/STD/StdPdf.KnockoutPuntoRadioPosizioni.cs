/*
 * Draws ranking reports into PDF pages with PdfSharp: rankings at a timing point, a knockout
 * ranking, athlete positions grouped by club, and row and header helpers for a pursuit ranking.
 * Each public Exp method builds a document and loops over its groups. It passes a shared vertical
 * cursor y, the current gfx and page, and usually a cambioPagina flag by ref to a per-group
 * method. That method opens a new page through CreatePage when the next row would reach
 * STOP_Y_AREA. After all drawing, PrintPagesNo runs over the Gfxs member, and the document is
 * saved to the same path given to InizializzaPdf.
 */
using System;
using System.Collections.Generic;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Compare;
using System.Linq;
using Obterex.Engine.Enums;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// Draws the pursuit column headers at the x positions used by
        /// StampaAtletaClassificaPursuit, each a little left of its data. It does not move y, so
        /// the caller advances the cursor.
        /// </summary>
        private void IntestazioneClassificaPursuit(XGraphics gfx, ref double y)
        {
            XFont font = FontHeader10B;
            gfx.DrawString(LMP.T("Pos."), font, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Nome"), font, XBrushes.Black, 2.4, y);
            StampaDataHeader(gfx, 7.0, y, true, font);
            gfx.DrawString(LMP.T("Società"), font, XBrushes.Black, 8.5, y);
            gfx.DrawString(LMP.T("Naz"), font, XBrushes.Black, 12.9, y);
            gfx.DrawString(LMP.T("Qualif."), font, XBrushes.Black, 14.2, y);
            gfx.DrawString(LMP.T("Finale"), font, XBrushes.Black, 16.2, y);
            gfx.DrawString(LMP.T("Totale"), font, XBrushes.Black, 18.2, y);
        }

        /// <summary>
        /// Draws one pursuit row and advances y by one row, without checking space on the page. A
        /// qualifying time whose TimeSpan.Hours component is 10 or more counts as no qualifying
        /// time. That blanks the position, the qualifying column and the last column.
        /// </summary>
        private void StampaAtletaClassificaPursuit(XGraphics gfx, ref double y, DatiAtleta atleta)
        {
            string strPos = "";
            if (atleta.TempoQualificazione.Hours >= 10)
            {
                strPos = "--";
            }
            else
            {
                // A number is shown only for a classified athlete with a non-zero Posizione;
                // anything else gets the status code from GetSituazione.
                if (atleta.Situazione == TypeSituazione.CLA && atleta.Posizione != 0)
                {
                    strPos = atleta.Posizione.ToString();
                }
                else
                {
                    strPos = GetSituazione(atleta.Situazione);
                }
            }
            DrawTextRight(gfx, Font, 2.1, y, strPos);
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome(), 5.5), Font, XBrushes.Black, 2.5, y);
            StampaData(gfx, atleta, 7.2, y, true);

            gfx.DrawString(TroncaStringa(gfx, FontSmall, atleta.Societa, 4.3), FontSmall, XBrushes.Black, 8.5, y);

            StampaNazione(gfx, atleta, 13.1, y);

            // Cleared below when there is no qualifying time, which forces dashes in the last
            // column whatever the athlete's status.
            bool StampaPursuit = true;

            if (atleta.TempoQualificazione.Hours < 10)
            {
                gfx.DrawString(Utils.Instance.TsToString(atleta.TempoQualificazione, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 14.3, y);
            }
            else
            {
                gfx.DrawString("--:--:--", FontSmall, XBrushes.Black, 14.3, y);
                StampaPursuit = false;
            }

            // The column under the "Finale" header holds TempoTotale, and only for classified
            // athletes.
            if (atleta.Situazione == TypeSituazione.CLA)
            {
                gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 16.3, y);
            }
            else
            {
                gfx.DrawString("--:--:--", FontSmall, XBrushes.Black, 16.3, y);
            }

            // The column under the "Totale" header holds TempoPursuit for classified athletes.
            // Others get the status description, or dashes if they have no qualifying time.
            if (StampaPursuit == true)
            {
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    gfx.DrawString(Utils.Instance.TsToString(atleta.TempoPursuit, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 18.3, y);
                }
                else
                {
                    gfx.DrawString(Utils.Instance.GetDescrizioneStato(atleta.Situazione), FontSmall, XBrushes.Black, 18.3, y);
                }
            }
            else
            {
                gfx.DrawString("--:--:--", FontSmall, XBrushes.Black, 18.3, y);
            }

            y += ROW_HEIGHT;
        }

        /// <summary>
        /// Writes the ranking at one timing point, either for one category or, when categoria is
        /// null, for every category in Gara.Categorie order. Any exception inside is caught and
        /// reported as false, so the caller only learns success or failure.
        /// </summary>
        public bool ExpPDFClassificaPuntoRadio(string strPercorsoFilePdf, PuntoRadioTemp punto, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;
                bool tutteCategorie = categoria == null;

                string titolo = LMP.T("Classifica Punto Radio {0}", punto.CodiceEx);
                // Later passages get a suffix appended with no space, e.g. Passaggio 2 turns the
                // title into "...(#2)".
                if (punto.Passaggio > 1)
                {
                    titolo = titolo + "(#" + punto.Passaggio.ToString() + ")";
                }

                //------------------INIZIALIZZAZIONE-------------------------
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, titolo);
                XGraphics gfx = null;
                PdfPage page = null;

                // The first page is created right away, so y is reset to the top of the print area
                // below; the STOP_Y_AREA value is never used.
                double y = STOP_Y_AREA;
                bool cambioPagina = false;
                CreatePage(document, titolo, dataStampa, out page, out gfx);
                //------------------STAMPA-------------------------
                y = START_Y_AREA_PRINT;
                if (tutteCategorie)
                {
                    int nCat = 0;
                    foreach (DatiCategoria cat in Gara.Categorie.Values)
                    {
                        nCat++;
                        List<DatiAtleta> atleti = Gara.ClassificaPuntoRadio(cat, punto.CodiceEx);
                        // Empty categories are skipped only when the NonStampareCatVuote option is
                        // on; otherwise an empty category still prints its heading and column
                        // header.
                        if (atleti.Count > 0 || MyEngine.Instance.Opzioni.NonStampareCatVuote == false)
                        {
                            CreaPDFClassificaCategoriaPuntoRadio(document, titolo, atleti, punto, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa);

                            // Starts a fresh page after a category only when the option asks for
                            // it, something has been drawn since the last page start, and this is
                            // not the last category. nCat counts skipped categories too, so it is
                            // compared with the full category count.
                            if (unaCategoriaPerPagina == true && y != START_Y_AREA_PRINT && nCat < Gara.Categorie.Count)
                            {
                                CreatePage(document, titolo, dataStampa, out page, out gfx);
                                y = START_Y_AREA_PRINT;
                            }
                            // Cleared only for categories that were actually printed.
                            cat.Modificata = false;
                        }
                    }
                }
                else if (categoria != null)
                {
                    List<DatiAtleta> atleti = Gara.ClassificaPuntoRadio(categoria, punto.CodiceEx);

                    CreaPDFClassificaCategoriaPuntoRadio(document, titolo, atleti, punto, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa);
                }

                // Runs once, after every page has been created and drawn.
                PrintPagesNo(Gfxs);

                //--------------SALVA-------------
                document.Save(strPercorsoFilePdf);
                
                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Writes the knockout ranking for the category of the first qualifying round, or for the
        /// final's category when CatQ1 is null. If both are null, reading the category name throws
        /// and the method returns false.
        /// </summary>
        public bool ExpPDFClassificaKnockout(string strPercorsoFilePdf, DatiKhockoutStampa dati)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                // The page header shows the plain title, while the document itself is initialised
                // with " Knockout" appended.
                string titolo = LMP.T("Classifica");

                //------------------INIZIALIZZAZIONE-------------------------
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica") + " Knockout");
                XGraphics gfx = null;
                PdfPage page = null;

                double y = STOP_Y_AREA;
                bool cambioPagina = false;
                CreatePage(document, titolo, dataStampa, out page, out gfx);

                //------------------STAMPA-------------------------
                y = START_Y_AREA_PRINT;
                // The knockout list starts one row lower than the timing-point list.
                y += ROW_HEIGHT;

                var classifica = dati.GetClassifica();
                var cat = dati.CatQ1 ?? dati.CatFinale;
                CreaPDFClassificaKnockout(document, titolo, classifica, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa);

                PrintPagesNo(Gfxs);
                //--------------SALVA-------------
                document.Save(strPercorsoFilePdf);

                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Draws one category block: a heading, the column header, then one row per athlete in list
        /// order, taking the position from PosizioneKO. A page break inside the loop sets
        /// cambioPagina, so the next athlete first redraws a "...Categoria:" heading and the column
        /// header. The flag is cleared at the end and a 0.8 gap follows the block.
        /// </summary>
        private void CreaPDFClassificaKnockout(PdfDocument document, string titolo, List<DatiAtleta> atleti, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa)
        {
            // The 1.2 margin covers the 0.8 heading step plus the header row; without it the
            // heading could be left alone at the bottom of a page.
            if (y + 1.2 >= STOP_Y_AREA)
            {
                CreatePage(document, titolo, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
            }

            gfx.DrawString(LMP.T("Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2,
                           y);
            y += 0.8;

            IntestazioneClassificaKnockout(gfx, ref y);
            y += ROW_HEIGHT;

            foreach (DatiAtleta atleta in atleti)
            {
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode,
                                   XBrushes.Black, 2, y);
                    y += 0.8;
                    IntestazioneClassificaKnockout(gfx, ref y);
                    y += ROW_HEIGHT;

                    cambioPagina = false;
                }

                DrawTextRight(gfx, Font, 2, y, atleta.PosizioneKO.ToString());
                gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome(), 5.0), Font, XBrushes.Black, 2.6, y);
                StampaData(gfx, atleta, 7.7, y, true);
                gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa.Trim(), 5.1), Font, XBrushes.Black, 9.1, y);
                StampaNazione(gfx, atleta, 14.8, y);
                // A zero or negative knockout time counts as no time and prints dashes.
                if (atleta.TempoKO.TotalSeconds > 0)
                {
                    gfx.DrawString(Utils.Instance.TsToString(atleta.TempoKO, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 15.6, y);
                }
                else
                {
                    gfx.DrawString("--:--:--", Font, XBrushes.Black, 15.6, y);
                }

                y += ROW_HEIGHT;

                // Checks whether one more row fits after this one. If not, the break happens now,
                // and the new page starts one row below the top of the print area, unlike the
                // timing-point block.
                if (y + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, titolo, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }

            cambioPagina = false;
            y += 0.8;
        }

        /// <summary>
        /// The y argument is not changed here; the caller adds ROW_HEIGHT after the call.
        /// </summary>
        private void IntestazioneClassificaKnockout(XGraphics gfx, ref double y)
        {
            XFont font = FontHeader10B;
            gfx.DrawString(LMP.T("Pos."), font, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Nome"), font, XBrushes.Black, 2.5, y);
            StampaDataHeader(gfx, 7.5, y, true, font);
            gfx.DrawString(LMP.T("Società"), font, XBrushes.Black, 9, y);
            gfx.DrawString(LMP.T("Naz"), font, XBrushes.Black, 14.6, y);
            gfx.DrawString(LMP.T("Tempo"), font, XBrushes.Black, 15.5, y);
        }

        /// <summary>
        /// Same layout and paging as the knockout block, but the position is a running counter, so
        /// the order returned by Gara.ClassificaPuntoRadio decides the ranks. Equal times still get
        /// distinct numbers, e.g. the third athlete is always "3".
        /// </summary>
        private void CreaPDFClassificaCategoriaPuntoRadio(PdfDocument document, string titolo, List<DatiAtleta> atleti, PuntoRadioTemp punto, ICategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa)
        {
            if (y + 1.2 >= STOP_Y_AREA)
            {
                CreatePage(document, titolo, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
            }

            gfx.DrawString(LMP.T("Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2,
                           y);
            y += 0.8;

            IntestazioneClassificaPuntoRadio(gfx, ref y);
            y += ROW_HEIGHT;

            int nAtl = 0;
            foreach (DatiAtleta atleta in atleti)
            {
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode,
                                   XBrushes.Black, 2, y);
                    y += 0.8;
                    IntestazioneClassificaPuntoRadio(gfx, ref y);
                    y += ROW_HEIGHT;

                    cambioPagina = false;
                }

                nAtl++;
                string posizioine = nAtl.ToString();

                DrawTextRight(gfx, Font, 2, y, posizioine);
                gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome(), 5.0), Font, XBrushes.Black, 2.6, y);
                StampaData(gfx, atleta, 7.7, y, true);
                gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa.Trim(), 5.1), Font, XBrushes.Black, 9.1, y);
                StampaNazione(gfx, atleta, 14.8, y);

                TimeSpan tempo;
                // The time is looked up in PuntiRadioRelative by the point's CodiceEx. An athlete
                // with no entry for this point gets dashes but still takes a position number.
                if (atleta.PuntiRadioRelative.TryGetValue(punto.CodiceEx, out tempo))
                {
                    gfx.DrawString(Utils.Instance.TsToString(tempo, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 15.6, y);
                }
                else
                {
                    gfx.DrawString("--:--:--", Font, XBrushes.Black, 15.6, y);
                }

                y += ROW_HEIGHT;

                // After a break here, y goes back to START_Y_AREA_PRINT with no extra row offset;
                // the continuation heading is drawn when the next athlete comes.
                if (y + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, titolo, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                }
            }

            cambioPagina = false;
            y += 0.8;
        }

        private void IntestazioneClassificaPuntoRadio(XGraphics gfx, ref double y)
        {
            XFont font = FontHeader10B;
            gfx.DrawString(LMP.T("Pos."), font, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Nome"), font, XBrushes.Black, 2.5, y);
            StampaDataHeader(gfx, 7.5, y, true, font);
            gfx.DrawString(LMP.T("Società"), font, XBrushes.Black, 9, y);
            gfx.DrawString(LMP.T("Naz"), font, XBrushes.Black, 14.6, y);
            gfx.DrawString(LMP.T("Tempo"), font, XBrushes.Black, 15.5, y);
        }

        /// <summary>
        /// Writes each athlete's position grouped by club, for all registered clubs or for the one
        /// given. There is no try/catch: false comes only from a null document, and other
        /// exceptions reach the caller. With tutte false, societa must not be null, because the
        /// per-club method calls ToString on it.
        /// </summary>
        public bool ExpPDFPosizioniSocieta(string strPercorsoFilePdf, bool tutte = true, DatiSocieta societa = null)
        {
            DateTime dataStampa = DateTime.Now;

            string titolo = "POSIZIONI SOCIETA'";
            
            //------------------INIZIALIZZAZIONE-------------------------
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));
            if (document == null)
            {
                return false;
            }

            // GetPosizioni is called for every category before any club is drawn; the rows below
            // read Posizione and Situazione.
            foreach (DatiCategoria cat in Gara.Categorie.Values)
            {
                Gara.GetPosizioni(cat, false);
            }

            XGraphics gfx = null;
            PdfPage page = null;

            //------------------STAMPA-------------------------
            double y = STOP_Y_AREA;

            if (tutte == true)
            {
                var lSocieta = Gara.GetSocietaIscritte();
                int nSoc = 0;
                foreach (DatiSocieta soc in lSocieta)
                {
                    nSoc++;
                    ExpPDFPosizioniSocietaInternal(document, ref gfx, ref page, titolo, soc, ref y, dataStampa);

                    // The one-category-per-page option is reused here for clubs. Pushing y to
                    // STOP_Y_AREA forces the next club onto a new page, except after the last club
                    // or when nothing has been drawn since the page start.
                    if (MyEngine.Instance.Opzioni.UnaCategoriaPerPagina == true && y != START_Y_AREA_PRINT && nSoc < lSocieta.Count)
                    {
                        y = STOP_Y_AREA;
                    }
                }
            }
            else
            {
                ExpPDFPosizioniSocietaInternal(document, ref gfx, ref page, titolo, societa, ref y, dataStampa);
            }

            PrintPagesNo(Gfxs);
            //--------------SALVA-------------
            document.Save(strPercorsoFilePdf);
            return true;
        }

        /// <summary>
        /// Draws one club block: a heading, a column header, then the club's athletes sorted in
        /// place by OrdinaPosizioneClassifica. Unlike the other blocks, space is checked before
        /// each row, and a new page gets its continuation heading and header at once. The cursor is
        /// shared by ref, so the next club continues below this one.
        /// </summary>
        private void ExpPDFPosizioniSocietaInternal(PdfDocument document, ref XGraphics gfx, ref PdfPage page, string intestazione, DatiSocieta soc, ref double y, DateTime dataStampa)
        {
            // In a Score race, a points column is added and the category column is narrowed to
            // make room for it.
            bool score = Gara.TipoGara == TypeGara.Score;

            // Only one row of space is required before the heading here, compared with 1.2 in the
            // category blocks. A new page also starts one row below the top of the print area.
            if (y + ROW_HEIGHT > STOP_Y_AREA)
            {
                CreatePage(document, intestazione, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }

            gfx.DrawString(LMP.T("Società:") + " " + soc.ToString(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
            y += 0.8;
            IntestazionePosizioniSocieta(gfx, y, score);
            y += ROW_HEIGHT;

            List<DatiAtleta> atl = Gara.GetAtletiSocieta(soc);
            atl.Sort(new OrdinaPosizioneClassifica());

            foreach (DatiAtleta ata in atl)
            {
                if (y + ROW_HEIGHT > STOP_Y_AREA)
                {
                    CreatePage(document, intestazione, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                    gfx.DrawString(LMP.T("...Società:") + " " + soc.ToString().Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y += 0.8;
                    IntestazionePosizioniSocieta(gfx, y, score);
                    y += ROW_HEIGHT;
                }
                // Classified athletes show their Posizione; everyone else shows the status code
                // from GetSituazione.
                if (ata.Situazione == TypeSituazione.CLA)
                {
                    DrawTextRight(gfx, Font, 2.2, y, ata.Posizione.ToString());
                }
                else
                {
                    DrawTextRight(gfx, Font, 2.2, y, GetSituazione(ata.Situazione));
                }
                string strCognomeNome = TroncaStringa(gfx, Font, ata.GetNome(), 5.0);

                gfx.DrawString(strCognomeNome, Font, XBrushes.Black, 2.6, y);
                StampaData(gfx, ata, 7.7, y, true);
                // The category name is clipped to 4.8 in Score races and 5.4 otherwise, so it
                // stays clear of the points drawn right-aligned at 14.9.
                double w = score ? 4.8 : 5.4;
                string strCategoria = TroncaStringa(gfx, Font, ata.Categoria, w);
                gfx.DrawString(strCategoria, Font, XBrushes.Black, 9.1, y);

                if (score)
                {
                    // Points are formatted according to the race's TipoPunteggio.
                    DrawTextRight(gfx, Font, 14.9, y, Utils.Instance.FormatPunteggio(ata.PuntiTotali, Gara.TipoPunteggio));
                }

                if (ata.Situazione == TypeSituazione.CLA)
                {
                    string strTempo = Utils.Instance.TsToString(ata.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                    gfx.DrawString(strTempo, Font, XBrushes.Black, 15.9, y);
                }
                else
                {
                    gfx.DrawString(Utils.Instance.GetDescrizioneStato(ata.Situazione), Font, XBrushes.Black, 15.9, y);
                }
                y += ROW_HEIGHT;
            }

            y += 0.8;
        }
        
        /// <summary>
        /// Unlike the other headers, this one uses the regular Font rather than FontHeader10B and
        /// passes a null font to StampaDataHeader. It takes y by value because it never moves the
        /// cursor.
        /// </summary>
        private void IntestazionePosizioniSocieta(XGraphics gfx, double y, bool score)
        {
            gfx.DrawString(LMP.T("Pos."), Font, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Nome"), Font, XBrushes.Black, 2.5, y);
            StampaDataHeader(gfx, 7.5, y, true, null);
            gfx.DrawString(LMP.T("Categoria"), Font, XBrushes.Black, 9, y);
            if (score)
            {
                gfx.DrawString(LMP.T("Score"), Font, XBrushes.Black, 14.8, y);
            }
            gfx.DrawString(LMP.T("Tempo"), Font, XBrushes.Black, 15.8, y);
        }
    }
}

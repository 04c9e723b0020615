/*
 * Exports relay start lists and per-leg runner lists to PDF. EsportaStaffetteCategorie opens the
 * document and its first page. It then hands each category, or only the given one, to
 * CreaStaffetteCategoria, or to CreaGrigliaPDFCategoria when a team has a single runner. The
 * helpers share y, the page, the graphics and cambioPagina by reference, so blocks flow across
 * pages. Each relay team gets a line with bib, team and club, one row per runner, and numbered
 * empty rows up to the leg count. EsportaFrazionisti groups runners by leg number. Both exporters
 * number the collected pages before saving and return false on any exception.
 */
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// Crea staffette per categoria
        /// </summary>
        public bool EsportaStaffetteCategorie(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null,
            bool unaCategoriaPerPagina = false, bool stampaVacanti = true, string titolo = "STAFFETTE", bool stampaTempoPartenzaTutti = false)
        {
            // Any exception during layout or saving is swallowed and reported as false.
            try
            {
                DateTime dataStampa = DateTime.Now;
                bool cambioPagina = false;
                double y = START_Y_AREA_PRINT;

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Staffette" ));
                // A null from InizializzaPdf ends the export with nothing saved.
                if (document == null)
                    return false;

                PdfPage page = null;
                XGraphics gfx = null;
                CreatePage(document, LMP.T(titolo), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
                cambioPagina = false;
                // With tutte false and no categoria, the saved document holds only the first,
                // empty titled page.
                if (tutte)
                {
                    int i = 0;
                    foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                    {
                        // A category with one runner per team is printed as an individual grid
                        // instead of relay blocks.
                        if (cat.Frazionisti == 1)
                            this.CreaGrigliaPDFCategoria(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, titolo, stampaVacanti, false, false, false);
                        else
                            this.CreaStaffetteCategoria(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaVacanti, titolo, stampaTempoPartenzaTutti);
                        // The y test skips the break while the page is still untouched at its
                        // start. The index test avoids a blank page after the last category.
                        if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT)
                        {
                            if (i != (this.Gara.Categorie.Values.Count - 1))
                            {
                                CreatePage(document, LMP.T(titolo), dataStampa, out page, out gfx);
                                y = START_Y_AREA_PRINT;
                            }
                        }
                        i++;
                    }
                }
                else if (categoria != null)
                {
                    if (categoria.Frazionisti == 1)
                        this.CreaGrigliaPDFCategoria(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, titolo, stampaVacanti, false, false, false);
                    else
                        this.CreaStaffetteCategoria(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaVacanti, titolo, stampaTempoPartenzaTutti);
                }
                // Runs only after the last page exists, so the numbering covers every page created
                // above.
                this.PrintPagesNo(this.Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        private void CreaStaffetteCategoria(PdfDocument document, DatiCategoria categoria,
            ref double y,
            ref bool cambioPagina,
            ref XGraphics gfx,
            ref PdfPage page,
            DateTime dataStampa,
            bool stampaVacanti, 
            string titolo, bool stampaTempoPartenzaTutti)
        {
            // Needs 3.2 for the category heading, the column header and the first team line.
            // cambioPagina stays false because the full heading follows anyway.
            if (y + 3.2 > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T(titolo), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
            }

            this.AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", "", "", true, "");
            y = y + 0.8;

            // Intestazione tabella
            this.IntestazioneGrigliaCategorieStaffette(gfx, ref y);
            y = y + ROW_HEIGHT;

            // stampa staffette
            foreach (DatiStaffetta pett in this.Gara.OrdinaGrigliaStaffette(categoria))
            {
                // Vacant teams are dropped only when stampaVacanti is false.
                if (!stampaVacanti && pett.StaffettaVacante)
                    continue;
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(),
                        this.FontHeader10B, XBrushes.Black, 2.0, y);
                    y = y + 0.8;
                    this.IntestazioneGrigliaCategorieStaffette(gfx, ref y);
                    y = y + ROW_HEIGHT;
                    cambioPagina = false;
                }

                XPen aLinePen = new XPen(XColors.Black, 0.025);
                // A thin rule drawn 0.3 above each team line, from 1 to 20, separates consecutive
                // teams.
                gfx.DrawLine(aLinePen, 1, y - 0.3, 20, y - 0.3);

                gfx.DrawString(string.Format("N°: {0}", pett.Pettorale), this.FontSmall, XBrushes.Black, 1.6, y);
                string nome = this.TroncaStringa(gfx, this.FontSmall, LMP.T("Staffetta:") + " " + pett.Nome, 7.8);
                gfx.DrawString(nome, this.FontSmall, XBrushes.Black, 4.0, y);

                gfx.DrawString(LMP.T("Società:") + " " + pett.GetNomeSocieta(), this.FontSmall, XBrushes.Black, 12.0, y);

                y = y + ROW_HEIGHT;
                // ins is both the leg number printed in the first column and the count of runners
                // already placed, which decides how many empty rows follow.
                int ins = 0;
                // stampa atleti della staffetta
                foreach (DatiAtleta atleta in pett.GetAtleti())
                {
                    ins++;
                    this.DrawTextRight(gfx, this.Font, 2.0, y, ins.ToString());
                    this.DrawTextRight(gfx, this.Font, 3.0, y, atleta.GetPettorale(this.Gara).ToString());
                    this.DrawTextRight(gfx, this.Font, 4.5, y, atleta.CalleRo.ToString());
                    nome = this.TroncaStringa(gfx, this.Font, atleta.GetNome().Trim(), 5.1);
                    gfx.DrawString(nome, this.Font, XBrushes.Black, 4.8, y);
                    this.StampaData(gfx, atleta, 10.2, y, false, null);
                    this.StampaNazione(gfx, atleta, 11.2, y);
                    gfx.DrawString(atleta.Tessera.ToString(), this.Font, XBrushes.Black, 12.0, y);
                    // The club code is zero-padded to four digits; for example, 57 prints as 0057.
                    gfx.DrawString(atleta.CodiceSocieta.ToString("D4"), this.Font, XBrushes.Black, 14.0, y);

                    // The first runner always shows a start time. Later runners show it only when
                    // it is positive or stampaTempoPartenzaTutti is set. For example, leg 2 with a
                    // zero start time prints the dashed placeholder.
                    if ((ins == 1 ||  atleta.TempoPartenza.TotalSeconds > 0) || stampaTempoPartenzaTutti)
                        gfx.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoPartenza), this.Font, XBrushes.Black, 18.0, y);
                    else
                        gfx.DrawString("-- . -- . --", this.Font, XBrushes.Black, 18.0, y);


                    y = y + ROW_HEIGHT;
                }

                // stampa fino con vuote
                for (int t = ins + 1; t <= categoria.Frazionisti; t++)
                {
                    this.DrawTextRight(gfx, this.Font, 2.0, y, t.ToString());
                    y = y + ROW_HEIGHT;
                }
                // Breaks the page when the space left could not hold another team of Frazionisti
                // rows. The flag then makes the next team repeat the category and column headings
                // first.
                if (y > STOP_Y_AREA - (ROW_HEIGHT * categoria.Frazionisti))
                {
                    cambioPagina = true;
                    CreatePage(document, LMP.T("STAFFETTE"), dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y = y + ROW_HEIGHT;
                }

            }
            // Cleared so the next category, which prints its own heading, does not also get the
            // continuation heading.
            cambioPagina = false;
            y = y + 0.8;

        }

        public bool EsportaFrazionisti(string strPercorso, bool stampaPercorso, bool aggiungiCheck, DatiCategoria categoria = null, int numeroFrazione = 0)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;
                double y;
                bool cambioPagina = false;

                PdfDocument document = this.InizializzaPdf(strPercorso, LMP.T("Griglia"));
                if (document == null)
                    return false;

                PdfPage page = null;
                XGraphics gfx = null;
                string titolo = LMP.T("ELENCO FRAZIONISTI");
                CreatePage(document, titolo, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;

                // The leg range is at least 1 to 2. With a category it becomes 1 to that
                // category's leg count. Without one it becomes 1 to the largest leg count over all
                // categories; for example, categories with 3 and 4 legs give 1 to 4.
                int indiceInizio = 1;
                int indiceFine = 2;

                if (categoria != null)
                {
                    indiceFine = categoria.Frazionisti;
                }
                else
                {
                    foreach (var c in Gara.Categorie.Values)
                    {
                        indiceFine = Math.Max(indiceFine, c.Frazionisti);
                    }
                }

                // A positive numeroFrazione narrows the range to that single leg.
                if (numeroFrazione > 0)
                {
                    indiceInizio = numeroFrazione;
                    indiceFine = numeroFrazione;
                }

                for (int i = indiceInizio; i <= indiceFine; i++)
                {
                    // The category is passed as received, so it is null here when none was given.
                    List<DatiAtleta> atleti = Gara.GetAtletiFrazione(categoria, i);


                    gfx.DrawString(LMP.T("Frazione: {0}", i), FontHeader10B, XBrushes.Black, 2.0, y);
                    y += ROW_HEIGHT;

                    
                    IntestazioneGriglia(gfx, Font, y, aggiungiCheck,stampaPercorso);
                    y += 0.6;

                    foreach (var atleta in atleti)
                    {
                        if (cambioPagina)
                        {
                            gfx.DrawString(LMP.T("...Frazione: {0}", i), Font, XBrushes.Black, 2.0, y);
                            y += ROW_HEIGHT;
                            IntestazioneGriglia(gfx, Font, y, aggiungiCheck, stampaPercorso);
                            y += 0.6;
                            cambioPagina = false;
                        }

                        gfx.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoPartenza), Font, XBrushes.Black, 1.6, y);
                        gfx.DrawString(atleta.Pettorale.ToString(), Font, XBrushes.Black, 3.2, y);
                        gfx.DrawString(atleta.CalleRo.ToString(), Font, XBrushes.Black, 4.4, y);

                        string nome = TroncaStringa(gfx, Font, atleta.GetNome().Trim(), 4.1);
                        gfx.DrawString(nome, Font, XBrushes.Black, 6.1, y);

                        // When the course column is printed, the club name gets 3.9 instead of
                        // 4.8, so it ends before the category at 14.3.
                        double dim = stampaPercorso ? 3.9 : 4.8;

                        string soc = TroncaStringa(gfx, Font, atleta.Societa.Trim(), dim);
                        gfx.DrawString(soc, Font, XBrushes.Black, 10.2, y);

                        if (stampaPercorso)
                        {
                            string s = TroncaStringa(gfx, FontHeader10B, atleta.Categoria.Trim(), 1.8);

                            gfx.DrawString(s, Font06, XBrushes.Black, 14.3, y);

                            s = TroncaStringa(gfx, FontHeader10B, atleta.Percorso.Trim(), 1.6);
                            gfx.DrawString(s, Font06, XBrushes.Black, 16.1, y);
                        }
                        else
                        {
                            string s = TroncaStringa(gfx, FontHeader10B, atleta.Categoria.Trim(), 2.5);
                            gfx.DrawString(s, Font06, XBrushes.Black, 15.3, y);
                        }

                        if (aggiungiCheck)
                        {
                            gfx.DrawString("[  ]", Font, XBrushes.Black, 17.8, y);
                            gfx.DrawString("[  ]", Font, XBrushes.Black, 18.4, y);
                            gfx.DrawString("[  ]", Font, XBrushes.Black, 19.0, y);
                        }


                        // Uses a fixed limit of 27.4 instead of STOP_Y_AREA, checked after the row
                        // is drawn. The row that passes the limit stays on the old page, and the
                        // next row opens the new page with the continuation heading.
                        if (y > 27.4)
                        {
                            CreatePage(document, titolo, dataStampa, out page, out gfx);
                            y = START_Y_AREA_PRINT;
                            y += ROW_HEIGHT;
                            cambioPagina = true;
                        }

                        // Added after any page reset, so the first row on a new page sits one row
                        // below the continuation header.
                        y = y + ROW_HEIGHT;
                    }
                    y = y + ROW_HEIGHT;
                }
                this.PrintPagesNo(this.Gfxs);
                document.Save(strPercorso);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }



        /// <summary>
        /// Header for a runner grid. With aggiungiCheck, the columns move left to make room for the
        /// three check columns PA, NP and MO at 18.3, 18.9 and 19.5. Only in that layout do the
        /// category and course headings use the bold font.
        /// </summary>
        private void IntestazioneGriglia2(XGraphics gfx, ref double y, bool aggiungiCheck, bool stampaPercorso)
        {
            XFont fonth = this.Font;
            if (aggiungiCheck)
            {
                gfx.DrawString( LMP.T("Tempo"), fonth, XBrushes.Black, 1.5, y);
                gfx.DrawString(LMP.T("Pett."), fonth, XBrushes.Black, 3.1, y);
                gfx.DrawString(LMP.T("Callero"), fonth, XBrushes.Black, 4.3, y);
                gfx.DrawString(LMP.T("Nome"), fonth, XBrushes.Black, 6.1, y);
                gfx.DrawString(LMP.T("Società"), fonth, XBrushes.Black, 10.1, y);
                if (stampaPercorso)
                {
                    gfx.DrawString(LMP.T("Categoria"), this.FontHeader10B, XBrushes.Black, 14.2, y);
                    gfx.DrawString(LMP.T("Percorso"), this.FontHeader10B, XBrushes.Black, 16.0, y);
                }
                else
                {
                    gfx.DrawString(LMP.T("Categoria"), this.FontHeader10B, XBrushes.Black, 15.2, y);
                }

                gfx.DrawString(LMP.T("PA"), fonth, XBrushes.Black, 18.3, y);
                gfx.DrawString(LMP.T("NP"), fonth, XBrushes.Black, 18.9, y);
                gfx.DrawString(LMP.T("MO"), fonth, XBrushes.Black, 19.5, y);
            }
            else
            {
                gfx.DrawString(LMP.T("Tempo"), fonth, XBrushes.Black, 1.5, y);
                gfx.DrawString(LMP.T("Pett."), fonth, XBrushes.Black, 3.3, y);
                gfx.DrawString(LMP.T("Callero"), fonth, XBrushes.Black, 4.8, y);
                gfx.DrawString(LMP.T("Nome"), fonth, XBrushes.Black, 6.8, y);
                gfx.DrawString(LMP.T("Società"), fonth, XBrushes.Black, 11.1, y);
                gfx.DrawString(LMP.T("Categoria"), fonth, XBrushes.Black, 15.8, y);
                if (stampaPercorso)
                {
                    gfx.DrawString(LMP.T("Percorso"), fonth, XBrushes.Black, 17.8, y);
                }
            }
        }


        /// <summary>
        /// Intestazione staffette
        /// </summary>
        private void IntestazioneGrigliaCategorieStaffette(XGraphics gfx, ref double y)
        {
            // These x positions match the rows in CreaStaffetteCategoria. The leg number ends at
            // 2.0 under "#", the bib ends at 3.0 and the card number ends at 4.5. The name starts
            // at 4.8, the date at 10.2, the nation at 11.2 and the start time at 18.
            XFont fonth = this.Font;

            gfx.DrawString("#", fonth, XBrushes.Black, 1.8, y);
            gfx.DrawString("Pett", fonth, XBrushes.Black, 2.2, y);
            gfx.DrawString("Si-Card", fonth, XBrushes.Black, 3.2, y);
            gfx.DrawString("Nome", fonth, XBrushes.Black, 4.7, y);
            this.StampaDataHeader(gfx, 10, y, false, fonth);
            gfx.DrawString("Naz", fonth, XBrushes.Black, 11.1, y);
            gfx.DrawString("Società", fonth, XBrushes.Black, 14.0, y);
            gfx.DrawString("Partenza", fonth, XBrushes.Black, 18, y);
        }
    }
}

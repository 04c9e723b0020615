/*
 * Prints an error-estimate table for each category. Each athlete gets a row with rank and name,
 * the time when the course has fewer than 28 points, and one narrow column per control point
 * holding the value from CalcolaTempiErrori, shaded red when positive. ExpPDFStimaErrori loops
 * over the categories, or handles one, and passes y, the page and the graphics by reference to
 * CreaStimaErroriCategoriaInternal, which adds pages as rows run out. There is no exception
 * handler, so errors from layout or saving reach the caller.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// Stampa stima errori
        /// </summary>
        public bool ExpPDFStimaErrori(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false)
        {
            DateTime dataStampa = DateTime.Now;

            PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Stima Errori"));
            if (document == null)
                return false;

            XGraphics gfx = null;
            PdfPage page = null;

            // Starting at STOP_Y_AREA makes the first category open the first page while gfx is
            // still null. The same value is set again below to force a new page.
            double y = STOP_Y_AREA;

            if (tutte)
            {
                int count = 0;
                foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                {
                    count++;
                    List<DatiAtleta> atleti = this.Gara.GetPosizioni(cat, this.MostraPunti());
                    // Categories with no athletes are still printed unless NonStampareCatVuote is
                    // set.
                    if (atleti.Count > 0 || MyEngine.Instance.Opzioni.NonStampareCatVuote == false)
                    {
                        this.CreaStimaErroriCategoriaInternal(document, ref gfx, ref page, atleti, cat, ref y, dataStampa);
                        // Forces the next category onto a new page, except after the last one or
                        // when the current page is still untouched.
                        if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && count < this.Gara.Categorie.Count)
                            y = STOP_Y_AREA;
                        // Printing marks the category as unmodified; this happens only in the
                        // all-categories path.
                        cat.Modificata = false;
                    }
                }
            }
            else if (categoria != null)
            {
                List<DatiAtleta> atleti = this.Gara.GetPosizioni(categoria, false);
                this.CreaStimaErroriCategoriaInternal(document, ref gfx, ref page, atleti, categoria, ref y, dataStampa);
            }
            this.PrintPagesNo(this.Gfxs);
            document.Save(strPercorsoFilePdf);
            return true;
        }

        /// <summary>
        /// Stampa una singola categoria stima errori
        /// </summary>
        private void CreaStimaErroriCategoriaInternal(PdfDocument document, ref XGraphics gfx, ref PdfPage page,
            List<DatiAtleta> atleti,
            DatiCategoria categoria,
            ref double y, DateTime dataStampa)
        {
            // elimina classifica se annullata
            if ((categoria.Annullata && categoria.AnnullataNC) || categoria.Ludico)
            {
                // For an Annullata-and-AnnullataNC or Ludico category, the list is sorted by name
                // and every position is set to 0 on the athlete objects themselves. Each row then
                // shows "-" instead of a rank.
                atleti.Sort(new OrdinaPerNome());
                foreach (DatiAtleta atleta in atleti)
                    atleta.Posizione = 0;
            }

            DatiPercorso percorso = this.Gara.GetPercorso(categoria);
            // With no course there are no point columns, so the category is skipped and y stays
            // unchanged.
            if (percorso == null)
                return;

            // nuova pagina
            if (y + ROW_HEIGHT > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T("STIMA ERRORI"), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
            }

            this.AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", "", "", true, "");
            y = y + 0.8;
            this.IntestazioneStima(gfx, y, percorso);
            y = y + 0.3;
            foreach (DatiAtleta atleta in atleti)
            {
                if (y + ROW_HEIGHT > STOP_Y_AREA)
                {
                    CreatePage(document, LMP.T("STIMA ERRORI"), dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y = y + ROW_HEIGHT;

                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(),
                            this.FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
                    y = y + 0.8;
                    this.IntestazioneStima(gfx, y, percorso);
                    y = y + 0.3;
                }

                if (atleta.Situazione == TypeSituazione.CLA && atleta.Posizione != 0)
                {
                    // An asterisk marks SubJudice athletes, giving "5*" for a ranked one or "-*"
                    // otherwise.
                    string stringa = string.Format("{0}{1}", atleta.Posizione, atleta.SubJudice ? "*" : "");
                    this.DrawTextRight(gfx, this.FontSmall, 0.8, y, stringa);
                }
                else
                {
                    string stringa = "-" + (atleta.SubJudice ? "*" : "");
                    this.DrawTextRight(gfx, this.FontSmall,0.8, y, stringa);
                }
                string nome = this.TroncaStringa(gfx, this.FontSmall, atleta.GetNome(), 5.0);
                gfx.DrawString(nome, this.FontSmall, XBrushes.Black, 1.1, y);
                // Tempo
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    if (percorso.NumeroPunti < 28)
                    {
                        string strTempo = Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                        gfx.DrawString(strTempo, this.FontSmall, XBrushes.Black, 19.0, y);
                    }
                    // Point values are drawn only when CalcolaTempiErrori returns true. Otherwise
                    // the row keeps only rank, name and time.
                    if (atleta.CalcolaTempiErrori(this.Gara, 3))
                    {
                        // Bounded by the course's points, the length of TempiErrore and index 40,
                        // so at most 41 columns are drawn.
                        for (int i = 0; i < percorso.NumeroPunti &&
                            i < atleta.TempiErrore.Length &&
                            i <= 40; i++)
                        {
                            // Column i starts at 4.5 plus i row heights, with the value
                            // right-aligned 0.35 further on. IntestazioneStima puts its labels at
                            // 4.6 plus the same step.
                            double x = 4.5 + (i * ROW_HEIGHT);
                            if (atleta.TempiErrore[i] > 0)
                            {
                                XSolidBrush brush = new XSolidBrush(XColor.FromArgb(255, 127, 127));
                                gfx.DrawRectangle(brush, x, (y - 0.25), ROW_HEIGHT, 0.3);
                            }
                            // Values above 100 switch to the smaller font.
                            XFont ft = (atleta.TempiErrore[i] > 100 ? this.Font06 : this.FontSmall);
                            this.DrawTextRight(gfx, ft, x + 0.35, y, atleta.TempiErrore[i].ToString());
                        }
                    }
                }
                else
                {
                    // A non-classified athlete with position 0 shows the total time if it is
                    // positive, otherwise a placeholder. One with a position shows the state
                    // description.
                    if (atleta.Posizione == 0)
                    {
                        if (percorso.NumeroPunti < 28)
                        {
                            if (atleta.TempoTotale.TotalSeconds > 0)
                            {
                                string strTempo = Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                                gfx.DrawString(strTempo, this.FontSmall, XBrushes.Black, 19.0, y);
                            }
                            else
                            {
                                gfx.DrawString("--:--:--", this.FontSmall, XBrushes.Black, 19.0, y);
                            }
                        }
                    }
                    else
                    {
                        if (percorso.NumeroPunti < 28)
                        {
                            string stringa = Obterex.Engine.Utils.Instance.GetDescrizioneStato(atleta.Situazione);
                            gfx.DrawString(stringa, this.Font06, XBrushes.Black, 19.0, y);
                        }
                    }
                }
                // Rows here advance by a fixed 0.3, not by ROW_HEIGHT.
                y = y + 0.3;
            }

            y = y + 0.8;
        }

        private void IntestazioneStima(XGraphics gfx, double y, DatiPercorso percorso)
        {
            // Draws at y without moving it; callers add 0.3 afterwards. The point labels are
            // two-digit, 01, 02 and so on, one per course point.
            gfx.DrawString(LMP.T("Pos."), this.Font06, XBrushes.Black, 0.5, y);
            gfx.DrawString(LMP.T("Nome"), this.Font06, XBrushes.Black, 1.0, y);
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                string stringa = (i + 1).ToString("D2");
                gfx.DrawString(stringa, this.Font06, XBrushes.Black, 4.6 + (ROW_HEIGHT * i), y);
            }
            if (percorso.NumeroPunti < 28)
                gfx.DrawString(LMP.T("Tempo"), this.Font06, XBrushes.Black, 19.0, y);
        }
    }
}

/*
 * Prints one club's block of the split-times report: a club line, a column header, then a summary
 * row for each club athlete that has split data, followed by that athlete's splits from
 * PDFTempiSplint. The position y, the page, the graphics and the cambioPagina flag are passed by
 * reference, so the caller's layout carries on from club to club. When the next block may not fit,
 * a new page is made, and the flag makes the next athlete repeat a "...Società" heading and the
 * column header.
 */
using System;
using System.Linq;
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Prints.STD;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// Crea la parte di documento legata ad una società se si tratta di una SPLIT SOCIETA
        /// </summary>
        private void CreaPDFSplitSocieta(PdfDocument document,
            DatiSocieta societa,
            ref double y,
            ref bool cambioPagina,
            ref XGraphics gfx,
            ref PdfPage page,
            DateTime dataStampa)
        {
            // The points column appears only for Score races.
            bool stampascore = Gara.TipoGara == TypeGara.Score;
            // A null gfx means no page exists yet, so the first club always opens one. Otherwise a
            // page is added only when less than 4.8 remains.
            if (y + 4.8 >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, LMP.T("SPLIT SOCIETA'"), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
                cambioPagina = false;
            }

            gfx.DrawString(LMP.T("Società:") + " " + societa.ToString(), FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
            y = y + 0.8;
            IntestazioneClassificaSplitSocieta(gfx, ref y, stampascore);
            y = y + ROW_HEIGHT;

            // Becomes the largest NumeroPunti seen so far in this club, but is never below 10, and
            // sizes the space kept for the next athlete's splits.
            int maxpunti = 10;
            foreach (DatiAtleta atleta in this.Gara.GetAtletiSocieta(societa))
            {
                // Athletes without split data get no row at all.
                if (atleta.Splits != null)
                {
                    if (cambioPagina)
                    {
                        gfx.DrawString(LMP.T("...Società:") + " " + societa.ToString().Trim(), FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
                        y = y + 0.8;
                        IntestazioneClassificaSplitSocieta(gfx, ref y, stampascore);
                        y = y + ROW_HEIGHT;
                        cambioPagina = false;
                    }
                    this.StampaAtletaSplitSocieta(gfx, y, atleta, stampascore);
                    y = y + ROW_HEIGHT;
                    // Split
                    y = this.PDFTempiSplint(gfx, atleta, y - 0.2);
                    y = y + ROW_HEIGHT;
                    maxpunti = Math.Max(maxpunti, atleta.NumeroPunti);
                    // Estimate for the next athlete: 0.6 per split row for maxpunti points, plus
                    // 2.4 for its own row and spacing. If that passes STOP_Y_AREA, the page is
                    // changed now.
                    if (y + 0.6 * this.GetNumeroRighe(maxpunti) + 2.4 > STOP_Y_AREA)
                    {
                        cambioPagina = true;
                        CreatePage(document, LMP.T("SPLIT SOCIETA'"), dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                        y = y + ROW_HEIGHT;
                    }
                }
            }
            // Cleared so the next club, which prints its own full heading, does not also get the
            // continuation heading.
            cambioPagina = false;
            y = y + 0.8;
        }

        /// <summary>
        /// Stampa l'intestazione della Split Società
        /// </summary>
        private void IntestazioneClassificaSplitSocieta(XGraphics gfx, ref double y, bool score)
        {
            // These x positions must match StampaAtletaSplitSocieta. The rank and the points are
            // right-aligned to end at 2.5 and 15.5, just before the time at 16.1.
            XFont font = this.FontHeader10B;
            gfx.DrawString(LMP.T("Pos."), font, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Nome"), font, XBrushes.Black, 3.6, y);
            gfx.DrawString(LMP.T("Categoria"), font, XBrushes.Black, 10.1, y);
            if (score)
                gfx.DrawString(LMP.T("Punti"), font, XBrushes.Black, 15.5, y);
            gfx.DrawString(LMP.T("Tempo"), font, XBrushes.Black, 16.1, y);

        }

        /// <summary>
        /// Stampa l'atleta della Split Società
        /// </summary>
        private void StampaAtletaSplitSocieta(XGraphics gfx, double y, DatiAtleta atleta, bool score)
        {
            string sposizione = "";

            if (atleta.Situazione == TypeSituazione.CLA)
                sposizione = atleta.Posizione.ToString();
            else
                sposizione = "-";

            this.DrawTextRight(gfx, this.Font, 2.5, y, sposizione);
            string stringa = this.TroncaStringa(gfx, this.Font, atleta.GetNome(), 6.5);
            gfx.DrawString(stringa, this.Font, XBrushes.Black, 3.6, y);

            double dim = 4.8;
            // Without the points column, the category may run 5.4 instead of 4.8 before reaching
            // the time column.
            if (score == false)
                dim = 5.4;
            stringa = this.TroncaStringa(gfx, this.Font, atleta.Categoria, dim);
            gfx.DrawString(stringa, this.Font, XBrushes.Black, 10.1, y);

            if (score)
                this.DrawTextRight(gfx, this.Font, 15.5, y, Obterex.Engine.Utils.Instance.FormatPunteggio(atleta.PuntiTotali, this.Gara.TipoPunteggio));

            if (atleta.Situazione == TypeSituazione.CLA)
            {
                gfx.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale,
                    MyEngine.Instance.Opzioni.StampaDecimi), this.Font, XBrushes.Black, 16.1, y);
            }
            else
            {
                stringa = Obterex.Engine.Utils.Instance.GetDescrizioneStato(atleta.Situazione);
                gfx.DrawString(stringa, this.Font, XBrushes.Black, 16.1, y);
            }
        }
    }
}

/*
 * Writes PDF rankings for trail relays and for school team standings by grade, on a single day and
 * over several days. Each public Esporta method opens a document through InizializzaPdf and
 * creates the first page. It then hands the running vertical position y, the current page and
 * graphics, and a cambioPagina flag by ref to a per-group helper, which draws rows and swaps in a
 * new page and gfx when space runs out. After such a break, the helper's next row first redraws a
 * "..." continuation title and the column headings. At the end PrintPagesNo runs over this.Gfxs,
 * the document is saved to the given path, and any exception turns into a false result.
 */
using System;
using System.Collections.Generic;
using Evnovo.Langs;

using Evnovo.Nations;
using PdfSharp.Drawing;
using PdfSharp.Pdf.Advanced;
using PdfSharp.Pdf;
using PdfSharp.Drawing.Layout;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// One shared instance created by the static initializer; its instance state, such as Gara
        /// and Gfxs, is seen by every caller that uses it.
        /// </summary>
        public static StdPdf Instance { get; } = new StdPdf();

        /// <summary>
        /// With tutte true, every category in Gara.Categorie is printed in dictionary order and
        /// categoria is ignored. Otherwise only categoria is printed, and if it is null the PDF
        /// holds just the first page with its heading. Returns false when InizializzaPdf gives null
        /// or when anything throws; in both cases this method does not save the document.
        /// </summary>
        public bool EsportaClassificaStaffetteTrail(
      string strPercorsoFilePdf,
      bool tutte = true,
      DatiCategoria categoria = null,
      bool unaCategoriaPerPagina = false)
        {
            try
            {
                DateTime now = DateTime.Now;
                // Starts false so the first block uses the helper's own category title rather than
                // a continuation line.
                bool cambioPagina = false;
                double y = START_Y_AREA_PRINT;
                string intestazione = this.LMP.T("CLASSIFICA STAFFETTE");
                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, this.LMP.T("Staffette"));
                if (document == null)
                    return false;
                PdfPage page;
                XGraphics gfx;
                this.CreatePage(document, intestazione, now, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                // Content starts ROW_HEIGHT (0.4) below START_Y_AREA_PRINT (3.1). Every page break
                // in this file repeats the same reset.
                y += ROW_HEIGHT;
                cambioPagina = false;
                if (tutte)
                {
                    int indice = 0;
                    foreach (DatiCategoria datiCategoria in this.Gara.Categorie.Values)
                    {
                        this.ClassificaStaffetteCategoriaTrail(document, datiCategoria, ref y, ref cambioPagina, ref gfx, ref page, now, intestazione);
                        // A break is forced after every category but the last (indice against
                        // Count - 1), so this option adds no trailing page. The break is skipped
                        // when y sits exactly at START_Y_AREA_PRINT.
                        if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && indice != this.Gara.Categorie.Values.Count - 1)
                        {
                            this.CreatePage(document, intestazione, now, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                            y = START_Y_AREA_PRINT;
                            y += ROW_HEIGHT;
                        }
                        ++indice;
                    }
                }
                else if (categoria != null)
                {
                    this.ClassificaStaffetteCategoriaTrail(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, now, intestazione);
                }
                // Runs only after every page has been created, over the graphics gathered in
                // this.Gfxs.
                this.PrintPagesNo(this.Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception ex)
            {
                // The exception is discarded; the caller learns only that the export failed.
                return false;
            }
        }

        /// <summary>
        /// Draws one category block: a title with any cancellation text, the column headings, then
        /// each team from Gara.GetClassificaStaffetteTrail as a summary row followed by one row per
        /// leg. y, gfx and page come back by ref, so the caller continues on whichever page the
        /// block ended. On exit cambioPagina is cleared and a 0.8 gap is added before the next
        /// block.
        /// </summary>
        private void ClassificaStaffetteCategoriaTrail(
          PdfDocument document,
          DatiCategoria categoria,
          ref double y,
          ref bool cambioPagina,
          ref XGraphics gfx,
          ref PdfPage page,
          DateTime dataStampa,
          string intestazione)
        {
            // Needs 1.2 of space above the STOP_Y_AREA limit (28) for the title and headings. For
            // example, at y 27.0 a new page starts first.
            if (y + 1.2D > STOP_Y_AREA)
            {
                this.CreatePage(document, this.LMP.T(intestazione), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }
            // Cancellation text and reason are passed only for a cancelled category; otherwise
            // both are empty strings.
            string testoAnnullata = categoria.Annullata ? categoria.TestoAnnullata : "";
            string motivoAnnullata = categoria.Annullata ? categoria.MotivoAnnullata : "";
            this.AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", testoAnnullata, motivoAnnullata, true, "");
            y += 0.8D;
            this.IntestazioneClassificaCategorieStaffette(gfx, ref y, true);
            y += ROW_HEIGHT;
            // The leg count sets the layout. With one leg the position goes in the small font on
            // the team row; with more it is drawn in the large font 0.6 lower, level with the leg
            // rows.
            int frazionisti = categoria.Frazionisti;
            foreach (DatiStaffetta staffetta in this.Gara.GetClassificaStaffetteTrail(categoria))
            {
                // Set when the previous team forced a new page: this team first gets a
                // "...Categoria:" line and the headings, then the flag is cleared.
                if (cambioPagina)
                {
                    gfx.DrawString(this.LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), this.Font, XBrushes.Black, 2.0, y);
                    y += 0.8D;
                    this.IntestazioneClassificaCategorieStaffette(gfx, ref y, true);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }
                XPen pen = new XPen(XColors.Black, 0.025D);
                // The separator sits 0.3 above the text baseline and runs across the page from 1
                // to 20.
                gfx.DrawLine(pen, 1.0, y - 0.3, 20.0, y - 0.3);
                // A position is printed only for a classified team with every leg filled;
                // otherwise "--". Example: Frazionisti 3 and NumeroAtleti 2 prints "--" here, and
                // "Incompleta" replaces the time below.
                if (staffetta.Situazione == TypeSituazione.CLA)
                {
                    if (frazionisti == 1)
                    {
                        if (staffetta.NumeroAtleti < categoria.Frazionisti)
                            this.DrawTextRight(gfx, this.FontSmall, 2.2, y, "--");
                        else
                            this.DrawTextRight(gfx, this.FontSmall, 2.2, y, staffetta.Posizione.ToString());
                    }
                    else if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        this.DrawTextRight(gfx, this.FontHeader18B, 2.2, y + 0.6, "--");
                    else
                        this.DrawTextRight(gfx, this.FontHeader18B, 2.2, y + 0.6, staffetta.Posizione.ToString());
                }
                else if (frazionisti == 1)
                    this.DrawTextRight(gfx, this.FontSmall, 2.2, y, "--");
                else
                    this.DrawTextRight(gfx, this.FontHeader18B, 2.2, y + 0.6, "--");
                // Team row columns: bib at 2.8, relay name cut to 5.9 wide at 5.0, club cut to 6.2
                // at 11.0, team penalty right-aligned at 17.4.
                gfx.DrawString(string.Format("N°: {0}", staffetta.Pettorale), this.FontSmall, XBrushes.Black, 2.8, y);
                string nomeStaffetta = this.TroncaStringa(gfx, this.FontSmall, staffetta.Nome, 5.9);
                gfx.DrawString(nomeStaffetta, this.FontSmall, XBrushes.Black, 5.0, y);
                string NomeTroncato = this.TroncaStringa(gfx, this.FontSmall, staffetta.GetNomeSocieta(), 6.2D);
                gfx.DrawString(NomeTroncato, this.FontSmall, XBrushes.Black, 11.0, y);
                this.DrawTextRight(gfx, this.FontSmall, 17.4, y, staffetta.PenalitaTrail.ToString());
                if (staffetta.Situazione == TypeSituazione.CLA)
                {
                    if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        gfx.DrawString(this.LMP.T("Incompleta"), this.FontSmall, XBrushes.Black, 17.8, y);
                    else
                        this.DrawTextRight(gfx, this.FontSmall, 19.4, y, string.Format("{0:0.#}", staffetta.TempoTrail));
                }
                else
                {
                    // Teams that are not classified show their state description in place of a
                    // time.
                    string statoGara = Obterex.Engine.Utils.Instance.GetDescrizioneStato(staffetta.Situazione);
                    gfx.DrawString(statoGara, this.FontSmall, XBrushes.Black, 17.8, y);
                }
                y += ROW_HEIGHT;
                int frazione = 0;
                // frazione counts every runner GetAtleti returns, but rows are drawn only for the
                // first frazionisti, or for all when frazionisti is 0 or less. Example: with
                // Frazionisti 2 and three runners, the third is skipped and frazione still ends at
                // 3.
                foreach (DatiAtleta atleta in staffetta.GetAtleti())
                {
                    ++frazione;
                    if (frazionisti <= 0 || frazione <= frazionisti)
                    {
                        this.DrawTextRight(gfx, this.Font, 3.0, y, frazione.ToString());
                        this.DrawTextRight(gfx, this.Font, 4.0, y, atleta.Pettorale.ToString());
                        string NomeTroncato2 = this.TroncaStringa(gfx, this.Font, atleta.GetNome(), 6.5D);
                        gfx.DrawString(NomeTroncato2, this.Font, XBrushes.Black, 5.0, y);
                        this.StampaNazione(gfx, atleta, 11.2, y);
                        gfx.DrawString(atleta.CodiceSocieta.ToString("D4"), this.Font, XBrushes.Black, 12.0, y);
                        // The penalty column is the sum of the normal and extra trail penalties.
                        this.DrawTextRight(gfx, this.Font, 17.4, y, (atleta.PenalitaTrail + atleta.PenalitaExtraTrail).ToString());
                        if (atleta.Situazione == TypeSituazione.CLA)
                        {
                            this.DrawTextRight(gfx, this.Font, 19.4, y, string.Format("{0:0.#}", atleta.TempoTrail));
                            // The "*SJ" mark is drawn only for classified runners under SubJudice,
                            // at 15.0 on the same row.
                            if (atleta.SubJudice)
                                gfx.DrawString("*SJ", this.Font, XBrushes.Black, 15.0, y);
                        }
                        else
                        {
                            string descrizioneStato = Obterex.Engine.Utils.Instance.GetDescrizioneStato(atleta.Situazione);
                            gfx.DrawString(descrizioneStato, this.Font, XBrushes.Black, 17.9, y);
                        }
                        y += ROW_HEIGHT;
                    }
                }
                // Pads the legs with no runner as numbered empty rows. Example: Frazionisti 3 with
                // one runner draws rows "2" and "3". When frazione already reaches Frazionisti,
                // nothing is drawn.
                for (int i = frazione + 1; i <= categoria.Frazionisti; ++i)
                {
                    this.DrawTextRight(gfx, this.Font, 3.0, y, i.ToString());
                    y += ROW_HEIGHT;
                }
                // Checked once per team, after its rows. The reserve is Frazionisti rows, so with
                // Frazionisti 3 the limit is 28 - 1.2 = 26.8, and y 27.0 starts a new page. The
                // flag then makes the next team redraw the headings.
                if (y > STOP_Y_AREA - ROW_HEIGHT * categoria.Frazionisti)
                {
                    cambioPagina = true;
                    this.CreatePage(document, this.LMP.T(intestazione), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }
            cambioPagina = false;
            y += 0.8D;
        }

        /// <summary>
        /// Prints the school ranking for grade 1, grade 2 or both. classificaPunti chooses the
        /// points-based ranking and column layout, and it is passed on to both the data call and
        /// the heading.
        /// </summary>
        public bool EsportaClassificaGSSTrail(
      string strPercorsoFilePdf,
      bool grado1,
      bool grado2,
      bool classificaPunti,
      bool unaCategoriaPerPagina = false)
        {
            try
            {
                DateTime now = DateTime.Now;
                bool cambioPagina = false;
                double y = START_Y_AREA_PRINT;
                string titolo = "CLASSIFICA TRAIL-O";
                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, this.LMP.T("Classifiche"));
                if (document == null)
                    return false;
                PdfPage page;
                XGraphics gfx;
                this.CreatePage(document, this.LMP.T(titolo), now, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
                cambioPagina = false;
                if (grado1)
                {
                    this.CreaGruppoTrailGss(document, true, ref y, ref cambioPagina, ref gfx, ref page, now, titolo, classificaPunti);
                    // The page break between the groups happens only when both grades are printed
                    // and one group per page is asked for.
                    if (grado2 && unaCategoriaPerPagina && y != START_Y_AREA_PRINT)
                    {
                        this.CreatePage(document, this.LMP.T(titolo), now, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                        y = START_Y_AREA_PRINT;
                        y += ROW_HEIGHT;
                    }
                }
                if (grado2)
                    this.CreaGruppoTrailGss(document, false, ref y, ref cambioPagina, ref gfx, ref page, now, titolo, classificaPunti);
                this.PrintPagesNo(this.Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception ex)
            {
                return false;
            }
        }

        /// <summary>
        /// Draws one grade's ranking: a title and headings, then each school from
        /// Gara.ClassificaTrialGSS as a bold row, followed by one row per athlete from
        /// GetAtletiTrailGSS. Page state returns by ref as in the relay helper.
        /// </summary>
        private void CreaGruppoTrailGss(
      PdfDocument document,
      bool grado1,
      ref double y,
      ref bool cambioPagina,
      ref XGraphics gfx,
      ref PdfPage page,
      DateTime dataStampa,
      string titolo,
      bool classificaPunti)
        {
            string grado = grado1 ? "1° GRADO" : "2° GRADO";
            if (y + 1.2 > STOP_Y_AREA)
            {
                this.CreatePage(document, this.LMP.T(titolo), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }
            gfx.DrawString(this.LMP.T("CLASSIFICA D'ISTITUTO") + " " + grado, this.FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
            y += 0.8D;
            this.IntestazioneGrigliaCategorieTrailGSS(gfx, ref y, classificaPunti);
            y += ROW_HEIGHT;
            foreach (DatiSocieta datiSocieta in this.Gara.ClassificaTrialGSS(grado1, classificaPunti))
            {
                if (cambioPagina)
                {
                    gfx.DrawString(this.LMP.T("...CLASSIFICA D'ISTITUTO") + " " + grado, this.FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
                    y += 0.8D;
                    this.IntestazioneGrigliaCategorieTrailGSS(gfx, ref y, classificaPunti);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }
                XPen pen = new XPen(XColors.Black, 0.025D);
                gfx.DrawLine(pen, 1.0, y - 0.3, 20.0, y - 0.3);
                // The extra 0.1 drops the bold school row a little below its separator line.
                y += 0.1D;
                gfx.DrawString(datiSocieta.Nome, this.FontHeader12B, XBrushes.Black, 4.0, y);
                // In points mode only PuntiPosizioneTrail is shown, at 19.5. Otherwise PuntiTrail
                // goes at 16.0 and TempoTrail at 18.0 in "F1", which always shows one decimal: 12
                // prints "12.0".
                if (classificaPunti)
                    this.DrawTextRight(gfx, this.FontHeader12B, 19.5, y, datiSocieta.PuntiPosizioneTrail.ToString());
                else
                {
                    this.DrawTextRight(gfx, this.FontHeader12B, 16.0, y, datiSocieta.PuntiTrail.ToString());
                    this.DrawTextRight(gfx, this.FontHeader12B, 18.0, y, string.Format("{0:F1}", datiSocieta.TempoTrail));
                }
                // The position is drawn large, 0.6 lower, so it sits beside the first athlete
                // rows. The 0.5 step that follows puts the first athlete row under the school
                // name.
                this.DrawTextRight(gfx, this.FontHeader18B, 2.2, y + 0.6, datiSocieta.Posizione.ToString());
                y += 0.5D;
                foreach (DatiAtleta atleta in datiSocieta.GetAtletiTrailGSS())
                {
                    this.DrawTextRight(gfx, this.Font, 3.0, y, atleta.GetPettorale(this.Gara).ToString());
                    string nome = this.TroncaStringa(gfx, this.Font, atleta.GetNome(), 5.1);
                    gfx.DrawString(nome, this.Font, XBrushes.Black, 4.8, y);
                    this.StampaData(gfx, atleta, 10.2, y, false);
                    this.StampaNazione(gfx, atleta, 11.2, y);
                    string nomeCategoria = this.TroncaStringa(gfx, this.Font, atleta.Categoria, 4.0);
                    gfx.DrawString(nomeCategoria, this.Font, XBrushes.Black, 12.0, y);
                    this.DrawTextRight(gfx, this.Font, 16.0, y, atleta.PunteggioTrail.ToString());
                    this.DrawTextRight(gfx, this.Font, 18.0, y, string.Format("{0:F1}", atleta.TempoTrail));
                    if (classificaPunti)
                    {
                        // The points come from the athlete's MyData dictionary under
                        // "PuntiGssTrail", and print as "0" when the key is absent.
                        string puntiGss = atleta.MyData.ContainsKey("PuntiGssTrail") ? atleta.MyData["PuntiGssTrail"].ToString() : "0";
                        this.DrawTextRight(gfx, this.Font, 19.5, y, puntiGss);
                    }
                    y += ROW_HEIGHT;
                }
                // After each school, a new page starts once less than about 3.8 remains; with
                // STOP_Y_AREA 28, that means y beyond about 24.2. The next school then redraws the
                // continuation title and headings.
                if (y > STOP_Y_AREA - 3.8000000000000003)
                {
                    cambioPagina = true;
                    this.CreatePage(document, this.LMP.T(titolo), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }
            cambioPagina = false;
            y += 0.8D;
        }

        /// <summary>
        /// Draws the heading row at y without moving it; the caller advances y. The "Punteggio"
        /// heading appears only in points mode, matching the extra column drawn at 19.5 for each
        /// athlete.
        /// </summary>
        private void IntestazioneGrigliaCategorieTrailGSS(
          XGraphics gfx,
          ref double y,
          bool classificaPunti)
        {
            XFont font = this.Font;
            gfx.DrawString(this.LMP.T("Pett."), font, XBrushes.Black, 2.2, y);
            gfx.DrawString(this.LMP.T("Nome"), font, XBrushes.Black, 4.7, y);
            this.StampaDataHeader(gfx, 10.0, y, false, font);
            gfx.DrawString(this.LMP.T("Naz"), font, XBrushes.Black, 11.1, y);
            gfx.DrawString(this.LMP.T("Categoria"), font, XBrushes.Black, 12.0, y);
            gfx.DrawString(this.LMP.T("Punti"), font, XBrushes.Black, 15.0, y);
            gfx.DrawString(this.LMP.T("Tempo"), font, XBrushes.Black, 17.0, y);
            if (!classificaPunti)
                return;
            gfx.DrawString(this.LMP.T("Punteggio"), font, XBrushes.Black, 18.5, y);
        }

        /// <summary>
        /// Multi-day variant: the ranking comes from MyEngine.Instance.Progetto instead of
        /// this.Gara, with one column per closed race and no points or time switch.
        /// </summary>
        public bool EsportaClassificaGSSTrailMD(
      string strPercorsoFilePdf,
      bool grado1,
      bool grado2,
      bool unaCategoriaPerPagina = false)
        {
            try
            {
                DateTime now = DateTime.Now;
                bool cambioPagina = false;
                double y = START_Y_AREA_PRINT;
                string titolo = "CLASSIFICA TRAIL-O";
                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, this.LMP.T("Classifiche"));
                if (document == null)
                    return false;
                PdfPage page;
                XGraphics gfx;
                this.CreatePage(document, this.LMP.T(titolo), now, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
                cambioPagina = false;
                if (grado1)
                {
                    this.CreaGruppoTrailGssMD(document, true, ref y, ref cambioPagina, ref gfx, ref page, now, titolo);
                    if (grado2 && unaCategoriaPerPagina && y != START_Y_AREA_PRINT)
                    {
                        this.CreatePage(document, this.LMP.T(titolo), now, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                        y = START_Y_AREA_PRINT;
                        y += ROW_HEIGHT;
                    }
                }
                if (grado2)
                    this.CreaGruppoTrailGssMD(document, false, ref y, ref cambioPagina, ref gfx, ref page, now, titolo);
                this.PrintPagesNo(this.Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception ex)
            {
                return false;
            }
        }

        /// <summary>
        /// Draws one grade's multi-day ranking: a total per school plus one partial column per
        /// qualifying race. Unlike the single-day version it has no separator lines and no athlete
        /// rows.
        /// </summary>
        private void CreaGruppoTrailGssMD(
      PdfDocument document,
      bool grado1,
      ref double y,
      ref bool cambioPagina,
      ref XGraphics gfx,
      ref PdfPage page,
      DateTime dataStampa,
      string titolo)
        {
            string grado = grado1 ? "1° GRADO" : "2° GRADO";
            // Needs 3.2 of space, not 1.2: at y 25.0, 25.0 + 3.2 = 28.2 passes the limit and a new
            // page starts.
            if (y + 3.2 > STOP_Y_AREA)
            {
                this.CreatePage(document, this.LMP.T(titolo), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }
            int numGare = 0;
            List<DatiGaraHeader> datiGaraHeaderList = new List<DatiGaraHeader>();
            // Day columns are races at least GaraChiusa (by enum order) and flagged ClassificaMD, in
            // project order. The same list sizes the header and indexes each school's partials,
            // which keeps the columns aligned.
            foreach (DatiGaraHeader gara in MyEngine.Instance.Progetto.Gare)
            {
                if (gara.StatoGara >= TypeStatoGara.GaraChiusa && gara.ClassificaMD)
                {
                    datiGaraHeaderList.Add(gara);
                    ++numGare;
                }
            }
            gfx.DrawString(this.LMP.T("CLASSIFICA D'ISTITUTO") + " " + grado, this.FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
            y += 0.8D;
            this.IntestazioneTrailGSSMD(gfx, ref y, numGare);
            y += ROW_HEIGHT;
            // The printed position is this running counter in list order, not
            // datiSocieta.Posizione, so schools with equal totals still get consecutive numbers.
            int posizione = 1;
            foreach (DatiSocieta datiSocieta in MyEngine.Instance.Progetto.GetClassificaTrialGSS(grado1))
            {
                if (cambioPagina)
                {
                    gfx.DrawString(this.LMP.T("...CLASSIFICA D'ISTITUTO") + " " + grado, this.FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
                    y += 0.8D;
                    this.IntestazioneTrailGSSMD(gfx, ref y, numGare);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }
                y += 0.1D;
                this.DrawTextRight(gfx, this.FontHeader12B, 2.8, y, posizione.ToString());
                gfx.DrawString(datiSocieta.Nome, this.FontHeader12B, XBrushes.Black, 3.3, y);
                this.DrawTextRight(gfx, this.FontHeader12B, 11.5, y, datiSocieta.PuntiPosizioneTrail.ToString());
                // Each partial is looked up in ParzialiGss by the race's IdGara and prints "--"
                // when the school has none. Column right edges are 13.0 + index × 1.5, so the
                // third day ends at 16.0, 1.0 right of where its heading starts.
                for (int index = 0; index < datiGaraHeaderList.Count; ++index)
                {
                    DatiGaraHeader datiGaraHeader = datiGaraHeaderList[index];
                    DatiSocieta parziale;
                    if (datiSocieta.ParzialiGss.TryGetValue(datiGaraHeader.IdGara, out parziale))
                        this.DrawTextRight(gfx, this.Font, 13.0 + index * 1.5, y, parziale.PuntiPosizioneTrail.ToString());
                    else
                        this.DrawTextRight(gfx, this.Font, 13.0 + index * 1.5, y, "--");
                }
                ++posizione;
                y += 0.5D;
                // Uses the same 3.8 reserve as the single-day ranking, checked after every school
                // row.
                if (y > STOP_Y_AREA - 3.8000000000000003)
                {
                    cambioPagina = true;
                    this.CreatePage(document, this.LMP.T(titolo), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }
            cambioPagina = false;
            y += 0.8D;
        }

        /// <summary>
        /// Draws the multi-day heading row without moving y. numGare must equal the count of the
        /// race list used for the rows, or the day headings and partial columns will not match.
        /// </summary>
        private void IntestazioneTrailGSSMD(
          XGraphics gfx,
          ref double y,
          int numGare)
        {
            XFont font = this.Font;
            gfx.DrawString(this.LMP.T("Pos."), font, XBrushes.Black, 2.2, y);
            gfx.DrawString(this.LMP.T("Istituto"), font, XBrushes.Black, 3.2, y);
            gfx.DrawString(this.LMP.T("Punteggio"), font, XBrushes.Black, 10.0, y);
            for (int index = 0; index < numGare; ++index)
                gfx.DrawString(this.LMP.T(string.Format("Giorno {0}", index + 1)), this.FontSmall, XBrushes.Black, 12.0 + index * 1.5, y);
        }
    }
}

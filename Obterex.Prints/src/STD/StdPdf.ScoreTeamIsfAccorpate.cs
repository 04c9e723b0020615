/*
 * Renders ranking PDFs with PdfSharp for four cases: score-team relay categories with each team's
 * control punches, ISF team rankings with two race times per member, merged categories, and
 * sub-rankings. Each public exporter initialises the document and opens the first page. It then
 * passes the drawing state by reference to a per-category renderer: the vertical cursor y, the
 * current XGraphics and page, and the cambioPagina flag. The renderer opens new pages through
 * CreatePage and hands the updated state back. Once every category is drawn, PrintPagesNo numbers
 * the pages collected in Gfxs and the document is saved to the given path.
 */
using System;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using Obterex.Engine;
using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Engine.Helpers;
using System.Windows.Forms;
using Evnovo.Langs;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /*
        
        I metodi publici dovrebbero avere come primo parametro 
        un percorso file e tutti gli altri parametri necessari
        
        L'output deve essere un bool, true se l'esportazione e' riuscita
       
         */
        #region Funzioni PDF Generiche
        private void ClassificaScoreTeamCategoria(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, string intestazione)
        {
            // Categories without a course are skipped entirely; the course is needed later for the
            // control grid drawn under each team.
            DatiPercorso p = Gara.GetPercorso(categoria);
            if (p == null)
                return;

            // Starts a new page when less than 1.2 remains above STOP_Y_AREA, so the category
            // header is not left stranded at the page bottom. After CreatePage, y sits one row
            // below START_Y_AREA_PRINT, the same starting point the exporters use.
            if (y + 1.2 > STOP_Y_AREA)
            {
                CreatePage(document, intestazione, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
            }

            // Cancelled categories carry their text and reason into the header; otherwise both are
            // empty strings.
            string annullata = categoria.Annullata ? categoria.TestoAnnullata : "";
            string motivo = categoria.Annullata ? categoria.MotivoAnnullata : "";
            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", annullata, motivo);
            y = y + (0.8);

            IntestazioneClassificaCategorieScoreTeam(gfx, ref y);
            y = y + ROW_HEIGHT;

            // Teams come in the order returned by GetPosizioniScoreTeam. Each team block has a
            // summary row, one row per member, padding rows up to Frazionisti, and then the
            // control grid.
            foreach (DatiStaffetta sq in Gara.GetPosizioniScoreTeam(categoria))
            {
                // cambioPagina is set at the end of the previous team when a page break happened.
                // The first team on the new page therefore gets a "...Categoria:" continuation
                // line and a repeated column header. The flag is then cleared so later teams on
                // the same page do not repeat it.
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y = y + (0.8);
                    IntestazioneClassificaCategorieScoreTeam(gfx, ref y);
                    y = y + ROW_HEIGHT;
                    cambioPagina = false;
                }

                // A thin separator is drawn 0.35 above the team's text baseline, across the full
                // width from x 1 to x 20.
                XPen pen2 = new XPen(XColors.Black, 0.025);
                gfx.DrawLine(pen2, 1, y - 0.35, 20, y - 0.35);

                TypeSituazione ss = sq.STSituazione;
                // The position is printed only for classified teams with at least Frazionisti
                // members. For example, Frazionisti 3 and NumeroAtleti 2 prints "--" even when
                // STSituazione is CLA. The large number is placed 0.6 lower so it sits beside the
                // member rows.
                if (ss == TypeSituazione.CLA)
                {
                    if (sq.NumeroAtleti < categoria.Frazionisti)
                    {
                        DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6, "--");
                    }
                    else
                    {
                        DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6, sq.Posizione.ToString());
                    }
                }
                else
                {
                    DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6, "--");
                }
                gfx.DrawString(string.Format("N°: {0}", sq.Pettorale), FontHeader12B, XBrushes.Black, 2.8, y);
                string nome = TroncaStringa(gfx, FontHeader12B, sq.Nome, 5.9);
                gfx.DrawString(nome, FontHeader12B, XBrushes.Black, 5, y);
                DrawTextRight(gfx, FontHeader12B, 17.5, y, sq.STPunti.ToString());

                // Classified teams show their total time; any other state shows its description in
                // the same column.
                if (ss == TypeSituazione.CLA)
                {
                    gfx.DrawString(Utils.Instance.TsToString(sq.STTempo), FontHeader12B, XBrushes.Black, 17.8, y);
                }
                else
                {
                    string dss = Utils.Instance.GetDescrizioneStato(ss);
                    gfx.DrawString(dss, FontHeader12B, XBrushes.Black, 17.8, y);
                }
                y = y + ROW_HEIGHT;

                // conta numbers members from 1. tempoTotale adds every member's TempoTotale,
                // classified or not, but it is not printed here.
                int conta = 0;
                TimeSpan tempoTotale = new TimeSpan(0, 0, 0);
                foreach (DatiAtleta a in sq.GetAtleti())
                {
                    conta++;
                    DrawTextRight(gfx, Font, 3, y, conta.ToString());
                    DrawTextRight(gfx, Font, 4, y, a.Pettorale.ToString());
                    string buf = TroncaStringa(gfx, Font, a.GetNome(), 6.5);
                    gfx.DrawString(buf, Font, XBrushes.Black, 5, y);
                    StampaNazione(gfx, a, 9.2, y);
                    string soc = string.Format("{0:D4} - {1}", a.CodiceSocieta, a.Societa);
                    string soc2 = TroncaStringa(gfx, Font, soc, STAT_POS_ATLETA);
                    gfx.DrawString(soc2, Font, XBrushes.Black, 11, y);
                    tempoTotale = tempoTotale.Add(a.TempoTotale);
                    // Only classified members show points and time; "*SJ" marks a classified
                    // member flagged SubJudice.
                    if (a.Situazione == TypeSituazione.CLA)
                    {
                        DrawTextRight(gfx, Font, 17.5, y, a.PuntiTotali.ToString());
                        gfx.DrawString(Utils.Instance.TsToString(a.TempoTotale), Font, XBrushes.Black, 17.9, y);
                        if (a.SubJudice)
                        {
                            gfx.DrawString("*SJ", Font, XBrushes.Black, 15, y);
                        }
                    }
                    else
                    {
                        string dss = Utils.Instance.GetDescrizioneStato(a.Situazione);
                        gfx.DrawString(dss, Font, XBrushes.Black, 17.9, y);
                    }
                    y = y + ROW_HEIGHT;
                }
                // Missing members are padded with numbered empty rows so every team block has
                // Frazionisti rows. For example, 2 members and Frazionisti 3 add one row labelled
                // 3. When conta already reaches Frazionisti, no row is added.
                for (int i = conta + 1; i <= categoria.Frazionisti; i++)
                {
                    DrawTextRight(gfx, Font, 3, y, i.ToString());
                    y = y + ROW_HEIGHT;
                }
                //INIZIO PUNZONI SCORETEAM
                List<int> pu = new List<int>();
                // Collects the distinct control numbers from the first NumeroPunti entries of
                // SequenzaPunti and sorts them, so a control visited twice gets a single box. For
                // example, the sequence 31, 45, 31 gives boxes 31 and 45.
                for (int i = 0; i < p.NumeroPunti; i++)
                {
                    if (!pu.Contains(p.SequenzaPunti[i]))
                    {
                        pu.Add(p.SequenzaPunti[i]);
                    }
                }
                pu.Sort();
                // Boxes are 0.3 wide, centred on curr_x_pu, and the first one is centred at x 1.
                double curr_x_pu = 1;
                XPen p4 = new XPen(XColors.Black, 0.01);
                foreach (int punto in pu)
                {
                    bool marked = true;
                    XColor col = XColors.Black;
                    // Meeting points are tested first: they are blue, and crossed out when
                    // CheckMeetingPoint fails for the team, so PuntoPunzonato is never consulted
                    // for them. Other controls are black when PuntoPunzonato reports them punched,
                    // and red and crossed out otherwise.
                    if (p.MeetingPoints.Contains(punto))
                    {
                        col = XColors.Blue;
                        marked = sq.CheckMeetingPoint(punto, Gara);
                    }
                    else if (sq.PuntoPunzonato(punto))
                    {
                        col = XColors.Black;
                    }
                    else
                    {
                        col = XColors.Red;
                        marked = false;
                    }
                    // The cross is two diagonals spanning the box, drawn before the number and the
                    // box outline.
                    if (!marked)
                    {
                        XPen p3 = new XPen(col, 0.02);
                        gfx.DrawLine(p3, curr_x_pu + 0.15, y - 0.25, curr_x_pu - 0.15, y + 0.05);
                        gfx.DrawLine(p3, curr_x_pu - 0.15, y - 0.25, curr_x_pu + 0.15, y + 0.05);
                    }
                    gfx.DrawString(punto.ToString(), Font05, new XSolidBrush(col), new XRect((curr_x_pu - 0.15), y - 0.25, 0.3, 0.3), XStringFormats.Center);
                    XPen p2 = new XPen(XColors.Black, 0.01);
                    gfx.DrawRectangle(p2, curr_x_pu - 0.15, y - 0.25, 0.3, 0.3);
                    curr_x_pu = curr_x_pu + 0.3;
                    if (curr_x_pu > 20)
                    {
                        curr_x_pu = 1;
                        y = y + 0.3;
                    }
                }
                //FINE PUNZONI SCORETEAM
                y = y + 0.5; ;
                // This is the space the next team needs: 2.5, plus one row per member, plus 0.3
                // for each started group of 63 course points. For example, NumeroPunti 70 gives
                // ceil(70/63) = 2, which adds 0.6. If y leaves less room than that, a new page is
                // opened and cambioPagina makes the next team repeat the header.
                double sp = 2.5 + ROW_HEIGHT * categoria.Frazionisti + 0.3 * Math.Ceiling(p.NumeroPunti / 63.0);
                if (y > STOP_Y_AREA - sp)
                {
                    cambioPagina = true;
                    CreatePage(document, intestazione, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y = y + ROW_HEIGHT;
                }
            }
            // The flag is cleared so the next category does not start with a continuation line;
            // the 0.8 gap separates categories.
            cambioPagina = false;
            y = y + (0.8);
        }
        private void IntestazioneClassificaCategorieScoreTeam(XGraphics gfx, ref double y)
        {
            // These label positions line up with the data columns drawn in
            // ClassificaScoreTeamCategoria and use the same units as every other drawing call.
            XFont f = Font;
            gfx.DrawString(LMP.T("Pett."), f, XBrushes.Black, 3.2, y);
            gfx.DrawString(LMP.T("Nome"), f, XBrushes.Black, 4.9, y);
            gfx.DrawString(LMP.T("Naz"), f, XBrushes.Black, 8.9, y);
            gfx.DrawString(LMP.T("Punti"), f, XBrushes.Black, 16.4, y);
            gfx.DrawString(LMP.T("Tempo"), f, XBrushes.Black, 17.7, y);
        }
        #endregion Funzioni PDF Generiche

        #region Funzioni PDF ISF
        /// <summary>
        /// Draws the ISF ranking of type tipo for every category of Gara, or only for categoria,
        /// saves it to strPercorsoFilePdf and returns true. It returns false when the document
        /// cannot be initialised or when any exception is raised. When tutte is false and categoria
        /// is null, the file holds only an empty first page.
        /// </summary>
        public bool EsportaClassificaISF(string strPercorsoFilePdf, TeamISF isf, ClassificaISF tipo, bool completa, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;
                XGraphics gfx = null;
                PdfPage page = null;
                double y = START_Y_AREA_PRINT;
                bool cambioPagina = false;
                string title = LMP.T("CLASSIFICA") + " ISF";
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));
                if (document == null)
                    return false;
                // The first page is created before any category, so gfx and page are set by the
                // time ClassificaIsfCategoria runs.
                CreatePage(document, title, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
                cambioPagina = false;
                if (tutte)
                {
                    int cont = 0;
                    foreach (DatiCategoria c in Gara.Categorie.Values)
                    {
                        ClassificaIsfCategoria(document, c, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, title, isf, tipo, completa);
                        if (unaCategoriaPerPagina)
                        {
                            // With unaCategoriaPerPagina, a new page follows each category except
                            // the last, and only while y is not at START_Y_AREA_PRINT. cont counts
                            // from 0, so Count - 1 is the last category.
                            if ((y != START_Y_AREA_PRINT) && (cont != Gara.Categorie.Values.Count - 1))
                            {
                                CreatePage(document, title, dataStampa, out page, out gfx);
                                y = START_Y_AREA_PRINT;
                                y = y + ROW_HEIGHT;
                            }
                        }
                        cont++;
                    }
                }
                else if (categoria != null)
                {
                    ClassificaIsfCategoria(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, title, isf, tipo, completa);
                }

                // Page numbers are drawn on all graphics in Gfxs only after every page exists; the
                // document is saved afterwards.
                PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }
        private void ClassificaIsfCategoria(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, string intestazione, TeamISF isf, ClassificaISF tipo, bool completa)
        {
            // This is the same 1.2 room check and page start as in the score-team renderer.
            if (y + 1.2 > STOP_Y_AREA)
            {
                CreatePage(document, intestazione, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
            }

            string annullata = categoria.Annullata ? categoria.TestoAnnullata : "";
            string motivo = categoria.Annullata ? categoria.MotivoAnnullata : "";
            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", annullata, motivo);
            y = y + (0.8);
            IntestazioneClassificaCategorieISF(gfx, ref y, completa);
            y = y + ROW_HEIGHT;

            // A null ranking from GetClassifica leaves only the category header and column labels.
            List<DatiTeamISF> clss = isf.GetClassifica(categoria.Nome, tipo);
            if (clss != null)
            {
                foreach (DatiTeamISF dt in clss)
                {
                    if (cambioPagina)
                    {
                        gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                        y = y + (0.8);
                        IntestazioneClassificaCategorieISF(gfx, ref y, completa);
                        y = y + ROW_HEIGHT;
                        cambioPagina = false;
                    }

                    XPen pen2 = new XPen(XColors.Black, 0.025);
                    // completa selects the full layout: a separator line, a large position 0.6
                    // lower, member rows, and two race times per member. The short layout prints
                    // only position, bib, name and time on one row.
                    if (completa)
                    {
                        gfx.DrawLine(pen2, 1, y - 0.325, 20, y - 0.325);
                    }

                    bool incomp = dt.Incompleto;
                    int pos = dt.Posizione;
                    int ptt = dt.Pettorale;
                    string nome = dt.Nome;
                    TimeSpan ts = dt.Tempo;
                    if (completa)
                    {
                        // Incomplete teams show "--" as position and "--:--:--" as time, whatever
                        // Posizione and Tempo hold.
                        if (incomp)
                        {
                            DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6, "--");
                        }
                        else
                        {
                            DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6, pos.ToString());
                        }
                    }
                    else
                    {
                        if (incomp)
                        {
                            DrawTextRight(gfx, FontHeader12B, 2.2, y, "--");
                        }
                        else
                        {
                            DrawTextRight(gfx, FontHeader12B, 2.2, y, pos.ToString());
                        }
                    }
                    gfx.DrawString(string.Format("N°: {0}", ptt), FontHeader12B, XBrushes.Black, 2.8, y);
                    gfx.DrawString(nome, FontHeader12B, XBrushes.Black, 5, y);

                    if (incomp)
                    {
                        gfx.DrawString("--:--:--", FontHeader12B, XBrushes.Black, 17.8, y);
                    }
                    else
                    {
                        gfx.DrawString(Utils.Instance.TsToString(ts), FontHeader12B, XBrushes.Black, 17.8, y);
                    }
                    y = y + ROW_HEIGHT;

                    if (completa)
                    {
                        // Member rows are drawn only in full mode and only when GetAtleti returns
                        // a list.
                        List<DatiAtleta> aa = dt.GetAtleti();
                        if (aa != null)
                        {
                            int conta = 0;
                            foreach (DatiAtleta a in aa)
                            {
                                conta++;
                                DrawTextRight(gfx, Font, 3, y, conta.ToString());
                                DrawTextRight(gfx, Font, 4, y, a.Pettorale.ToString());
                                string buf = TroncaStringa(gfx, Font, a.GetNome(), 3.7);
                                gfx.DrawString(buf, Font, XBrushes.Black, 5, y);
                                // The birth year is printed only when it is above 1900, which
                                // hides an unset DateTime (year 1).
                                if (a.Data.Year > 1900)
                                {
                                    gfx.DrawString(a.Data.Year.ToString(), Font, XBrushes.Black, 8.7, y);
                                }
                                StampaNazione(gfx, a, 9.6, y);
                                string soc = string.Format("{0:D4} - {1}", a.CodiceSocieta, a.Societa);
                                string soc2 = TroncaStringa(gfx, Font, soc, 4.8);
                                gfx.DrawString(soc2, Font, XBrushes.Black, 10.4, y);

                                // Each member's results in race 1 and race 2 are looked up through
                                // the team and printed at x 15.4 and x 17.9. A member absent from
                                // one race leaves that column blank because StampaTempoISF returns
                                // on null.
                                DatiAtleta ath1 = dt.GetAtletaGara1(a);
                                StampaTempoISF(gfx, ath1, y, 15.4);
                                DatiAtleta ath2 = dt.GetAtletaGara2(a);
                                StampaTempoISF(gfx, ath2, y, 17.9);

                                y = y + ROW_HEIGHT;
                            }
                            // The padding rows and the 0.5 gap follow only when a member list was
                            // drawn.
                            for (int i = conta + 1; i <= categoria.Frazionisti; i++)
                            {
                                DrawTextRight(gfx, Font, 3, y, i.ToString());
                                y = y + ROW_HEIGHT;
                            }
                            y = y + 0.5;
                        }
                    }
                    // This is the space reserved for the next team: 2.5, plus one row per member
                    // in full mode. For example, Frazionisti 3 gives 2.5 + 3 × ROW_HEIGHT.
                    double sp = 2.5;
                    if (completa)
                    {
                        sp += ROW_HEIGHT * categoria.Frazionisti;
                    }
                    if (y > STOP_Y_AREA - sp)
                    {
                        cambioPagina = true;
                        CreatePage(document, intestazione, dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                        y = y + ROW_HEIGHT;
                    }
                }
            }
            cambioPagina = false;
            y = y + 0.8;

        }
        private void StampaTempoISF(XGraphics gfx, DatiAtleta atleta, double y, double x)
        {
            // A null athlete prints nothing, which leaves the column empty.
            if (atleta == null)
                return;

            if (atleta.Situazione == TypeSituazione.CLA)
            {
                // ContainsKey guards the lookup. A present "isf.best" entry is cast to bool, and
                // true prints the time in bold dark green instead of the regular black font.
                if (atleta.MyData.ContainsKey("isf.best") && (bool)atleta.MyData["isf.best"])
                {
                    gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale), Font10B, XBrushes.DarkGreen, x, y);
                }
                else
                {
                    gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale), Font, XBrushes.Black, x, y);
                }
            }
            else
            {
                // Non-classified athletes show their state description instead of a time.
                string dss = Utils.Instance.GetDescrizioneStato(atleta.Situazione);
                gfx.DrawString(dss, Font, XBrushes.Black, x, y);
            }
        }
        private void IntestazioneClassificaCategorieISF(XGraphics gfx, ref double y, bool completa)
        {
            XFont f = Font;
            gfx.DrawString(LMP.T("Pett."), f, XBrushes.Black, 3.2, y);
            gfx.DrawString(LMP.T("Nome"), f, XBrushes.Black, 4.9, y);
            gfx.DrawString(LMP.T("Anno"), f, XBrushes.Black, 8.7, y);
            gfx.DrawString(LMP.T("Naz"), f, XBrushes.Black, 9.7, y);
            // Full mode labels two race columns by appending "1" and "2" to the translated word;
            // short mode has a single time column.
            if (completa)
            {
                gfx.DrawString(LMP.T("Gara") + "1", f, XBrushes.Black, 15.2, y);
                gfx.DrawString(LMP.T("Gara") + "2", f, XBrushes.Black, 17.7, y);
            }
            else
            {
                gfx.DrawString(LMP.T("Tempo"), f, XBrushes.Black, 17.7, y);
            }
        }
        #endregion Funzioni PDF ISF

        #region Funzioni PDF Accorpate

        /// <summary>
        /// Draws each entry of Gara.Accorpate through CreaPDFClassificaCategoria, or only categoria
        /// when tutte is false, then saves and returns true. There is no try/catch, so exceptions
        /// reach the caller. It returns false only when InizializzaPdf gives null.
        /// </summary>
        public bool ExpPDFClassificaAccorpate(string strPercorsoFilePdf, bool tutte = true, DatiCategoriaAccorpata categoria = null, bool unaCategoriaPerPagina = false)
        {
            DateTime dataStampa = DateTime.Now;
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));
            if (document == null)
                return false;
            PdfPage page = null;
            XGraphics gfx = null;
            CreatePage(document, GetTestoClassifica(false), dataStampa, out page, out gfx);
            // y starts at START_Y_AREA_PRINT without the extra ROW_HEIGHT that the other exporters
            // add.
            double y = START_Y_AREA_PRINT;
            bool cambioPagina = false;
            if (tutte)
            {
                int cont = 0;
                foreach (DatiCategoriaAccorpata catA in Gara.Accorpate)
                {
                    // cont is incremented before it is used, so cont < Count is true for every
                    // category except the last.
                    cont++;
                    List<DatiAtleta> cc = Gara.GetPosizioni(catA, MostraPunti());
                    // A category with no ranked athletes is skipped only when NonStampareCatVuote
                    // is on. A category whose StampaClassifica is false is always skipped.
                    if (cc.Count > 0 || !MyEngine.Instance.Opzioni.NonStampareCatVuote)
                    {
                        if (catA.StampaClassifica)
                        {
                            // The statistics text is built per category and passed along with
                            // MostraPunti(), which also decides how GetPosizioni ranks athletes.
                            string dettagli = GetStatisticheClassifica(catA, false);
                            CreaPDFClassificaCategoria(document, cc, catA, dettagli, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, MostraPunti());
                            if (unaCategoriaPerPagina)
                            {
                                if ((y != START_Y_AREA_PRINT) && (cont < Gara.Accorpate.Count))
                                {
                                    CreatePage(document, GetTestoClassifica(false), dataStampa, out page, out gfx);
                                    y = START_Y_AREA_PRINT;
                                }
                            }
                        }
                    }
                }
            }
            else if (categoria != null)
            {
                List<DatiAtleta> cc = Gara.GetPosizioni(categoria, MostraPunti());
                string dettagli = GetStatisticheClassifica(categoria, false);
                CreaPDFClassificaCategoria(document, cc, categoria, dettagli, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, MostraPunti());
            }

            PrintPagesNo(Gfxs);
            document.Save(strPercorsoFilePdf);
            return true;
        }

        #endregion Funzioni PDF Accorpate

        /// <summary>
        /// Prints each DatiSottoclassifica in one of three ways: as a general ranking, as a points
        /// ranking, or as one ranking per matching category. Pages are then numbered and the file
        /// saved. Any exception returns false.
        /// </summary>
        public bool ExpPDFSottoClassifiche(string strPercorsoFilePdf, List<DatiSottoclassifica> scs, bool unaCategoriaPerPagina = false)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));
                XGraphics gfx = null;
                PdfPage page = null;
                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                CreatePage(document, GetTestoClassifica(false), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;

                foreach (DatiSottoclassifica scT in scs)
                {
                    List<DatiAtleta> cc;
                    // When RicalcolaPunti is set, Gara.TipoPunteggio is switched to the
                    // sub-ranking's scoring for the rankings built below. It is restored at the
                    // end of each iteration and on both early continue paths.
                    PunteggiType prevTypesPunteggio = Gara.TipoPunteggio;
                    if (scT.RicalcolaPunti)
                    {
                        Gara.TipoPunteggio = scT.Punteggio;
                    }
                    // ClassificaGenerale is tested before ClassificaPunti, so a sub-ranking with
                    // both set prints only the general ranking.
                    if (scT.ClassificaGenerale)
                    {
                        cc = scT.GetPosizioniGenerale(Gara);
                        if ((cc.Count <= 0) && MyEngine.Instance.Opzioni.NonStampareCatVuote)
                        {
                            Gara.TipoPunteggio = prevTypesPunteggio;
                            continue;
                        }
                        // The general ranking shows points only when they were recalculated; the
                        // points ranking below always shows them.
                        CreaPDFClassificaCategoria(document, cc, scT, "", ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, scT.RicalcolaPunti);
                        // With unaCategoriaPerPagina, y is set to 0 after each printed ranking; no
                        // page is created here.
                        if (unaCategoriaPerPagina)
                        {
                            y = 0;
                        }
                    }
                    else if (scT.ClassificaPunti)
                    {
                        cc = scT.GetPosizioniGeneralePunti(Gara);
                        if ((cc.Count <= 0) && MyEngine.Instance.Opzioni.NonStampareCatVuote)
                        {
                            Gara.TipoPunteggio = prevTypesPunteggio;
                            continue;
                        }
                        CreaPDFClassificaCategoria(document, cc, scT, "", ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, true);
                        if (unaCategoriaPerPagina)
                        {
                            y = 0;
                        }
                    }
                    else
                    {
                        string nome = scT.Nome;
                        foreach (DatiCategoria c in Gara.Categorie.Values)
                        {
                            // When the Categoria filter bit is set, only the category whose Nome
                            // equals scT.Categoria is printed; otherwise every category of Gara is
                            // tried.
                            if ((scT.Filtri & TypeFiltroSC.Categoria) == TypeFiltroSC.Categoria)
                            {
                                if (c.Nome != scT.Categoria)
                                {
                                    continue;
                                }
                            }
                            cc = scT.GetPosizioni(Gara, c);
                            if ((cc.Count <= 0) && MyEngine.Instance.Opzioni.NonStampareCatVuote)
                            {
                                continue;
                            }
                            // Nome is temporarily set to "name - category" so the header names the
                            // category; for example, name X and category Y give "X - Y". The
                            // original is restored after the loop. A skipped empty category needs
                            // no restore because Nome changes only after that check.
                            scT.Nome = string.Format("{0} - {1}", nome, c.Nome);
                            CreaPDFClassificaCategoria(document, cc, scT, "", ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, MostraPunti());
                            if (unaCategoriaPerPagina)
                            {
                                y = 0;
                            }
                        }
                        scT.Nome = nome;
                    }
                    // Restores the scoring type for every branch that did not continue earlier.
                    Gara.TipoPunteggio = prevTypesPunteggio;
                }
                PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch
            {
                return false;
            }
        }
    }
}

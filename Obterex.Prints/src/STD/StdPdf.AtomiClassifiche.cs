/*
 * Draws ranking tables into PDF pages with PdfSharp's XGraphics: single-athlete score rows, course
 * rankings, GSS team and group rankings, and trail-running and pursuit category rankings. Each
 * section method takes the document, gfx, page, y and cambioPagina by ref, so consecutive sections
 * keep writing on the same page. A section first opens a new page when less than 1.2 of space is
 * left or gfx is still null, then draws a title and a column header, then prints one row per
 * entry. After a page break inside the loop, a "..." continuation title and the column header are
 * drawn again before the next row. Row methods draw at fixed x positions that must stay aligned
 * with their header methods, and each row advances y by ROW_HEIGHT.
 */
using Evnovo;
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {

        #region Stampa classifiche

        #region ATOMI CLASSIFICA

        /// <summary>
        /// Stampa classifica singolo atleta.
        /// </summary>
        private void StampaAtletaClassificaScore(XGraphics gfx, ref double y, DatiAtleta atleta, bool zeroPunti)
        {
            // Stampo la posizione
            string pos = "";
            // A number is printed only for a classified athlete with a nonzero position. For
            // example, CLA with Posizione 3 prints "3", while any other situation, or CLA with
            // Posizione 0, prints "-".
            if (atleta.Situazione == TypeSituazione.CLA
                && atleta.Posizione != 0)
            {
                int p = atleta.Posizione;
                pos = p.ToString();
            }
            else
            {
                pos = "-";
            }
            // The position is drawn through DrawTextRight at x 2.1, which keeps it clear of the
            // name column that starts at 2.5.
            DrawTextRight(gfx, Font, 2.1, y, pos);

            // Stampo il Nome
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome(), 6.5), Font, XBrushes.Black, 2.5, y);

            // Stampo la data di nascita
            StampaData(gfx, atleta, 8.2, y, true, null);

            // Stampo la Societa
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa, 4.3), Font, XBrushes.Black, 9.5, y);

            // Stampo la NAZIONE
            StampaNazione(gfx, atleta, 14.1, y);

            // Stampo le proprietà del tempo
            if (atleta.Situazione == TypeSituazione.CLA)
            {
                // When zeroPunti is set, the total column shows 0 whatever PuntiTotali holds. The
                // time next to it is still taken from TempoTotale.
                int ptot = (zeroPunti ? 0 : atleta.PuntiTotali);
                DrawTextRight(gfx, Font, 15.6, y, ptot.ToString());
                gfx.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 15.9, y);
            }
            else
            {
                // For an athlete who is not classified, Posizione 0 selects the time branch. Any
                // time above zero is printed, and a zero or negative TempoTotale prints the
                // "--:--:--" placeholder. A nonzero position prints the status description in
                // FontSmall instead.
                if (atleta.Posizione == 0)
                {
                    if (atleta.TempoTotale.TotalSeconds > 0)
                    {
                        gfx.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 15.9, y);
                    }
                    else
                    {
                        gfx.DrawString("--:--:--", Font, XBrushes.Black, 15.9, y);
                    }
                }
                else
                {
                    gfx.DrawString(Obterex.Engine.Utils.Instance.GetDescrizioneStato(atleta.Situazione), FontSmall, XBrushes.Black, 15.9, y);
                }
            }

            // Stampo i punti
            if (MostraPunti())
            {
                // For GSS scoring, an athlete flagged GSSIndividuale shows "Ind." in place of a
                // number. Everyone else shows Punti, or "-" when Punti is 0 or less.
                if (Gara.TipoPunteggio == PunteggiType.GSS && atleta.GSSIndividuale)
                {
                    DrawTextRight(gfx, Font, 18.2, y, LMP.T("Ind."));
                }
                else
                {
                    string txtPunti = (atleta.Punti > 0 ? atleta.Punti.ToString() : "-");
                    DrawTextRight(gfx, Font, 18.2, y, txtPunti);
                }
            }
            else
            {
                // When MostraPunti() is false, the points column still gets a "-" so the column is
                // never blank.
                DrawTextRight(gfx, Font, 18.2, y, "-");
            }



            // Advancing y here is what moves the caller's next row, or its page-break check, below
            // this row.
            y = y + ROW_HEIGHT;

        }

        /// <summary>
        /// Stampa la classifica del singolo percorso.
        /// </summary>
        /// <param name="document">Documento nel quale metto il percorso</param>
        /// <param name="atleti">elenco atleti del singolo percorso</param>
        /// <param name="y">Y raggiunta fin'ora</param>
        /// <param name="cambioPagina">Dico se hai fatto un cambio pagina. In questo caso la Y iniziale è diversa</param>
        /// <param name="gfx">Grafica</param>
        /// <param name="page">Pagina in elaborazione</param>
        /// <param name="dataStampa">data in cui ho eseguito la stampa</param>
        private void CreaPDFClassificaPercorso(PdfDocument document, List<DatiAtleta> atleti, DatiPercorso percorso, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaPodio, bool mostraPunti)
        {
            // se non c'è più spazio, vado subito a capo..
            if (y + (1.2) >= STOP_Y_AREA || gfx == null)
            {
                // Runs on the first call, while gfx is null, or when less than 1.2 remains before
                // STOP_Y_AREA. The new page starts one ROW_HEIGHT below START_Y_AREA_PRINT.
                // cambioPagina is cleared because the full section title is drawn just below, so a
                // continuation title would duplicate it.
                CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                cambioPagina = false;
                y = y + (ROW_HEIGHT);
            }

            // scrivo intestazione
            AggiungiIntestazionePercorso(gfx, ref y, percorso.Nome, "", "", "");
            // intestazione classifica
            y += 0.8;

            // IntestazioneClassificaPercorso never changes y even though it takes it by ref, so
            // the caller adds ROW_HEIGHT itself.
            IntestazioneClassificaPercorso(gfx, ref y);
            y += ROW_HEIGHT;



            // ciclo atleti
            foreach (DatiAtleta atleta in atleti)
            {
                // In podium mode only positions 1 to PosizioniPodio pass. For example, with
                // PosizioniPodio 3, positions 1, 2 and 3 print, and position 0 (not classified) is
                // always skipped. Outside podium mode every athlete prints.
                if (!stampaPodio || (atleta.Posizione <= MyEngine.Instance.Opzioni.PosizioniPodio && atleta.Posizione > 0))
                {
                    // The continuation header is drawn lazily, only just before a row that follows
                    // a page break. A break after the last row therefore leaves no header-only
                    // page content from this section.
                    if (cambioPagina)
                    {
                        gfx.DrawString(LMP.T("...Percorso:") + " " + percorso.Nome, FontIntestazioneUnicode, XBrushes.Black, 2, y);
                        y = y + 0.8;
                        IntestazioneClassificaPercorso(gfx, ref y);
                        y = y + (ROW_HEIGHT);
                        cambioPagina = false;
                    }

                    // dati atleta
                    StampaAtletaClassificaPercorso(gfx, ref y, atleta, mostraPunti);

                    // se finito lo spazio, nuova pagina
                    if (y + (ROW_HEIGHT) >= STOP_Y_AREA)
                    {
                        // The break fires when one more row would reach STOP_Y_AREA. cambioPagina
                        // is set to true, and it goes back to the caller through ref if no further
                        // row clears it.
                        cambioPagina = true;
                        CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                        y = y + (ROW_HEIGHT);
                    }
                }
            }

            // One empty row separates this course from whatever the caller prints next.
            y = y + (ROW_HEIGHT);

        }

        /// <summary>
        /// Draws the "Percorso:" title at x 2. A non-empty annullata text is drawn at x 10, with
        /// its motivo 0.35 higher in FontSmall, and a non-empty arrivati is drawn through
        /// DrawTextRight at x 19. The only call in this file passes empty strings, so only the
        /// title appears there.
        /// </summary>
        private void AggiungiIntestazionePercorso(XGraphics gfx, ref double y, string percorso, string arrivati, string annullata, string motivo)
        {
            gfx.DrawString(LMP.T("Percorso:") + " " + percorso, FontIntestazioneUnicode, XBrushes.Black, 2, y);

            // se categoria annullata
            if (!string.IsNullOrEmpty(annullata))
            {
                gfx.DrawString(annullata, FontIntestazioneUnicode, XBrushes.Black, 10, y);
                gfx.DrawString(motivo, FontSmall, XBrushes.Black, 10, y - 0.35);
            }

            // elenco categorie
            if (!string.IsNullOrEmpty(arrivati))
            {
                DrawTextRight(gfx, Font, 19, y, arrivati);
            }
        }

        /// <summary>
        /// Column labels for StampaAtletaClassificaPercorso. Each label's x sits near the matching
        /// row value, so moving a column means editing both methods.
        /// </summary>
        private void IntestazioneClassificaPercorso(XGraphics gfx, ref double y)
        {
            PdfSharp.Drawing.XFont f = FontHeader10B;
            gfx.DrawString(LMP.T("Pos."), f, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("P.C."), f, XBrushes.Black, 2.5, y);
            gfx.DrawString(LMP.T("Nome"), f, XBrushes.Black, 3.5, y);
            StampaDataHeader(gfx, 8.5, y, true, f);

            gfx.DrawString(LMP.T("Società"), f, XBrushes.Black, 10.1, y);
            gfx.DrawString(LMP.T("Naz"), f, XBrushes.Black, 14.8, y);
            gfx.DrawString(LMP.T("Categoria"), f, XBrushes.Black, 15.8, y);
            gfx.DrawString(LMP.T("Tempo"), f, XBrushes.Black, 18, y);
        }

        /// <summary>
        /// Stampa un atleta della classifica di percorso.
        /// </summary>
        private void StampaAtletaClassificaPercorso(XGraphics gfx, ref double y, DatiAtleta atleta, bool mostraPunti)
        {
            // Stampo la posizione
            string pos = "";
            // sposca holds the athlete's position within the category, read from the
            // "class.poscat" entry in MyData. It is empty when that key is missing and "-" when
            // the athlete is not classified.
            string sposca = "";
            if (atleta.Situazione == TypeSituazione.CLA
                && atleta.Posizione != 0)
            {
                // A SubJudice athlete gets a trailing "*". For example, Posizione 5 prints "5*",
                // and an unclassified SubJudice athlete prints "-*".
                pos = string.Format("{0}{1}", atleta.Posizione, atleta.SubJudice ? "*" : "");
                sposca = atleta.MyData.ContainsKey("class.poscat") ? atleta.MyData["class.poscat"].ToString() : "";
            }
            else
            {
                pos = string.Format("-{0}", atleta.SubJudice ? "*" : "");
                sposca = "-";
            }
            // The two values go through DrawTextRight at x 2 and 3, under the "Pos." and "P.C."
            // labels.
            DrawTextRight(gfx, Font, 2, y, pos);
            DrawTextRight(gfx, Font, 3, y, sposca);

            // Stampo il Cognome Nome
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome(), 4.9), Font, XBrushes.Black, 3.6, y);

            // Stampo la data di nascita
            StampaData(gfx, atleta, 8.7, y, true, null);

            // Stampo la Societa
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa, 4.6), Font, XBrushes.Black, 10.2, y);

            // Stampo la NAZIONE
            StampaNazione(gfx, atleta, 15, y);

            // Stampo la Categoria
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.Categoria, 2), Font, XBrushes.Black, 15.8, y);

            // Stampo il tempo realizzato
            if (atleta.Situazione == TypeSituazione.CLA)
            {
                // Same time and status logic as the score row, but in the column at x 18 that
                // follows the category.
                gfx.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 18, y);
            }
            else
            {
                if (atleta.Posizione == 0)
                {
                    if (atleta.TempoTotale.TotalSeconds > 0)
                    {
                        gfx.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 18, y);
                    }
                    else
                    {
                        gfx.DrawString("--:--:--", Font, XBrushes.Black, 18, y);                        
                    }
                }
                else
                {
                    gfx.DrawString(Obterex.Engine.Utils.Instance.GetDescrizioneStato(atleta.Situazione), FontSmall, XBrushes.Black, 18, y);
                }
            }

            y = y + ROW_HEIGHT;
        }

        #endregion

        #region ATOMI GSS
        /// <summary>
        /// Team GSS ranking for one category, with a fixed "CLASSIFICA SOCIETA'" page title. Unlike
        /// the athlete sections, a new page here starts exactly at START_Y_AREA_PRINT, with no
        /// extra ROW_HEIGHT added.
        /// </summary>
        private void ExpPDFClassificaSocietaCategoriaGSS(PdfDocument document, DatiCategoria categoria, ref double sngY, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa)
        {
            // nuova pagina se manca poco a colpire la fine dello spazio utile
            if (sngY + (1.2) >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx);
                sngY = START_Y_AREA_PRINT;
                cambioPagina = false;
            }

            // scrivo intestazione
            AggiungiIntestazioneCategoria(gfx, ref sngY, categoria.Nome, "", "", "", true, "");
            // intestazione classifica
            sngY += 0.8;

            // The header takes sngY by value, so the row height has to be added here.
            IntestazioneClassificaSocietaGSS(gfx, sngY);
            sngY = sngY + (ROW_HEIGHT);

            // ciclo classifica team
            foreach (DatiSocieta s in Gara.ClassificaSocietaGSS(categoria))
            {
                // After a page break, the category is repeated with a "..." prefix and the column
                // header is redrawn before the next team.
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome, FontIntestazioneUnicode, XBrushes.Black, 2, sngY);
                    sngY += 0.8;
                    IntestazioneClassificaSocietaGSS(gfx, sngY);
                    sngY = sngY + (ROW_HEIGHT);
                    cambioPagina = false;
                }
                // posizione
                gfx.DrawString(s.Posizione.ToString(), Font, XBrushes.Black, 1.5, sngY);
                // nome
                string str = TroncaStringa(gfx, Font, s.Nome, 5.4); 
                gfx.DrawString(str, Font, XBrushes.Black, 2.5, sngY);
                // nomi atleti
                string strAtleti = "";
                string strPunti = "";
                // Reads the first three GSS slots, 0 to 2, and skips null ones. Separators are
                // added only once text already exists, so there is never a leading separator. For
                // example, athletes A and B with points 12 and 8 give "A - B" and "12-8".
                for (int i = 0; i <= 2; i++)
                {
                    DatiAtleta a = s.GSS.GetAtleta(i);
                    if (a != null)
                    {
                        if (!string.IsNullOrEmpty(strAtleti))
                        {
                            strAtleti += " - ";
                            strPunti += "-";
                        }
                        strAtleti += (a.GetNome());

                        // StampaPuntiParzialiGSS chooses between each athlete's points and the
                        // text returned by GetPosizioneOrSituazione.
                        if (MyEngine.Instance.Opzioni.StampaPuntiParzialiGSS)
                        {
                            strPunti += a.Punti.ToString();
                        }
                        else
                        {
                            strPunti += GetPosizioneOrSituazione(a);
                        }
                    }
                }
                // Names go in FontSmall at x 8 through TroncaStringa with 8.3, and the partials go
                // at x 16.5 with 10. The team total follows at 18.3 in the regular Font.
                string atleti = TroncaStringa(gfx, FontSmall, strAtleti, 8.3);
                gfx.DrawString(atleti, FontSmall, XBrushes.Black, 8, sngY);
                string pstr = TroncaStringa(gfx, FontSmall, strPunti, 10);
                gfx.DrawString(pstr, FontSmall, XBrushes.Black, 16.5, sngY);
                gfx.DrawString(s.Punti.ToString(), Font, XBrushes.Black, 18.3, sngY);

                sngY = sngY + (ROW_HEIGHT);

                // se finito lo spazio, nuova pagina
                if (sngY + (ROW_HEIGHT) >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx);
                    sngY = START_Y_AREA_PRINT;
                }
            }


            // Leaves a 0.8 gap after the category so the next section's title is separated.
            sngY = sngY + 0.8;
        }

        /// <summary>
        /// Day-column header for a multi-day team ranking. Up to 6 days, each day gets its own
        /// "Giorno n" column at 10.8 + t * 1.5. With more than 6 days there are always six columns,
        /// each listing the days that share the same slot. "Totale" and a rule line close the
        /// header, and sngY is by value, so the caller's y is unchanged.
        /// </summary>
        private void IntestazioneClassificaSocietaMD(XGraphics gfx, double sngY, int numGare)
        {
            gfx.DrawString(LMP.T("Pos."), FontSmall, XBrushes.Black, 0.6, sngY);
            gfx.DrawString(LMP.T("Società"), FontSmall, XBrushes.Black, 2, sngY);
            if (numGare > 6)
            {
                for (int t = 0; t < 6; t++)
                {
                    int t2 = t + 1;
                    string gs = "";
                    // Steps by 6 to collect the days for column t. With numGare 14, column 0 gets
                    // "1/7/13", column 1 gets "2/8/14" and column 5 gets "6/12".
                    while (t2 <= numGare)
                    {
                        gs = string.Format("{0}{1}{2}", gs, string.IsNullOrEmpty(gs) ? "" : "/", t2);
                        t2 += 6;
                    }
                    // The "Giorno " prefix is kept only below 19 days. Labels are drawn in Font06
                    // through DrawTextRight at the same x values as in the six-day case.
                    string intestat = string.Format("{0}{1}", numGare < 19 ? (LMP.T("Giorno") + " ") : "", gs);
                    DrawTextRight(gfx, Font06, 10.8 + t * 1.5, sngY, intestat);
                }
            }
            else
            {
                for (int t = 0; t < numGare; t++)
                {
                    string gsStr = LMP.T("Giorno {0}", t + 1);
                    DrawTextRight(gfx, FontSmall, 10.8 + t * 1.5, sngY, gsStr);
                }
            }
            gfx.DrawString(LMP.T("Totale"), FontSmall, XBrushes.Black, 19.4, sngY);

            // linea
            sngY += 0.1;
            // The rule is drawn 0.1 below the labels, from x 0.5 to 20.5, with a 0.03-wide black
            // pen.
            PdfSharp.Drawing.XPen matita = new PdfSharp.Drawing.XPen(XColors.Black, 0.03);
            gfx.DrawLine(matita, 0.5, sngY, 20.5, sngY);
        }

        /// <summary>
        /// Header shared by both GSS sections. Its x positions (1.5, 2.5, 8, 16.5, 18.3) match the
        /// values drawn in their rows.
        /// </summary>
        private void IntestazioneClassificaSocietaGSS(XGraphics gfx, double sngY)
        {
            PdfSharp.Drawing.XFont f = FontHeader10B;
            gfx.DrawString(LMP.T("Pos."), f, XBrushes.Black, 1.5, sngY);
            gfx.DrawString(LMP.T("Società"), f, XBrushes.Black, 2.5, sngY);
            gfx.DrawString(LMP.T("Gruppo"), f, XBrushes.Black, 8, sngY);
            gfx.DrawString(LMP.T("Parziali"), f, XBrushes.Black, 16.5, sngY);
            gfx.DrawString(LMP.T("Punti"), f, XBrushes.Black, 18.3, sngY);
        }

        /// <summary>
        /// Same page and header flow as the team GSS section, but each row is a DatiStaffetta group
        /// from ClassificaGruppiGSS.
        /// </summary>
        private void ExpPDFClassificaGruppiCategoriaGSS(PdfDocument document, DatiCategoria categoria, ref double sngY, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa)
        {
            // nuova pagina se manca poco a colpire la fine dello spazio utile
            if (sngY + (1.2) >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx);
                sngY = START_Y_AREA_PRINT;
                cambioPagina = false;
            }

            // scrivo intestazione
            AggiungiIntestazioneCategoria(gfx, ref sngY, categoria.Nome, "", "", "", true, "");
            // intestazione classifica
            sngY += 0.8;

            IntestazioneClassificaSocietaGSS(gfx, sngY);
            sngY = sngY + (ROW_HEIGHT);

            // PosizioniValideGSS is passed to every group's name, points and position helpers.
            // Above 4, names and partials use Font06, otherwise Font07.
            int gss_posvalidi = MyEngine.Instance.Opzioni.PosizioniValideGSS;
            PdfSharp.Drawing.XFont f = gss_posvalidi > 4 ? Font06 : Font07;
            // ciclo classifica team
            foreach (DatiStaffetta s in Gara.ClassificaGruppiGSS(categoria))
            {
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome, FontIntestazioneUnicode, XBrushes.Black, 2, sngY);
                    sngY += 0.8;
                    IntestazioneClassificaSocietaGSS(gfx, sngY);
                    sngY = sngY + (ROW_HEIGHT);
                    cambioPagina = false;
                }
                // posizione
                gfx.DrawString(s.Posizione.ToString(), Font, XBrushes.Black, 1.5, sngY);
                // nome
                string str = TroncaStringa(gfx, Font, s.Nome, 5.4); 
                gfx.DrawString(str, Font, XBrushes.Black, 2.5, sngY);
                string atleta_str = s.GetNomiGSS(gss_posvalidi);
                string atleta = TroncaStringa(gfx, f, atleta_str, 8.3);
                gfx.DrawString(atleta, f, XBrushes.Black, 8, sngY);

                //nel caso bisogna stampare i punti parziali e non le posizioni..
                string strtempi;
                // StampaPuntiParzialiGSS selects partial points or positions, the same choice the
                // team section makes per athlete.
                if (MyEngine.Instance.Opzioni.StampaPuntiParzialiGSS)
                {
                    strtempi = s.GetPuntiStringaGSS(gss_posvalidi);
                }
                else
                {
                    strtempi = s.GetPosizioniGSS(gss_posvalidi);
                }
                // The partials column is drawn at x 16.5 through TroncaStringa with 1.7. The group
                // total comes from PuntiGSS.
                string tempi = TroncaStringa(gfx, f, strtempi, 1.7);
                gfx.DrawString(tempi, f, XBrushes.Black, 16.5, sngY);
                gfx.DrawString(s.PuntiGSS.ToString(), Font, XBrushes.Black, 18.3, sngY);

                sngY = sngY + (ROW_HEIGHT);

                // se finito lo spazio, nuova pagina
                if (sngY + (ROW_HEIGHT) >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx);
                    sngY = START_Y_AREA_PRINT;
                }
            }


            sngY = sngY + 0.8;
        }

        #endregion

        #region ATOMI TRAIL-RUNNING

        /// <summary>
        /// Trail ranking for a plain or merged category. Both branches for a merged category call
        /// the same GetPosizioniTrail. StampaNomeGriglie only turns on the extra original-category
        /// column. Any other ICategoria type leaves atleti null, and the method returns before
        /// creating a page or moving y.
        /// </summary>
        private void CreaPDFClassificaCategoriaTrail(PdfDocument document, ICategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaPodio)
        {
            bool stampa_cat_originale = false;
            List<DatiAtleta> atleti = null;

            if (categoria is DatiCategoria)
            {
                atleti = Gara.GetPosizioniTrail(categoria as DatiCategoria);
            }
            if (categoria is DatiCategoriaAccorpata)
            {
                if ((categoria as DatiCategoriaAccorpata).StampaNomeGriglie)
                {
                    atleti = Gara.GetPosizioniTrail(categoria as DatiCategoriaAccorpata);
                    stampa_cat_originale = (categoria as DatiCategoriaAccorpata).StampaNomeGriglie;
                }
                else
                {
                    atleti = Gara.GetPosizioniTrail(categoria as DatiCategoriaAccorpata);
                }
            }
            if (atleti == null) return;

            // se non c'è più spazio, vado subito a capo..
            if (y + (1.2) >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                cambioPagina = false;
                y = y + (ROW_HEIGHT);
            }
            // The annulled text and reason reach the category title only when Annullata is set.
            // Otherwise empty strings keep that part of the title blank.
            string ann = categoria.Annullata ? categoria.TestoAnnullata : "";
            string mot = categoria.Annullata ? categoria.MotivoAnnullata : "";
            // scrivo intestazione categoria
            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", ann, mot, false, "");
            // intestazione classifica
            y += 0.8;

            // The header gets the same TrailMode and catOriginale flags as each row, so their
            // optional columns stay in step.
            IntestazioneClassificaTrail(gfx, ref y, Gara.TrailMode, stampa_cat_originale);
            y += (ROW_HEIGHT);

            

            // For a category annulled as not classified, the list is sorted by name and every
            // athlete's Posizione is set to 0. Rows then show a status instead of a number, and in
            // podium mode nothing passes the position > 0 filter.
            if (categoria.Annullata && categoria.AnnullataNC)
            {
                atleti.Sort(new OrdinaPerNome());
                foreach (var atleta in atleti)
                {
                    atleta.Posizione = 0;
                }
            }

            // ciclo atleti
            foreach (DatiAtleta atleta in atleti)
            {
                // Same podium filter as the course ranking, applied to positions after any reset
                // above.
                if (!stampaPodio || (atleta.Posizione <= MyEngine.Instance.Opzioni.PosizioniPodio && atleta.Posizione > 0))
                {
                    if (cambioPagina)
                    {
                        gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome, FontIntestazioneUnicode, XBrushes.Black, 2, y);
                        y = y + 0.8;
                        IntestazioneClassificaTrail(gfx, ref y, Gara.TrailMode, stampa_cat_originale);
                        y = y + (ROW_HEIGHT);
                        cambioPagina = false;
                    }

                    // dati atleta
                    StampaAtletaClassificaTrail(gfx, ref y, atleta, Gara.TrailMode, stampa_cat_originale);

                    // se finito lo spazio, nuova pagina
                    if (y + (ROW_HEIGHT) >= STOP_Y_AREA)
                    {
                        cambioPagina = true;
                        CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                        y = y + (ROW_HEIGHT);
                    }
                }
            }

            y = y + (ROW_HEIGHT);
        }

        /// <summary>
        /// Scrive l'intestazione della classifica del trail.
        /// </summary>
        /// <param name="gfx">oggetto di disegno</param>
        /// <param name="y">posizione y corrente</param>
        /// <param name="mode">modalita di classifica del trail</param>
        /// <param name="catOriginale">indica se devo stampare la categoria originale</param>
        private void IntestazioneClassificaTrail(XGraphics gfx, ref double y, TrailMode mode, bool catOriginale)
        {
            PdfSharp.Drawing.XFont f = FontHeader10B;
            gfx.DrawString(LMP.T("Pos."), f, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Nome"), f, XBrushes.Black, 2.4, y);
            StampaDataHeader(gfx, 8, y, true, f);
            gfx.DrawString(LMP.T("Società"), f, XBrushes.Black, 9.5, y);
            gfx.DrawString(LMP.T("Naz"), f, XBrushes.Black, 13.9, y);
            // The penalty and points columns exist only in PreO and Sprint.
            // This condition must match the one in StampaAtletaClassificaTrail.
            if (mode == TrailMode.PreO || mode == TrailMode.Sprint)
            {
                gfx.DrawString(LMP.T("Penalità"), f, XBrushes.Black, 14.8, y);
                gfx.DrawString(LMP.T("Punti"), f, XBrushes.Black, 16.2, y);
            }

            gfx.DrawString(LMP.T("Tempo"), f, XBrushes.Black, 17.4, y);
            // The "Cat." label is drawn only when catOriginale is set, matching the NomeBreve
            // column at the end of each row.
            if (catOriginale)
            {
                gfx.DrawString(LMP.T("Cat."), f, XBrushes.Black, 18.8, y);
            }
        }

        private void StampaAtletaClassificaTrail(XGraphics gfx, ref double y, DatiAtleta atleta, TrailMode mode, bool catOriginale)
        {
            // Stampo la posizione
            string pos = "";
            // Unclassified athletes, or athletes reset to position 0, show the text from
            // GetSituazione instead of "-".
            if (atleta.Situazione == TypeSituazione.CLA
                && atleta.Posizione != 0)
            {
                pos = atleta.Posizione.ToString();
            }
            else
            {
                pos = GetSituazione(atleta.Situazione);
            }
            DrawTextRight(gfx, Font, 2.1, y, pos);

            // Stampo il Nome
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome(), 6.5), Font, XBrushes.Black, 2.5, y);

            // Stampo la data di nascita
            StampaData(gfx, atleta, 8.2, y, true, null);

            // Stampo la Societa
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa, 4.3), Font, XBrushes.Black, 9.5, y);

            // Stampo la NAZIONE
            StampaNazione(gfx, atleta, 14.1, y);

            // Stampo le proprietà di trail
            if (mode == TrailMode.PreO || mode == TrailMode.Sprint)
            {
                // Penalties and points are drawn through DrawTextRight at 15.6 and 17, under the
                // "Penalità" and "Punti" labels.
                DrawTextRight(gfx, Font, 15.6, y, atleta.PenalitaTrail.ToString());
                DrawTextRight(gfx, Font, 17, y, atleta.PunteggioTrail.ToString());
            }

            if (mode == TrailMode.Sprint)
            {
                // TempoTrail is treated as a number of minutes and multiplied by 60 * 1000
                // milliseconds. The product is cast to long ticks, so any fraction below one tick
                // is dropped.
                TimeSpan ts = new TimeSpan((long)(TimeSpan.TicksPerMillisecond * atleta.TempoTrail * 60 * 1000));
                // Shows the time as total minutes and two-digit seconds. For example, a TempoTrail
                // of 83.25 becomes 1h 23m 15s and prints as "83.15". Days, Hours and Minutes all
                // go into the minute count.
                string res = string.Format("{0}.{1:D2}", (((ts.Days * 24 + ts.Hours) * 60) + ts.Minutes), ts.Seconds);
                DrawTextRight(gfx, Font, 18.4, y, res);
                // CompensazioneTrail is shown as a percentage by multiplying it by 100. For
                // example, 0.5 prints "50%", in FontSmall at x 19.4.
                DrawTextRight(gfx, FontSmall, 19.4, y, string.Format("{0}%", atleta.CompensazioneTrail * 100));
            }
            else
            {
                // In any mode other than Sprint, the raw TempoTrail value is printed with no
                // conversion.
                DrawTextRight(gfx, Font, 18.4, y, atleta.TempoTrail.ToString());
            }
            if (catOriginale)
            {
                // The athlete's Categoria is looked up in the race. Its NomeBreve is printed only
                // when the lookup returns a category, so an unknown name leaves the cell empty.
                DatiCategoria c = Gara.GetCategoria(atleta.Categoria);
                if (c != null)
                {
                    gfx.DrawString(c.NomeBreve, FontSmall, XBrushes.Black, 18.9, y);
                }
            }

            // Same row advance as the other row methods. The caller's page-break check relies on
            // it.
            y = y + ROW_HEIGHT;
        }

        #endregion

        #region ATOMI PURSUIT

        /// <summary>
        /// Pursuit ranking for one category, with the same page, title, header and podium flow as
        /// the trail section. The title carries the annulled text and reason only when the category
        /// is annulled.
        /// </summary>
        private void CreaPDFClassificaCategoriaPursuit(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaPodio)
        {
            // se non c'è più spazio, vado subito a capo..
            if (y + (1.2) >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                cambioPagina = false;
                y = y + (ROW_HEIGHT);
            }
            string ann = categoria.Annullata ? categoria.TestoAnnullata : "";
            string mot = categoria.Annullata ? categoria.MotivoAnnullata : "";
            // scrivo intestazione categoria
            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", ann, mot, false, "");
            // intestazione classifica
            y += 0.8;

            IntestazioneClassificaPursuit(gfx, ref y);
            y += (ROW_HEIGHT);

            // The list is fetched after the headers are drawn, so an empty list still leaves the
            // title and column header on the page.
            List<DatiAtleta> elenco = Gara.GetPosizioniPursuit(categoria);

            // Same annulled-as-not-classified handling as the trail section: the list is sorted by
            // name and each athlete's Posizione is set to 0 before printing.
            if (categoria.Annullata && categoria.AnnullataNC)
            {
                elenco.Sort(new OrdinaPerNome());
                foreach (var atleta in elenco)
                {
                    atleta.Posizione = 0;
                }
            }

            // ciclo atleti
            foreach (DatiAtleta atleta in elenco)
            {
                // Podium filter: only positions 1 to PosizioniPodio print in podium mode, so
                // athletes reset to 0 above never appear there.
                if (!stampaPodio || (atleta.Posizione <= MyEngine.Instance.Opzioni.PosizioniPodio && atleta.Posizione > 0))
                {
                    if (cambioPagina)
                    {
                        gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome, FontIntestazioneUnicode, XBrushes.Black, 2, y);
                        y = y + 0.8;
                        IntestazioneClassificaPursuit(gfx, ref y);
                        y = y + (ROW_HEIGHT);
                        cambioPagina = false;
                    }

                    // dati atleta
                    StampaAtletaClassificaPursuit(gfx, ref y, atleta);

                    // se finito lo spazio, nuova pagina
                    if (y + (ROW_HEIGHT) >= STOP_Y_AREA)
                    {
                        // Page break when the next row would reach STOP_Y_AREA. The new page
                        // starts one row below START_Y_AREA_PRINT, and cambioPagina triggers the
                        // continuation header.
                        cambioPagina = true;
                        CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                        y = y + (ROW_HEIGHT);
                    }
                }
            }

            // A trailing empty row separates this category from the next section drawn on the same
            // page.
            y = y + (ROW_HEIGHT);

        }

        #endregion


        #endregion
    }
}

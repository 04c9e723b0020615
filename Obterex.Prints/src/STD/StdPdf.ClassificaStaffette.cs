/*
 * Renders relay standings and per-club relay rosters into PDF pages. Every renderer shares the
 * same state by ref with its caller: the vertical cursor y, the current page and graphics, and the
 * cambioPagina flag. The two public export methods create the document and its first page, then
 * walk categories or clubs and hand each one to a renderer. After that they number the pages,
 * save, and return false if any exception occurs. A renderer checks for free space before it
 * starts a block and again after each relay, opening a new page and raising cambioPagina so the
 * next relay reprints its headers.
 */
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        #region Classifica Staffette
        /// <summary>
        /// Gara.AbilitaFrazioni picks the renderer. When it is on, the frazioni variant runs, which
        /// clamps frazione to Frazionisti × FrazioniAtleta and ranks through
        /// GetClassificaStaffetteFrazioni; otherwise the normal variant runs. Both receive y, gfx,
        /// page and cambioPagina by ref, so the caller continues exactly where the category ended.
        /// </summary>
        private void ClassificaStaffetteCategoria(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, string intestazione, int frazione = 0)
        {
            if (Gara.AbilitaFrazioni)
            {
                ClassificaStaffetteCategoriaFrazioni(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, intestazione, frazione);
            }
            else
            {
                ClassificaStaffetteCategoriaNormale(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, intestazione, frazione);
            }
        }

        /// <summary>
        /// Draws one category's relay standings: a category title, a column header, then for each
        /// relay a summary row followed by one row per leg. frazione 0 prints the full result. A
        /// positive frazione prints the standing after that leg and lists only legs up to it.
        /// </summary>
        private void ClassificaStaffetteCategoriaNormale(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, string intestazione, int frazione = 0)
        {
            // At least three rows (title plus a first line) must fit before STOP_Y_AREA. Otherwise
            // a new portrait page is opened and y is set one row below START_Y_AREA_PRINT, the
            // same reset used everywhere in this class.
            if (y + (ROW_HEIGHT * 3) > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T(intestazione), dataStampa, out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }

            // The cancellation text and reason are passed only for an annulled category, so other
            // categories get empty strings in those slots.
            var testoAnnullata = categoria.Annullata ? categoria.TestoAnnullata : "";
            var motivoAnnullata = categoria.Annullata ? categoria.MotivoAnnullata : "";

            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", testoAnnullata, motivoAnnullata);
            y += ROW_HEIGHT * 2;

            IntestazioneClassificaCategorieStaffette(gfx, ref y);
            y += ROW_HEIGHT;

            // Bracketed per-leg positions appear only on full standings. A partial print (frazione
            // > 0) never asks for them, even with StampaParzialiStaffette enabled.
            var parziali = frazione > 0 ? false : MyEngine.Instance.Opzioni.StampaParzialiStaffette;
            if (parziali)
            {
                // Leg positions and partials are computed before GetClassificaStaffette runs, so
                // the Parziali entries and PosizioneFrazione values read below are filled for this
                // category.
                Gara.CalcolaPosizioniFrazioni(categoria);
                Gara.CalcolaParzialiStaffette(categoria);
            }
            // Asking for leg 5 in a 3-runner category becomes leg 3, the standing after the last
            // leg.
            if (frazione > categoria.Frazionisti)
            {
                frazione = categoria.Frazionisti;
            }

            var classificaStaffette = Gara.GetClassificaStaffette(categoria, frazione);
            foreach (var staffetta in classificaStaffette)
            {
                // cambioPagina is true when the previous relay forced a page break. The top of the
                // new page then gets a "...Categoria:" continuation line and the column header
                // before the first relay drawn there.
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), Font, XBrushes.Black, 2, y);
                    y += ROW_HEIGHT * 2;
                    IntestazioneClassificaCategorieStaffette(gfx, ref y);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }

                XPen pen = new XPen(XColors.Black, 0.025);
                // Thin separator drawn 0.3 above the summary row's baseline, spanning x from 1 to
                // 20.
                gfx.DrawLine(pen, 1, y - 0.3, 20, y - 0.3);

                // In a partial print the status comes from the relay's partial at the requested
                // leg when one exists; otherwise the relay's overall status is kept.
                var situazione = staffetta.Situazione;
                if (frazione > 0 && staffetta.Parziali.ContainsKey(frazione))
                {
                    situazione = staffetta.Parziali[frazione].Situazione;
                }
                // Position column rules. Leg-1 partials use the small font on the row baseline;
                // full prints and later-leg partials use the large bold font, lowered by 0.6. A
                // relay with fewer athletes than Frazionisti shows "--" even when classified, and
                // so does any relay that is not classified.
                if (situazione == TypeSituazione.CLA)
                {
                    if (frazione == 1)
                    {
                        if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        {
                            DrawTextRight(gfx, FontSmall, 2.2, y, "--");
                        }
                        else
                        {
                            DrawTextRight(gfx, FontSmall, 2.2, y, staffetta.Posizione.ToString());
                        }
                    }
                    else
                    {
                        if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        {
                            DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6D, "--");
                        }
                        else
                        {
                            DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6D, staffetta.Posizione.ToString());
                        }
                    }
                }
                else
                {
                    if (frazione == 1)
                    {
                        DrawTextRight(gfx, FontSmall, 2.2, y, "--");
                    }
                    else
                    {
                        DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6D, "--");
                    }
                }
                // Relay name and club name are cut by TroncaStringa to their measured column
                // widths so they don't overlap the columns at x 11 and 17.8.
                gfx.DrawString($"N°: " + $"{ staffetta.Pettorale}", FontSmall, XBrushes.Black, 2.8, y);
                string nome = TroncaStringa(gfx, FontSmall, staffetta.Nome, STAT_COL_WIDTH-0.9 );
                gfx.DrawString(nome, FontSmall, XBrushes.Black, 5, y);
                string societa = TroncaStringa(gfx, FontSmall, staffetta.GetNomeSocieta(), STAT_COL_WIDTH);
                gfx.DrawString(societa, FontSmall, XBrushes.Black, 11, y);
                // Time column at x 17.8. Full standings print "Incompleta" for short relays;
                // otherwise they print the total time, with " L" appended when
                // ClassStaffettaLancio is on and the relay has Lancio. Partial prints show the
                // partial time at that leg, or nothing if the relay has no partial there.
                // Unclassified relays show their status description instead.
                if (situazione == TypeSituazione.CLA)
                {
                    if (frazione == 0)
                    {
                        if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        {
                            gfx.DrawString(LMP.T("Incompleta"), FontSmall, XBrushes.Black, 17.8, y);
                        }
                        else
                        {
                            var strTempo = Utils.Instance.TsToString(staffetta.TempoTotale);
                            if (MyEngine.Instance.Opzioni.ClassStaffettaLancio && staffetta.Lancio)
                            {
                                strTempo += " L";
                            }
                            gfx.DrawString(strTempo, FontSmall, XBrushes.Black, 17.8, y);
                        }
                    }
                    else
                    {
                        if (staffetta.Parziali.ContainsKey(frazione))
                        {
                            var strTempo = Utils.Instance.TsToString(staffetta.Parziali[frazione].Tempo);
                            gfx.DrawString(strTempo, FontSmall, XBrushes.Black, 17.8, y);
                        }
                    }
                }
                else
                {
                    var strStato = Utils.Instance.GetDescrizioneStato(situazione);
                    gfx.DrawString(strStato, FontSmall, XBrushes.Black, 17.8, y);
                }

                y += ROW_HEIGHT;

                // fraz numbers the legs in the order GetAtleti returns them. tempo sums each
                // athlete's TempoTotale so the column at x 16 shows running relay time: leg times
                // of 600 s and 690 s print as 600 s, then 1290 s.
                int fraz = 0;
                var tempo = new System.TimeSpan(0, 0, 0);
                foreach (var atleta in staffetta.GetAtleti())
                {
                    fraz++;
                    // In a partial print, athletes past the requested leg are not drawn, but fraz
                    // still counts them, so the filler loop below starts after the last athlete,
                    // not after frazione.
                    if (frazione <= 0 || fraz <= frazione)
                    {
                        DrawTextRight(gfx, Font, 3, y, fraz.ToString());
                        DrawTextRight(gfx, Font, 4, y, atleta.GetPettorale(Gara).ToString());
                        string cognome = TroncaStringa(gfx, Font, atleta.GetNome(), 6.5);
                        gfx.DrawString(cognome, Font, XBrushes.Black, 5, y);
                        StampaNazione(gfx, atleta, 11.2, y);
                        gfx.DrawString(atleta.CodiceSocieta.ToString("D4"), Font, XBrushes.Black, 12, y);
                        tempo = tempo.Add(atleta.TempoTotale);

                        // The cumulative column follows the relay status (situazione), while the
                        // individual column follows the athlete's own Situazione. An unclassified
                        // relay therefore shows "--" cumulatively even beside a classified
                        // athlete's time.
                        if (situazione == TypeSituazione.CLA)
                        {
                            string posizione = "";
                            // The bracketed relay position is looked up in Parziali by the
                            // athlete's Frazione, not by the row counter fraz.
                            if (parziali && staffetta.Parziali.ContainsKey(atleta.Frazione))
                            {
                                posizione = $"({staffetta.Parziali[atleta.Frazione].Posizione})";
                            }
                            gfx.DrawString(Utils.Instance.TsToString(tempo) + " " + posizione, FontSmall, XBrushes.Black, 16, y);
                        }
                        else
                        {
                            gfx.DrawString("--", FontSmall, XBrushes.Black, 16, y);
                        }
                        if (atleta.Situazione == TypeSituazione.CLA)
                        {
                            string posizione = "";
                            // PosizioneFrazione, the athlete's rank within its leg, is shown in
                            // brackets only when parziali is on.
                            if (parziali)
                            {
                                posizione = $"({atleta.PosizioneFrazione})";
                            }
                            gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale) + " " + posizione, Font, XBrushes.Black, 17.9, y);

                            // A sub judice athlete gets a "*SJ" mark at x 15, just left of the
                            // cumulative column.
                            if (atleta.SubJudice)
                            {
                                gfx.DrawString("*SJ", Font, XBrushes.Black, 15, y);
                            }
                        }
                        else
                        {
                            var strStato = Utils.Instance.GetDescrizioneStato(atleta.Situazione);
                            gfx.DrawString(strStato, Font, XBrushes.Black, 17.9, y);
                        }
                        y += ROW_HEIGHT;
                    }
                }
                // Legs without an athlete still get a numbered empty row, so every relay block has
                // Frazionisti leg rows. Example: 2 athletes in a 4-runner category prints rows 3
                // and 4 with only their numbers.
                for (int f = fraz + 1; f <= categoria.Frazionisti; f++)
                {
                    DrawTextRight(gfx, Font, 3, y, f.ToString());
                    y += ROW_HEIGHT;
                }
                // After each relay, if fewer than Frazionisti rows remain above STOP_Y_AREA, a new
                // page is opened and cambioPagina is raised so the next relay starts whole on it
                // with repeated headers. This also happens after the category's last relay.
                if (y > STOP_Y_AREA - (ROW_HEIGHT * categoria.Frazionisti))
                {
                    cambioPagina = true;
                    CreatePage(document, LMP.T(intestazione), dataStampa, out page, out gfx, PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }
            // Clearing the flag stops a break taken after the last relay from printing this
            // category's continuation line above the next category. Two blank rows then separate
            // categories.
            cambioPagina = false;
            y += ROW_HEIGHT * 2;
        }

        /// <summary>
        /// Same layout as the normal variant, for races with frazioni enabled. frazione is capped
        /// at Frazionisti × FrazioniAtleta, the standings come from GetClassificaStaffetteFrazioni,
        /// and leg positions are neither computed nor printed in brackets.
        /// </summary>
        private void ClassificaStaffetteCategoriaFrazioni(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, string intestazione, int frazione = 0)
        {
            if (y + (ROW_HEIGHT * 3) > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T(intestazione), dataStampa, out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }

            var testoAnnullata = categoria.Annullata ? categoria.TestoAnnullata : "";
            var motivoAnnullata = categoria.Annullata ? categoria.MotivoAnnullata : "";

            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", testoAnnullata, motivoAnnullata);
            y += ROW_HEIGHT * 2;

            IntestazioneClassificaCategorieStaffette(gfx, ref y);
            y += ROW_HEIGHT;

            // Example: 3 runners with 2 legs each allow frazione up to 6; a request for 8 becomes
            // 6.
            if (frazione > categoria.Frazionisti * categoria.FrazioniAtleta)
            {
                frazione = categoria.Frazionisti * categoria.FrazioniAtleta;
            }

            var classificaStaffette = Gara.GetClassificaStaffetteFrazioni(categoria, frazione);
            foreach (var staffetta in classificaStaffette)
            {
                if (cambioPagina)
                {
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), Font, XBrushes.Black, 2, y);
                    y += ROW_HEIGHT * 2;
                    IntestazioneClassificaCategorieStaffette(gfx, ref y);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }

                XPen pen = new XPen(XColors.Black, 0.025);
                gfx.DrawLine(pen, 1, y - 0.3, 20, y - 0.3);

                // Partial status lookup and fallback, as in the normal variant.
                var situazione = staffetta.Situazione;
                if (frazione > 0 && staffetta.Parziali.ContainsKey(frazione))
                {
                    situazione = staffetta.Parziali[frazione].Situazione;
                }
                // The position column follows the same font, offset and "--" rules as the normal
                // variant.
                if (situazione == TypeSituazione.CLA)
                {
                    if (frazione == 1)
                    {
                        if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        {
                            DrawTextRight(gfx, FontSmall, 2.2, y, "--");
                        }
                        else
                        {
                            DrawTextRight(gfx, FontSmall, 2.2, y, staffetta.Posizione.ToString());
                        }
                    }
                    else
                    {
                        if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        {
                            DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6D, "--");
                        }
                        else
                        {
                            DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6D, staffetta.Posizione.ToString());
                        }
                    }
                }
                else
                {
                    if (frazione == 1)
                    {
                        DrawTextRight(gfx, FontSmall, 2.2, y, "--");
                    }
                    else
                    {
                        DrawTextRight(gfx, FontHeader18B, 2.2, y + 0.6D, "--");
                    }
                }
                gfx.DrawString($"N°: " + $"{ staffetta.Pettorale}", FontSmall, XBrushes.Black, 2.8, y);
                string nome = TroncaStringa(gfx, FontSmall, staffetta.Nome, STAT_COL_WIDTH-0.9 );
                gfx.DrawString(nome, FontSmall, XBrushes.Black, 5, y);
                string societa = TroncaStringa(gfx, FontSmall, staffetta.GetNomeSocieta(), STAT_COL_WIDTH);
                gfx.DrawString(societa, FontSmall, XBrushes.Black, 11, y);
                // Time column: "Incompleta", total time with optional " L", the partial time at
                // the leg, or the status description, under the same conditions as the normal
                // variant.
                if (situazione == TypeSituazione.CLA)
                {
                    if (frazione == 0)
                    {
                        if (staffetta.NumeroAtleti < categoria.Frazionisti)
                        {
                            gfx.DrawString(LMP.T("Incompleta"), FontSmall, XBrushes.Black, 17.8, y);
                        }
                        else
                        {
                            var strTempo = Utils.Instance.TsToString(staffetta.TempoTotale);
                            if (MyEngine.Instance.Opzioni.ClassStaffettaLancio && staffetta.Lancio)
                            {
                                strTempo += " L";
                            }
                            gfx.DrawString(strTempo, FontSmall, XBrushes.Black, 17.8, y);
                        }
                    }
                    else
                    {
                        if (staffetta.Parziali.ContainsKey(frazione))
                        {
                            var strTempo = Utils.Instance.TsToString(staffetta.Parziali[frazione].Tempo);
                            gfx.DrawString(strTempo, FontSmall, XBrushes.Black, 17.8, y);
                        }
                    }

                }
                else
                {
                    var strStato = Utils.Instance.GetDescrizioneStato(situazione);
                    gfx.DrawString(strStato, FontSmall, XBrushes.Black, 17.8, y);
                }

                y += ROW_HEIGHT;

                // fraz counts athlete rows returned by GetAtleti and is compared directly with the
                // clamped frazione to decide which rows are drawn.
                int fraz = 0;
                var tempo = new System.TimeSpan(0, 0, 0);
                foreach (var atleta in staffetta.GetAtleti())
                {
                    fraz++;
                    if (frazione <= 0 || fraz <= frazione)
                    {
                        DrawTextRight(gfx, Font, 3, y, fraz.ToString());
                        DrawTextRight(gfx, Font, 4, y, atleta.GetPettorale(Gara).ToString());
                        string cognome = TroncaStringa(gfx, Font, atleta.GetNome(), 6.5);
                        gfx.DrawString(cognome, Font, XBrushes.Black, 5, y);
                        StampaNazione(gfx, atleta, 11.2, y);
                        gfx.DrawString(atleta.CodiceSocieta.ToString("D4"), Font, XBrushes.Black, 12, y);
                        tempo = tempo.Add(atleta.TempoTotale);

                        // Running relay time without a bracketed position, shown only while the
                        // relay itself is classified.
                        if (situazione == TypeSituazione.CLA)
                        {
                            gfx.DrawString(Utils.Instance.TsToString(tempo), FontSmall, XBrushes.Black, 16, y);
                        }
                        else
                        {
                            gfx.DrawString("--", FontSmall, XBrushes.Black, 16, y);
                        }
                        if (atleta.Situazione == TypeSituazione.CLA)
                        {
                            gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale), Font, XBrushes.Black, 17.9, y);

                            if (atleta.SubJudice)
                            {
                                gfx.DrawString("*SJ", Font, XBrushes.Black, 15, y);
                            }
                        }
                        else
                        {
                            var strStato = Utils.Instance.GetDescrizioneStato(atleta.Situazione);
                            gfx.DrawString(strStato, Font, XBrushes.Black, 17.9, y);
                        }
                        y += ROW_HEIGHT;
                    }
                }
                // Filler rows up to Frazionisti keep every relay block the same height.
                for (int f = fraz + 1; f <= categoria.Frazionisti; f++)
                {
                    DrawTextRight(gfx, Font, 3, y, f.ToString());
                    y += ROW_HEIGHT;
                }

                // Page break between relays when fewer than Frazionisti rows remain; the flag
                // makes the next relay reprint the headers.
                if (y > STOP_Y_AREA - (ROW_HEIGHT * categoria.Frazionisti))
                {
                    cambioPagina = true;
                    CreatePage(document, LMP.T(intestazione), dataStampa, out page, out gfx, PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }
            cambioPagina = false;
            y += ROW_HEIGHT * 2;
        }

        /// <summary>
        /// Column titles use the same x positions as the row renderers (1.8, 2.8, 5, 11, 17.8).
        /// trail switches the last title from "Tempo" to "Punti". y is only read here; callers
        /// advance it afterwards.
        /// </summary>
        private void IntestazioneClassificaCategorieStaffette(XGraphics gfx, ref double y, bool trail=false)
        {
            XFont FontHeader = Font;
            gfx.DrawString("Pos", FontHeader, XBrushes.Black, 1.8, y);
            gfx.DrawString("N°", FontHeader, XBrushes.Black, 2.8, y);
            gfx.DrawString("Staffetta", FontHeader, XBrushes.Black, 5, y);
            gfx.DrawString("Società", FontHeader, XBrushes.Black, 11, y);
            if (trail)
                gfx.DrawString("Punti", FontHeader, XBrushes.Black, 17.8, y);
                
            else
                gfx.DrawString("Tempo", FontHeader, XBrushes.Black, 17.8, y);
        }


        /// <summary>
        /// Builds the whole relay standings PDF at the given path. With tutte, every category in
        /// Gara.Categorie is drawn: single-runner categories (Frazionisti == 1) as an individual
        /// classification through CreaPDFClassificaCategoria, the rest as relays. Otherwise only
        /// categoria is drawn. When tutte is false and categoria is null, the document holds just
        /// the first page. Returns false when InizializzaPdf yields null or anything throws.
        /// </summary>
        public bool EsportaClassificaStaffette(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false, int frazione = 0)
        {
            try
            {
                var dataStampa = DateTime.Now;
                var cambioPagina = false;
                double y = START_Y_AREA_PRINT;
                // The title switches to the partial variant when frazione > 0; this translated
                // text is what the renderers receive as intestazione.
                var intestazione = frazione > 0 ? LMP.T("CLASSIFICA STAFFETTE PARZIALE") : LMP.T("CLASSIFICA STAFFETTE");
                PdfDocument doc = InizializzaPdf(strPercorsoFilePdf, LMP.T("Staffette"));
                if (doc == null)
                    return false;
                PdfPage page = null;
                XGraphics gfx = null;
                // The first page is created up front, so renderers always find a valid gfx and
                // page in their ref arguments.
                CreatePage(doc, intestazione, dataStampa, out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
                cambioPagina = false;

                if (tutte)
                {
                    int nCat = 0;
                    foreach (var cat in Gara.Categorie.Values)
                    {
                        // Single-runner categories are skipped when they are empty and
                        // NonStampareCatVuote is set, when IsEnableStampaClassifica rejects them,
                        // or when they are ludic and StampaClassificaLudico is off. Relay
                        // categories are not subject to these checks.
                        if (cat.Frazionisti == 1)
                        {
                            var lista = Gara.GetPosizioni(cat, MostraPunti());
                            if (((lista.Count <= 0) && MyEngine.Instance.Opzioni.NonStampareCatVuote) ||
                                !IsEnableStampaClassifica(cat) ||
                                (!MyEngine.Instance.Opzioni.StampaClassificaLudico && cat.Ludico))
                            {
                                continue;
                            }
                            var statistiche = this.GetStatisticheClassifica(cat, false);
                            CreaPDFClassificaCategoria(doc, lista, cat, statistiche, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, MostraPunti());
                        }
                        else
                        {
                            ClassificaStaffetteCategoria(doc, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, intestazione, frazione);
                        }

                        // With unaCategoriaPerPagina, a page break follows a category unless nCat
                        // marks it as the last. nCat rises only for categories that reach this
                        // point, because continue skips the increment, while the total it is
                        // compared with counts every category.
                        if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && nCat != Gara.Categorie.Values.Count - 1)
                        {
                            CreatePage(doc, intestazione, dataStampa, out page, out gfx, PageOrientation.Portrait);
                            y = START_Y_AREA_PRINT;
                            y += ROW_HEIGHT;
                        }
                        nCat++;
                    }
                }
                else if (categoria != null)
                {
                    ClassificaStaffetteCategoria(doc, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, intestazione, frazione);
                }

                // Page numbers are written over the graphics collected in Gfxs once all pages
                // exist, then the document is saved to the same path it was initialized with.
                PrintPagesNo(Gfxs);
                doc.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception)
            {
                // Any exception during layout or saving is swallowed and reported only as false.
                return false;
            }
        }
        #endregion

        #region Staffette per Società
        /// <summary>
        /// Builds a PDF of relay rosters grouped by club: every registered club when tutte is set,
        /// otherwise only datiSocieta. stampaVacanti decides whether vacant relays appear; its
        /// negation is the filter passed to GetAtletiSocieta and GetStaffetteSocieta. Returns false
        /// on initialization failure or any exception.
        /// </summary>
        public bool EsportaStaffetteSocieta(string strPercorsoFilePdf, bool tutte = true, DatiSocieta datiSocieta = null, bool unaCategoriaPerPagina = false, bool stampaVacanti = true)
        {
            try
            {
                var dataStampa = DateTime.Now;
                var cambioPagina = false;
                double y = START_Y_AREA_PRINT;
                PdfDocument doc = InizializzaPdf(strPercorsoFilePdf, LMP.T("Staffette"));
                if (doc == null)
                    return false;
                PdfPage page = null;
                XGraphics gfx = null;
                CreatePage(doc, LMP.T("STAFFETTE"), dataStampa,out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
                cambioPagina = false;

                if (tutte)
                {
                    var lsocs = Gara.GetSocietaIscritte();
                    int nSoc = 0;
                    foreach (var soc in lsocs)
                    {
                        // A club is printed when it has athletes under the vacancy filter, or
                        // always when NonStampareCatVuote is off. nSoc counts only printed clubs
                        // and is compared against the full lsocs.Count to skip the break after the
                        // last one.
                        if ((Gara.GetAtletiSocieta(soc, stampaVacanti == false).Count > 0) || !MyEngine.Instance.Opzioni.NonStampareCatVuote)
                        {
                            nSoc++;
                            CreaStaffetteSocieta(doc, soc, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaVacanti);

                            if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && nSoc != lsocs.Count)
                            {
                                CreatePage(doc, LMP.T("STAFFETTE"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                                y = START_Y_AREA_PRINT;
                                y += ROW_HEIGHT;
                            }

                            // Clearing the flag keeps a break taken inside the previous club from
                            // printing that club's continuation line above the next one.
                            cambioPagina = false;
                        }
                    }
                }
                else if (datiSocieta != null)
                {
                    CreaStaffetteSocieta(doc, datiSocieta, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaVacanti);
                }

                PrintPagesNo(Gfxs);
                doc.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Draws one club block: the club title, a column header, then for each relay a summary row
        /// (bib, name, category) followed by one row per athlete with SI card, date, nation,
        /// membership card, club code and start time. The block needs eight free rows before it
        /// starts.
        /// </summary>
        private void CreaStaffetteSocieta(PdfDocument document, DatiSocieta societa, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaVacanti = true)
        {
            if (y + (ROW_HEIGHT * 8) > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T("STAFFETTE"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }

            var strsoc =  GetStringSocieta(societa);
            gfx.DrawString(strsoc, FontHeader10B, XBrushes.Black, 2, y);
            y += ROW_HEIGHT * 2;

            IntestazioneGrigliaSocietaStaffette(gfx, ref y);
            y += ROW_HEIGHT;
            var staffette = Gara.GetStaffetteSocieta(societa,!stampaVacanti);
            foreach(var staff in staffette)
            {
                // Vacant relays are dropped here when stampaVacanti is false, on top of the filter
                // given to GetStaffetteSocieta. Relays whose GetCategoria returns null are
                // skipped, since Frazionisti drives the filler rows and the page-break check.
                if (stampaVacanti || (!stampaVacanti && !staff.StaffettaVacante))
                {
                    var categoria = staff.GetCategoria();
                    if (categoria != null)
                    {
                        // After a page break, a "...Società:" continuation line and the column
                        // header are repeated before the next relay.
                        if (cambioPagina)
                        {
                            gfx.DrawString(LMP.T("...Società:") + " " + strsoc.Trim(), Font, XBrushes.Black, 2, y);
                            y += ROW_HEIGHT * 2;
                            IntestazioneGrigliaSocietaStaffette(gfx, ref y);
                            y += ROW_HEIGHT;
                            cambioPagina = false;
                        }

                        XPen pen = new XPen(XColors.Black, 0.025);
                        gfx.DrawLine(pen, 1, y - 0.3, 20, y - 0.3);
                        gfx.DrawString($"N°: " + $"{ staff.Pettorale}", FontSmall, XBrushes.Black, 1.6, y);
                        // The "Staffetta: " prefix is included in the text being truncated, so
                        // prefix and name together fit width 9.8 before the category column at x
                        // 14.
                        var name = TroncaStringa(gfx, FontSmall, "Staffetta: " + staff.Nome, 9.8);
                        gfx.DrawString(name, FontSmall, XBrushes.Black, 4, y);
                        gfx.DrawString(LMP.T("Categoria: {0}", categoria.Nome), FontSmall, XBrushes.Black, 14, y);
                        y += ROW_HEIGHT;

                        int fraz = 0;
                        foreach (var atleta in staff.GetAtleti())
                        {
                            fraz++;
                            DrawTextRight(gfx, Font, 2, y, fraz.ToString());
                            DrawTextRight(gfx, Font, 3, y, atleta.GetPettorale(Gara).ToString());
                            DrawTextRight(gfx, Font, 4.5, y, atleta.CalleRo.ToString());
                            var nome = TroncaStringa(gfx, Font, atleta.GetNome(), 5.1);
                            gfx.DrawString(nome, Font, XBrushes.Black, 4.8, y);
                            StampaData(gfx, atleta, 10.2, y);
                            StampaNazione(gfx, atleta, 11.2, y);
                            gfx.DrawString(atleta.Tessera.ToString(), Font, XBrushes.Black, 12, y);
                            gfx.DrawString(atleta.CodiceSocieta.ToString("D4"), Font, XBrushes.Black, 14, y);
                            // The first leg always shows its start time, even when it is zero.
                            // Later legs show it only when it is positive; otherwise they show a
                            // placeholder.
                            if (fraz == 1 || atleta.TempoPartenza.TotalSeconds > 0)
                            {
                                gfx.DrawString(Utils.Instance.TsToString(atleta.TempoPartenza), Font, XBrushes.Black, 18, y);
                            }
                            else
                            {
                                gfx.DrawString("-- . -- . --", Font, XBrushes.Black, 18, y);
                            }

                            y += ROW_HEIGHT;
                        }
                        // Legs without an athlete get numbered empty rows up to the category's
                        // Frazionisti.
                        for (int f = fraz + 1; f <= categoria.Frazionisti; f++)
                        {
                            DrawTextRight(gfx, Font, 2, y, f.ToString());
                            y += ROW_HEIGHT;
                        }
                        // When fewer than Frazionisti rows remain, a new page is opened and
                        // cambioPagina is raised so the next relay repeats the club continuation
                        // header.
                        if (y > STOP_Y_AREA - (ROW_HEIGHT * categoria.Frazionisti))
                        {
                            cambioPagina = true;
                            CreatePage(document, LMP.T("STAFFETTE"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                            y = START_Y_AREA_PRINT;
                            y += ROW_HEIGHT;
                        }
                    }
                }
            }
            cambioPagina = false;
            y += ROW_HEIGHT * 2;
        }

        /// <summary>
        /// Titles match the columns drawn in CreaStaffetteSocieta; StampaDataHeader places the date
        /// title at x 10, just before the nation column.
        /// </summary>
        private void IntestazioneGrigliaSocietaStaffette(XGraphics gfx, ref double y)
        {
            XFont FontHeader = Font;
            gfx.DrawString("#", FontHeader, XBrushes.Black, 1.8, y);
            gfx.DrawString("Pett", FontHeader, XBrushes.Black, 2.2, y);
            gfx.DrawString("Si-Card", FontHeader, XBrushes.Black, 3.2, y);
            gfx.DrawString("Nome", FontHeader, XBrushes.Black, 4.7, y);
            StampaDataHeader(gfx, 10, y, false, FontHeader);
            gfx.DrawString("Naz", FontHeader, XBrushes.Black, 11.1, y);
            gfx.DrawString("Tessera", FontHeader, XBrushes.Black, 12, y);
            gfx.DrawString("Società", FontHeader, XBrushes.Black, 14, y);
            gfx.DrawString("Partenza", FontHeader, XBrushes.Black, 18, y);
        }
        #endregion
    }

}

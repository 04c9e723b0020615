/*
 * Builds the entrants of one knockout round (quarter-finals, semifinals or final) in a target race
 * from the standings of qualification categories in a source race. ImportaIscrizioni picks the
 * path from Fase. Each path checks its Sel categories, optionally creates the round's categories
 * and clears their entrants when CancellaIscritti is set. It then walks GetPosizioni and passes
 * athletes to AddAtleta with a category, bib and start time. Classified athletes within the
 * cut-off are spread over the round's categories by rank, and others may go to an Others category.
 * Missing settings, equal times and short fields come back as DatiErrore entries.
 */
using Evnovo.Langs;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;

namespace Obterex.Engine.Dati
{
    public class DatiKhockout
    {
        public DatiGara GaraSorgente { get; set; }
        public KhockoutFaseType Fase { get; set; }
        /// <summary>
        /// When false, the Cancella helpers return at once, so entrants already in the round's
        /// categories stay next to the newly imported ones.
        /// </summary>
        public Boolean CancellaIscritti { get; set; }

        /// <summary>
        /// When true, AddAtleta passes the flag to CopiaAtleta and leaves the computed bib unused.
        /// It changes the bib only if ModificaPrefissoPettorali or ModificaPettoraliPrecedenti is
        /// set.
        /// </summary>
        public Boolean MantieniPettorali { get; set; }
        /// <summary>
        /// Base for computed bibs: qualifiers get PettoraleBase plus their rank or heat offset, and
        /// everyone sent to an Others category gets PettoraleBase + 100 + a running count.
        /// </summary>
        public int PettoraleBase { get; set; }
        /// <summary>
        /// Only matters together with AzzeraCard, when AddAtleta moves the source athlete's CalleRo
        /// and CalleRo2 into their Old fields and zeroes them.
        /// </summary>
        public bool StessaGara { get; set; }

        /// <summary>
        /// Read only when MantieniPettorali is true, and checked before
        /// ModificaPettoraliPrecedenti, so it wins when both are set.
        /// </summary>
        public Boolean ModificaPrefissoPettorali { get; set; }
        public Boolean ModificaPettoraliPrecedenti { get; set; }
        public Boolean AzzeraCard { get; set; }

        /// <summary>
        /// Chooses ImportaQuartiBatteria3, which needs three qualification categories, over the
        /// single-category ImportaQuartiBatteria1.
        /// </summary>
        public Boolean Qualificazione3Batterie { get; set; }

        // quarti di finale
        public Boolean CreaCategorieQF { get; set; }
        /// <summary>
        /// Categories in the source race whose standings feed the quarter-finals; SelQ2 and SelQ3
        /// are needed only by the three-heat path.
        /// </summary>
        public DatiCategoria SelQ1 { get; set; }
        public DatiCategoria SelQ2 { get; set; }
        public DatiCategoria SelQ3 { get; set; }
        /// <summary>
        /// Target categories for the six quarter-final heats. CreazioneCategorieQF overwrites them
        /// when CreaCategorieQF is set, and a null one makes AddAtleta drop the athletes seeded to
        /// it.
        /// </summary>
        public DatiCategoria CatQF1 { get; set; }
        public DatiCategoria CatQF2 { get; set; }
        public DatiCategoria CatQF3 { get; set; }
        public DatiCategoria CatQF4 { get; set; }
        public DatiCategoria CatQF5 { get; set; }
        public DatiCategoria CatQF6 { get; set; }
        /// <summary>
        /// When true, non-qualifiers and non-classified athletes other than NPA are entered in
        /// CatQFOthers; when false they are not entered at all.
        /// </summary>
        public Boolean IscriviQFOthers { get; set; }
        public DatiCategoria CatQFOthers { get; set; }
        /// <summary>
        /// Start times paired with the categories above, written to TempoPartenzaEditor only when
        /// EnableStartQF is true.
        /// </summary>
        public DateTime DTQF1 { get; set; }
        public DateTime DTQF2 { get; set; }
        public DateTime DTQF3 { get; set; }
        public DateTime DTQF4 { get; set; }
        public DateTime DTQF5 { get; set; }
        public DateTime DTQF6 { get; set; }
        public DateTime DTQFOthers { get; set; }
        public Boolean EnableStartQF { get; set; }
        /// <summary>
        /// Read in the semifinal phase: when true, ImportaSemifinaliQ1 builds all three semifinals
        /// from SelQF1 alone instead of from six quarter-final categories.
        /// </summary>
        public Boolean SFQualificazioneUnaGara { get; set; }

        // semifinali
        public Boolean CreaCategorieSF { get; set; }
        /// <summary>
        /// The six quarter-final categories in the source race; ImportaSemifinali needs all of
        /// them, ImportaSemifinaliQ1 only SelQF1.
        /// </summary>
        public DatiCategoria SelQF1 { get; set; }
        public DatiCategoria SelQF2 { get; set; }
        public DatiCategoria SelQF3 { get; set; }
        public DatiCategoria SelQF4 { get; set; }
        public DatiCategoria SelQF5 { get; set; }
        public DatiCategoria SelQF6 { get; set; }
        /// <summary>
        /// Semifinal targets: in the six-category path QF1 and QF2 feed SF1, QF3 and QF4 feed SF2,
        /// and QF5 and QF6 feed SF3.
        /// </summary>
        public DatiCategoria CatSF1 { get; set; }
        public DatiCategoria CatSF2 { get; set; }
        public DatiCategoria CatSF3 { get; set; }
        public Boolean IscriviSFOthers { get; set; }
        public DatiCategoria CatSFOthers { get; set; }
        public DateTime DTSF1 { get; set; }
        public DateTime DTSF2 { get; set; }
        public DateTime DTSF3 { get; set; }
        public DateTime DTSFOthers { get; set; }
        public Boolean EnableStartSF { get; set; }


        // finale
        public Boolean CreaCategorieF { get; set; }
        /// <summary>
        /// All three semifinal categories must be set; the top two of each go to CatFinale.
        /// </summary>
        public DatiCategoria SelSF1 { get; set; }
        public DatiCategoria SelSF2 { get; set; }
        public DatiCategoria SelSF3 { get; set; }
        public DatiCategoria CatFinale { get; set; }
        public Boolean IscriviFinalOthers { get; set; }
        public DatiCategoria CatFinalOthers { get; set; }
        public DateTime DTFinal { get; set; }
        public DateTime DTFinalOthers { get; set; }
        public Boolean EnableStartFinal { get; set; }

        public DatiKhockout()
        {

        }

        /// <summary>
        /// Dispatches on Fase and gathers the errors of the chosen path; a Fase value matched by no
        /// case leaves the target race untouched and returns an empty list.
        /// </summary>
        public List<DatiErrore> ImportaIscrizioni(DatiGara gara, DatiGara garaSorgente)
        {
            List<DatiErrore> errori = new List<DatiErrore>();
            switch (Fase)
            {
                case KhockoutFaseType.Quarti:
                    // This clear uses the QF categories held before the import. Both quarter-final
                    // paths clear again after CreazioneCategorieQF, which may have replaced them
                    // with newly named ones.
                    CancellaAtletiQuarti(gara);
                    if (Qualificazione3Batterie)
                    {
                        errori.AddRange(ImportaQuartiBatteria3(gara, garaSorgente));
                    }
                    else
                    {
                        errori.AddRange(ImportaQuartiBatteria1(gara, garaSorgente));
                    }
                    break;
                case KhockoutFaseType.Semifinali:
                    if (SFQualificazioneUnaGara)
                    {
                        errori.AddRange(ImportaSemifinaliQ1(gara, garaSorgente));
                    }
                    else
                    {
                        errori.AddRange(ImportaSemifinali(gara, garaSorgente));
                    }
                    break;
                case KhockoutFaseType.Finale:
                    errori.AddRange(ImportaFinali(gara, garaSorgente));
                    break;
            }
            return errori;
        }

        /// <summary>
        /// Single qualification category: its first 36 classified athletes fill six quarter-finals
        /// of six each, and later ones may go to CatQFOthers.
        /// </summary>
        private List<DatiErrore> ImportaQuartiBatteria1(DatiGara gara, DatiGara garaSorgente)
        {
            LangsManager lm = MyEngine.Instance.LM;

            List<DatiErrore> errori = new List<DatiErrore>();
            if (SelQ1 == null)
            {
                errori.Add(new DatiErrore(TypeErrore.Errore, lm.T("Categoria qualificazione mancante")));
                return errori;
            }
            CreazioneCategorieQF(gara, SelQ1);
            CancellaAtletiQuarti(gara);
            List<DatiAtleta> posizioni = garaSorgente.GetPosizioni(SelQ1, false);
            int atletaQuarti = 1;
            int nc = 0;
            DatiAtleta atPrecedente = null;
            foreach (DatiAtleta atleta in posizioni)
            {
                DatiCategoria cat = null;
                DateTime start = DTQFOthers;
                // Non-CLA athletes never advance atletaQuarti, so heat ranks count classified
                // athletes only. NPA athletes are left out even when IscriviQFOthers is set, and
                // the others get bib PettoraleBase + 100 + nc.
                if (atleta.Situazione != TypeSituazione.CLA)
                {
                    if (IscriviQFOthers && atleta.Situazione != TypeSituazione.NPA)
                    {
                        AddAtleta(gara, CatQFOthers, atleta, PettoraleBase + 100 + nc, EnableStartQF, DTQFOthers);
                        nc++;
                    }
                    continue;
                }
                // Serpentine seeding over six heats: ranks 1 to 6 go to QF1, QF3, QF5, QF6, QF4,
                // QF2, and ranks 7 to 12 go back in reverse from QF2 to QF1. The pattern repeats
                // for 13 to 24 and 25 to 36, so each heat gets six athletes. Example: rank 8 goes
                // to CatQF4 with DTQF4.
                switch (atletaQuarti)
                {
                    case 1:
                    case 12:
                    case 13:
                    case 24:
                    case 25:
                    case 36:
                        cat = CatQF1;
                        start = DTQF1;
                        break;
                    case 6:
                    case 7:
                    case 18:
                    case 19:
                    case 30:
                    case 31:
                        cat = CatQF2;
                        start = DTQF2;
                        break;
                    case 2:
                    case 11:
                    case 14:
                    case 23:
                    case 26:
                    case 35:
                        cat = CatQF3;
                        start = DTQF3;
                        break;
                    case 5:
                    case 8:
                    case 17:
                    case 20:
                    case 29:
                    case 32:
                        cat = CatQF4;
                        start = DTQF4;
                        break;
                    case 3:
                    case 10:
                    case 15:
                    case 22:
                    case 27:
                    case 34:
                        cat = CatQF5;
                        start = DTQF5;
                        break;
                    case 4:
                    case 9:
                    case 16:
                    case 21:
                    case 28:
                    case 33:
                        cat = CatQF6;
                        start = DTQF6;
                        break;
                    default:
                        // Rank 37 or later: atPrecedente is still the rank-36 athlete, so each
                        // non-qualifier is compared with the last qualifier to flag a tie at the
                        // cut-off.
                        if (atPrecedente != null && atleta.TempoTotale == atPrecedente.TempoTotale)
                        {
                            errori.Add(new DatiErrore(TypeErrore.Warning,
                                lm.T("Verificare atleti '{0}' '{1}': tempo di qualificazione uguale",
                                atPrecedente.GetNome(), atleta.GetNome())));
                        }
                        if (IscriviQFOthers)
                        {
                            // The counter is set so non-qualifier bibs follow the same
                            // PettoraleBase + 100 + nc sequence as non-classified athletes. When
                            // IscriviQFOthers is false, cat stays null and AddAtleta skips the
                            // athlete.
                            atletaQuarti = 99;
                            cat = CatQFOthers;
                            start = DTQFOthers;
                            nc++;
                        }
                        break;
                }
                // The bib is PettoraleBase + rank + nc, so Others entrants met earlier shift
                // qualifier bibs up. Example: PettoraleBase 200, rank 5 and nc 0 give 205. For a
                // non-qualifier after nc becomes 1, the bib is 200 + 99 + 1 = 300.
                AddAtleta(gara, cat, atleta, PettoraleBase + atletaQuarti + nc, EnableStartQF, start);
                //  warning controllo tempi se a pari merito
                if (atPrecedente != null && atleta.TempoTotale == atPrecedente.TempoTotale && atletaQuarti < 37)
                {
                    errori.Add(new DatiErrore(TypeErrore.Warning,
                        lm.T("Verificare atleti '{0}' '{1}': tempo di qualificazione uguale",
                        atPrecedente.GetNome(), atleta.GetNome())));
                }
                // atPrecedente stops advancing at rank 36. After a non-qualifier atletaQuarti
                // reaches 100, so the next athlete falls back into default, which resets it to 99.
                if (atletaQuarti < 37)
                {
                    atPrecedente = atleta;
                }
                atletaQuarti++;
            }
            // atletaQuarti ends at 37 or more only when all 36 places were filled, so a shorter
            // field gets this warning.
            if (atletaQuarti < 37)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning,
                   lm.T("Atleti classificati non sufficienti a completare le batterie")));
            }
            return errori;
        }

        /// <summary>
        /// Three qualification heats, each required: every heat sends its top 12 to the six
        /// quarter-finals, two per heat, for 36 in all.
        /// </summary>
        private List<DatiErrore> ImportaQuartiBatteria3(DatiGara gara, DatiGara garaSorgente)
        {
            LangsManager lm = MyEngine.Instance.LM;
            List<DatiErrore> errori = new List<DatiErrore>();
            if (SelQ1 == null)
            {
                errori.Add(new DatiErrore(TypeErrore.Errore, lm.T("Categoria qualificazione mancante") + " Q1"));
                return errori;
            }
            if (SelQ2 == null)
            {
                errori.Add(new DatiErrore(TypeErrore.Errore, lm.T("Categoria qualificazione mancante") + " Q2"));
                return errori;
            }
            if (SelQ3 == null)
            {
                errori.Add(new DatiErrore(TypeErrore.Errore, lm.T("Categoria qualificazione mancante") + " Q3"));
                return errori;
            }

            CreazioneCategorieQF(gara, SelQ1);
            CancellaAtletiQuarti(gara);
            // nc is shared by ref so Others bibs keep counting across the three heats. The heats
            // use bib offsets 0, 12 and 24 and rotate the QF order, so the heat winners land in
            // QF3, QF5 and QF1 respectively.
            int nc = 0;
            // batteria 1
            errori.AddRange(ImportaBatterie3(garaSorgente, gara,
                SelQ1, CatQF1, CatQF2, CatQF3, CatQF4, CatQF5, CatQF6, DTQF1, DTQF2, DTQF3, DTQF4, DTQF5, DTQF6, 0, ref nc));
            // batteria 2
            errori.AddRange(ImportaBatterie3(garaSorgente, gara,
                SelQ2, CatQF3, CatQF4, CatQF5, CatQF6, CatQF1, CatQF2, DTQF3, DTQF4, DTQF5, DTQF6, DTQF1, DTQF2, 12, ref nc));
            // batteria 3
            errori.AddRange(ImportaBatterie3(garaSorgente, gara,
                SelQ3, CatQF5, CatQF6, CatQF1, CatQF2, CatQF3, CatQF4, DTQF5, DTQF6, DTQF1, DTQF2, DTQF3, DTQF4, 24, ref nc));
            return errori;
        }

        /// <summary>
        /// Seeds one qualification heat: classified ranks 1 to 12 go two to each of qf1 to qf6 with
        /// the matching start time. Later ones go to CatQFOthers when IscriviQFOthers is set.
        /// Qualifier bibs are PettoraleBase + offsetPettorali + rank.
        /// </summary>
        private List<DatiErrore> ImportaBatterie3(DatiGara garaSorgente, DatiGara gara,
            DatiCategoria catQ, DatiCategoria qf1, DatiCategoria qf2, DatiCategoria qf3, DatiCategoria qf4, DatiCategoria qf5, DatiCategoria qf6,
            DateTime p1, DateTime p2, DateTime p3, DateTime p4, DateTime p5, DateTime p6,
            int offsetPettorali, ref int nc)
        {
            LangsManager lm = MyEngine.Instance.LM;
            List<DatiErrore> errori = new List<DatiErrore>();
            List<DatiAtleta> posizioni = garaSorgente.GetPosizioni(catQ, false);
            int atletaQ = 1;
            DatiAtleta atPrecedente = null;
            DateTime start = DTQFOthers;
            foreach (DatiAtleta atleta in posizioni)
            {
                DatiCategoria cat = null;
                if (atleta.Situazione != TypeSituazione.CLA)
                {
                    if (IscriviQFOthers && atleta.Situazione != TypeSituazione.NPA)
                    {
                        AddAtleta(gara, CatQFOthers, atleta, PettoraleBase + 100 + nc, EnableStartQF, DTQFOthers);
                        nc++;
                    }
                    continue;
                }

                // Ranks 1 to 6 go to qf3, qf6, qf4, qf1, qf5, qf2, and ranks 7 to 12 go to qf6,
                // qf3, qf1, qf4, qf2, qf5. Example with the second heat's arguments: rank 1 goes
                // to qf3, which is CatQF5, with bib PettoraleBase + 12 + 1.
                switch (atletaQ)
                {
                    case 4:
                    case 9:
                        cat = qf1;
                        start = p1;
                        break;
                    case 6:
                    case 11:
                        cat = qf2;
                        start = p2;
                        break;
                    case 1:
                    case 8:
                        cat = qf3;
                        start = p3;
                        break;
                    case 3:
                    case 10:
                        cat = qf4;
                        start = p4;
                        break;
                    case 5:
                    case 12:
                        cat = qf5;
                        start = p5;
                        break;
                    case 2:
                    case 7:
                        cat = qf6;
                        start = p6;
                        break;
                    default:
                        if (atPrecedente != null && atleta.TempoTotale == atPrecedente.TempoTotale)
                        {
                            errori.Add(new DatiErrore(TypeErrore.Warning,
                                lm.T("Verificare atleti '{0}' '{1}': tempo di qualificazione uguale",
                                atPrecedente.GetNome(), atleta.GetNome() + " (NQ)")));
                        }
                        // For a non-qualifier, the counter is set so its bib is
                        // PettoraleBase + 100 + nc, the same sequence as the non-CLA branch.
                        atletaQ = 100 + nc - offsetPettorali;
                        if (IscriviQFOthers)
                        {
                            cat = CatQFOthers;
                            start = DTQFOthers;
                            nc++;
                        }
                        break;
                }
                AddAtleta(gara, cat, atleta, PettoraleBase + offsetPettorali + atletaQ, EnableStartQF, start);
                //  warning controllo tempi se a pari merito
                if (atPrecedente != null && atleta.TempoTotale == atPrecedente.TempoTotale && atletaQ < 13)
                {
                    errori.Add(new DatiErrore(TypeErrore.Warning,
                        lm.T("Verificare atleti '{0}' '{1}': tempo di qualificazione uguale",
                        atPrecedente.GetNome(), atleta.GetNome())));
                }
                // With the offsets used, the counter after a non-qualifier is at least 100 - 24 =
                // 76, never back within 1 to 12. Every later athlete therefore takes the default
                // branch and is compared with the rank-12 athlete kept here.
                if (atletaQ < 13)
                {
                    atPrecedente = atleta;
                }
                atletaQ++;
            }
            // Warns when the counter ends below 12; for example, 10 classified athletes leave it
            // at 11.
            if (atletaQ < 12)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning,
                   lm.T("Atleti classificati non sufficienti a completare le batterie")));
            }
            return errori;
        }

        /// <summary>
        /// Six quarter-finals, each required: the top three of each pair of QF categories fill one
        /// semifinal, so 18 qualifiers spread over three semifinals.
        /// </summary>
        private List<DatiErrore> ImportaSemifinali(DatiGara gara, DatiGara garaSorgente)
        {
            LangsManager lm = MyEngine.Instance.LM;

            List<DatiErrore> errori = new List<DatiErrore>();
            List<DatiCategoria> cats = new List<DatiCategoria>();
            cats.Add(SelQF1);
            cats.Add(SelQF2);
            cats.Add(SelQF3);
            cats.Add(SelQF4);
            cats.Add(SelQF5);
            cats.Add(SelQF6);
            // Stops at the first null category and reports its QF number, before any category is
            // created or any entrant removed.
            for (int i = 0; i < cats.Count; i++)
            {
                if (cats[i] == null)
                {
                    errori.Add(new DatiErrore(TypeErrore.Errore, lm.T("Categoria qualificazione mancante") + string.Format(" (QF{0})", i + 1)));
                    return errori;
                }
            }
            CreazioneCategorieSF(gara, SelQF1);
            CancellaAtletiSemifinale(gara);
            int nc = 0;
            // Offsets step by 3, so the 18 qualifiers get bibs PettoraleBase + 1 to + 18; nc is
            // shared so Others bibs continue across the six calls.
            errori.AddRange(ImportaSemifinali(garaSorgente, gara, SelQF1, CatSF1, DTSF1, 0, ref nc));
            errori.AddRange(ImportaSemifinali(garaSorgente, gara, SelQF2, CatSF1, DTSF1, 3, ref nc));
            errori.AddRange(ImportaSemifinali(garaSorgente, gara, SelQF3, CatSF2, DTSF2, 6, ref nc));
            errori.AddRange(ImportaSemifinali(garaSorgente, gara, SelQF4, CatSF2, DTSF2, 9, ref nc));
            errori.AddRange(ImportaSemifinali(garaSorgente, gara, SelQF5, CatSF3, DTSF3, 12, ref nc));
            errori.AddRange(ImportaSemifinali(garaSorgente, gara, SelQF6, CatSF3, DTSF3, 15, ref nc));
            return errori;
        }

        /// <summary>
        /// Seeds one quarter-final into a semifinal: classified ranks 1 to 3 go to catSF at
        /// startSF, and later ones go to CatSFOthers when IscriviSFOthers is set.
        /// </summary>
        private List<DatiErrore> ImportaSemifinali(DatiGara garaSorgente, DatiGara gara,
            DatiCategoria catQ, DatiCategoria catSF, DateTime startSF,
            int offsetPettorali, ref int nc)
        {
            LangsManager lm = MyEngine.Instance.LM;
            List<DatiErrore> errori = new List<DatiErrore>();
            List<DatiAtleta> posizioni = garaSorgente.GetPosizioni(catQ, false);
            int atletaSF = 1;
            DatiAtleta atPrecedente = null;
            DateTime start = DTSFOthers;
            foreach (DatiAtleta atleta in posizioni)
            {
                DatiCategoria cat = null;
                if (atleta.Situazione != TypeSituazione.CLA)
                {
                    if (IscriviSFOthers && atleta.Situazione != TypeSituazione.NPA)
                    {
                        AddAtleta(gara, CatSFOthers, atleta, PettoraleBase + 100 + nc, EnableStartSF, DTSFOthers);
                        nc++;
                    }
                    continue;
                }
                // Equal times are checked only at the cut-off here; qualifiers among ranks 1 to 3
                // are not compared with each other.
                switch (atletaSF)
                {
                    case 1:
                    case 2:
                    case 3:
                        cat = catSF;
                        start = startSF;
                        break;
                    default:
                        if (atPrecedente != null && atleta.TempoTotale == atPrecedente.TempoTotale)
                        {
                            errori.Add(new DatiErrore(TypeErrore.Warning,
                                lm.T("Verificare atleti '{0}' '{1}': tempo di qualificazione uguale",
                                atPrecedente.GetNome(), atleta.GetNome() + " (NQ)")));
                        }
                        // Makes the bib below PettoraleBase + 100 + nc whatever the offset.
                        // Example: offset 9 and nc 2 give a counter of 93 and bib PettoraleBase +
                        // 102.
                        atletaSF = 100 + nc - offsetPettorali;
                        if (IscriviSFOthers)
                        {
                            cat = CatSFOthers;
                            start = DTSFOthers;
                            nc++;
                        }
                        break;
                }
                AddAtleta(gara, cat, atleta, PettoraleBase + offsetPettorali + atletaSF, EnableStartSF, start);

                // atPrecedente stays on the rank-3 athlete, so every non-qualifier is compared
                // with the last qualifier.
                if (atletaSF < 4)
                {
                    atPrecedente = atleta;
                }
                atletaSF++;
            }
            // Warns only when fewer than two classified athletes were found; one athlete leaves
            // the counter at 2.
            if (atletaSF < 3)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning,
                   lm.T("Atleti classificati non sufficienti a completare le batterie (" + catQ.Nome + ")")));
            }
            return errori;
        }

        /// <summary>
        /// Single quarter-final category: its first 18 classified athletes are seeded in a
        /// serpentine over the three semifinals, six each.
        /// </summary>
        private List<DatiErrore> ImportaSemifinaliQ1(DatiGara gara, DatiGara garaSorgente)
        {
            LangsManager lm = MyEngine.Instance.LM;

            List<DatiErrore> errori = new List<DatiErrore>();
            if (SelQF1 == null)
            {
                errori.Add(new DatiErrore(TypeErrore.Errore, lm.T("Categoria qualificazione mancante")));
                return errori;
            }
            // As in the other paths, the SF categories are cleared once they are set.
            CreazioneCategorieSF(gara, SelQF1);
            CancellaAtletiSemifinale(gara);
            List<DatiAtleta> posizioni = garaSorgente.GetPosizioni(SelQF1, false);
            int atletaSF = 1;
            int nc = 0;
            DatiAtleta atPrecedente = null;
            DateTime start = DTSFOthers;
            foreach (DatiAtleta atleta in posizioni)
            {
                DatiCategoria cat = null;
                if (atleta.Situazione != TypeSituazione.CLA)
                {
                    if (IscriviSFOthers && atleta.Situazione != TypeSituazione.NPA)
                    {
                        AddAtleta(gara, CatSFOthers, atleta, PettoraleBase + 100 + nc, EnableStartSF, DTSFOthers);
                        nc++;
                    }
                    continue;
                }
                // Ranks 1 to 3 go to SF1, SF2, SF3, ranks 4 to 6 go back to SF3, SF2, SF1, and so
                // on up to 18. Example: rank 8 goes to CatSF2 with DTSF2.
                switch (atletaSF)
                {
                    case 1:
                    case 6:
                    case 7:
                    case 12:
                    case 13:
                    case 18:
                        cat = CatSF1;
                        start = DTSF1;
                        break;
                    case 2:
                    case 5:
                    case 8:
                    case 11:
                    case 14:
                    case 17:
                        cat = CatSF2;
                        start = DTSF2;
                        break;
                    case 3:
                    case 4:
                    case 9:
                    case 10:
                    case 15:
                    case 16:
                        cat = CatSF3;
                        start = DTSF3;
                        break;
                    // With IscriviSFOthers the counter becomes 99 and nc is raised first, so the
                    // bib below is PettoraleBase + 100 plus the count before this athlete.
                    // Otherwise cat stays null and AddAtleta skips the athlete.
                    default:
                        if (IscriviSFOthers)
                        {
                            atletaSF = 99;
                            cat = CatSFOthers;
                            start = DTSFOthers;
                            nc++;
                        }
                        break;
                }
                // Qualifier bibs include nc, so Others entrants placed earlier in the standings
                // shift them. Example: PettoraleBase 500, rank 4 and nc 1 give 505.
                AddAtleta(gara, cat, atleta, PettoraleBase + atletaSF + nc, EnableStartSF, start);
                //  warning controllo tempi se a pari merito
                if (atPrecedente != null && atleta.TempoTotale == atPrecedente.TempoTotale && atletaSF < 19)
                {
                    errori.Add(new DatiErrore(TypeErrore.Warning,
                        lm.T("Verificare atleti '{0}' '{1}': tempo di qualificazione uguale")));
                }
                atletaSF++;
            }
            // The counter ends at 19 or more only when all 18 places were filled.
            if (atletaSF < 19)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning,
                   lm.T("Atleti classificati non sufficienti a completare le batterie")));
            }
            return errori;
        }

        /// <summary>
        /// Three semifinals, each required: the top two of each enter CatFinale, for six finalists
        /// in all.
        /// </summary>
        private List<DatiErrore> ImportaFinali(DatiGara gara, DatiGara garaSorgente)
        {
            LangsManager lm = MyEngine.Instance.LM;
            List<DatiErrore> errori = new List<DatiErrore>();
            List<DatiCategoria> cats = new List<DatiCategoria>();
            cats.Add(SelSF1);
            cats.Add(SelSF2);
            cats.Add(SelSF3);
            for (int i = 0; i < cats.Count; i++)
            {
                if (cats[i] == null)
                {
                    errori.Add(new DatiErrore(TypeErrore.Errore, lm.T("Categoria qualificazione mancante") + string.Format(" SF{0}", i + 1)));
                    return errori;
                }
            }
            // Categories are created from SelSF1's name first and CatFinale is cleared afterwards,
            // so the clear targets the category the import will fill.
            CreazioneCategorieF(gara, SelSF1);
            CancellaAtletiFinale(gara);
            int nc = 0;
            // Offsets 0, 2 and 4 give finalists bibs PettoraleBase + 1 to + 6; nc carries the
            // Others count across the three calls.
            errori.AddRange(ImportaFinali(garaSorgente, gara, SelSF1, CatFinale, 0, ref nc));
            errori.AddRange(ImportaFinali(garaSorgente, gara, SelSF2, CatFinale, 2, ref nc));
            errori.AddRange(ImportaFinali(garaSorgente, gara, SelSF3, CatFinale, 4, ref nc));
            return errori;
        }

        /// <summary>
        /// Seeds one semifinal into the final: classified ranks 1 and 2 go to catFinale at DTFinal,
        /// and later ones go to CatFinalOthers when IscriviFinalOthers is set.
        /// </summary>
        private List<DatiErrore> ImportaFinali(DatiGara garaSorgente, DatiGara gara,
            DatiCategoria catQ, DatiCategoria catFinale, int offsetPettorali, ref int nc)
        {
            LangsManager lm = MyEngine.Instance.LM;
            List<DatiErrore> errori = new List<DatiErrore>();
            List<DatiAtleta> posizioni = garaSorgente.GetPosizioni(catQ, false);
            int atletaF = 1;
            DatiAtleta atPrecedente = null;
            DateTime start = DTFinalOthers;
            foreach (DatiAtleta atleta in posizioni)
            {
                DatiCategoria cat = null;
                if (atleta.Situazione != TypeSituazione.CLA)
                {
                    if (IscriviFinalOthers && atleta.Situazione != TypeSituazione.NPA)
                    {
                        AddAtleta(gara, CatFinalOthers, atleta, PettoraleBase + 100 + nc, EnableStartFinal, DTFinalOthers);
                        nc++;
                    }
                    continue;
                }
                switch (atletaF)
                {
                    case 1:
                    case 2:
                        cat = catFinale;
                        start = DTFinal;
                        break;
                    default:
                        if (atPrecedente != null && atleta.TempoTotale == atPrecedente.TempoTotale)
                        {
                            errori.Add(new DatiErrore(TypeErrore.Warning,
                                lm.T("Verificare atleti '{0}' '{1}': tempo di qualificazione uguale",
                                atPrecedente.GetNome(), atleta.GetNome() + " (NQ)")));
                        }
                        // Same numbering as the other rounds. Example: offset 4 and nc 0 give a
                        // counter of 96 and bib PettoraleBase + 100.
                        atletaF = 100 + nc - offsetPettorali;
                        if (IscriviFinalOthers)
                        {
                            cat = CatFinalOthers;
                            start = DTFinalOthers;
                            nc++;
                        }
                        break;
                }
                AddAtleta(gara, cat, atleta, PettoraleBase + offsetPettorali + atletaF, EnableStartFinal, start);
                // atPrecedente stays on rank 2, so each non-qualifier is compared with the last
                // finalist from this semifinal.
                if (atletaF < 3)
                {
                    atPrecedente = atleta;
                }
                atletaF++;
            }
            // Warns when fewer than two classified athletes were found; the message names the
            // source semifinal.
            if (atletaF < 3)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning,
                   lm.T("Atleti classificati non sufficienti a completare le batterie") + " (" + catQ.Nome + ")"));
            }
            return errori;
        }


        /// <summary>
        /// Clears the six quarter-final categories; null ones are skipped by CancellaAtleti.
        /// </summary>
        private void CancellaAtletiQuarti(DatiGara gara)
        {
            if (!CancellaIscritti)
                return;
            CancellaAtleti(gara, CatQF1);
            CancellaAtleti(gara, CatQF2);
            CancellaAtleti(gara, CatQF3);
            CancellaAtleti(gara, CatQF4);
            CancellaAtleti(gara, CatQF5);
            CancellaAtleti(gara, CatQF6);
        }

        private void CancellaAtletiSemifinale(DatiGara gara)
        {
            if (!CancellaIscritti)
                return;
            CancellaAtleti(gara, CatSF1);
            CancellaAtleti(gara, CatSF2);
            CancellaAtleti(gara, CatSF3);
        }

        private void CancellaAtletiFinale(DatiGara gara)
        {
            if (!CancellaIscritti)
                return;
            CancellaAtleti(gara, CatFinale);
        }

        /// <summary>
        /// Removes every athlete of the target race whose Categoria equals the category name; a
        /// null category removes nothing.
        /// </summary>
        private void CancellaAtleti(DatiGara gara, DatiCategoria categoria)
        {
            if (categoria == null)
                return;
            // Matches are collected first and removed afterwards, so Atleti is not changed while
            // its Values are being enumerated.
            List<DatiAtleta> atletiDaCancellare = new List<DatiAtleta>();
            foreach (DatiAtleta at in gara.Atleti.Values)
            {
                if (at.Categoria == categoria.Nome)
                {
                    atletiDaCancellare.Add(at);
                }
            }
            foreach (DatiAtleta at in atletiDaCancellare)
            {
                gara.Atleti.Remove(at.MyId);
            }
        }

        /// <summary>
        /// Enters a copy of a source athlete in the target race under cat; a null cat, as used for
        /// skipped athletes, enters nothing. The copy gets the computed bib unless
        /// MantieniPettorali is set, and gets the start time only when setPartenza is true.
        /// </summary>
        private void AddAtleta(DatiGara gara, DatiCategoria cat, DatiAtleta at,
            int pettorale, bool setPartenza, DateTime partenza)
        {
            if (cat == null)
                return;
            DatiAtleta a = DatiAtleta.CopiaAtleta(at, cat.Nome, MantieniPettorali);
            if (!MantieniPettorali)
            {
                a.Pettorale = pettorale;
            }
            else
            {
                // Keeps the last three digits and adds a phase prefix. Example: source bib 2045
                // becomes 3045 in the quarter-finals, 2045 in the semifinals and 1045 in the
                // final.
                if (ModificaPrefissoPettorali)
                {
                    int x = at.Pettorale % 1000;
                    switch (Fase)
                    {
                        case KhockoutFaseType.Quarti:
                            a.Pettorale = 3000 + x;
                            break;
                        case KhockoutFaseType.Semifinali:
                            a.Pettorale = 2000 + x;
                            break;
                        case KhockoutFaseType.Finale:
                            a.Pettorale = 1000 + x;
                            break;
                    }
                }
                else if (ModificaPettoraliPrecedenti)
                {
                    // The copy keeps the source bib while the source athlete itself is renumbered
                    // with a phase prefix. Example: bib 45 in the quarter-finals stays 45 on the
                    // copy and becomes 30045 on the source. The threshold leaves an already
                    // renumbered source bib unchanged.
                    int x = at.Pettorale;
                    a.Pettorale = x;
                    switch (Fase)
                    {
                        case KhockoutFaseType.Quarti:
                            if (at.Pettorale < 30000)
                                at.Pettorale = 30000 + x;
                            break;
                        case KhockoutFaseType.Semifinali:
                            if (at.Pettorale < 20000)
                                at.Pettorale = 20000 + x;
                            break;
                        case KhockoutFaseType.Finale:
                            if (at.Pettorale < 10000)
                                at.Pettorale = 10000 + x;
                            break;
                    }
                }
            }
            // Applied to the source athlete after the copy was made: its CalleRo and CalleRo2 are
            // saved in the Old fields and set to 0.
            if (StessaGara && AzzeraCard)
            {
                at.CalleRoOld = at.CalleRo;
                at.CalleRo2Old = at.CalleRo2;
                at.CalleRo = 0;
                at.CalleRo2 = 0;
            }
            if (setPartenza)
                a.TempoPartenzaEditor = partenza;
            gara.AddAtleta(a);
        }

        /// <summary>
        /// Returns the race's category with this name unchanged if it exists. Otherwise it adds a
        /// new one assigned to a course named by the translated word Temporaneo, adding that course
        /// first if the race lacks it.
        /// </summary>
        private DatiCategoria CreaCategoria(DatiGara gara, string nome)
        {
            DatiCategoria c = gara.GetCategoria(nome);
            if (c == null)
            {
                c = new DatiCategoria();
                c.Nome = nome;
                gara.AddCategoria(c);
                string nomePercorsoTemporaneo = MyEngine.Instance.LM.T("Temporaneo");
                DatiPercorso p = gara.GetPercorso(nomePercorsoTemporaneo);
                if (p == null)
                {                    
                    DatiPercorso p1 = new DatiPercorso();
                    p1.Nome = nomePercorsoTemporaneo;
                    gara.AddPercorso(p1);
                }
                c.Percorso = nomePercorsoTemporaneo;
            }
            return c;
        }

        /// <summary>
        /// Does nothing unless CreaCategorieQF is set. Otherwise it replaces CatQF1 to CatQF6, and
        /// CatQFOthers when IscriviQFOthers is set, with categories named after the source.
        /// Example: M20 gives M20 QF1 to M20 QF6 and M20 QF Others.
        /// </summary>
        private void CreazioneCategorieQF(DatiGara gara, DatiCategoria cat)
        {
            if (gara == null || cat == null)
                return;
            if (!CreaCategorieQF)
                return;
            string nomeBase = cat.Nome;
            CatQF1 = CreaCategoria(gara, string.Format("{0} QF1", nomeBase));
            CatQF2 = CreaCategoria(gara, string.Format("{0} QF2", nomeBase));
            CatQF3 = CreaCategoria(gara, string.Format("{0} QF3", nomeBase));
            CatQF4 = CreaCategoria(gara, string.Format("{0} QF4", nomeBase));
            CatQF5 = CreaCategoria(gara, string.Format("{0} QF5", nomeBase));
            CatQF6 = CreaCategoria(gara, string.Format("{0} QF6", nomeBase));
            if (IscriviQFOthers)
            {
                CatQFOthers = CreaCategoria(gara, string.Format("{0} QF Others", nomeBase));
            }
        }

        private void CreazioneCategorieSF(DatiGara gara, DatiCategoria cat)
        {
            if (gara == null || cat == null)
                return;
            if (!CreaCategorieSF)
                return;
            // Removes every occurrence of " QF1" from the source name, so semifinals built from a
            // generated quarter-final share its base. Example: M20 QF1 gives M20 SF1, M20 SF2 and
            // M20 SF3.
            string nomeBase = cat.Nome.Replace(" QF1", "");
            CatSF1 = CreaCategoria(gara, string.Format("{0} SF1", nomeBase));
            CatSF2 = CreaCategoria(gara, string.Format("{0} SF2", nomeBase));
            CatSF3 = CreaCategoria(gara, string.Format("{0} SF3", nomeBase));
            if (IscriviSFOthers)
            {
                CatSFOthers = CreaCategoria(gara, string.Format("{0} SF Others", nomeBase));
            }
        }

        private void CreazioneCategorieF(DatiGara gara, DatiCategoria cat)
        {
            if (gara == null || cat == null)
                return;
            if (!CreaCategorieF)
                return;
            // Example: M20 SF1 gives M20 Final and, with IscriviFinalOthers, M20 F Others.
            string nomeBase = cat.Nome.Replace(" SF1", "");
            CatFinale = CreaCategoria(gara, string.Format("{0} Final", nomeBase));
            if (IscriviFinalOthers)
            {
                CatFinalOthers = CreaCategoria(gara, string.Format("{0} F Others", nomeBase));
            }
        }
    }

}

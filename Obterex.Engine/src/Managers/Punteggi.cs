/*
 * Assigns scores to a category's athletes under one of several scoring systems and fills a
 * category with each system's default settings. CalcolaPunteggi picks a handler by PunteggiType,
 * and each handler writes Punti and, when the category counts toward the club standings,
 * PuntiSocieta on every athlete. Some handlers score by ratio to the leader's time, others by
 * finishing position or by a fixed points table. For the TourTrev and TPG systems, the per-course
 * points tables are read from spreadsheets in the configuration folder the first time they are
 * needed, then kept on the instance.
 */
using System;
using System.Collections.Generic;
using System.IO;
using ExcelLibrary.BinaryFileFormat;
using ExcelLibrary.CompoundDocumentFormat;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Managers
{
    /// <summary>
    /// Keeps the two spreadsheet point tables as lazily filled caches, so the shared Instance loads
    /// each file at most once after a successful read.
    /// </summary>
    public class Punteggi
    {
        /// <summary>
        /// Number of entries in a category's fixed points table; InizializzaPunteggio writes
        /// indexes 0 to 59, so categoria.Punti must hold at least this many.
        /// </summary>
        public const int MAX_PUNTEGGIO_FISSO = 60;

        /// <summary>
        /// Points per position for each course colour, filled from TourTrev.xls on first use; null
        /// until a load has succeeded.
        /// </summary>
        private Dictionary<PunteggioPercorsoType, List<int>> PuntiTour;
        /// <summary>
        /// Same layout as PuntiTour, filled from FPG.xls and used for the TPG system.
        /// </summary>
        private Dictionary<PunteggioPercorsoType, List<int>> PuntiFPG;


        public Punteggi()
        {

        }

        /// <summary>
        /// Scores the athletes using the settings already stored in categoria.
        /// </summary>
        public void CalcolaPunteggi(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            CalcolaPunteggi(atleti, categoria, tipo, PunteggioPercorsoType.Nero);
        }

        /// <summary>
        /// Fills a new DatiCategoria with the defaults for tipo and percorsoType via
        /// InizializzaPunteggio, so athletes can be scored without a configured category.
        /// </summary>
        public void CalcolaPunteggi(List<DatiAtleta> atleti, PunteggiType tipo, PunteggioPercorsoType percorsoType)
        {
            DatiCategoria categoria = new DatiCategoria();
            this.InizializzaPunteggio(categoria, tipo, percorsoType);

            CalcolaPunteggi(atleti, categoria, tipo, PunteggioPercorsoType.Nero);
        }

        private void CalcolaPunteggi(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo, PunteggioPercorsoType percorsoType)
        {
            // An empty list is left untouched; this also keeps the handlers that read atleti[0]
            // from indexing an empty list.
            if (atleti.Count <= 0)
            {
                return;
            }

            // Fisso, TCSL, TourTrev and TPG share the position-table handler and differ only in
            // the table values and the category bonus. Any type not listed gets zero points.
            switch (tipo)
            {
                case PunteggiType.Formula:
                    this.CalcolaPuntiFormula(atleti, categoria, tipo);
                    break;
                case PunteggiType.Fisso:
                case PunteggiType.TCSL:
                case PunteggiType.TourTrev:
                case PunteggiType.TPG:
                    this.CalcolaPuntiFisso(atleti, categoria, tipo);
                    break;
                case PunteggiType.GSS:
                    this.CalcolaPuntiGSS(atleti, categoria, tipo);
                    break;
                case PunteggiType.TMOTMS:
                    this.CalcolaPuntiTMO(atleti, categoria, tipo);
                    break;
                case PunteggiType.TTFormula:
                    this.CalcolaPuntiTTFormula(atleti, categoria, tipo);
                    break;
                case PunteggiType.TL:
                    this.CalcolaPuntiTL(atleti, categoria, tipo);
                    break;
                case PunteggiType.TL2026:
                case PunteggiType.TLBSPRINT:
                    this.CalcolaPuntiTL2026(atleti, categoria, tipo);
                    break;
                default:
                    this.CalcolaPuntiNessuno(atleti, categoria, tipo);
                    break;
            }
        }

        /// <summary>
        /// Counts classified athletes that are neither individual GSS entries nor vacant, plus one.
        /// With 7 such athletes it returns 8, the score given to non-classified team athletes in
        /// CalcolaPuntiGSS.
        /// </summary>
        public int GSSCalcolaPuntiNC(List<DatiAtleta> list)
        {
            int res = 1;
            foreach (DatiAtleta atleta in list)
            {
                if (!atleta.GSSIndividuale && !atleta.Vacante && atleta.Situazione == TypeSituazione.CLA)
                {
                    res++;
                }
            }
            return res;
        }

        /// <summary>
        /// Scores each classified athlete by the squared ratio of the leader's time to their own,
        /// times PuntiPrimo. Example: leader 100 s, athlete 125 s gives 0.8 squared = 0.64, times
        /// 100 = 64.000.
        /// </summary>
        private void CalcolaPuntiFormula(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            // The first element is the reference time, so the list must already be sorted with the
            // winner first.
            DatiAtleta primo = atleti[0];
            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    // An athlete tied with the leader gets exactly PuntiPrimo, without computing
                    // the ratio.
                    if (atleta.TempoTotale == primo.TempoTotale)
                    {
                        atleta.Punti = categoria.PuntiPrimo;
                    }
                    else
                    {
                        try
                        {
                            // Rounded to three decimals.
                            atleta.Punti = Math.Round(Math.Pow((primo.TempoTotale.TotalSeconds / atleta.TempoTotale.TotalSeconds), 2) * categoria.PuntiPrimo, 3);
                        }
                        catch
                        {
                            atleta.Punti = 0.0;
                        }
                    }
                    atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
                }
                else
                {
                    atleta.Punti = 0.0;
                }
                if (tipo == PunteggiType.Formula)
                {
                    atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
                }
            }
        }

        /// <summary>
        /// Gives classified athletes the table value for their position. Fisso alone adds the
        /// category bonus; TCSL, TourTrev and TPG use the table value alone.
        /// </summary>
        private void CalcolaPuntiFisso(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            int puntiCategoria = tipo == PunteggiType.Fisso ? categoria.PuntiCategoria : 0;

            foreach (DatiAtleta atleta in atleti)
            {
                switch (atleta.Situazione)
                {
                    case TypeSituazione.CLA:
                        // Posizione is 1-based and the table is 0-based, so only positions 1 to 60
                        // read the table. Example: Fisso with PuntiCategoria 5 and the default
                        // table gives position 3 a score of 5 + 18 = 23.
                        if (atleta.Posizione >= 1 && atleta.Posizione <= MAX_PUNTEGGIO_FISSO)
                        {
                            atleta.Punti = puntiCategoria + categoria.Punti[atleta.Posizione - 1];
                        }
                        else
                        {
                            // Classified positions outside 1 to 60, including 0, get the flat
                            // PuntiAltri value.
                            atleta.Punti = categoria.PuntiAltri;
                        }
                        break;
                    // Athletes who started but were not classified get PuntiNoCL, which
                    // InizializzaPunteggio sets to 1 for TPG and 0 otherwise.
                    case TypeSituazione.FTM:
                    case TypeSituazione.ERR:
                    case TypeSituazione.MAN:
                    case TypeSituazione.RIT:
                        atleta.Punti = categoria.PuntiNoCL;
                        break;
                    default:
                        atleta.Punti = 0.0;
                        break;
                }
                // PuntiSocieta mirrors Punti only when the category counts for the club standings.
                atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
            }
        }

        /// <summary>
        /// First runs the position-table scoring, then replaces Punti for every athlete with a time
        /// ratio to the leader, times PuntiPrimo and rounded to whole points.
        /// </summary>
        private void CalcolaPuntiTMO(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            this.CalcolaPuntiFisso(atleti, categoria, tipo);

            // As in the other ratio handlers, the first element must be the leader.
            DatiAtleta primo = atleti[0];

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    if (atleta.TempoTotale == primo.TempoTotale)
                    {
                        atleta.Punti = categoria.PuntiPrimo;
                    }
                    else
                    {
                        try
                        {
                            // Example: with PuntiPrimo 1000, leader 100 s and athlete 125 s give
                            // 1000 * 0.8 = 800.
                            atleta.Punti = Math.Round(primo.TempoTotale.TotalSeconds / atleta.TempoTotale.TotalSeconds * categoria.PuntiPrimo, 0);
                        }
                        catch
                        {
                            atleta.Punti = 0.0;
                        }
                    }
                }
                else
                {
                    atleta.Punti = 0.0;
                }
                // Individual GSS entries end with zero points in both fields, whatever their time.
                if (atleta.GSSIndividuale)
                {
                    atleta.Punti = 0.0;
                    atleta.PuntiSocieta = 0.0;
                }
            }
        }

        /// <summary>
        /// Clears both fields on every athlete for scoring types with no handler.
        /// </summary>
        private void CalcolaPuntiNessuno(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            foreach (DatiAtleta atleta in atleti)
            {
                atleta.Punti = 0.0;
                atleta.PuntiSocieta = 0.0;
            }
        }

        /// <summary>
        /// Gives team athletes their rank as points, so lower is better, with tied times sharing
        /// the rank of the first in the tie. Non-classified team athletes get one more than the
        /// number of classified team athletes, and individual entries get zero.
        /// </summary>
        private void CalcolaPuntiGSS(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            // Computed once before the loop, from the whole list.
            int nc = this.GSSCalcolaPuntiNC(atleti);
            TimeSpan timeSpan = new TimeSpan(0, 0, 0);
            // punti is the next rank to hand out, and pari counts how many athletes in a row have
            // matched the previous time.
            int punti = 1;
            int pari = 0;

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    if (atleta.GSSIndividuale)
                    {
                        atleta.Punti = 0.0;
                    }
                    else
                    {
                        // Only consecutive equal times count as a tie, so the list must be sorted
                        // by time. timeSpan starts at zero, so the first team athlete never counts
                        // as tied.
                        if (timeSpan == atleta.TempoTotale)
                        {
                            pari++;
                        }
                        else
                        {
                            pari = 0;
                        }
                        // Example: times 10, 12, 12, 15 give ranks 1, 2, 2, 4, because the second
                        // 12 s athlete gets 3 - 1 and the next athlete resets pari.
                        atleta.Punti = punti - pari;
                        timeSpan = atleta.TempoTotale;
                        punti++;
                    }
                }
                else if (atleta.GSSIndividuale)
                {
                    atleta.Punti = 0.0;
                }
                else
                {
                    // Non-classified team athletes all share the score nc.
                    atleta.Punti = nc;
                }
                atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
            }
        }

        /// <summary>
        /// Scores by a linear time ratio to the leader, times PuntiPrimo, rounded to two decimals.
        /// Example: leader 100 s, athlete 125 s with PuntiPrimo 100 gives 80.00.
        /// </summary>
        private void CalcolaPuntiTTFormula(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            DatiAtleta primo = atleti[0];

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    if (atleta.TempoTotale == primo.TempoTotale)
                    {
                        atleta.Punti = categoria.PuntiPrimo;
                    }
                    else
                    {
                        try
                        {
                            atleta.Punti = Math.Round(primo.TempoTotale.TotalSeconds / atleta.TempoTotale.TotalSeconds * categoria.PuntiPrimo, 2);
                        }
                        catch
                        {
                            atleta.Punti = 0.0;
                        }
                    }
                    atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
                }
                else
                {
                    // Non-classified athletes are cleared in both fields here, so earlier values
                    // never remain.
                    atleta.Punti = 0.0;
                    atleta.PuntiSocieta = 0.0;
                }
            }
        }

        /// <summary>
        /// Works like CalcolaPuntiFormula, but only athletes for whom IsLombardo is true score, and
        /// the reference time is the first such athlete rather than the overall first.
        /// </summary>
        private void CalcolaPuntiTL(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            DatiAtleta primo = null;

            // The reference is the first athlete in list order for whom IsLombardo is true,
            // whatever their Situazione.
            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.IsLombardo())
                {
                    primo = atleta;
                    break;
                }
            }

            // When no athlete qualifies, everyone gets zero and no ratio is computed.
            if (primo == null)
            {
                foreach (DatiAtleta atleta in atleti)
                {
                    atleta.Punti = 0.0;
                    atleta.PuntiSocieta = 0.0;
                }
                return;
            }

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    // Classified athletes for whom IsLombardo is false still get zero, so they do
                    // not change the scores of the others.
                    if (!atleta.IsLombardo())
                    {
                        atleta.Punti = 0.0;
                    }
                    else if (atleta.TempoTotale == primo.TempoTotale)
                    {
                        atleta.Punti = categoria.PuntiPrimo;
                    }
                    else
                    {
                        try
                        {
                            // Squared ratio rounded to three decimals. Example: reference 100 s,
                            // athlete 110 s gives about 0.826 * 100 = 82.645.
                            atleta.Punti = Math.Round(Math.Pow(primo.TempoTotale.TotalSeconds / atleta.TempoTotale.TotalSeconds, 2) * categoria.PuntiPrimo, 3);
                        }
                        catch
                        {
                            atleta.Punti = 0.0;
                        }
                    }
                    atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
                }
                else
                {
                    atleta.Punti = 0.0;
                }
                atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
            }
        }

        /// <summary>
        /// Scores classified athletes from a fixed position scale that does not read
        /// categoria.Punti, halved for TLBSPRINT.
        /// </summary>
        private void CalcolaPuntiTL2026(List<DatiAtleta> atleti, DatiCategoria categoria, PunteggiType tipo)
        {
            // Example: third place scores 15 for TL2026 and 7.5 for TLBSPRINT.
            double moltiplicatore = (tipo == PunteggiType.TLBSPRINT) ? 0.5 : 1.0;

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Situazione == TypeSituazione.CLA)
                {
                    double puntiBase = 0;
                    switch (atleta.Posizione)
                    {
                        case 1: puntiBase = 25; break;
                        case 2: puntiBase = 20; break;
                        case 3: puntiBase = 15; break;
                        case 4: puntiBase = 12; break;
                        case 5: puntiBase = 11; break;
                        case 6: puntiBase = 10; break;
                        case 7: puntiBase = 9; break;
                        case 8: puntiBase = 8; break;
                        case 9: puntiBase = 7; break;
                        case 10: puntiBase = 6; break;
                        case 11: puntiBase = 5; break;
                        case 12: puntiBase = 4; break;
                        case 13: puntiBase = 3; break;
                        case 14: puntiBase = 2; break;
                        // Positions from 15 on, and any position 0 or below, score 1.
                        default: puntiBase = 1; break;
                    }
                    atleta.Punti = puntiBase * moltiplicatore;
                }
                else
                {
                    atleta.Punti = 0.0;
                }
                atleta.PuntiSocieta = categoria.Classifica ? atleta.Punti : 0.0;
            }
        }

        /// <summary>
        /// Uses the Nero course tables when no course is given.
        /// </summary>
        public void InizializzaPunteggio(DatiCategoria categoria, PunteggiType type)
        {
            this.InizializzaPunteggio(categoria, type, PunteggioPercorsoType.Nero);
        }

        /// <summary>
        /// Resets every scoring setting of categoria to the defaults for type and rebuilds the
        /// whole fixed points table. Any values set earlier by hand are overwritten.
        /// </summary>
        public void InizializzaPunteggio(DatiCategoria categoria, PunteggiType type, PunteggioPercorsoType tipoPercorso)
        {
            categoria.Classifica = true;
            // TMOTMS uses 1000 as the leader's score, since its ratio scoring rounds to whole
            // points; all other types use 100.
            if (type == PunteggiType.TMOTMS)
            {
                categoria.PuntiPrimo = 1000;
            }
            else
            {
                categoria.PuntiPrimo = 100;
            }
            categoria.PuntiCategoria = 0;
            categoria.PuntiAltri = 1;
            categoria.PuntiNoCL = 0;
            // TPG gives one point to athletes who started but were not classified; other types
            // give none.
            if (type == PunteggiType.TPG)
            {
                categoria.PuntiNoCL = 1;
            }
            // For TourTrev and TPG, the first call here triggers the spreadsheet load.
            for (int i = 0; i < MAX_PUNTEGGIO_FISSO; i++)
            {
                categoria.Punti[i] = this.GetDefaultPuntiFisso(i, type, tipoPercorso);
            }
        }

        /// <summary>
        /// Uses the Nero course table when no course is given.
        /// </summary>
        public int GetDefaultPuntiFisso(int index, PunteggiType type)
        {
            return this.GetDefaultPuntiFisso(index, type, PunteggioPercorsoType.Nero);
        }

        /// <summary>
        /// Returns the default points for a 0-based position index under type. Indexes past the end
        /// of each scale return 1. Only TourTrev and TPG look at tipoPercorso.
        /// </summary>
        public int GetDefaultPuntiFisso(int index, PunteggiType type, PunteggioPercorsoType tipoPercorso)
        {
            // TCSL scale: 30 down to 2 for the first 15 places, then 1.
            if (type == PunteggiType.TCSL)
            {
                switch (index)
                {
                    case 0:
                        return 30;
                    case 1:
                        return 26;
                    case 2:
                        return 22;
                    case 3:
                        return 18;
                    case 4:
                        return 15;
                    case 5:
                        return 12;
                    case 6:
                        return 10;
                    case 7:
                        return 9;
                    case 8:
                        return 8;
                    case 9:
                        return 7;
                    case 10:
                        return 6;
                    case 11:
                        return 5;
                    case 12:
                        return 4;
                    case 13:
                        return 3;
                    case 14:
                        return 2;
                }
                return 1;
            }
            // TMOTMS scale: 10, 8, 6, 4, 2, then 1 from sixth place on.
            if (type == PunteggiType.TMOTMS)
            {
                switch (index)
                {
                    case 0:
                        return 10;
                    case 1:
                        return 8;
                    case 2:
                        return 6;
                    case 3:
                        return 4;
                    case 4:
                        return 2;
                    case 5:
                        return 1;
                }
                return 1;
            }
            if (type == PunteggiType.TourTrev)
            {
                return this.GetDefaultPuntiFissoTourTrev(index, tipoPercorso);
            }
            if (type == PunteggiType.TPG)
            {
                return this.GetDefaultPuntiFissoTPG(index, tipoPercorso);
            }
            // Same values as the scale hard-coded in CalcolaPuntiTL2026, so the table and that
            // handler agree.
            if (type == PunteggiType.TL2026)
            {
                switch (index)
                {
                    case 0: return 25;
                    case 1: return 20;
                    case 2: return 15;
                    case 3: return 12;
                    case 4: return 11;
                    case 5: return 10;
                    case 6: return 9;
                    case 7: return 8;
                    case 8: return 7;
                    case 9: return 6;
                    case 10: return 5;
                    case 11: return 4;
                    case 12: return 3;
                    case 13: return 2;
                }
                return 1;
            }
            // Scale for every other type: 25, 20, then one point less per place down to 2 at index
            // 18, then 1.
            switch (index)
            {
                case 0:
                    return 25;
                case 1:
                    return 20;
                case 2:
                    return 18;
                case 3:
                    return 17;
                case 4:
                    return 16;
                case 5:
                    return 15;
                case 6:
                    return 14;
                case 7:
                    return 13;
                case 8:
                    return 12;
                case 9:
                    return 11;
                case 10:
                    return 10;
                case 11:
                    return 9;
                case 12:
                    return 8;
                case 13:
                    return 7;
                case 14:
                    return 6;
                case 15:
                    return 5;
                case 16:
                    return 4;
                case 17:
                    return 3;
                case 18:
                    return 2;
            }
            return 1;
        }

        /// <summary>
        /// Looks up the TourTrev spreadsheet value for the course and position, loading the file on
        /// first use. Any failure or missing entry gives 1.
        /// </summary>
        public int GetDefaultPuntiFissoTourTrev(int index, PunteggioPercorsoType type)
        {
            // A failed load leaves PuntiTour null, so the next call tries the file again.
            if (PuntiTour == null)
            {
                try
                {
                    this.CaricaPuntiTour();
                }
                catch (Exception)
                {
                    return 1;
                }
            }
            if (PuntiTour == null)
            {
                return 1;
            }
            // An empty dictionary, returned when the file has no Workbook stream or no worksheet,
            // is kept as loaded and gives 1 for every course.
            if (!PuntiTour.ContainsKey(type))
            {
                return 1;
            }
            // The list index matches the row order below the header, so index 0 is the first data
            // row.
            if (index < PuntiTour[type].Count)
            {
                return PuntiTour[type][index];
            }
            return 1;
        }

        /// <summary>
        /// Same lookup as GetDefaultPuntiFissoTourTrev, on the FPG table used by TPG.
        /// </summary>
        public int GetDefaultPuntiFissoTPG(int index, PunteggioPercorsoType type)
        {
            if (this.PuntiFPG == null)
            {
                try
                {
                    this.CaricaPuntiFPG();
                }
                catch (Exception)
                {
                    return 1;
                }
            }
            if (PuntiFPG == null)
            {
                return 1;
            }
            if (!PuntiFPG.ContainsKey(type))
            {
                return 1;
            }
            if (index < PuntiFPG[type].Count)
            {
                return PuntiFPG[type][index];
            }
            return 1;
        }

        private void CaricaPuntiTour()
        {
            this.PuntiTour = this.CaricaPunti("TourTrev.xls");
        }

        private void CaricaPuntiFPG()
        {
            this.PuntiFPG = this.CaricaPunti("FPG.xls");
        }

        /// <summary>
        /// Reads the first worksheet of an .xls file in the configuration folder into per-course
        /// lists of points. The first row is skipped as a header, and columns 1 to 4 fill Bianco,
        /// Giallo, Rosso and Nero in that order.
        /// </summary>
        private Dictionary<PunteggioPercorsoType, List<int>> CaricaPunti(string filename)
        {
            Dictionary<PunteggioPercorsoType, List<int>> dictionary = new Dictionary<PunteggioPercorsoType, List<int>>();
            // The file name is combined with the configuration folder of the engine singleton, so
            // that folder must be set before any TourTrev or TPG defaults are requested.
            CompoundDocument compoundDocument = CompoundDocument.Open(Path.Combine(MyEngine.Instance.CartellaCfg, filename));
            byte[] streamData = compoundDocument.GetStreamData("Workbook");
            // Without a Workbook stream the result has no keys, so every lookup falls back to 1.
            if (streamData == null)
            {
                return dictionary;
            }
            ExcelLibrary.SpreadSheet.Workbook workbook = null;
            using (new MemoryStream(streamData))
            {
                workbook = WorkbookDecoder.Decode(new MemoryStream(streamData));
            }
            
            if (workbook == null || workbook.Worksheets == null || workbook.Worksheets.Count <= 0)
            {
                return dictionary;
            }

            // All four courses get a list here, so after a successful read every course key exists
            // even if the sheet has no data rows.
            dictionary[PunteggioPercorsoType.Bianco] = new List<int>();
            dictionary[PunteggioPercorsoType.Giallo] = new List<int>();
            dictionary[PunteggioPercorsoType.Rosso] = new List<int>();
            dictionary[PunteggioPercorsoType.Nero] = new List<int>();

            ExcelLibrary.SpreadSheet.Worksheet sheet = workbook.Worksheets[0];
            // Starting one past FirstRowIndex skips the header row; every later row up to
            // LastRowIndex adds one entry to each course.
            for (int i = sheet.Cells.FirstRowIndex + 1; i <= sheet.Cells.LastRowIndex; i++)
            {
                ExcelLibrary.SpreadSheet.Row row = sheet.Cells.GetRow(i);
                // Each cell is read as text and converted with ConvertTo, passing 1 as the second
                // argument.
                dictionary[PunteggioPercorsoType.Bianco].Add(Evnovo.Utils.Instance.ConvertTo(row.GetCell(1).Value.ToString(), 1));
                dictionary[PunteggioPercorsoType.Giallo].Add(Evnovo.Utils.Instance.ConvertTo(row.GetCell(2).Value.ToString(), 1));
                dictionary[PunteggioPercorsoType.Rosso].Add(Evnovo.Utils.Instance.ConvertTo(row.GetCell(3).Value.ToString(), 1));
                dictionary[PunteggioPercorsoType.Nero].Add(Evnovo.Utils.Instance.ConvertTo(row.GetCell(4).Value.ToString(), 1));
            }
            compoundDocument.Close();
            return dictionary;
        }


        /// <summary>
        /// Shared instance used across the engine, so its cached point tables are shared by every
        /// caller.
        /// </summary>
        public static Punteggi Instance = new Punteggi();
    }
}

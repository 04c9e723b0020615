/*
 * Computes split rankings and a final-leg ranking for one category's athletes on one course.
 * OrdinaSplitTime gathers the race crossings that belong to the course and loads them into each
 * athlete. For sequenced courses it then sorts the same list once per control for split times,
 * once per control for cumulative times, and once for the final leg, writing positions into the
 * athletes. Score and free-order races, and multi-course races whose category has several courses,
 * get splits loaded but no positions.
 */
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Engine.Compare;
using System.Collections.Generic;
using System.Linq;

namespace Obterex.Engine.Helpers
{
    public class Splits
    {
        public static Splits Instance = new Splits();

        public Splits() { }

        public List<DatiAtleta> OrdinaSplitTime(DatiCategoria categoria, DatiPercorso percorso, DatiGara gara)
        {
            if (categoria == null || percorso == null || gara == null)
                return new List<DatiAtleta>();

            // Only athletes whose situation is PAR, DIS, NPA or GAR are included in the returned
            // list.
            List<DatiAtleta> atleti = gara.GetAtletiCategoria(categoria,
                TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR);

            if (atleti.Count <= 0)
                return atleti;

            // The crossing list is filtered once and shared by every athlete's CaricaSplits call.
            List<DatiAttraversamento> attraversamenti = GetAttraversamenti(gara, percorso);
            foreach (DatiAtleta atleta in atleti)
                atleta.CaricaSplits(attraversamenti);

            if (gara.TipoGara == TypeGara.Score || gara.TipoGara == TypeGara.SequenzaLibera)
                return atleti;

            if (gara.MultiPercorso)
            {
                if (categoria.Percorsi.Count > 1 || percorso == null)
                    return atleti;
            }

            // Each pass re-sorts the same list, and the final-leg sort runs last, so callers
            // receive the list in final-leg order.
            for (int i = 0; i < percorso.NumeroPunti; i++) OrdinaSplit(atleti, percorso, i);
            for (int i = 0; i < percorso.NumeroPunti; i++) OrdinaProgress(atleti, percorso, i);
            OrdinaPosFinale(atleti, percorso);

            return atleti;
        }

        /// <summary>
        /// Gives a shared ranking for control id: equal TimeSplit values share a position, and the
        /// next distinct time skips ahead, e.g. times 60, 60, 75 give 1, 1, 3. Athletes with fewer
        /// than id + 1 splits are skipped, and a split at the wrong control is marked not Corretto
        /// with position 0; neither advances the counter.
        /// </summary>
        private void OrdinaSplit(List<DatiAtleta> atleti, DatiPercorso percorso, int id)
        {
            atleti.Sort(new OrdinaSplit(id, false, percorso.SequenzaPunti[id]));

            int numpos = 1;
            int counter = 1;
            DatiAtleta last = null;

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Splits.Count <= id)
                    continue;

                if (atleta.Splits[id].Punto != percorso.SequenzaPunti[id])
                {
                    atleta.Splits[id].Corretto = false;
                    atleta.Splits[id].PosSplit = 0;
                    continue;
                }

                atleta.Splits[id].Corretto = true;

                // last is compared before counter moves on, so a tie reuses numpos while counter
                // still advances past it.
                if (last == null || atleta.Splits[id].TimeSplit != last.Splits[id].TimeSplit)
                    numpos = counter;

                counter++;

                atleta.Splits[id].PosSplit = numpos;
                last = atleta;
            }
        }

        /// <summary>
        /// Ranks the same way as OrdinaSplit but on cumulative TimeProgress, writing PosProgress,
        /// with the comparer built with its flag set to true.
        /// </summary>
        private void OrdinaProgress(List<DatiAtleta> atleti, DatiPercorso percorso, int id)
        {
            atleti.Sort(new OrdinaSplit(id, true, percorso.SequenzaPunti[id]));

            int numpos = 1;
            int counter = 1;
            DatiAtleta last = null;

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Splits.Count <= id)
                    continue;

                if (atleta.Splits[id].Punto != percorso.SequenzaPunti[id])
                {
                    atleta.Splits[id].PosSplit = 0;
                    continue;
                }

                if (last == null || atleta.Splits[id].TimeProgress != last.Splits[id].TimeProgress)
                    numpos = counter;

                counter++;

                atleta.Splits[id].PosProgress = numpos;
                last = atleta;
            }
        }

        /// <summary>
        /// Ranks the final leg by TempoSprintFinale with shared positions on ties; athletes whose
        /// NumeroPunti differs from the course's get position 0 and are not counted.
        /// </summary>
        private void OrdinaPosFinale(List<DatiAtleta> atleti, DatiPercorso percorso)
        {
            atleti.Sort(new OrdinaSprintFinale());

            int numpos = 1;
            int counter = 1;
            DatiAtleta last = null;

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.NumeroPunti != percorso.NumeroPunti)
                {
                    atleta.PosSprintFinale = 0;
                    continue;
                }

                if (last == null || atleta.TempoSprintFinale != last.TempoSprintFinale)
                    numpos = counter;

                counter++;

                atleta.PosSprintFinale = numpos;
                last = atleta;
            }
        }

        private List<DatiAttraversamento> GetAttraversamenti(DatiGara gara, DatiPercorso percorso)
        {
            List<DatiAttraversamento> result = new List<DatiAttraversamento>();

            foreach (DatiAttraversamento att in gara.Attraversamenti)
            {
                if (ContieneAttraversamento(att, percorso))
                    result.Add(att);
            }

            return result;
        }

        /// <summary>
        /// Decides whether a crossing applies to this course. A normal crossing matches when
        /// Punto1Ex is directly followed by Punto2Ex for the Passaggio-th time, or when it joins
        /// the start to the first control or the last control to the finish. Example: sequence 31,
        /// 45, 31, 45 with crossing 31→45 and Passaggio 2 matches at the third and fourth controls.
        /// </summary>
        private bool ContieneAttraversamento(DatiAttraversamento att, DatiPercorso percorso)
        {
            // For an annulled leg no adjacency is needed: each endpoint just has to occur at least
            // Passaggio times in the course, and a start or finish endpoint is not looked up.
            if (att.AnnullaTratta)
            {
                int count1 = 0;
                int count2 = 0;
                bool result1 = false;
                bool result2 = false;

                for (int i = 0; i < percorso.NumeroPunti; i++)
                {
                    if (percorso.SequenzaPunti[i] == att.Punto1Ex)
                    {
                        count1++;
                        if (count1 == att.Passaggio)
                            result1 = true;
                    }

                    if (percorso.SequenzaPunti[i] == att.Punto2Ex)
                    {
                        count2++;
                        if (count2 == att.Passaggio)
                            result2 = true;
                    }
                }

                if (att.Punto1Start)
                    return result2;

                if (att.Punto2Finish)
                    return result1;

                return result1 && result2;
            }

            if (att.Punto1Start && percorso.SequenzaPunti[0] == att.Punto2Ex)
                return true;

            if (att.Punto2Finish && percorso.SequenzaPunti[percorso.NumeroPunti - 1] == att.Punto1Ex)
                return true;

            int passaggi = 0;
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                if (percorso.SequenzaPunti[i] != att.Punto1Ex)
                    continue;

                // The last control has no following control to pair with, so it is skipped; this
                // also keeps i + 1 inside the sequence.
                if (i >= percorso.NumeroPunti - 1)
                    continue;

                if (percorso.SequenzaPunti[i + 1] != att.Punto2Ex)
                    continue;

                passaggi++;
                if (passaggi == att.Passaggio)
                    return true;
            }

            return false;
        }
    }
}

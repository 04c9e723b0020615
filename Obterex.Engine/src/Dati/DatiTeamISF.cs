using System;
using System.Collections.Generic;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// A school team in the ISF ranking: the same relay (bib and name) in one or two races, with
    /// the sum of its ISF times.
    /// </summary>
    public class DatiTeamISF
    {
        public int Pettorale { get; private set; }
        public string Nome { get; private set; }
        public DatiGara Gara1 { get; private set; }
        public DatiGara Gara2 { get; private set; }
        public DatiStaffetta Staffetta1 { get; set; }
        public DatiStaffetta Staffetta2 { get; set; }
        public int Posizione { get; set; }
        public bool Incompleto { get; private set; }
        public TimeSpan Tempo { get; private set; }

        public DatiTeamISF(int pettorale, string nome, DatiGara gara1, DatiGara gara2)
        {
            Pettorale = pettorale;
            Nome = nome;
            Gara1 = gara1;
            Gara2 = gara2;
        }

        /// <summary>
        /// Sums the ISF totals of the relays (CalcolaISF must have run); the team is incomplete
        /// where a race has no relay of it or a relay has too few results.
        /// </summary>
        public void CalcolaTempi()
        {
            Tempo = TimeSpan.Zero;
            Incompleto = false;
            AddStaffetta(Staffetta1, Gara1);
            AddStaffetta(Staffetta2, Gara2);
        }

        /// <summary>
        /// The athletes of the team (those of its relay in the first race).
        /// </summary>
        public List<DatiAtleta> GetAtleti()
        {
            List<DatiAtleta> ret = new List<DatiAtleta>();
            if (Staffetta1 != null) ret.AddRange(Staffetta1.GetAtleti(Gara1));
            return ret;
        }

        public DatiAtleta GetAtletaGara1(DatiAtleta atleta)
        {
            return Cerca(Staffetta1, Gara1, atleta);
        }

        public DatiAtleta GetAtletaGara2(DatiAtleta atleta)
        {
            return Cerca(Staffetta2, Gara2, atleta);
        }

        private void AddStaffetta(DatiStaffetta staffetta, DatiGara gara)
        {
            if (gara == null) return;
            if (staffetta == null || staffetta.ISFIncompleto) Incompleto = true;
            if (staffetta != null) Tempo += staffetta.TempoTotale;
        }

        private static DatiAtleta Cerca(DatiStaffetta staffetta, DatiGara gara, DatiAtleta atleta)
        {
            if (staffetta == null || gara == null || atleta == null) return null;
            foreach (DatiAtleta a in staffetta.GetAtleti(gara))
                if (a == atleta || a.StessoAtleta(atleta)) return a;
            return null;
        }
    }
}

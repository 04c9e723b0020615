/*
 * Keeps the three lowest-Punti athletes added so far in ascending order and sums their points,
 * counting PuntiNonClassificati for any empty slot.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Helpers
{
    public class PosGSS
    {
        public int PuntiNonClassificati { get; set; }
        private DatiAtleta[] Registro = new DatiAtleta[3];

        public PosGSS(){}

        /// <summary>
        /// Inserts at the first slot whose athlete has more points, shifting later ones down and
        /// dropping the third. Ties go after existing entries, and an athlete worse than three
        /// stored ones is ignored. Example: adding 10, 8, 12, 5 leaves 5, 8, 10.
        /// </summary>
        public void AddAtleta(DatiAtleta atleta)
        {
            for (int i = 0; i < 3; i++)
            {
                if (Registro[i] == null)
                {
                    Registro[i] = atleta;
                    return;
                }

                if (Registro[i].Punti > atleta.Punti)
                {
                    SpostaGiu(i);
                    Registro[i] = atleta;
                    return;
                }
            }
        }

        private void SpostaGiu(int index)
        {
            switch (index)
            {
                case 0:
                    Registro[2] = Registro[1];
                    Registro[1] = Registro[0];
                    break;

                case 1:
                    Registro[2] = Registro[1];
                    break;
            }
        }

        public double GetPunti()
        {
            double result = 0;

            for (int i = 0; i < 3; i++)
            {
                if (Registro[i] == null)
                    result += PuntiNonClassificati;
                else
                    result += Registro[i].Punti;
            }
                
            return result;
        }

        /// <summary>
        /// id must be 0 to 2; an empty slot reports PuntiNonClassificati.
        /// </summary>
        public double GetPunti(int id)
        {
            if (Registro[id] == null)
                return PuntiNonClassificati;

            return Registro[id].Punti;
        }

        public DatiAtleta GetAtleta(int id)
        {
            return Registro[id];
        }
    }
}

/*
 * Plain data holder for one point's sequence number, code, score and two flags.
 */
namespace Obterex.Engine.Helpers
{
    public class Punto
    {
        public int Progressivo { get; set; }
        public int Codice { get; set; }
        public bool Obbligatorio { get; set; }
        public int Punteggio { get; set; }
        public bool MeetingPoint { get; set; }
    }
}

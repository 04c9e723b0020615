using Obterex.Engine.Dati;

namespace Obterex.Engine.Services
{
    /// <summary>
    /// Plain stand-in for the maker's online card check (it sends each card number with the
    /// licence key name to the maker's server, which is not to be had): it checks nothing and sends
    /// nothing, so the program's calls go through.
    /// </summary>
    public class CardService
    {
        public static readonly CardService Instance = new CardService();

        private CardService()
        {
        }

        public void CheckCard(DatiAtleta atleta, int card, string nomeChiave, string tag)
        {
        }
    }
}

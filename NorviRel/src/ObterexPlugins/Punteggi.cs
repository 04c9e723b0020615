/*
 * Scores every athlete in the race by finishing position, then shows a confirmation box.
 */
using Obterex.Engine.Dati;
using Obterex.Engine.Plugins;

using System.Windows.Forms;
using NorviRel.OcadUtility;

namespace NorviRel.ObterexPlugins
{
    public class Punteggi : IObterexPlugin
    {
        public void Esegui(DatiGara gara)
        {
            foreach (DatiAtleta t in gara.Atleti.Values)
            {
                // Example: position 1 scores 120, position 121 scores 0.
                t.Punti = 121 - t.Posizione;
            }
            
            MessageBox.Show("fatto");
        }
    }
}

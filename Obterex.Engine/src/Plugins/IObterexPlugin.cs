/*
 * Plugin contract with one method, Esegui, which receives the whole DatiGara to act on.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Plugins
{
	public interface IObterexPlugin
	{
		void Esegui(DatiGara gara);
	}
}

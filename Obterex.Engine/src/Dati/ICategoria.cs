/*
 * Contract for category objects: read-write full and short names, cancellation flags with their
 * texts, and a Ludico flag.
 */
namespace Obterex.Engine.Dati
{
    public interface ICategoria
    {
		string Nome { get; set; }
		string NomeBreve { get; set; }
		bool Annullata { get; set; }
		string TestoAnnullata { get; set; }
		string MotivoAnnullata { get; set; }
		bool AnnullataNC { get; set; }
		bool Ludico { get; set; }
    }
}

/*
 * Nine statuses numbered 0 to 8; reordering them changes their integer values.
 */
namespace Obterex.Engine.Enums
{
	public enum CertificatoStatus
	{
		NonDisponibile,
		Valido,
		CertificatoNonAgonistico,
		Scaduto,
		LudicoNoCertificato,
		DataBaseNonDisponibile,
		CategoriaNonValida,
		SocietaStraniera,
		CertificatoNonAgonisticoWarning
	}
}

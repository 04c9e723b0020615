/*
 * Thirteen kinds numbered 0 to 12; Nessuno is 6, so the default is Formula.
 */
namespace Obterex.Engine.Enums
{
	public enum PunteggiType
	{
		Formula,
		Fisso,
		GSS,
		TCSL,
		TMOTMS,
		TourTrev,
		Nessuno,
		TTFormula,
		TPG,
		TL,
		FormulaCustom,
		TL2026,
		TLBSPRINT
	}
}

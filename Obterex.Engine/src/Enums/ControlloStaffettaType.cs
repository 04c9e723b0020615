/*
 * Corretta is 0, so the default value reads Corretta.
 */
namespace Obterex.Engine.Enums
{
	public enum ControlloStaffettaType
	{
		Corretta,
		MancaAtleta,
		CategorieSbagliate
	}
}

/*
 * Tessera is 0 and the default; Cognome is 1.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeIscrizioniFocus
    {
        Tessera,
        Cognome
    }
}

/*
 * Nessuna is 0 and the default; the other four follow as 1 to 4.
 */
namespace Obterex.Engine.Enums
{
    public enum ModNomiSocieta
    {
        Nessuna,
        Maiuscolo,
        Minuscolo,
        AbbreviaMaiuscolo,
        AbbreviaMinuscolo
    }
}

/*
 * Warning is 0 and the default; Errore is 1 and Info 2.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeErrore
    {
        Warning,
        Errore,
        Info
    }
}

/*
 * A Flags enum whose members are powers of two, so filters combine with bitwise OR; None is 0.
 */
namespace Obterex.Engine.Enums
{
    [System.Flags]
    public enum TypeFiltroSC
    {
        None = 0,
        Categoria = 1,
        Percorso = 2,
        Nazione = 4,
        NazioneSocieta = 8,
        Regione = 16,
        Data = 32,
        Societa = 64,
        Sesso = 128
    }
}

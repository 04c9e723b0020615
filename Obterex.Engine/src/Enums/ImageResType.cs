/*
 * Five kinds numbered 0 to 4 in declared order.
 */
namespace Obterex.Engine.Enums
{
    public enum ImageResType
    {
        Bunner,
        Pdf,
        Ricevuta,
        Cartellino,
        RicevutaFirma
    }
}

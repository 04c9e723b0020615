/*
 * Status codes grouped by hundreds: Ok is 0, the Gara states 1xx, ParametroMancante through
 * PercorsoCatNonValido 2xx, then 301 and 401.
 */
namespace Obterex.Net{
    public enum StatoXml{
        Ok = 0,
        GaraNonPronta = 101,
        GaraInCorso = 102,
        GaraNonCorretta = 103,
        GaraChiusa = 104,
        ParametroMancante = 200,
        AtletaMancante = 201,
        AtletaModificato = 202,
        CategoriaMancante = 203,
        PercorsoCatNonValido = 204,
        ErroreGenerico = 301,
        XmlNonValido = 401,
    }
}

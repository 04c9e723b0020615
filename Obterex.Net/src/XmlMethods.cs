/*
 * Three XML method kinds, numbered 0 to 2 in declaration order.
 */
namespace Obterex.Net{
    public enum XmlMethods{
        PassaAtleta,
        PassaAtleti,
        Libero
    }
}

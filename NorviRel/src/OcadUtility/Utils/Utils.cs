/*
 * Declares an internal class Utils that has no members.
 */
using Obterex.Engine.Dati;
using Obterex.Engine;
using NorviRel.ObterexPlugins;

namespace NorviRel.OcadUtility.Utils
{
    class Utils
    {
    }
}

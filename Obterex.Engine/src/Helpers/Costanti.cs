/*
 * Holds shared display-string constants, such as the vacant-entry name.
 */
using System.Drawing.Imaging;

namespace Obterex.Engine.Helpers
{
    public class Costanti
    {
        public const string NOME_VACANTE = "{Libero}";
        public const string SENZA_SOCIETA = "Senza Società";
    }
}

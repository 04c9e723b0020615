/*
 * Base for outgoing data; subclasses override GetSendString, and the default returns an empty
 * path.
 */
namespace Obterex.Net
{
    public class GenericData
    {
        public GenericData()
        {
        }

        public virtual string GetSendString()
        {
            return "";
        }
    }
}

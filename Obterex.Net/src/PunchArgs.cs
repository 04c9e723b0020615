/*
 * Event argument that carries one PunchData to OnPunch handlers.
 */
namespace Obterex.Net
{
    public class PunchArgs
    {
        public PunchData Punch { get; set; }
    }
}

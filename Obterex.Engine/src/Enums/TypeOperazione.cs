/*
 * Nine operation kinds numbered 0 to 8; Excel is 0 and the default.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeOperazione
    {
        Excel,
        Json,
        Obterex,
        Origare,
        IOF,
        IOFEmma,
        IOFEmmaRelay,
        JsonTrail,
        JsonTrailAnswers
    }
}

/*
 * Callback event kinds; the implicit members take 0 to 11 in order, so the explicit values 12 and
 * 13 continue that sequence.
 */
namespace Obterex.Net{
    public enum WebCallbackType{
        CronoStart,
        CronoFinish,
        CardStart,
        CardCheck,
        CardClear,
        ANT,
        CronoRadio,
        AlgeTime,
        ChangeCard,
        ChangeState,
        ChangeClass,
        ChangeCourse,
        ObterexStart      = 12,
        ObterexStartCsv   = 13
    }
}

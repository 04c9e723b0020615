/*
 * Message kinds in update packets; data updates use 0–10, while registration and ping exchanges
 * use 100 and above.
 */
namespace Obterex.Net{
    public enum NetUpdateType{
        Status          = 0,
        RadioPoint      = 1,
        StartTime       = 2,
        FinishLine      = 3,
        UpdateAll       = 10,
        Register        = 100,
        RegisterOk      = 101,
        Ping            = 102,
        PingResponse    = 103,
    }
}

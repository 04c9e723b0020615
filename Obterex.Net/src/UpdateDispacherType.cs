/*
 * Dispatch kinds whose values match the data-update entries of NetUpdateType.
 */
namespace Obterex.Net{
    public enum UpdateDispacherType{
        Status			= 0,
        RadioPoint      = 1,
        StartTime       = 2,
        FinishLine      = 3,
        UpdateAll		= 10
    }
}

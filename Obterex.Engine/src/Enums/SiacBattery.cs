/*
 * Critical is 0 and Full is 4, with values rising in declared order.
 */
namespace Obterex.Engine.Enums
{
    public enum SiacBattery
    {
        Critical,
        Low,
        Medium,
        Ok,
        Full
    }
}

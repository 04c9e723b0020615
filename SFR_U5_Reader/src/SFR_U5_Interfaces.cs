namespace SFR_U5_Reader
{
    /// <summary>
    /// The control's interfaces, which SFR_U5_ShowClass implements; callers use the class alone, so
    /// they declare no members.
    /// </summary>
    public interface ISFR_U5_Show
    {
    }

    public interface SFR_U5_Show : ISFR_U5_Show, ISFR_U5_ShowEvents_Event
    {
    }

    public interface ISFR_U5_ShowEvents_Event
    {
    }
}

namespace Obterex.LearnJoy
{
    public enum StationMode
    {
        /// <summary>
        /// Written to and read from the station as 0.
        /// </summary>
        MatchMode, // One competing
        /// <summary>
        /// Written to and read from the station as 1.
        /// </summary>
        TrainMode // A lot of concurrent competitors
    }
}

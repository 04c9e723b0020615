namespace Obterex.LearnJoy
{
    /// <summary>
    /// Here are the instructions:
    /// One Master Station, and multiple Control Station. The Master Station record the type of the card if it is
    /// a Clear Record, so Control Station can do the job of erasing the card.
    /// Backup station don't need to be any special, but before doesn't need a Master Station.
    /// </summary>
    public enum StationType
    {
        /// <summary>
        /// Station category 0 on the device.
        /// </summary>
        MasterStation, // Do the Card Record Backup Empty. Should have a different Station Nº instead of the others
        /// <summary>
        /// Station category 1 on the device. setStationType also writes this value for any unmapped
        /// type.
        /// </summary>
        ControlStation, // Can Clear Control. If the backup is empty, then runners can come and erase their card
        /// <summary>
        /// Station category 2 on the device.
        /// </summary>
        ClearStation // Can Clear Controls too.
    }
}

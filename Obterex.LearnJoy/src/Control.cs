using System;

namespace Obterex.LearnJoy
{
    /// <summary>
    /// Control ID and Type and its punching hour.
    /// </summary>
    public class Control
    {
        /// <summary>
        /// Number of Control. Values: Start 98, Finish 99, Control (30~250)
        /// </summary>
        public int Number { get; private set; }
        /// <summary>
        /// Type: Start, Control, Finish. ClearRecord and BackupDone always shouldn't be readed.
        /// </summary>
        public ControlType Type { get; private set; }
        /// <summary>
        /// Time in TimeSpan format.
        /// </summary>
        public TimeSpan Time { get; private set; }

        /// <summary>
        /// The type is derived only from the number: 98 is Start, 99 is Finish, and everything else
        /// is Control.
        /// </summary>
        public Control(int n, TimeSpan t)
        {
            this.Number = n;
            this.Time = t;
            switch (n)
            {
                case 98:
                    Type = ControlType.Start;
                    break;
                case 99:
                    Type = ControlType.Finish;
                    break;
                default:
                    Type = ControlType.Control;
                    break;
            }
        }
    }
}

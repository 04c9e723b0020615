namespace Evnovo
{
    /// <summary>
    /// ComPort.
    /// </summary>
    public class ComPort
    {
        /// <summary>
        /// Gets or sets portname.
        /// </summary>
        public string PortName { get; set; }

        /// <summary>
        /// Gets or sets description.
        /// </summary>
        public string Description { get; set; }

        /// <summary>
        /// to string.
        /// </summary>
        /// <returns>Format: PortName, or PortName - Description.</returns>
        public override string ToString()
        {
            // Null and empty descriptions both print as the bare port name. This is how ports
            // listed without descriptions appear.
            if (string.IsNullOrEmpty(this.Description))
            {
                return this.PortName;
            }
            else
            {
                return string.Format("{0} - {1}", this.PortName, this.Description);
            }
        }
    }
}

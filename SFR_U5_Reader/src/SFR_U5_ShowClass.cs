namespace SFR_U5_Reader
{
    /// <summary>
    /// The members 012 calls; each hands on to the stand-in reader U5Reader.
    /// </summary>
    public partial class SFR_U5_ShowClass
    {
        private readonly U5Reader reader = new U5Reader();

        public virtual int Open() => reader.Open();

        public virtual int Close() => reader.Close();

        public virtual string GetNumber() => reader.GetNumber();

        public virtual string GetDataString() => reader.GetDataString();
    }
}

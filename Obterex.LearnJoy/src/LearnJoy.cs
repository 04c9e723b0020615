/*
 * Wraps the native SjykComPort.dll so a station on a serial port can be opened, queried and read
 * as Card objects. Open turns a "COMn" name into the DLL's zero-based port byte; each getter
 * treats a nonzero status byte as failure and maps the raw code to an enum or number. Card reading
 * polls: startReadingCards stores the current record count and starts a one-second timer, and each
 * tick that sees a changed count fetches only the records above the stored count. Every fetched
 * record is parsed from its hex string into a Card and raised through CardReadedEvent, which
 * readStationBackup also does when it reads everything.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Timers;

namespace Obterex.LearnJoy
{
    public class LearnJoy
    {

        // status
        public string comPort { get; private set; }
        public uint baudRate { get; private set; }

        /// <summary>
        /// Zero-based index passed to the DLL; for "COM3" it holds 2.
        /// </summary>
        private byte SjykComPort; // Auxiliar variable (different from comPort on the Reading thread) 
        /// <summary>
        /// Checked on every tick, so polling fetches nothing once stopReadingCards has cleared it.
        /// </summary>
        private bool IsReading; // Auxiliar variable for the reading cards logic


        /// <summary>
        /// Records with indices above this value are treated as new; a tick reads from
        /// LastRecordCount + 1 up to the current count.
        /// </summary>
        private int LastRecordCount; // Last Number of Records readed. Auxiliar value to control when a new Record is available

        // Threading stuff

        private System.Timers.Timer Timer = new System.Timers.Timer(); // Use of Thread it's a little bit complicated, so some thimg easier.

        #region Events
        /// <summary>
        /// Declared as a plain EventHandler but raised with a CardReadedArgs, so handlers must cast
        /// e to reach the Card; during polling it is raised on the timer's thread, not the
        /// caller's.
        /// </summary>
        public event EventHandler CardReadedEvent;
        #endregion

        #region dllImport
        /// <summary>
        /// Each import returns a status byte; the getters below treat 0 as success.
        /// </summary>
        private const string SJYK_DLL = "SjykComPort.dll";

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_OpenPort")]
        private static extern byte SJYK_OpenPort(byte ab_port, uint aw_band);

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_ClosePort")]
        private static extern byte SJYK_ClosePort();

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_ShutDown")]
        private static extern byte SJYK_ShutDown();

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetStationCat")]
        private static extern byte SJYK_GetStationCat(out byte Cat); // Specify the type of the Station

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetStationNo")]
        private static extern byte SJYK_GetStationNo(out byte No); // Gets the Station number

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetStationMode")]
        private static extern byte SJYK_GetStationMode(out byte Mode); // Gets the Mode of the Station

        /// <summary>
        /// The DLL hands back a pointer to an ANSI string, which GetStationTime converts with
        /// PtrToStringAnsi.
        /// </summary>
        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetStationTime", CharSet = CharSet.Ansi)]
        private static extern byte SJYK_GetStationTime(out IntPtr Time);

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetStationButtor")]
        private static extern byte SJYK_GetStationButtor(out byte Buttor); // Gets the Station Buttor Level

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetStationCount")]
        private static extern byte SJYK_GetStationCount(out int Count);

        /// <summary>
        /// Fetches one record by index as a pointer to the hex string that Card(string) parses.
        /// </summary>
        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetStationRecord")]
        private static extern byte SJYK_GetStationRecord(int Count, out IntPtr Records);



        [DllImport(SJYK_DLL, EntryPoint = "SJYK_SetStationCat")]
        private static extern byte SJYK_SetStationCat(byte Cat); // Sets the type of the Station

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_SetStationNo")]
        private static extern byte SJYK_SetStationNo(byte No); // Sets the Station number

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_SetStationMode")]
        private static extern byte SJYK_SetStationMode(byte Mode); // Sets the Mode of the Station

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_SetStationTime")]
        private static extern byte SJYK_SetStationTime(string Time);

        [DllImport(SJYK_DLL, EntryPoint = "SJYK_GetVer")]
        private static extern byte SJYK_GetVer(out IntPtr as_var);

        #endregion

        /// <summary>
        /// The tick handler is attached once here; nothing polls until startReadingCards starts the
        /// timer.
        /// </summary>
        public LearnJoy()
        {
            Timer.Interval = (1000);
            Timer.Elapsed += this.timerElapsed;
        }

        /// <summary>
        /// The name must contain an upper-case "COM" and the rest must parse as a byte, otherwise
        /// ArgumentException; "COM3" gives j = 3, "com3" is rejected by the Contains check.
        /// </summary>
        public bool Open(string comPort, int baudRate)
        {

            byte j;

            if (!comPort.Contains("COM") || !byte.TryParse(comPort.ToUpperInvariant().Replace("COM",""), out j))
            {
                throw new ArgumentException("Invalid COM port format");
            }

            this.comPort = comPort;
            this.SjykComPort = (byte)(j - 1);
            this.baudRate = (uint)baudRate;


            // True only when the DLL reports status 0.
            return SJYK_OpenPort(this.SjykComPort, this.baudRate) == 0;
        }

        public bool Close()
        {
            // Polling stops first so no tick queries a port that is being closed.
            Timer.Stop();
            return SJYK_ClosePort() == 0; // ret 0 OK
        }

        /// <summary>
        /// Close's result is discarded; the return value reflects only the DLL shutdown call.
        /// </summary>
        public bool Shutdown()
        {
            Timer.Stop();
            this.Close();
            return SJYK_ShutDown() == 0; // OK 0
        }

        /// <summary>
        /// The status byte is not checked; the pointer is converted as returned.
        /// </summary>
        public string GetVersion()
        {
            IntPtr ptr;
            SJYK_GetVer(out ptr);
            return Marshal.PtrToStringAnsi(ptr);
        }

        /// <summary>
        /// Codes 0, 1 and 2 map to Master, Control and Clear; any other code throws.
        /// </summary>
        public StationType GetStationType()
        {
            byte cat;
            if (SJYK_GetStationCat(out cat) != 0)
            {
                throw new LearnJoyException("Error during the Station Type reading");
            }
            switch (cat)
            {
                case 0:
                    return StationType.MasterStation;
                case 1:
                    return StationType.ControlStation;
                case 2:
                    return StationType.ClearStation;
                default:
                    throw new LearnJoyException(String.Format("Unknown Station Type ({0})", cat));
            }
        }

        /// <summary>
        /// The raw byte is widened to int, so results range 0 to 255.
        /// </summary>
        public int GetStationNumber()
        {
            byte no;
            if (SJYK_GetStationNo(out no) != 0)
            {
                throw new LearnJoyException("Error during the Station Number reading");
            }
            return no;
        }

        public StationMode GetStationMode()
        {
            byte mode;
            if (SJYK_GetStationMode(out mode) != 0)
            {
                throw new LearnJoyException("Error during the Station Mode reading");
            }
            switch (mode)
            {
                case 0:
                    return StationMode.MatchMode;
                case 1:
                    return StationMode.TrainMode;
                default:
                    throw new LearnJoyException(String.Format("Unknown Station Mode ({0})", mode));
            }
        }

        /// <summary>
        /// Apart from the "FF" reply, the string is returned exactly as the DLL formats it.
        /// </summary>
        public string GetStationTime()
        {
            IntPtr time;
            if (SJYK_GetStationTime(out time) != 0)
            {
                throw new LearnJoyException("Error during the Station Time reading");
            }
            String srtTime = Marshal.PtrToStringAnsi(time);
            if (srtTime == "FF")
                throw new LearnJoyException("This station doesn't support Time reading");
            return srtTime;
        }

        /// <summary>
        /// Raw level byte from the DLL, returned without scaling.
        /// </summary>
        public int GetStationBattery()
        {

            byte battery;
            if ((SJYK_GetStationButtor(out battery)) != 0)
            {
                throw new LearnJoyException("Error during the Station Battery reading");
            }
            return battery;
        }
        #region ReadingCards


        /// <summary>
        /// Throws when nobody is subscribed, because records seen while polling would otherwise be
        /// skipped with no one told. Records already stored when this runs are never reported by
        /// polling.
        /// </summary>
        public void startReadingCards()
        {
            if (CardReadedEvent == null)
            {
                throw new LearnJoyException("There are no listeners on CardReadedEvent");
            }
            IsReading = true;
            LastRecordCount = this.GetStationRecordsCount(); // To reset LastRecordCount to the actual value
            Timer.Start();
        }

        public void stopReadingCards()
        {
            IsReading = false;
            Timer.Stop();
        }

        #endregion


        /// <summary>
        /// Reads every record from index 1 and also raises CardReadedEvent for each parsed card if
        /// anyone is subscribed.
        /// </summary>
        public List<Card> readStationBackup() {
            return GetStationRecords();
        }


        #region Clear

        /// <summary>
        /// Reset the station to use for new events. This methos doesn't erase the Backup.
        /// </summary>
        /// <remarks>Unlike the OriWS DLL, that erase the backup and change station mode if necesary, this method
        /// only change the Station Number.</remarks>
        public void resetStation()
        {
            // Station number steps up and wraps below 10: 3 becomes 4, while 9 or any larger value
            // becomes 1.
            int number = this.GetStationNumber();
            if (number + 1 < 10)
                setStationNumber((byte)(number + 1));
            else
                setStationNumber(1);
        }

        /// <summary>
        /// Reset the station to use for new events. The Backup it's cleared.
        /// </summary>
        public void clearBackupStation()
        {
            // Writes the current station number back unchanged through setStationNumber.
            setStationNumber((byte)GetStationNumber());
        }

       #endregion

        public override String ToString()
        {
            return String.Format("LearnJoy {0} baudrate {1}", this.comPort, this.baudRate);
        }

        #region Privates

        /// <summary>
        /// The status byte is ignored, so the count is whatever the DLL left in the out value.
        /// </summary>
        private int GetStationRecordsCount()
        {
            int count;
            SJYK_GetStationCount(out count);
            return count;
        }

        /// <summary>
        /// Reads indices start through cardCount inclusive, e.g. start 6 with count 8 reads 6, 7
        /// and 8. Start 0 yields an empty list; start above the count yields an empty list only
        /// when start is 1, and throws otherwise.
        /// </summary>
        private List<Card> GetStationRecords(int start)
        {
            int cardCount = this.GetStationRecordsCount();

            // Start index checks
            if (start == 0)
                return new List<Card>(); // Empty List

            if (start > cardCount)
            {
                if (start == 1) // Card 0 is the brand card
                    return new List<Card>(); // Empty List
                else
                    throw new ArgumentException("Start index is bigger than record count");
            }

            List<Card> rv = new List<Card>(cardCount - start);

            for (int i = start; i <= cardCount; i++)
            {

                // getting raw string
                IntPtr ptr;
                // The status is not checked; a null or empty string is skipped below.
                SJYK_GetStationRecord(i, out ptr);
                String os = Marshal.PtrToStringAnsi(ptr);

                // create and store the Card
                if (!String.IsNullOrEmpty(os))
                {
                    // A parse exception from Card(string) stops the loop and propagates, so later
                    // records in the range are not read in this call.
                    Card c = new Card(os);
                    rv.Add(c);
                    // The event fires per card as it is parsed, before the list is returned.
                    if (this.CardReadedEvent != null)
                        this.CardReadedEvent(this, new CardReadedArgs(c)); // Call event listeners
                }
            }

            return rv;

        }

        private List<Card> GetStationRecords()
        {
            return GetStationRecords(1);
        }

        /// <summary>
        /// Codes mirror those read in GetStationType; an unlisted enum value is sent as 1.
        /// </summary>
        private void setStationType(StationType type)
        {
            byte i;
            switch (type)
            {
                case StationType.MasterStation:
                    i = 0;
                    break;
                case StationType.ControlStation:
                    i = 1;
                    break;
                case StationType.ClearStation:
                    i = 2;
                    break;
                default:
                    i = 1;
                    break;
            }

            if (SJYK_SetStationCat(i) == 0)
            {
                throw new LearnJoyException("Error during the Set Station Type");
            }
        }

        /// <summary>
        /// The DLL status is discarded, so callers get no failure signal.
        /// </summary>
        private void setStationNumber(byte number)
        {
            SJYK_SetStationNo(number);
        }

        /// <summary>
        /// Codes mirror those read in GetStationMode; an unlisted enum value is sent as 0.
        /// </summary>
        private void setStationMode(StationMode mode)
        {
            byte i;
            switch (mode)
            {
                case StationMode.MatchMode:
                    i = 0;
                    break;
                case StationMode.TrainMode:
                    i = 1;
                    break;
                default:
                    i = 0;
                    break;
            }

            if (SJYK_SetStationMode(i) == 0)
            {
                throw new LearnJoyException("Error during the Set Station Mode");
            }
        }

        /// <summary>
        /// Only the hour, minute and second of the DateTime are sent; the date is dropped.
        /// </summary>
        private void setStationTime(DateTime time)
        {
            if (SJYK_SetStationTime(time.Hour.ToString() + time.Minute.ToString() + time.Second.ToString()) == 0)
            {
                throw new LearnJoyException("Error during the Set Station Time");
            }
        }

        /// <summary>
        /// Polls the count each second and fetches new records only when it changed and reading is
        /// on. Example: stored 5, now 8, so records 6 to 8 are read and the stored count becomes 8.
        /// </summary>
        private void timerElapsed(object sender, EventArgs e)
        {
            int recordCount = this.GetStationRecordsCount();


            if (LastRecordCount != recordCount && IsReading)
            {
                // Stopping the timer keeps a slow fetch or slow handlers from overlapping with the
                // next tick.
                Timer.Stop();
                try
                {
                    this.GetStationRecords(this.LastRecordCount + 1);
                }
                finally
                {
                    // Runs even when parsing or a handler throws, so a failing range is not
                    // fetched again and polling resumes; if the count dropped, e.g. from 8 to 2,
                    // the fetch from 9 throws and the stored count still becomes 2.
                    this.LastRecordCount = recordCount;
                    Timer.Start();
                }
            }
        }
        #endregion
    }
}

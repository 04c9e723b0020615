using System;
using System.Collections.Generic;
using System.Text;
using System.IO.Ports;
using System.Threading;
using System.Windows.Forms;

namespace Obterex.Ts
{
    /// <summary>
    /// Comandi
    /// </summary>
    enum Commands : byte
    {
        GetClock = 0x20,
        SetClock = 0x21,
        GetVersion = 0x22,
        Standby = 0x23,
        GetEEProm = 0x25,
        SetEEProm = 0x26,
        NU1 = 0x27,
        NU2 = 0x28,
        GetTag = 0x40,
        GetPunchs = 0x41,
        Beep = 0x42,
        Error = 0xFF
    }

    /// <summary>
    /// Inidirizzi delle eeprom
    /// </summary>
    enum EEAddresses : int
    {
        StationMode = 0x00,
        Buzzer = 0x01,
        StationNumber = 0x02,
        LedModeOn = 0x04,
        Standby = 0x05,
        SeekStanby = 0x06,
        Seek = 0x07,
        SerialNumber = 0x80,
        SWVersion = 0x84,
        HWVersion = 0x86,
    }

    /// <summary>
    /// Modi
    /// </summary>
    public enum StationMode
    {
        Standard = 0,
        Reader = 1,
        Clear = 2,
        Check = 3,
        Start1 = 4,
        Finish1 = 5,
        Start2 = 6,
        Finish2 = 7,
        Start3 = 8,
        Finish3 = 9,
    }

    /// <summary>
    /// Stato del GPS
    /// </summary>
    public enum StatusBar
    {
        /// <summary>
        /// Senza GPS
        /// </summary>
        None = 0,

        /// <summary>
        /// GPS OK
        /// </summary>
        Ok = 1,

        /// <summary>
        /// GPS non OK
        /// </summary>
        Wait = 2,

        /// <summary>
        /// GPS non OK
        /// </summary>
        Ko = 3
    }

    /// <summary>
    /// Gestore della connessione
    /// </summary>
    public class Cnx
    {
        private const int TIME_OUT = 5000;
        private const int MAX_LOG = 300;

        /// <summary>
        /// Definisce il delegato da impelmentare per la 
        /// gestione dell'evento CardIn
        /// </summary>
        /// <param name="data">Dati della TAG</param>
        public delegate void CardInHandler(TagData data);

        /// <summary>
        /// Gestore dell'evento CardIn
        /// </summary>
        public event CardInHandler OnCardIn;

        public delegate void ReadCardErrorHandler(Exception ex);

        /// <summary>
        /// Gestore dell'evento ReadCardError
        /// </summary>
        public event ReadCardErrorHandler OnReadCardError;

        private Dictionary<Commands, bool> Response = new Dictionary<Commands, bool>();

        /// <summary>
        /// Porta
        /// </summary>
        SerialPort Port;

        /// <summary>
        /// True Se errore
        /// </summary>
        bool Error;

        /// <summary>
        /// True in caso di errore di checksum
        /// </summary>
        bool ChecksumError;

        /// <summary>
        /// True in caso di timeout
        /// </summary>
        bool Timeout;

        /// <summary>
        /// Data ora
        /// </summary>
        DateTime Clock;

        /// <summary>
        /// Versione
        /// </summary>
        string Version;

        /// <summary>
        /// Mode
        /// </summary>
        StationMode EEStationMode;

        /// <summary>
        /// Buzzer
        /// </summary>
        bool EEBuzzer;

        /// <summary>
        /// Numero della stazione
        /// </summary>
        int EEStationNumber;

        /// <summary>
        /// Indica se è attivo oppure no il lampeggio del led nel mio mode
        /// </summary>
        bool EELedModeOn;

        /// <summary>
        /// Tempo di standby
        /// </summary>
        byte EEStandbyTime = 60;

        /// <summary>
        /// Id della chiave
        /// </summary>
        int TagId;

        /// <summary>
        /// Numero di punzonature
        /// </summary>
        int PunchingCounter;

        /// <summary>
        /// Dati della TAG
        /// </summary>
        TagData TagData;

        /// <summary>
        /// Elenco dei messaggi di log
        /// </summary>
        List<String> _Logs = new List<string>();

        /// <summary>
        /// Restituisce l'elenco dei messaggi di log
        /// </summary>
        public IEnumerable<String> Logs
        {
            get { return _Logs; }
        }

        byte[] _PBuffer = new byte[0];
        public byte[] PBuffer { get { return _PBuffer; } private set { _PBuffer = value; } }

        /// <summary>
        /// Timer per la lettura automatica
        /// </summary>
        System.Windows.Forms.Timer TimerRead;

        /// <summary>
        /// True durante la lettura automatica
        /// </summary>
        bool Reading;

        /// <summary>
        /// Restituisce true se la porta è aperta
        /// </summary>
        public bool IsOpen
        {
            get { return Port.IsOpen; }
        }

        #region Interface

        /// <summary>
        /// Costruttore
        /// </summary>
        public Cnx() 
        {
            Port = new SerialPort();
            Port.DataReceived += OnPortDataReceived;
            Port.ErrorReceived += OnPortErrorReceived;
        }

        /// <summary>
        /// Apre la connessione
        /// </summary>
        /// <param name="com">Nome della porta (COM1, COM2)</param>
        /// <param name="baudrate">Baudrate</param>
        public void Open(string com, int baudrate)
        {
            if (Port.IsOpen)
                return;

            Port.PortName = com;
            Port.BaudRate = baudrate;

            Port.Open();
        }

        /// <summary>
        /// Chiude a connessione
        /// </summary>
        public void Close()
        {
            if (!Port.IsOpen)
                return;

            try
            {
                Port.Close();
            }
            catch
            {
            }
        }

        /// <summary>
        /// Richiede la data ora
        /// </summary>
        /// <returns></returns>
        public DateTime GetTime()
        {
            ResetFlag(Commands.GetClock);
            SendCommand(Commands.GetClock, new byte[] { });
            Wait(Commands.GetClock);
            RaiseError();

            return Clock;
        }

        /// <summary>
        /// Imposta come data, l'attuele data ora del sistema
        /// </summary>
        public void SetCurrentTime()
        {
            DateTime time;
            do
            {
                time = DateTime.Now;
            }
            while (time.Millisecond >= 100);

            SetTime(time);
        }

        /// <summary>
        /// Imposta la data
        /// </summary>
        /// <param name="date"></param>
        public void SetTime(DateTime date)
        {
            var datas = new byte[7];

            datas[0] = (byte)date.DayOfWeek;
            datas[1] = (byte)date.Day;
            datas[2] = (byte)date.Month;
            datas[3] = (byte)(date.Year % 2000);
            datas[4] = (byte)date.Hour;
            datas[5] = (byte)date.Minute;
            datas[6] = (byte)date.Second;

            SendCommand(Commands.SetClock, datas);
        }

        /// <summary>
        /// Restituisce il tipo di stazione
        /// </summary>
        /// <returns></returns>
        public StationMode GetStationType()
        {
            SendGetEEProm(EEAddresses.StationMode, 1);
            return EEStationMode;
        }

        /// <summary>
        /// Imposta il tipo di stazione
        /// </summary>
        /// <param name="mode">Modalità</param>
        public void SetStationType(StationMode mode)
        {
            byte[] datas = new byte[1];
            datas[0] = (byte)mode;

            SendSetEEProm(EEAddresses.StationMode, datas);
        }


        /// <summary>
        /// Restituisce la versione del Device
        /// </summary>
        /// <returns></returns>
        public string GetVersion()
        {
            Version = "";
            ResetFlag(Commands.GetVersion);
            SendCommand(Commands.GetVersion, new byte[] { });
            Wait(Commands.GetVersion);
            RaiseError();

            return Version;
        }

        /// <summary>
        /// Attiva/Disattiva la modalità di standby
        /// </summary>
        /// <param name="standby">Se true attiva lo standby, false altrimanti</param>
        public void SetStandby(bool standby)
        {
            Version = "";
            ResetFlag(Commands.Standby);
            var datas = new byte[1];

            datas[0] = (byte)(standby ? 0 : 1);

            SendCommand(Commands.Standby, datas);
            Wait(Commands.Standby);
            RaiseError();
        }

        /// <summary>
        /// Effettua un beep
        /// </summary>
        public void SendBeep()
        {
            ResetFlag(Commands.Beep);
            SendCommand(Commands.Beep, new byte[] { });
            Wait(Commands.Beep);
            RaiseError();
        }

        /// <summary>
        /// Restituisce il mode del buzzer
        /// </summary>
        /// <returns></returns>
        public bool GetStationBuzzer()
        {
            SendGetEEProm(EEAddresses.Buzzer, 1);
            return EEBuzzer;
        }

        /// <summary>
        /// Imposta il mode del buzzer
        /// </summary>
        /// <param name="active">Se attivo (true), o spento (false)</param>
        public void SetStationBuzzer(bool active)
        {
            var datas = new byte[1];

            datas[0] = (byte)(active ? 1 : 0);
            SendSetEEProm(EEAddresses.Buzzer, datas);
        }

        /// <summary>
        /// Resituisce il numero della stazione
        /// </summary>
        /// <returns></returns>
        public int StationNumber()
        {
            SendGetEEProm(EEAddresses.StationNumber, 2);
            return EEStationNumber;
        }

        /// <summary>
        /// Imposta il numero di stazine
        /// </summary>
        /// <param name="number"></param>
        public void SetStationNumber(StationMode type, int number)
        {
            number = ConvertStationNumber(type, number);
            var datas = new byte[2];
            datas[0] = (byte)(number >> 8);
            datas[1] = (byte)(number);
            SendSetEEProm(EEAddresses.StationNumber, datas);
        }

        /// <summary>
        /// Restituisce la configurazione della stazione
        /// </summary>
        /// <param name="type">Restituisce il tipo</param>
        /// <param name="buzzer">Restituisce l'attivazione del buzzer</param>
        /// <param name="number">Restituisce il numero di punzonatura della stazione</param>
        /// <param name="ledModeOn">Restituisce l'attivazione dell amodalità lampeggio</param>
        public void GetStationConfig(out StationMode type, out bool buzzer, out int number, out bool ledModeOn, out byte standbyTime)
        {
            SendGetEEProm(EEAddresses.StationMode, 6);
            type = EEStationMode;
            buzzer = EEBuzzer;
            number = EEStationNumber;
            ledModeOn = EELedModeOn;
            if (EEStandbyTime < 30)
                EEStandbyTime = 30;

            standbyTime = EEStandbyTime;
        }

        /// <summary>
        /// Imposta la configurazione di stazione
        /// </summary>
        /// <param name="type">Tipo di stazione</param>
        /// <param name="buzzer">Attiva il buzzer</param>
        /// <param name="number">Imposta il numero di stazione</param>
        /// <param name="ledModeOn">Attiva la modalità lampeggio</param>
        /// <param name="standbyTime">Tempo di standby</param>
        public void SetStationConfig(StationMode type, bool buzzer, int number, bool ledModeOn, byte standbyTime)
        {
            number = ConvertStationNumber(type, number);

            var datas = new byte[6];
            datas[0] = (byte)type;
            datas[1] = (byte)(buzzer ? 1 : 0);
            datas[2] = (byte)(number >> 8);
            datas[3] = (byte)(number);
            datas[4] = (byte)(ledModeOn ? 1 : 0);
            datas[5] = standbyTime;

            SendSetEEProm(EEAddresses.StationMode, datas);
        }

        /// <summary>
        /// Richiede l'id della TAG
        /// </summary>
        /// <returns></returns>
        public int GetTagId()
        {
            ResetFlag(Commands.GetTag);
            SendCommand(Commands.GetTag, new byte[] { });
            Wait(Commands.GetTag);
            RaiseError();

            return TagId;
        }

        /// <summary>
        /// Legge i dati della TAG
        /// </summary>
        /// <returns></returns>
        public TagData ReadTag()
        {
            TagData = new TagData();

            ResetFlag(Commands.GetPunchs);
            SendCommand(Commands.GetPunchs, new byte[] { });
            Wait(Commands.GetPunchs);
            RaiseError();

            return TagData;
        }

        public void GenericCommand(Byte command, string psw, byte[] datas)
        {
            ResetFlag((Commands)command);
            SendCommand((Commands)command, datas);
            Wait((Commands)command);
            RaiseError();
        }

        public void StartRead()
        {
            if (TimerRead == null)
            {
                TimerRead = new System.Windows.Forms.Timer();

                // Configura il timer
                TimerRead.Interval = 1000;
                TimerRead.Tick += OnTimerReadTick;
            }

            TimerRead.Enabled = true;
        }

        public void StopRead()
        {
            if (TimerRead != null)
            {
                TimerRead.Enabled = false;
            }
        }

        #endregion

        #region HandlingEvents

        /// <summary>
        /// Gestore dell'evento tick del timer
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        void OnTimerReadTick(object sender, EventArgs e)
        {
            if (Reading)
                return;

            Reading = true;
            try
            {
                var tag = ReadTag();
                try
                {
                    SendBeep();
                }
                catch
                {
                }

                RaiseCardIn(tag);
            }
            catch (TimeoutException)
            {
            }
            catch (GenericCnxException)
            {
            }
            catch (Exception ex)
            {
                RaiseErrorRead(ex);
            }
            finally
            {
                Reading = false;
            }
        }

        /// <summary>
        /// Gestore dell'evento di errore sulla porta
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnPortErrorReceived(object sender, SerialErrorReceivedEventArgs e)
        {
        }

        /// <summary>
        /// Gestore dell'evento quando arriva un messaggio
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnPortDataReceived(object sender, SerialDataReceivedEventArgs e)
        {
            if (!Port.IsOpen)
                return;

            System.Threading.Thread.Sleep(100);

            int maxLen = 574;
            byte[] datas = new byte[maxLen];

            int lenToRead = Port.BytesToRead;
            
            if (lenToRead > maxLen)
                lenToRead = maxLen;

            if (!Port.IsOpen)
                return;

            Port.Read(datas, 0, lenToRead);

            if (lenToRead < 5)
            {
                // valore non valido
                AddLog(datas, lenToRead, true);
                Error = true;
                return;
            }

            // verifica la sincronizzazione trovandolo il primo byte valido
            if (datas[0] != 0xFF || datas[1] != 0x00)
            {
                AddLog(datas, lenToRead, true);

                int startOffset = 0;
                for (int i = 0; i < lenToRead; i++)
                    if (datas[i] == 0xFF)
                    {
                        startOffset = i;
                        break;
                    }

                if (startOffset > 0)
                {
                    for (int i = startOffset; i < lenToRead; i++)
                        datas[i - startOffset] = datas[i];

                    lenToRead -= startOffset;
                }
            }

            if (datas[0] != 0xFF || datas[1] != 0x00)
            {
                // Almeno i primi due byte devono corrispondere ad un valore corretto
                Error = true;
                return;
            }

            AddLog(datas, lenToRead, false);

            int len = (datas[2] << 8) + (datas[3]);

            // la lunghezza dichiarata deve essere contenuta nel buffer (intestazione + dati + checksum)
            if (len < 1 || len + 5 > maxLen)
            {
                Error = true;
                return;
            }

            // se il buffer non contiene alcuni caratteri, attende che vengono letti
            DateTime startRead = DateTime.UtcNow;
            while (len + 5 > lenToRead)
            {
                if ((DateTime.UtcNow - startRead).TotalMilliseconds > TIME_OUT)
                {
                    Error = true;
                    return;
                }

                // attende altri 20 ms
                System.Threading.Thread.Sleep(20);

                // Legge i caratteri che contiene
                int l = Port.BytesToRead;
                if (l > maxLen - lenToRead)
                    l = maxLen - lenToRead;

                if (l > 0)
                {
                    Port.Read(datas, lenToRead, l);
                    lenToRead += l;
                }
            }

            // legge il comando
            Commands command = (Commands)datas[4];

            // Verfica il checksum
            byte checksum = datas[2];
            checksum += datas[3];

            for (int i = 0; i < len; i++)
                checksum += datas[4 + i];

            if (checksum != datas[len + 4])
            {
                ChecksumError = true;
                Error = true;
                return;
            }


            // Verifica il comando ritornato
            switch (command)
            {

                case Commands.GetClock:
                    {
                        if (len != 8)
                        {
                            Error = true;
                            break;
                        }

                        int dayOfWeek = datas[5];
                        int day = datas[6];
                        int month = datas[7];
                        int year = datas[8];
                        int hour = datas[9];
                        int min = datas[10];
                        int sec = datas[11];

                        if (sec > 59)
                            sec = 0;

                        try
                        {
                            Clock = new DateTime(2000 + year, month, day, hour, min, sec);
                        }
                        catch
                        {
                            Error = true;
                        }
                    }
                    break;

                case Commands.GetVersion:
                    {
                        if (len != 5)
                        {
                            Error = true;
                            break;
                        }

                        Version = String.Format("{0}.{1}.{2}.{3}", datas[5], datas[6], datas[7], datas[8]);
                    }
                    break;

                case Commands.GetEEProm:
                    switch ((EEAddresses)datas[5])
                    {
                        case EEAddresses.StationMode:
                            EEStationMode = (StationMode)datas[6];

                            if (len >= 4)
                                EEBuzzer = datas[7] == 1;

                            if (len >= 6)
                                EEStationNumber = (datas[8] << 8) + datas[9];

                            if (len >= 7)
                                EELedModeOn = datas[10] == 1;

                            if (len < 8)
                                break;

                            EEStandbyTime = datas[11];  
                            break;
                        case EEAddresses.Buzzer:
                            EEBuzzer = datas[6] == 1;
                            break;
                        case EEAddresses.StationNumber:
                            EEStationNumber = (datas[6] << 8) + datas[7];
                            break;
                    }

                    break;

                case Commands.GetTag:
                    {
                        if (len != 7)
                        {
                            Error = true;
                            break;
                        }

                        TagId = ToInteger(datas, 5);
                        PunchingCounter = ToShort(datas, 9);
                        AddLog("TagId: " + TagId);
                    }
                    break;

                case Commands.GetPunchs:
                    {
                        int index = 5;
                        TagData = new TagData();

                        TagData.TagId = ToInteger(datas, index);
                        index += 4;

                        short pointCounter = ToShort(datas, index);
                        index += 2;

                        if (pointCounter > 60)
                            pointCounter = 60;

                        TagData.Clear = GetPunch(datas, index);
                        index += 8;

                        TagData.Check = GetPunch(datas, index);
                        index += 8;

                        TagData.Start1 = GetPunch(datas, index);
                        index += 8;
                        TagData.Finish1 = GetPunch(datas, index);
                        index += 8;

                        TagData.Start2 = GetPunch(datas, index);
                        index += 8;
                        TagData.Finish2 = GetPunch(datas, index);
                        index += 8;

                        TagData.Start3 = GetPunch(datas, index);
                        index += 8;
                        TagData.Finish3 = GetPunch(datas, index);
                        index += 8;

                        for (int i = 0; i < pointCounter; i++)
                        {
                            var point = GetPunch(datas, index);
                            index += 8;

                            TagData.Points.Add(point);
                        }
                    }
                    break;

                case Commands.Error:
                    Error = true;
                    break;

                case Commands.NU1:
                case Commands.NU2:
                    {
                        PBuffer = new byte[len - 1];

                        for (int i = 0; i < len - 1; i++)
                            PBuffer[i] = datas[i + 5];

                        Response[command] = true;
                    }
                    break;

                case Commands.SetClock:
                case Commands.Standby:
                case Commands.Beep:
                case Commands.SetEEProm:
                default:
                    Response[command] = true;
                    break;
            }

            Response[command] = true;
        }

        #endregion

        #region Private

        /// <summary>
        /// Invia un comando
        /// </summary>
        /// <param name="command"></param>
        /// <param name="datas"></param>
        void SendCommand(Commands command, byte[] datas)
        {
            int bufLen = datas.Length + 6;
            var buffer = new byte[bufLen];

            buffer[0] = 0xFF;
            buffer[1] = 0x00;
            buffer[2] = 0x00;
            buffer[3] = (byte)(datas.Length + 1);
            buffer[4] = (byte)command;

            int checksum = buffer[3] + buffer[4];
            for (int i = 0; i < datas.Length; i++)
            {
                buffer[i + 5] = datas[i];
                checksum += datas[i];
            }


            buffer[bufLen - 1] = (byte)(checksum % 0x100);

            // Invia i byte sulla porta
            Port.Write(buffer, 0, buffer.Length);
        }

        /// <summary>
        /// Rimuove i flag di risposta del comando
        /// </summary>
        /// <param name="command"></param>
        void ResetFlag(Commands command)
        {
            Error = false;
            ChecksumError = false;
            Response[command] = false;
            Timeout = false;
        }

        /// <summary>
        /// Attende il comando
        /// </summary>
        /// <param name="command"></param>
        void Wait(Commands command)
        {
            DateTime start = DateTime.UtcNow;
            while (true)
            {
                if (Response[command])
                    break;

                if (Error)
                    break;

                if (ChecksumError)
                    break;

                if ((DateTime.UtcNow - start).TotalMilliseconds > TIME_OUT)
                {
                    Timeout = true;
                    break;
                }

                // Gestisce gli eventi, interrompedno prima del loop
                Application.DoEvents();

                // Attende alcuni millisecondi. Effettua una sleep per 
                // ridurre l'utilizzo della CPU
                Thread.Sleep(50);
            }
        }

        /// <summary>
        /// Controlla se è scattato un evento di errore
        /// </summary>
        void RaiseError()
        {
            if (Error)
                throw new GenericCnxException();

            if (Timeout)
                throw new TimeoutCnxException();
        }

        /// <summary>
        /// Comando di lettura EEProm
        /// </summary>
        /// <param name="address"></param>
        /// <param name="length"></param>
        void SendGetEEProm(EEAddresses address, byte length)
        {
            ResetFlag(Commands.GetEEProm);
            SendCommand(Commands.GetEEProm, new byte[] { (byte)address, length });
            Wait(Commands.GetEEProm);
            RaiseError();
        }

        /// <summary>
        /// Comando di scrittura Eeprom
        /// </summary>
        /// <param name="address"></param>
        /// <param name="datas"></param>
        void SendSetEEProm(EEAddresses address, byte[] datas)
        {
            ResetFlag(Commands.SetEEProm);

            byte[] buffer = new byte[1 + datas.Length];
            buffer[0] = (byte)address;

            for (int i = 0; i < datas.Length; i++)
                buffer[i + 1] = datas[i];

            SendCommand(Commands.SetEEProm, buffer);
            Wait(Commands.SetEEProm);
            RaiseError();
        }

        /// <summary>
        /// Converte il numero di stazione
        /// </summary>
        /// <param name="type"></param>
        /// <param name="number"></param>
        /// <returns></returns>
        int ConvertStationNumber(StationMode type, int number)
        {
            if (type == StationMode.Standard)
                return number;

            return (int)type;
        }

        /// <summary>
        /// Aggiunge un messaggio di log
        /// </summary>
        /// <param name="buffer"></param>
        /// <param name="length"></param>
        /// <param name="addText"></param>
        void AddLog(byte[] buffer, int length, bool addText)
        {
            if (addText)
            {
                AddLog(Encoding.ASCII.GetString(buffer));
                return;
            }

            string text = "";
            for (int i = 0; i < length; i++)
                text = String.Format("{0}{1:X2}", text, buffer[i]);

            AddLog(text);
        }

        /// <summary>
        /// Aggiunge un testo di log
        /// </summary>
        /// <param name="text"></param>
        void AddLog(String text)
        {
            lock (_Logs)
                _Logs.Add(text);
        }

        /// <summary>
        /// Converte una sequenza di 4 byte in un intero
        /// </summary>
        /// <param name="bytes">Buffer</param>
        /// <param name="start">Inizio</param>
        /// <returns></returns>
        int ToInteger(byte[] bytes, int start)
        {
            return (bytes[start] << 24) +
                    (bytes[start + 1] << 16) +
                    (bytes[start + 2] << 8) +
                    (bytes[start + 3]);
        }

        /// <summary>
        /// Converte una sequenza di 2 byte in un intero short
        /// </summary>
        /// <param name="bytes">Buffer</param>
        /// <param name="start">Inizio</param>
        /// <returns></returns>
        short ToShort(byte[] bytes, int start)
        {
            return (short)((bytes[start] << 8) + (bytes[start + 1]));
        }

        /// <summary>
        /// Legge i dati di un punto
        /// </summary>
        /// <param name="buffer">Buffer</param>
        /// <param name="index">Indice</param>
        /// <returns>Punto</returns>
        PointData GetPunch(byte[] buffer, int index)
        {
            PointData data = new PointData();
            data.Number = GetPunchNumber(buffer, index);
            data.Time = GetPunchTime(buffer, index);

            return data;
        }

        /// <summary>
        /// Indice di passaggio
        /// </summary>
        /// <param name="buffer">Buffer</param>
        /// <param name="index">Indice</param>
        /// <returns>Indice di passaggio</returns>
        int GetPunchNumber(byte[] buffer, int index)
        {
            return ((buffer[index + 1] & 0x07) << 8) + buffer[index];
        }

        /// <summary>
        /// Ora di passaggio
        /// </summary>
        /// <param name="buffer">Buffer</param>
        /// <param name="index">Indice</param>
        /// <returns>Ora di passaggio</returns>
        DateTime GetPunchTime(byte[] buffer, int index)
        {
            try
            {
                int month = buffer[index + 1] >> 3;
                int hour = buffer[index + 2];
                int min = buffer[index + 3];
                int sec = buffer[index + 4];
                int ms = buffer[index + 5] * 10;
                int day = buffer[index + 6];
                int year = 2000 + buffer[index + 7];

                return new DateTime(year, month, day, hour, min, sec, ms, DateTimeKind.Local);
            }
            catch
            {
                return new DateTime();
            }
        }

        /// <summary>
        /// Genera l'evento di CardIn
        /// </summary>
        /// <param name="data"></param>
        void RaiseCardIn(TagData data)
        {
            if (OnCardIn != null)
                OnCardIn.Invoke(data);
        }

        void RaiseErrorRead(Exception ex)
        {
            if (OnReadCardError != null)
                OnReadCardError.Invoke(ex);
        }
        #endregion
    }
}

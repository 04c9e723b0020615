using Newtonsoft.Json;
using System;


namespace Obterex.LiveCenter
{
    /// <summary>
    /// Dati del punch LeanJoy dal messaggio SSE più recente
    /// </summary>
    public class LearnjoyPunchData
    {
        /// <summary>
        /// Orario di arrivo del messaggio (timestamp Unix in millisecondi)
        /// </summary>
        [JsonProperty("recvAt")]
        public long RecvAt { get; set; }

        /// <summary>
        /// Identificativo del dispositivo che ha generato il messaggio
        /// </summary>
        [JsonProperty("devId")]
        public string DevId { get; set; }

        /// <summary>
        /// Numero del punch
        /// </summary>
        [JsonProperty("num")]
        public string Num { get; set; }

        /// <summary>
        /// Identificativo della scheda utilizzata per il punch
        /// </summary>
        [JsonProperty("cardId")]
        public string CardId { get; set; }

        /// <summary>
        /// Istante di registrazione del punch (timestamp Unix in millisecondi)
        /// </summary>
        [JsonProperty("punchAt")]
        public long PunchAt { get; set; }

        /// <summary>
        /// Livello della batteria (0.0 - 1.0)
        /// </summary>
        [JsonProperty("battLvl")]
        public double BattLvl { get; set; }

        /// <summary>
        /// Modalità di esecuzione (0: Addestramento, altri valori: Gara)
        /// </summary>
        [JsonProperty("mode")]
        public int Mode { get; set; }

        /// <summary>
        /// Percentuale della batteria (0-100%)
        /// </summary>
        public int BatteryPercentage => (int)(BattLvl * 100);

        /// <summary>
        /// Descrizione della modalità di esecuzione
        /// </summary>
        public string ModeDescription => Mode == 0 ? "Training" : "Competition";

        /// <summary>
        /// Restituisce l'orario di punch formattato
        /// </summary>
        /// <returns>Orario di punch nel formato HH:mm:ss.fff</returns>
        public string FormatPunchTime()
        {
            // PunchAt is taken as UTC, so the text shows the UTC time of day and drops the date;
            // for example PunchAt 3723456 gives "01:02:03.456".
            var punchTime = new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddMilliseconds(PunchAt);
            return $"{punchTime.Hour:D2}:{punchTime.Minute:D2}:{punchTime.Second:D2}.{punchTime.Millisecond:D3}";
        }

        /// <summary>
        /// Restituisce l'orario di ricezione formattato nel fuso locale
        /// </summary>
        /// <returns>Data e ora di ricezione locale</returns>
        public string FormatRecvTime()
        {
            // RecvAt is read as UTC and then converted to local time, unlike FormatPunchTime,
            // which keeps UTC.
            var recvTime = new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddMilliseconds(RecvAt);
            return recvTime.ToLocalTime().ToString("yyyy-MM-dd HH:mm:ss.fff");
        }

        /// <summary>
        /// Converte il punch time in TimeSpan per compatibilità con il sistema esistente
        /// </summary>
        /// <returns>TimeSpan rappresentante l'orario del punch</returns>
        public TimeSpan GetPunchTime(bool localTime )
        {
            // This DateTime has Kind Unspecified, so ToLocalTime treats it as UTC and shifts it by
            // the machine's offset. With localTime false the raw UTC time of day is returned.
            var punchTime = new DateTime(1970, 1, 1, 0, 0, 0).AddMilliseconds(PunchAt);
            if (localTime)
                punchTime = punchTime.ToLocalTime();
            // Only the time of day is kept, and the day part is always zero, so a punch just after
            // midnight gives a small TimeSpan.
            return new TimeSpan(0, punchTime.Hour, punchTime.Minute, punchTime.Second, punchTime.Millisecond);
        }
    }
}

using Newtonsoft.Json;
using System.Collections.Generic;

namespace Obterex.LiveCenter
{
    /// <summary>
    /// Messaggio SSE dalla stazione LeanJoy
    /// </summary>
    public class StationSseMessage
    {
        /// <summary>
        /// Tipo del messaggio
        /// </summary>
        [JsonProperty("type")]
        public string Type { get; set; }

        /// <summary>
        /// Tipo di notifica specifico
        /// </summary>
        [JsonProperty("msg")]
        public string Msg { get; set; }

        /// <summary>
        /// Array dei dati del punch
        /// </summary>
        [JsonProperty("data")]
        public List<LearnjoyPunchData> Data { get; set; }

        /// <summary>
        /// Verifica se il messaggio è valido
        /// </summary>
        public bool IsValidPunchMessage => Type == "station" && Msg == "punch";
    }
}

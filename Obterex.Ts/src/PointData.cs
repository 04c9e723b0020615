using System;

namespace Obterex.Ts
{
    /// <summary>
    /// Dati di un punto
    /// </summary>
    public class PointData
    {
        /// <summary>
        /// Restuisce true se la punzonatura è valida
        /// </summary>
        public bool Valid
        {
            get { return Time.Year > 2000; }
        }

        /// <summary>
        /// Ora di passaggio
        /// </summary>
        public DateTime Time { get; internal set; }

        /// <summary>
        /// Indice di passaggio
        /// </summary>
        public int Number { get; internal set; }

        /// <summary>
        /// Restituisce il tempo di passaggio (time of day)
        /// </summary>
        /// <returns></returns>
        public TimeSpan GetTime()
        {
            return new TimeSpan(0, Time.Hour, Time.Minute, Time.Second, Time.Millisecond);
        }
    }
}

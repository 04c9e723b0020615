using System;

namespace Obterex.Ts
{
    /// <summary>
    /// Timeout connessione
    /// </summary>
    public class TimeoutCnxException : Exception
    {
        /// <summary>
        /// Timeout connessione
        /// </summary>
        public TimeoutCnxException() :
            base("Timeout")
        {
        }
    }

    /// <summary>
    /// Errore di connessione generico
    /// </summary>
    public class GenericCnxException : Exception
    {
        /// <summary>
        /// Errore di connessione generico
        /// </summary>
        public GenericCnxException() :
            base("Errore connessione")
        {
        }
    }
}

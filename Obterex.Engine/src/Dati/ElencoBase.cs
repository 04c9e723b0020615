/*
 * Supplies the shared helpers for the list entity classes. The Read overloads pull one named
 * column from a data reader and substitute a default when it is null. AdjustText, Truncate and
 * FormatDate prepare values for literal SQL value tuples.
 */
using System;
using System.Data.Common;

namespace Obterex.Engine.Dati
{
    public class ElencoBase
    {
        public ElencoBase()
        {

        }

        /// <summary>
        /// GetOrdinal throws when the column name is absent, and a null value reads as "".
        /// </summary>
        protected string Read(DbDataReader reader, string name)
        {
            int id = reader.GetOrdinal(name);
            return (!reader.IsDBNull(id) ? reader.GetString(id) : "");
        }


        protected string Read(DbDataReader reader, string name, string defaultValue)
        {
            int id = reader.GetOrdinal(name);
            return (!reader.IsDBNull(id) ? reader.GetString(id) : defaultValue);
        }

        protected int Read(DbDataReader reader, string name, int defaultValue)
        {
            int id = reader.GetOrdinal(name);
            return (!reader.IsDBNull(id) ? reader.GetInt32(id) : defaultValue);
        }

        protected DateTime Read(DbDataReader reader, string name, DateTime defaultValue)
        {
            int id = reader.GetOrdinal(name);
            return (!reader.IsDBNull(id) ? reader.GetDateTime(id) : defaultValue);
        }

        /// <summary>
        /// Null or empty gives "", and each quote is doubled for use inside a quoted SQL literal,
        /// so O'Neil becomes O''Neil.
        /// </summary>
        protected String AdjustText(String text)
        {
            if (String.IsNullOrEmpty(text))
            {
                return "";
            }
            return text.Replace("'", "''");
        }

        /// <summary>
        /// Null or empty text is returned unchanged, so null stays null. For example, "ITALY" with
        /// max 3 gives "ITA".
        /// </summary>
        protected String Truncate(String text, int max)
        {
            if (String.IsNullOrEmpty(text))
            {
                return text;
            }

            return (text.Length > max ? text.Substring(0, max) : text);
        }

        /// <summary>
        /// Gives a four-digit year, two-digit month and two-digit day joined by dashes, and drops
        /// the time of day.
        /// </summary>
        protected String FormatDate(DateTime dt)
        {
            return String.Format("{0:D4}-{1:D2}-{2:D2}", dt.Year, dt.Month, dt.Day);
        }

    }

    /// <summary>
    /// Holds one ranked list row and does not derive from ElencoBase.
    /// </summary>
    public class ElencoListaBase
    {
        public int Posizione { get; set; }
        public string Tessera { get; set; }
        public string Nome { get; set; }
        public double Punti { get; set; }
    }
}

/*
 * Maps a nation code and name to and from the Nations table. It reads through the ElencoBase
 * helpers and writes either with a parameterized insert or as a quoted value tuple.
 */
using System;
using System.Data.Common;

namespace Obterex.Engine.Dati
{
    public class ElencoNazione :ElencoBase
    {
        public String Nome { get; set; }
        public String Codice { get; set; }

        public ElencoNazione()
        {
        }

        public ElencoNazione(DbDataReader reader)
        {
            Codice = Read(reader, "Code");
            Nome = Read(reader, "Name");
        }

        /// <summary>
        /// The parameters are passed without truncation or quote handling, while GetSQLValues
        /// escapes both fields through AdjustText.
        /// </summary>
        public void Write(SQLiteConnection cnx)
        {
            SQLiteCommand cmd = new SQLiteCommand("insert into [Nations] ([Code], [Name]) values (@p1, @p2)", cnx);
            cmd.Parameters.Add("@p1", System.Data.DbType.String).Value = Codice;
            cmd.Parameters.Add("@p2", System.Data.DbType.String).Value = Nome;
            cmd.ExecuteNonQuery();
        }

        public string GetSQLValues()
        {
            return String.Format("('{0}','{1}')", AdjustText(Codice), AdjustText(Nome));
        }

        public override string ToString()
        {
            return String.Format("{0} - {1}", Codice, Nome);
        }
    }
}

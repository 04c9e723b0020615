/*
 * Maps one club between the Teams table and properties, with the same two write paths as the
 * athlete entity. Write runs a parameterized insert. GetSQLValues renders a literal tuple in the
 * order of SQL_INSERT. Both paths cut the nation to 3 characters.
 */
using System;
using System.Data.Common;

namespace Obterex.Engine.Dati
{
    public class ElencoSocieta : ElencoBase
    {
        public const string SQL_INSERT = "insert into [Teams] ([Nation], [Code], [Name], [Iof], [Phone], [Mail], [Region])";

        public String Nome { get; set; }
        public int Codice { get; set; }
        public String Nazione { get; set; }
        public String Iof { get; set; }
        public String Telefono { get; set; }
        public String Mail { get; set; }
        public String Regione { get; set; }

        /// <summary>
        /// D4 pads the code, so Codice 42 with Nome "Z" gives "0042 - Z".
        /// </summary>
        public override string ToString()
        {
            return String.Format("{0:D4} - {1}", Codice, Nome);
        }

        /// <summary>
        /// The optional contact fields start as "", and Nome and Nazione start as null.
        /// </summary>
        public ElencoSocieta()
        {
            Telefono = "";
            Mail = "";
            Iof = "";
            Regione = "";
        }

        /// <summary>
        /// Null text columns read as "" and a null Code reads as 0. A missing column throws.
        /// </summary>
        public ElencoSocieta(DbDataReader reader)
        {
            Codice = Read(reader, "Code", 0);
            Nome = Read(reader, "Name");
            Nazione = Read(reader, "Nation");
            Mail = Read(reader, "Mail");
            Telefono = Read(reader, "Phone");
            Iof = Read(reader, "Iof");
            Regione = Read(reader, "Region");
        }

        /// <summary>
        /// Gives nation, padded code and name, for example "ITA-0042-Z".
        /// </summary>
        public String GetNomeCompleto()
        {
            return String.Format("{0}-{1:D4}-{2}", Nazione, Codice, Nome);
        }


        public void Write(SQLiteConnection cnx)
        {
            SQLiteCommand cmd = new SQLiteCommand(String.Format("{0} values (@p1, @p2, @p3, @p4, @p5, @p6, @p7)", SQL_INSERT), cnx);
            cmd.Parameters.Add("@p1", System.Data.DbType.String).Value = Truncate(Nazione, 3);
            cmd.Parameters.Add("@p2", System.Data.DbType.Int32).Value = Codice;
            cmd.Parameters.Add("@p3", System.Data.DbType.String).Value = Nome;
            cmd.Parameters.Add("@p4", System.Data.DbType.String).Value = Iof;
            cmd.Parameters.Add("@p5", System.Data.DbType.String).Value = Telefono;
            cmd.Parameters.Add("@p6", System.Data.DbType.String).Value = Mail;
            cmd.Parameters.Add("@p7", System.Data.DbType.String).Value = Regione;
            cmd.ExecuteNonQuery();
        }

        /// <summary>
        /// Only Codice is unquoted, and every text field passes through AdjustText, so null becomes
        /// "" and quotes are doubled.
        /// </summary>
        public string GetSQLValues()
        {
            return String.Format("('{0}',{1},'{2}','{3}','{4}','{5}','{6}')", 
                AdjustText(Truncate(Nazione, 3)), 
                Codice, 
                AdjustText(Nome), 
                AdjustText(Iof), 
                AdjustText(Telefono), 
                AdjustText(Mail), 
                AdjustText(Regione));
        }
    }
}

/*
 * Maps one athlete between a row of the Athletes table and plain properties. The reader
 * constructor fills the properties through the null-tolerant Read helpers of ElencoBase. The
 * object is written back in one of two ways. Write runs a parameterized insert on an open SQLite
 * connection. GetSQLValues instead renders the same thirteen values as a quoted literal tuple, in
 * the column order of SQL_INSERT. Both paths cut the nation fields to 3 characters and the sex
 * field to 1, so both store the same text.
 */
using System;
using System.Data;
using System.Data.Common;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    public class ElencoAtleta : ElencoBase
    {
        public const string SQL_INSERT = "insert into [Athletes] ([DBNat], [Code], [Surname], [Name], [Date], [Card], [Nat], [TeamNat], [TeamCode], [Sex], [Ago], [Iof], [Note])";

        public String Nome { get; set; }
        public String Cognome { get; set; }
        public DateTime Data { get; set; }
        public String Tessera { get; set; }
        public String Iof { get; set; }
        public int CalleRo { get; set; }
        public String NazioneSocieta { get; set; }
        public int CodiceSocieta { get; set; }
        public String Nazione { get; set; }
        public String Note { get; set; }
        public String Sesso { get; set; }
        public bool Agonista { get; set; }
        public string NazioneDB { get; set; }

        public ElencoAtleta()
        {

        }

        /// <summary>
        /// Each column is looked up by name, so a reader without one of these columns throws. Null
        /// text columns become "", and null Card or TeamCode become 0.
        /// </summary>
        public ElencoAtleta(DbDataReader reader)
        {
            NazioneDB = Read(reader, "DBNat");
            Tessera = Read(reader, "Code");
            Cognome = Read(reader, "Surname");
            Nome = Read(reader, "Name");
            // A null Date is replaced by the current local time at load, not left empty.
            Data = Read(reader, "Date", DateTime.Now);
            CalleRo = Read(reader, "Card", 0);
            Nazione = Read(reader, "Nat");
            NazioneSocieta = Read(reader, "TeamNat");
            CodiceSocieta = Read(reader, "TeamCode", 0);
            Sesso = Read(reader, "Sex");
            // Only the exact text "AGO" sets the flag. Write stores "AGO" or "NOAGO", so the value
            // survives a round trip, and a null column reads as "" and gives false.
            Agonista = Read(reader, "AGO")=="AGO";
            Iof = Read(reader, "Iof");
            Note = Read(reader, "Note");
        }

        /// <summary>
        /// Surname comes first: Cognome "X" and Nome "Y" give "X Y".
        /// </summary>
        public string GetNome()
        {
            return String.Format("{0} {1}", Cognome, Nome); 
        }

        /// <summary>
        /// Only the exact upper-case values match, so "m", "" or null all fall through to U.
        /// </summary>
        public TypeSesso GetSesso()
        {
            switch (Sesso)
            {
                case "M":
                    return TypeSesso.M;
                case "F":
                    return TypeSesso.F;
            }
            return TypeSesso.U;
        }

        /// <summary>
        /// The values go in as parameters, so quotes need no escaping here, unlike GetSQLValues.
        /// The truncation lengths match GetSQLValues.
        /// </summary>
        public void Write(SQLiteConnection cnx)
        {
            SQLiteCommand cmd = new SQLiteCommand(String.Format("{0} values (@p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)", SQL_INSERT), cnx);
            cmd.Parameters.Add("@p1", DbType.String).Value = Truncate(NazioneDB, 3);
            cmd.Parameters.Add("@p2", DbType.String).Value = Tessera;
            cmd.Parameters.Add("@p3", DbType.String).Value = Cognome;
            cmd.Parameters.Add("@p4", DbType.String).Value = Nome;
            cmd.Parameters.Add("@p5", DbType.Date).Value = Data;
            cmd.Parameters.Add("@p6", DbType.Int32).Value = CalleRo;
            cmd.Parameters.Add("@p7", DbType.String).Value = Truncate(Nazione, 3);
            cmd.Parameters.Add("@p8", DbType.String).Value = Truncate(NazioneSocieta, 3);
            cmd.Parameters.Add("@p9", DbType.Int32).Value = CodiceSocieta;
            cmd.Parameters.Add("@p10", DbType.String).Value = Truncate(Sesso, 1);
            cmd.Parameters.Add("@p11", DbType.String).Value = (Agonista ? "AGO" : "NOAGO");
            cmd.Parameters.Add("@p12", DbType.String).Value = Iof;
            cmd.Parameters.Add("@p13", DbType.String).Value = Note;
            
            cmd.ExecuteNonQuery();
        }

        /// <summary>
        /// Text fields are quoted after AdjustText doubles their single quotes and turns null into
        /// "". Card and TeamCode are written bare as numbers, and the date uses the dash format of
        /// FormatDate. For example, Sesso "Male" becomes 'M'.
        /// </summary>
        public string GetSQLValues()
        {
            return String.Format("('{0}','{1}','{2}','{3}','{4}',{5},'{6}','{7}',{8},'{9}','{10}','{11}','{12}')", 
                AdjustText(Truncate(NazioneDB, 3)), 
                AdjustText(Tessera), 
                AdjustText(Cognome), 
                AdjustText(Nome), 
                FormatDate(Data), 
                CalleRo, 
                AdjustText(Truncate(Nazione, 3)), 
                AdjustText(Truncate(NazioneSocieta, 3)), 
                CodiceSocieta, 
                AdjustText(Truncate(Sesso, 1)), 
                Agonista ? "AGO" : "NOAGO", 
                AdjustText(Iof), 
                AdjustText(Note));
        }

        private String SplitNote(int id)
        {
            if (String.IsNullOrEmpty(Note))
            {
                return "";
            }

            var split = Note.Split(';');

            if (split == null || id >= split.Length)
            {
                return "";
            }

            return split[id];
        }

    }
}

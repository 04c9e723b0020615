using System;
using System.Globalization;
using System.IO;

namespace Evnovo.IO
{
    /// <summary>
    /// Writes delimited text and quotes a cell only when it contains the quotation mark or the
    /// delimiter, unless AlwaysDelimitator is set.
    /// </summary>
    public class CsvWriter : IDisposable
    {
        private readonly FormattingStreamWriter Writer;

        /// <summary>
        /// Il carattere che separa le colonne.
        /// Default: ;
        /// </summary>
        public string Delimiter { get; set; }

        /// <summary>
        /// Il carattere che indica cosa scrivere dopo un invio riga.
        /// Default: "\r\n"
        /// </summary>
        public string NewLineMark { get; set; }

        /// <summary>
        /// Il carattere che usato per delimitare una stringa. Deve essere scritto solo se
        /// la stringa contiene uno o piu' caratteri di Delimitator.
        /// Default: "
        /// </summary>
        public string QuotationMark { get; set; }

        /// <summary>
        /// Dice se bisogna racchiudere sempre la cella tra QuotationMark
        /// oppure bisogna farlo solo se necessario.
        /// </summary>
        public bool AlwaysDelimitator { get; set; }

        /// <summary>
        /// Aggiunge una riga di celle.
        /// </summary>
        public void AddRow(string[] cells)
        {
            for (int i = 0; i < cells.Length; i++)
            {
                // Every cell gets a delimiter except the last, and the row then ends with one
                // NewLineMark.
                if (i < cells.Length - 1)
                    AddCell(cells[i], false);
                else
                    Writer.Write(ParseCell(cells[i]));
            }
            NewLine();
        }

        /// <summary>
        /// Aggiunge una singola cella, seguita dal delimitatore.
        /// </summary>
        public void AddCell(string cell) => AddCell(cell, false);

        /// <summary>
        /// Add a single cell using the format mask. For example: AddCellFormat("Text - {0}", number)
        /// </summary>
        public void AddCellFormat(string format, params object[] args) => AddCellFormat(format, false, args);
        /// <summary>
        /// Add a single cell using the format mask. For example: AddCellFormat("Text - {0}", number)
        /// </summary>
        public void AddCellFormat(string format, bool lastColumn, params object[] args)
        {
            // If formatting fails, the raw format string is written as the cell instead.
            try
            {
                AddCell(string.Format(format, args), lastColumn);
            }
            catch
            {
                AddCell(format, lastColumn);
            }
        }

        /// <summary>
        /// Aggiunge la cella. Se lastColumn = true viene aggiunto anche un newline,
        /// altrimenti il delimitatore.
        /// </summary>
        public void AddCell(string cell, bool lastColumn)
        {
            Writer.Write(ParseCell(cell));
            if (lastColumn)
                NewLine();
            else
                Writer.Write(Delimiter);
        }

        /// <summary>
        /// Aggiunge il newline.
        /// </summary>
        public void NewLine() => Writer.Write(NewLineMark);

        /// <summary>
        /// Crea un'istanza, imposta i valori di default e apre il file.
        /// </summary>
        public CsvWriter(string path, System.Text.Encoding encoding) : this(path, encoding, "\"", ";", "\r\n", CultureInfo.InvariantCulture) { }

        /// <summary>
        /// Crea un'istanza e apre il file.
        /// </summary>
        public CsvWriter(string path, System.Text.Encoding encoding, string quotationMark, string delimiter, string newLineMark, IFormatProvider formatProvider)
        {
            QuotationMark = quotationMark;
            Delimiter = delimiter;
            NewLineMark = newLineMark;
            AlwaysDelimitator = false;
            // The file is always overwritten. Numbers written through the writer use the given
            // format provider, which defaults to the invariant culture.
            Writer = new FormattingStreamWriter(path, false, encoding, formatProvider);
        }

        /// <summary>
        /// Dispose di System.IO.StreamWriter, chiamando Dispose si chiude il file.
        /// </summary>
        public void Dispose()
        {
            Writer.Dispose();
        }

        // Implemente DoubleQuote rule
        private string ParseCell(string cell)
        {
            // Line breaks are removed rather than quoted, so every row stays on a single physical
            // line.
            cell = cell.Replace("\r", "");
            cell = cell.Replace("\n", "");
            if (!NeedsToBeEscaped(cell)) return cell;
            // Embedded quotes are doubled before the cell is wrapped, so the cell a"b is written
            // as "a""b".
            cell = cell.Replace(QuotationMark,
                $"{QuotationMark}{QuotationMark}");
            cell = $"{QuotationMark}{cell}{QuotationMark}";
            return cell;
        }

        private bool NeedsToBeEscaped(string cell)
        {
            if (AlwaysDelimitator) { return true; }
            if (cell.Contains(QuotationMark)) return true;
            if (cell.Contains(Delimiter)) return true;
            return false;
        }
    }
}

/*
 * A StreamWriter whose FormatProvider is fixed when it is built, so number and format-string
 * writes use that culture rather than the current thread's culture.
 */
using System.IO;
using System.Text;

namespace Evnovo.IO
{
    public class FormattingStreamWriter : StreamWriter
    {
        private readonly System.IFormatProvider formatProvider;

        /// <summary>
        /// TextWriter reads this property when it formats values.
        /// </summary>
        public override System.IFormatProvider FormatProvider => this.formatProvider;

        public FormattingStreamWriter(string path, System.IFormatProvider formatProvider) : base(path)
        {
            this.formatProvider = formatProvider;
        }

        public FormattingStreamWriter(Stream stream, Encoding encoding, System.IFormatProvider formatProvider) : base(stream, encoding)
        {
            this.formatProvider = formatProvider;
        }

        public FormattingStreamWriter(string path, bool append, Encoding encoding, System.IFormatProvider formatProvider) : base(path, append, encoding)
        {
            this.formatProvider = formatProvider;
        }
    }
}

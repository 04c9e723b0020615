using System;

namespace Evnovo.Net.Http
{
	/// <summary>
	/// Representa uma regra de cabeçalho.
	/// </summary>
	public class HeaderRule
	{
		/// <summary>
		/// Indica se a regra é global.
		/// </summary>
		/// <remarks>
		/// Se verdadeiro, ignora o conteudo especificado e aplica sempre.
		/// </remarks>
		public Boolean All { get; set; }

		/// <summary>
		/// Tipo de conteudo.
		/// </summary>
		public string ContentType { get; set; }

		/// <summary>
		/// Valor do cabeçalho.
		/// </summary>
		public string Header { get; set; }


		/// <summary>
		/// Indica se deve formatar o valor do cabeçalho com a data/hora atual.
		/// </summary>
		public Boolean FormatWithDateTime { get; set; }


		public Boolean IsValid(string contenttype)
		{
			if (this.All)
				return true;

			// Ordinal, case-sensitive comparison, so "Text/HTML" does not match "text/html"; a
			// null ContentType matches only a null argument.
			if (this.ContentType == contenttype)
				return true;

			return false;
		}


		public string GetHeader()
		{
			// Header is a format string whose {0} receives the UTC time in RFC1123 form, e.g.
			// "Expires: {0}" gives "Expires: Mon, 01 Jan 2024 00:00:00 GMT"; other braces must be
			// doubled.
			if (this.FormatWithDateTime)
				return String.Format(this.Header, DateTime.UtcNow.ToString("r"));

			return this.Header;
		}
	}
}

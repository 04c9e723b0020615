/*
 * Stores a club for XML save and load, with per-index bonuses in Abbuoni and points in Punti.
 * Abbuoni has no SaveXml mark and is written by hand as a nested abbuoni element inside societa,
 * after base.ToXml. Punti, PuntiTotali and Posizione are not written here.
 */
using System.Collections.Generic;
using System.Globalization;
using System.Xml;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;
using Evnovo.Xml;


namespace Obterex.Engine.Dati
{
	public class DatiSocietaMD : DatiSalvaBase
	{
		[SaveXml(Default = "ITA")]
		public string Nazione { get; set; }

		[SaveXml]
		public string Nome { get; set; }

		[SaveXml]
		public int Codice { get; set; }

		[SaveXml]
		public int Gruppo { get; set; }

		public Dictionary<int, double> Abbuoni { get; private set; }

		public Dictionary<int, double> Punti { get; private set; }

		public double PuntiTotali { get; set; }

		public int Posizione { get; set; }

		/// <summary>
		/// The setter discards its value, and the getter returns ToString, for example ITA-0012 -
		/// Nome.
		/// </summary>
		public string NomeCompleto
		{
			get
			{
				return this.ToString();
			}
			set
			{
			}
		}

		public string Key
		{
			get { return string.Format("{0}{1}", Nazione, Codice); }
		}

		internal bool Usata { get; set; }

		public override string ToString()
		{
			return string.Format("{0}-{1:D4} - {2}", Nazione, Codice, Nome);
		}

		/// <summary>
		/// Clearing first drops bonuses from earlier loads. k is read with a default of -1, so
		/// entries whose key is below 0 are skipped, and a repeated k keeps its last value.
		/// </summary>
		public override void FromXml(XmlNode data)
		{
			base.FromXml(data);
			Abbuoni.Clear();
			foreach (XmlNode node in data.SelectNodes("abbuoni/a"))
			{
				int k = node.GetAttr("k", -1);
				if (k >= 0)
				{
					Abbuoni[k] = node.GetAttr("v", 0.0);
				}
			}
		}

		/// <summary>
		/// Zero bonuses are not written, so they load back as missing keys. The invariant culture
		/// writes one and a half as 1.5 in any locale.
		/// </summary>
		public override void ToXml(XmlWriter writer)
		{
			writer.WriteStartElement("societa");
			base.ToXml(writer);
			if (Abbuoni.Count > 0)
			{
				writer.WriteStartElement("abbuoni");
				foreach (int k in Abbuoni.Keys)
				{
					double v = Abbuoni[k];
					if (v != 0)
					{
						writer.WriteStartElement("a");
						writer.WriteAttributeString("k", k.ToString(CultureInfo.InvariantCulture));
						writer.WriteAttributeString("v", string.Format(CultureInfo.InvariantCulture, "{0}", v));
						writer.WriteEndElement();
					}
				}
				writer.WriteEndElement();
			}
			writer.WriteEndElement();
		}

		public static string GetKey(DatiAtleta atleta)
		{
			return string.Format("{0}{1}", atleta.NazioneSocieta, atleta.CodiceSocieta);
		}

		public DatiSocietaMD()
		{
			Punti = new Dictionary<int, double>();
			Abbuoni = new Dictionary<int, double>();
			Nazione = "ITA";
		}

		/// <summary>
		/// this() must run first so that Abbuoni exists before FromXml clears it.
		/// </summary>
		public DatiSocietaMD(XmlNode node)
			: this()
		{
			this.FromXml(node);
		}
	}
}

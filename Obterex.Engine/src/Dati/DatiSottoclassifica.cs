/*
 * Describes one sub-ranking of a race: its filter settings, saved as an sc element, and the code
 * that applies them. Filtri holds bit flags, and each set flag switches on one check in Aggiungi;
 * an athlete must pass all of them, and the values for unset flags are ignored. The three
 * GetPosizioni methods take athletes from a DatiGara and filter them with FiltraAtleti. The race
 * then ranks the athletes that pass. When RicalcolaPunti is set, the Punteggi singleton recomputes
 * points on the ranked list using Punteggio and PercorsoPunteggio.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using Obterex.Engine.Enums;
using Obterex.Engine.Managers;
using System.Globalization;
using System.Xml;
using Obterex.Engine.Attributes;


namespace Obterex.Engine.Dati
{
	public class DatiSottoclassifica : DatiSalvaBase, ICategoria
	{
		//nome/nome breve
		[SaveXml]
		public string Nome { get; set; }

		[SaveXml]
		public string NomeBreve { get; set; }

		//filtri di selezione
		[SaveXml]
		public TypeFiltroSC Filtri { get; set; }

		[SaveXml]
		public string Categoria { get; set; }

		[SaveXml]
		public string Percorso { get; set; }

		[SaveXml]
		public string Nazione { get; set; }

		[SaveXml]
		public string FiltroNazioneSoc { get; set; }

		[SaveXml]
		public string NazioneSoc { get; set; }

		[SaveXml]
		public int Societa { get; set; }

		[SaveXml]
		public string Regione { get; set; }

		[SaveXml]
		public DateTime DataDa { get; set; }

		[SaveXml]
		public DateTime DataA { get; set; }

		[SaveXml]
		public bool ClassificaGenerale { get; set; }

		[SaveXml]
		public bool ClassificaPunti { get; set; }

		[SaveXml]
		public bool Maschio { get; set; }

		[SaveXml]
		public bool Femmina { get; set; }

		[SaveXml(Default = "False")]
		public bool Annullata { get; set; }

		[SaveXml(Default = "")]
		public string TestoAnnullata { get; set; }

		[SaveXml(Default = "")]
		public string MotivoAnnullata { get; set; }

		[SaveXml(Default = "False")]
		public bool AnnullataNC { get; set; }

		[SaveXml(Default = "False")]
		public bool Ludico { get; set; }

		[SaveXml(Default = "False")]
		public bool RicalcolaPunti { get; set; }

		[SaveXml(Default = "Formula")]
		public PunteggiType Punteggio { get; set; }

		[SaveXml(Default = "Nero")]
		public PunteggioPercorsoType PercorsoPunteggio { get; set; }

		public override void ToXml(System.Xml.XmlWriter writer)
		{
			writer.WriteStartElement("sc");
			base.ToXml(writer);
			writer.WriteEndElement();
		}

		public override string ToString()
		{
			return Nome;
		}

		/// <summary>
		/// With no flags set, a new sub-ranking keeps every athlete except those in the excluded
		/// situations. Maschio starts true, so turning on the Sesso flag alone selects male
		/// athletes.
		/// </summary>
		public DatiSottoclassifica()
		{
			Filtri = TypeFiltroSC.None;
			Nazione = "";
			FiltroNazioneSoc = "";
			Nazione = "";
			NazioneSoc = "";
			Nome = "";
			Percorso = "";
			Regione = "";
			Societa = 0;
			DataDa = new DateTime(1950, 1, 1);
			DataA = new DateTime(2000, 12, 31);

			ClassificaGenerale = false;
			ClassificaPunti = false;

			Annullata = false;
			TestoAnnullata = "";
			MotivoAnnullata = "";
			AnnullataNC = false;
			Ludico = false;

			Maschio = true;
			Femmina = false;

			RicalcolaPunti = false;
			Punteggio = PunteggiType.Formula;
			PercorsoPunteggio = PunteggioPercorsoType.Nero;
		}

		/// <summary>
		/// Keeps the input order; the callers do the ranking afterwards.
		/// </summary>
		public List<DatiAtleta> FiltraAtleti(IEnumerable<DatiAtleta> atleti)
		{
			List<DatiAtleta> result = new List<DatiAtleta>();
			foreach (DatiAtleta atleta in atleti)
			{
				if (Aggiungi(atleta))
				{
					result.Add(atleta);
				}
			}
			return result;
		}

		/// <summary>
		/// Only athletes of the given category are considered, and the category is passed on to the
		/// ranking; the points are recomputed after ranking, on the returned list.
		/// </summary>
		public List<DatiAtleta> GetPosizioni(DatiGara gara, DatiCategoria categoria)
		{
			List<DatiAtleta> list = gara.GetAtletiCategoria(categoria);
			List<DatiAtleta> posizioni = gara.GetPosizioni(FiltraAtleti(list), categoria, false);
			if (RicalcolaPunti)
			{
				Punteggi.Instance.CalcolaPunteggi(posizioni, Punteggio, PercorsoPunteggio);
			}
			return posizioni;
		}

		/// <summary>
		/// Works like GetPosizioni, but over every athlete in the race, ranked with a null
		/// category.
		/// </summary>
		public List<DatiAtleta> GetPosizioniGenerale(DatiGara gara)
		{
			List<DatiAtleta> list = FiltraAtleti(gara.Atleti.Values);
			List<DatiAtleta> posizioni = gara.GetPosizioni(list, null, false);
			if (RicalcolaPunti)
			{
				Punteggi.Instance.CalcolaPunteggi(posizioni, Punteggio, PercorsoPunteggio);
			}
			return posizioni;
		}

		/// <summary>
		/// Ranks with ClassificaGeneralePunti instead of GetPosizioni, then recomputes points on
		/// the same terms as the other two methods.
		/// </summary>
		public List<DatiAtleta> GetPosizioniGeneralePunti(DatiGara gara)
		{
			List<DatiAtleta> list = FiltraAtleti(gara.Atleti.Values);
			List<DatiAtleta> posizioni = gara.ClassificaGeneralePunti(list);
			if (RicalcolaPunti)
			{
				Punteggi.Instance.CalcolaPunteggi(posizioni, Punteggio, PercorsoPunteggio);
			}
			return posizioni;
		}

		private bool Aggiungi(DatiAtleta atleta)
		{
			// Lost, unfinished, no-start and disqualified athletes never enter any sub-ranking,
			// even with no filters set.
			switch (atleta.Situazione)
			{
				case TypeSituazione.DIS:
				case TypeSituazione.PAR:
				case TypeSituazione.NPA:
				case TypeSituazione.SQU:
					return false;
				default:
					break;
			}
			// Categoria and Percorso use exact, case-sensitive ==, while the nation, club-nation
			// and region checks ignore case.
			if ((Filtri & TypeFiltroSC.Categoria) == TypeFiltroSC.Categoria)
			{
				if (Categoria != atleta.Categoria)
				{
					return false;
				}
			}
			// Both bounds are inclusive and only the date part is compared, so an athlete on the
			// DataA day passes at any hour.
			if ((Filtri & TypeFiltroSC.Data) == TypeFiltroSC.Data)
			{
				if (atleta.Data.Date < DataDa.Date)
				{
					return false;
				}
				if (atleta.Data.Date > DataA.Date)
				{
					return false;
				}
			}
			if ((Filtri & TypeFiltroSC.Nazione) == TypeFiltroSC.Nazione)
			{
				if (string.Compare(atleta.Nazione, Nazione, true) != 0)
				{
					return false;
				}
			}
			if ((Filtri & TypeFiltroSC.NazioneSocieta) == TypeFiltroSC.NazioneSocieta)
			{
				if (string.Compare(atleta.NazioneSocieta, FiltroNazioneSoc, true) != 0)
				{
					return false;
				}
			}
			if ((Filtri & TypeFiltroSC.Percorso) == TypeFiltroSC.Percorso)
			{
				if (atleta.Percorso != Percorso)
				{
					return false;
				}
			}
			// An athlete whose region resolves to empty is rejected even when Regione itself is
			// empty.
			if ((Filtri & TypeFiltroSC.Regione) == TypeFiltroSC.Regione)
			{
				string atletaRegione = GetRegione(atleta);
				if (string.IsNullOrEmpty(atletaRegione))
				{
					return false;
				}
				if (string.Compare(atletaRegione, Regione, true) != 0)
				{
					return false;
				}
			}
			// The club check uses NazioneSoc, not FiltroNazioneSoc, together with the numeric
			// code, and both must match.
			if ((Filtri & TypeFiltroSC.Societa) == TypeFiltroSC.Societa)
			{
				if (string.Compare(atleta.NazioneSocieta, NazioneSoc, true) != 0)
				{
					return false;
				}
				if (atleta.CodiceSocieta != Societa)
				{
					return false;
				}
			}
			if ((Filtri & TypeFiltroSC.Sesso) == TypeFiltroSC.Sesso)
			{
				// With both Maschio and Femmina set no athlete passes; with neither, only sex U
				// passes.
				if (Maschio && atleta.Sesso != TypeSesso.M)
				{
					return false;
				}
				if (Femmina && atleta.Sesso != TypeSesso.F)
				{
					return false;
				}
				if (!Maschio && !Femmina && atleta.Sesso != TypeSesso.U)
				{
					return false;
				}
			}
			return true;
		}

		/// <summary>
		/// Looks up the club in the registry by nation and then by code, and returns its region.
		/// Otherwise it takes the first two characters of Tessera in upper case, so lo123 gives LO.
		/// A null, empty or one-character Tessera yields an empty string.
		/// </summary>
		private string GetRegione(DatiAtleta atleta)
		{
			ElencoSocieta societa;
			if (Elenchi.Instance.GetSocieta(atleta.NazioneSocieta).TryGetValue(atleta.CodiceSocieta, out societa))
			{
				return societa.Regione;
			}
			if (!string.IsNullOrEmpty(atleta.Tessera))
			{
				if (atleta.Tessera.Length >= 2)
				{
					return atleta.Tessera.Substring(0, 2).ToUpper(System.Globalization.CultureInfo.InvariantCulture);
				}
			}
			return "";
		}
	}
}

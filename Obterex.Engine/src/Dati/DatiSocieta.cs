/*
 * Holds one club's ranking data, keyed by nation plus code, and builds its team trail totals from
 * two athlete lists. The constructor leaves GSSOpen and GSSPara null, so they must be assigned
 * before any trail method runs. CalcolaPunteggioTrailGSS resets the chosen totals and then adds up
 * to two athletes from each list. CalcolaMax reduces PercorsiStats to its largest count.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using Obterex.Engine.Enums;
using Obterex.Engine.Helpers;


namespace Obterex.Engine.Dati
{
	public class DatiSocieta
	{
		public string Nazione { get; set; }

		public string Nome { get; set; }

		public int Codice { get; set; }

		public double Quota { get; set; }

		public double QuotaPagato { get; set; }

		public int ContAtleti { get; set; }

		public double Punti { get; set; }

		public int Posizione { get; set; }

		public PosGSS GSS { get; private set; }

		public List<DatiAtleta> GSSOpen { get; internal set; }

		public List<DatiAtleta> GSSPara { get; internal set; }

		public int PuntiTrail { get; set; }

		public double TempoTrail { get; set; }

		public int PuntiPosizioneTrail { get; set; }

		public Dictionary<int, DatiSocieta> ParzialiGss { get; set; }

		public Dictionary<int, double> Quote { get; internal set; }

		public Dictionary<int, double> QuotePagato { get; internal set; }

		/// <summary>
		/// The parts are joined with no separator, so Nazione ITA and Codice 123 give ITA123;
		/// GetKey builds the same string from an athlete so the two can be matched.
		/// </summary>
		public string Key
		{
			get { return string.Format("{0}{1}", Nazione, Codice); }
		}

		internal Dictionary<string, int> PercorsiStats { get; private set; } // percorso e numero atleti partiti nel giorno

		internal int Iscritti { get; set; }

		internal int Gruppo { get; set; }

		public int MaxAtleti { get; private set; }

		/// <summary>
		/// D4 pads the code to four digits, so Codice 12 prints as 0012 - Nome.
		/// </summary>
		public override string ToString()
		{
			return string.Format("{0:D4} - {1}", Codice, Nome);
		}

		public static string GetKey(DatiAtleta atleta)
		{
			return string.Format("{0}{1}", atleta.NazioneSocieta, atleta.CodiceSocieta);
		}

		public DatiSocieta()
		{
			GSS = new PosGSS();
			PercorsiStats = new Dictionary<string, int>();
		}

		/// <summary>
		/// Only CLA athletes are counted, so a single CLA athlete in either list makes this return
		/// false.
		/// </summary>
		public bool IsCompleteTGSS()
		{
			int conteggioOpen = 0;
			int conteggioFemm = 0;
			foreach (DatiAtleta atleta in GSSOpen)
			{
				if (atleta.Situazione == TypeSituazione.CLA)
				{
					conteggioOpen++;
				}
			}
			foreach (DatiAtleta atleta in GSSPara)
			{
				if (atleta.Situazione == TypeSituazione.CLA)
				{
					conteggioFemm++;
				}
			}
			if (conteggioOpen < 2)
			{
				return false;
			}
			if (conteggioFemm < 2)
			{
				return false;
			}
			return true;
		}

		/// <summary>
		/// The flag chooses which set of totals is rebuilt and leaves the other untouched;
		/// resetting first keeps repeated calls from adding the same athletes twice.
		/// </summary>
		public void CalcolaPunteggioTrailGSS(bool classificaPunti)
		{
			if (classificaPunti)
			{
				PuntiPosizioneTrail = 0;
				CalcolaPunteggioPosizioneTrailGSS(GSSOpen);
				CalcolaPunteggioPosizioneTrailGSS(GSSPara);
			}
			else
			{
				PuntiTrail = 0;
				TempoTrail = 0;
				CalcolaPunteggioTrailGSS(GSSOpen);
				CalcolaPunteggioTrailGSS(GSSPara);
			}
		}

		/// <summary>
		/// Takes the first two entries of each list whatever their Situazione, Open before Para, so
		/// the result holds zero to four athletes.
		/// </summary>
		public List<DatiAtleta> GetAtletiTrailGSS()
		{
			List<DatiAtleta> atleti = new List<DatiAtleta>();
			if (GSSOpen.Count > 0)
			{
				atleti.Add(GSSOpen[0]);
			}
			if (GSSOpen.Count > 1)
			{
				atleti.Add(GSSOpen[1]);
			}
			if (GSSPara.Count > 0)
			{
				atleti.Add(GSSPara[0]);
			}
			if (GSSPara.Count > 1)
			{
				atleti.Add(GSSPara[1]);
			}
			return atleti;
		}

		/// <summary>
		/// MaxAtleti stays 0 when PercorsiStats is empty; counts 5 and 8 give 8.
		/// </summary>
		internal void CalcolaMax()
		{
			int max = 0;
			foreach (int value in PercorsiStats.Values)
			{
				max = Math.Max(value, max);
			}
			MaxAtleti = max;
		}

		/// <summary>
		/// Non-CLA athletes are skipped, and the loop stops after the second CLA one, so for CLA,
		/// NPA, CLA, CLA only the first and third entries are added.
		/// </summary>
		private void CalcolaPunteggioTrailGSS(List<DatiAtleta> atleti)
		{
			int conta = 0;
			foreach (DatiAtleta atleta in atleti)
			{
				if (atleta.Situazione != TypeSituazione.CLA)
				{
					continue;
				}
				PuntiTrail += atleta.PunteggioTrail;
				TempoTrail += atleta.TempoTrail;
				conta++;
				if (conta >= 2)
				{
					break;
				}
			}
		}

		/// <summary>
		/// Unlike the time variant, this counts the first two entries whatever their Situazione;
		/// each of them needs a PuntiGssTrail entry in MyData that casts to int.
		/// </summary>
		private void CalcolaPunteggioPosizioneTrailGSS(List<DatiAtleta> atleti)
		{
			int conta = 0;
			foreach (DatiAtleta atleta in atleti)
			{
				int punti = (int)atleta.MyData["PuntiGssTrail"];
				PuntiPosizioneTrail += punti;
				conta++;
				if (conta >= 2)
				{
					break;
				}
			}
		}
	}
}

/*
 * Two singleton helpers live here. MDUtils imports a saved single-day race into the open multi-day
 * project: it loads the race from its file, reconciles category names with the main race by asking
 * the user, assigns a race id, moves the entries into the main race, and saves the project with
 * the imported race made current before restoring the main race. ModuliUtil rebuilds the
 * extra-function flags in the engine options from the module strings in the module file, first
 * clearing all flags and then re-adding only those whose module validates against a given name.
 */
using Evnovo.Vb;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;

namespace Obterex.Engine
{
	#region Multidays
	public class MDUtils
	{
		public static MDUtils Instance = new MDUtils();

		/// <summary>
		/// Returns false at the first failing step, with a message added to errori; the current
		/// project must already exist on disk. When errori is null a local list is used, so its
		/// messages do not reach the caller. The imported race is current only around Salva, and
		/// then the main race is restored.
		/// </summary>
		public bool ImportaGara(DatiProgetto progetto, DatiMultiGara garamain, string file, List<DatiErrore> errori)
		{
			if (errori == null)
				errori = new List<DatiErrore>();

			if (!File.Exists(MyEngine.Instance.Progetto.FileCorrente))
			{
				errori.Add(new DatiErrore(TypeErrore.Warning, "Prima di effettuare l'importazione di una gara occorre salvare il progetto"));
				return false;
			}

			DatiGara gara = this.CaricaGara(file, errori);
			if (gara == null)
				return false;

			if (!this.VerificaCategorie(garamain, gara, errori))
				return false;

			// The id is assigned before SpostaAtleti, which records it in each main entry's
			// Iscrizioni.
			gara.IdGara = MyEngine.Instance.ProssimoIdGara(gara);
			this.SpostaAtleti(garamain, gara, errori);

			DatiGaraHeader header = DatiGaraHeader.CreaHeader(gara);
			progetto.Gare.Add(header);
			progetto.Gara = gara;
			progetto.Salva();
			progetto.Gara = garamain;

			return true;
		}

		private MDUtils()
		{

		}
		/// <summary>
		/// An exception while opening becomes an error entry; a project without a race, or whose
		/// race is a multi-day main race, is rejected too.
		/// </summary>
		private DatiGara CaricaGara(string file, List<DatiErrore> errori)
		{
			DatiProgetto progetto;
			try
			{
				progetto = new DatiProgetto();
				progetto.Apri(file);
			}
			catch (Exception ex)
			{
				errori.Add(new DatiErrore(TypeErrore.Errore, ex.Message));
				return null;
			}
			if (progetto.Gara == null)
			{
				errori.Add(new DatiErrore(TypeErrore.Errore, MyEngine.Instance.LM.T("Nessuna gara disponibile.")));
				return null;
			}
			if (progetto.Gara.IsMain)
			{
				errori.Add(new DatiErrore(TypeErrore.Errore, MyEngine.Instance.LM.T("Gara Multidays non importabile.")));
				return null;
			}
			return progetto.Gara;
		}
		/// <summary>
		/// Categories are compared by name only. When some are missing the user chooses: Yes
		/// creates each one in the main race on the first course found (an empty name if there is
		/// none), No imports with one warning per missing name, and Cancel or closing the box
		/// aborts.
		/// </summary>
		private bool VerificaCategorie(DatiMultiGara garamain, DatiGara gara, List<DatiErrore> errori)
		{
			List<string> nomiCat = new List<string>();
			foreach (DatiCategoria cat in garamain.Categorie.Values)
			{
				nomiCat.Add(cat.Nome);
			}

			List<string> notfound = new List<string>();
			foreach (DatiCategoria cat in gara.Categorie.Values)
			{
				if (!nomiCat.Contains(cat.Nome))
				{
					notfound.Add(cat.Nome);
				}
			}

			if (notfound.Count > 0)
			{
				System.Windows.Forms.DialogResult result = System.Windows.Forms.MessageBox.Show("Per importare la gara i nomi delle categorie devono corrispondere." +
					"\r\n" +
					"Alcune categorie non sono presenti nella gara multidays." +
					"\r\n" +
					"Premere 'Sì' per creare le categorie mancanti, 'No' per importare senza le categorie, 'Annulla' per annullare l'importazione." +
					"\r\n" +
					"\r\n" +
					" Creare le categorie mancanti?",
					"", System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question);
				switch (result)
				{
					case System.Windows.Forms.DialogResult.Cancel:
						return false;
					case System.Windows.Forms.DialogResult.Yes:
						if (garamain.Percorsi.Count <= 0)
						{
							DatiPercorso percorso = new DatiPercorso();
							percorso.Nome = "Temporaneo";
						}
						string nomePercorso = "";
						foreach (DatiPercorso per in garamain.Percorsi.Values)
						{
							nomePercorso = per.Nome;
							break;
						}
						foreach (string nome in notfound)
						{
							DatiCategoria cat = new DatiCategoria();
							cat.Nome = nome;
							cat.Percorso = nomePercorso;
							garamain.AddCategoria(cat);
							errori.Add(new DatiErrore(TypeErrore.Info, string.Format("Creata categoria '{0}'", nome)));
						}
						return true;
					case System.Windows.Forms.DialogResult.No:
						foreach (string nome in notfound)
						{
							errori.Add(new DatiErrore(TypeErrore.Warning, string.Format("Categoria mancante '{0}'", nome)));
						}
						return true;
				}
				return false;
			}
			return true;
		}
		/// <summary>
		/// Moves the entries of a stage (all of them, or those given) into the main race.
		/// </summary>
		public void SpostaAtleti(DatiMultiGara garamain, DatiGara gara, List<DatiErrore> errori, IEnumerable<DatiAtleta> atleti = null)
		{
			// Iterates a copy because the stage's Atleti is modified in the loop. Each entry is
			// replaced in the stage by a DatiAtletaMD linked to its main-race match; an unmatched
			// entry is itself added to the main race with a new id. The current race is the stage
			// during CopiaDati and the main race afterwards, then the stage id is added to the
			// registrations, the fee recalculated and the original entry set to PAR.
			List<DatiAtleta> atletiGara = new List<DatiAtleta>();
			atletiGara.AddRange(atleti ?? gara.Atleti.Values);
			DatiProgetto app = MyEngine.Instance.Progetto;
			foreach (DatiAtleta atl in atletiGara)
			{
				gara.Atleti.Remove(atl.MyId);
				DatiAtleta atlMain = garamain.CercaAtletaMD(atl);
				if (atlMain == null)
				{
					garamain.AddAtletaWithNewId(atl);
					atlMain = atl;
				}
				app.Gara = gara;
				DatiAtletaMD atl2 = new DatiAtletaMD(atlMain);
				atl2.CopiaDati(atl);
				app.Gara = garamain;
				gara.AddAtleta(atl2);
				atlMain.Iscrizioni.Add(gara.IdGara);
				atlMain.RicalcolaQuota(garamain);
				atl.Situazione = TypeSituazione.PAR;
			}
		}
	}
	#endregion

	public class ModuliUtil
	{
		public static ModuliUtil Instance = new ModuliUtil();

		private ModuliUtil()
		{
		}

		/// <summary>
		/// Reloads Moduli from the module file, and a missing or unreadable file leaves it empty.
		/// All ExtraFunctionUL flags are then removed, and each valid module adds its flag once, so
		/// Extra ends up with the validated flags plus any values outside the enum.
		/// </summary>
		public void CaricaModuli(string nome)
		{
			MyEngine.Instance.Moduli = new List<string>();
			try
			{
				XmlDocument doc = new XmlDocument();
				doc.Load(MyEngine.Instance.FileModuli);
				XmlNodeList nodes = doc.SelectNodes("mods/mod");
				foreach (XmlNode node in nodes)
				{
					MyEngine.Instance.Moduli.Add(node.InnerText);
				}
			}
			catch
			{ }

			this.CheckExtraFunction();

			foreach (string mod in MyEngine.Instance.Moduli)
			{
				ExtraFunctionUL type = ExtraFunctionUL.None;
				if (this.IsValidModule(nome, mod, out type))
				{
					if (!MyEngine.Instance.Opzioni.Extra.Contains((int)type))
					{
						MyEngine.Instance.Opzioni.Extra.Add((int)type);
					}
				}
			}
		}
		/// <summary>
		/// Writes the in-memory Moduli as mods/mod elements without an XML declaration; write
		/// errors are swallowed.
		/// </summary>
		public void SalvaModuli()
		{
			try
			{
				XmlWriterSettings settings = new XmlWriterSettings();
				settings.OmitXmlDeclaration = true;
				using (XmlWriter sw = XmlWriter.Create(MyEngine.Instance.FileModuli, settings))
				{
					sw.WriteStartDocument();
					sw.WriteStartElement("mods");
					foreach (string mod in MyEngine.Instance.Moduli)
					{
						sw.WriteStartElement("mod");
						sw.WriteString(mod);
						sw.WriteEndElement();
					}
					sw.WriteEndElement();
					sw.WriteEndDocument();
					sw.Flush();
				}
			}
			catch
			{ }
		}
		/// <summary>
		/// A text is rejected at once when mcu.MD returns true for it. Otherwise, for each
		/// ExtraFunctionUL except None, the first six digits of its number are the key for mcu.DE,
		/// and the result is compared with nome cut to six characters. The first match sets type.
		/// Values with fewer than six digits throw in Substring and are skipped.
		/// </summary>
		public bool IsValidModule(string nome, string text, out ExtraFunctionUL type)
		{
			BCUtils mcu = new BCUtils();
			if (mcu.MD(MyEngine.Instance.FileModuli, text))
			{
				type = ExtraFunctionUL.None;
				return false;
			}
			if (!string.IsNullOrEmpty(nome) && nome.Length > 6)
				nome = nome.Substring(0, 6);
			foreach (ExtraFunctionUL t in Enum.GetValues(typeof(ExtraFunctionUL)))
			{
				if (t == ExtraFunctionUL.None) continue;
				try
				{
					int val = (int)t;
					string enc = "OLUDOM";
					string key = val.ToString().Substring(0, 6);
					string name = mcu.DE(ref enc, ref key, ref text);
					if (name == nome)
					{
						type = t;
						return true;
					}
				}
				catch
				{ }
			}
			type = ExtraFunctionUL.None;
			return false;
		}
		/// <summary>
		/// True when lic equals the numeric value of any ExtraFunctionUL member, None included.
		/// </summary>
		public bool UnderLicense(int lic)
		{
			foreach (ExtraFunctionUL t in Enum.GetValues(typeof(ExtraFunctionUL)))
			{
				int val = (int)t;
				if (lic == val)
					return true;
			}
			return false;
		}
		/// <summary>
		/// Removes one occurrence of every ExtraFunctionUL value from Opzioni.Extra, so
		/// CaricaModuli starts from no enum flags.
		/// </summary>
		public void CheckExtraFunction()
		{
			foreach (ExtraFunctionUL t in Enum.GetValues(typeof(ExtraFunctionUL)))
			{
				if (MyEngine.Instance.Opzioni.Extra.Contains((int)t) == true)
				{
					MyEngine.Instance.Opzioni.Extra.Remove((int)t);
				}
			}
		}
	}
}

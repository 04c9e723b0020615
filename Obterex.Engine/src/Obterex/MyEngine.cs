/*
 * Holds the single application-wide engine state: the open project and its race, the options, the
 * edition type, the module list and three language managers, plus the per-user data folder layout
 * built on the application-data folder. The constructor loads names, creates the data folders and
 * seeds default files from embedded resources before any option or project is loaded. Each call
 * that replaces or closes the project first detaches the forwarding handler from the old project,
 * and replacing then attaches it to the new one, so state changes of the current project are
 * re-raised through CambioStatoEvent. Id counters for athletes, courses, categories, relays and
 * races live on the project or race and are advanced here.
 */
using Evnovo;
using Evnovo.Langs;
using Evnovo.Nations;
using Evnovo.Vb;
using Evnovo.Windows;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Xml;

namespace Obterex
{
	public class MyEngine
	{
		public const string VERSIONE = "4.0.0";
		public const string SITO = "http://www.kestrelsoft.example";
		/// <summary>
		/// Created when the class is first touched, so the private constructor runs on the first
		/// access to Instance and creates folders and copies resources as a side effect.
		/// </summary>
		public static MyEngine Instance = new MyEngine();
		/// <summary>
		/// Cached backup folder path, filled lazily by CartellaBackup.
		/// </summary>
		private string _CartellaBackup;

		/// <summary>
		/// Raised with the new state whenever the current project raises its own CambioStatoEvent,
		/// so subscribers attach here once and keep receiving events across project changes.
		/// </summary>
		public event DatiGara.StatoHandler CambioStatoEvent;

		public DatiProgetto Progetto { get; private set; }
		public DatiGara Gara
		{
			get
			{
				if (Progetto == null) return null;
				return Progetto.Gara;
			}
		}
		public DatiOpzioni Opzioni { get; private set; }
		public string PercorsoFile
		{
			get
			{
				if (Progetto == null) return "";
				return Progetto.FileCorrente;
			}
		}
		public bool ProgettoAperto { get { return Progetto != null; } }
		/// <summary>
		/// A multi-day project is recognised by its project having a GaraMain.
		/// </summary>
		public bool IsProgettoMD { get { if (!ProgettoAperto) return false; return Progetto.GaraMain != null; } }
		public bool BackupAperto { get; set; }
		public string NomeFile
		{
			get
			{
				if (Progetto == null) return "";
				if (string.IsNullOrEmpty(Progetto.FileCorrente)) return "";
				return Path.GetFileName(Progetto.FileCorrente);
			}
		}
		public bool ProgettoModificato { get; set; }
		public TypeVersione TipoVersione { get; set; }
		public List<string> Moduli { get; internal set; }
		/// <summary>
		/// Requires the Ultimate edition and at least one upgrade flag in Opzioni.Extra, where
		/// flags are the integer values of ExtraFunctionUL added by ModuliUtil.CaricaModuli.
		/// </summary>
		public bool IsVersioneV4
		{
			get
			{
				if (TipoVersione != TypeVersione.Ultimate) return false;
				if (Opzioni.Extra.Contains((int)ExtraFunctionUL.Upgrade3)) return true;
				if (Opzioni.Extra.Contains((int)ExtraFunctionUL.Upgrade4)) return true;
				if (Opzioni.Extra.Contains((int)ExtraFunctionUL.Upgrade4)) return true;
				return false;
			}
		}
		/// <summary>
		/// Builds on IsVersioneV4, so a non-Ultimate edition never enables it; beyond that, either
		/// Upgrade3 or the AlertMonitor flag is enough.
		/// </summary>
		public bool IsEnableAlertMonitor
		{
			get
			{
				if (!IsVersioneV4) return false;
				if (Opzioni.Extra.Contains((int)ExtraFunctionUL.Upgrade3)) return true;
				if (Opzioni.Extra.Contains((int)ExtraFunctionUL.AlertMonitor)) return true;
				return false;
			}
		}
		public int MaxAtleti { get; set; }
		public bool ModoWebServer { get; set; }
		public string UrlWebServer { get; set; }
		/// <summary>
		/// Root of all per-user data under the roaming application-data folder; every folder and
		/// file path below is combined from it and recomputed on each read.
		/// </summary>
		public string CartellaDati
		{
			get
			{
				return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), @"Kestrelsoft\Obterex4");
			}
		}
		/// <summary>
		/// Data folder of the earlier layout; CreaCartelleDati copies it into CartellaDati only
		/// when CartellaDati does not exist yet.
		/// </summary>
		public string CartellaDatiOld
		{
			get
			{
				return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), @"Kestrelsoft\Obterex");
			}
		}
		/// <summary>
		/// Same path as CartellaBak, but computed once and cached; the folder is created on the
		/// first read if it is missing at that time.
		/// </summary>
		public string CartellaBackup
		{
			get
			{
				if (string.IsNullOrEmpty(_CartellaBackup))
				{
					_CartellaBackup = Path.Combine(CartellaDati, "Bak");
					if (!Directory.Exists(_CartellaBackup)) Directory.CreateDirectory(_CartellaBackup);
				}
				return _CartellaBackup;
			}
		}
		public string CartellaElenchi
		{
			get
			{

				return Path.Combine(CartellaDati, "Soc");
			}
		}
		public string CartellaCfg
		{
			get
			{
				return Path.Combine(CartellaDati, "Cfg");
			}
		}
		public string CartellaBak
		{
			get
			{
				return Path.Combine(CartellaDati, "Bak");
			}
		}
		/// <summary>
		/// Delegates to the engine utilities, so the location is whatever GetTempPath there
		/// returns; PulisciTempDirectory cleans this folder.
		/// </summary>
		public string CartellaTemp
		{
			get
			{
				return Engine.Utils.Instance.GetTempPath();
			}
		}
		public string FileNazioni
		{
			get
			{
				return Path.Combine(CartellaElenchi, "Naz.xls");
			}
		}
		public string FileAtleti
		{
			get
			{
					return Path.Combine(CartellaElenchi, "Atleti.xls");
			}
		}
		public string FileSocieta
		{
			get
			{
				return Path.Combine(CartellaElenchi, "Soc.xls");
			}
		}
		public string FileListeBase
		{
			get
			{
				return Path.Combine(CartellaElenchi, "Lb.xls");
			}
		}
		public string FileWRE
		{
			get
			{
				return Path.Combine(CartellaElenchi, @"WRE.xml");
			}
		}
		public string FileSottoclassifiche
		{
			get
			{
				return Path.Combine(CartellaElenchi, @"SC.xml");
			}
		}
		/// <summary>
		/// CreaCartelleDati sets DatabaseNuovo when this file is missing.
		/// </summary>
		public string DBElenchi
		{
			get
			{
				return Path.Combine(CartellaElenchi, "Database.db3");
			}
		}
		/// <summary>
		/// Read by GetNomeChiave and GetAttivazione, which expect act/name and act/key elements.
		/// </summary>
		public string FileAttivazione
		{
			get
			{
				return Path.Combine(CartellaDati, "key330.xml");
			}
		}
		/// <summary>
		/// Read and written by ModuliUtil as a list of mods/mod elements.
		/// </summary>
		public string FileModuli
		{
			get
			{
				return Path.Combine(CartellaDati, "mod330.xml");
			}
		}
		public string FileUG
		{
			get
			{
				return Path.Combine(CartellaCfg, "UG.csv");
			}
		}
		
		/// <summary>
		/// Names are loaded and folders and default files created before Opzioni and the language
		/// managers exist, so nothing CreaCartelleDati calls can rely on them; the edition starts
		/// as Free until TipoVersione is set elsewhere.
		/// </summary>
		private MyEngine()
		{
			DatiSalvaBase.CaricaNomi();
			CreaCartelleDati();

			Opzioni = new DatiOpzioni();
			BackupAperto = false;
			TipoVersione = TypeVersione.Free;
			Moduli = new List<string>();
			LM = new LangsManager();
			LMP = new LangsManager();
			LMD = new LangsManager();
		}

		/// <summary>
		/// The handler is moved around the swap so the old project stops forwarding state changes
		/// and the new one starts; the path is only recorded here, nothing is written.
		/// </summary>
		public void NuovoProgetto(string path, TypeProgetto type)
		{
			RemoveHandlers();

			Progetto = new DatiProgetto(type);
			Progetto.FileCorrente = path;

			AddHandlers();
		}
		public void NuovoProgetto(DatiProgetto progetto)
		{
			RemoveHandlers();

			Progetto = progetto;

			AddHandlers();
		}
		/// <summary>
		/// Progetto is replaced before Apri runs, so if Apri throws, the new unopened object stays
		/// current and no handler is attached to it.
		/// </summary>
		public void ApriProgetto(string path)
		{
			RemoveHandlers();

			Progetto = new DatiProgetto();
			Progetto.Apri(path);

			AddHandlers();
		}
		public void ApriProgetto(DatiProgetto progetto)
		{
			RemoveHandlers();

			Progetto = progetto;

			AddHandlers();
		}
		/// <summary>
		/// The modified flag is cleared only after Salva returns, so it stays set if Salva throws;
		/// without an open project nothing happens.
		/// </summary>
		public void SalvaProgetto()
		{
			if (Progetto != null)
			{
				Progetto.Salva();
				ProgettoModificato = false;
			}
		}
		public void SalvaProgetto(string path)
		{
			if (Progetto != null)
			{
				Progetto.Salva(path);
				ProgettoModificato = false;
			}
		}
		/// <summary>
		/// Detaches the forwarding handler before dropping the project so the closed project can no
		/// longer reach subscribers; ProgettoModificato is left as it is.
		/// </summary>
		public void ChiudiProgetto()
		{
			RemoveHandlers();

			Progetto = null;
		}
        /// <summary>
        /// Always writes the newer file name; ApriOpzioni falls back to Opzioni33.xml only when
        /// reading.
        /// </summary>
        public void SalvaOpzioni()
        {
			string fullpath = GetPercorsoDati("Opzioni34.xml");
            using (XmlWriter xmlText = Opzioni.GetWriter(fullpath))
            {
                xmlText.WriteStartDocument(true);

                Opzioni.ToXml(xmlText);
                xmlText.WriteEndDocument();
            }
        }
        /// <summary>
        /// Tries Opzioni34.xml, then Opzioni33.xml; if neither exists or loading fails, the current
        /// Opzioni stay unchanged. Example: with only Opzioni33.xml present it is loaded, and the
        /// next SalvaOpzioni writes Opzioni34.xml.
        /// </summary>
        public void ApriOpzioni()
        {
            string fullpath = GetPercorsoDati("Opzioni34.xml");
            if (!File.Exists(fullpath))
            {
                fullpath = GetPercorsoDati("Opzioni33.xml");
                if (!File.Exists(fullpath)) return;
            }

            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(fullpath);
            }
            catch
            {
                return;
            }
            XmlNode nodeOpz = doc.SelectSingleNode("opzioni");
            Opzioni.FromXml(nodeOpz);
        }
		/// <summary>
		/// Ages differ by kind: in the application temp folder, subfolders older than a day and
		/// files older than an hour are deleted; in the user temp folder only subfolders older than
		/// a day whose owning process is gone. Each failed deletion is skipped silently so one
		/// locked item does not stop the cleanup.
		/// </summary>
		public void PulisciTempDirectory()
		{
			DateTime limit;
			DirectoryInfo dir;
			// Example: at 12:00, a folder created at 11:00 the previous day is deleted, while one
			// created at 13:00 the previous day is kept.
			limit = DateTime.Now.AddDays(-1);
			dir = new DirectoryInfo(Engine.Utils.Instance.GetTempPath());
			foreach (DirectoryInfo di in dir.GetDirectories())
			{
				if (di.CreationTime <= limit)
				{
					try
					{
						di.Delete(true);
					}
					catch { }
				}
			}
			limit = DateTime.Now.AddHours(-1);
			foreach (FileInfo fi in dir.GetFiles())
			{
				if (fi.CreationTime <= limit)
				{
					try
					{
						fi.Delete();
					}
					catch { }
				}
			}
			limit = DateTime.Now.AddDays(-1);
			dir = new DirectoryInfo(Engine.Utils.Instance.GetUserTempPath());
			foreach (DirectoryInfo di in dir.GetDirectories())
			{
				if (di.CreationTime <= limit)
				{
					try
					{
						// A folder named like '1234_x' is kept while process 1234 exists.
						if (!this.IsUsedDir(di.Name))
						{
							di.Delete(true);
						}
					}
					catch { }
				}
			}
		}
		
		public string GetPercorsoDati(string file)
		{
			return Path.Combine(CartellaDati, file);
		}
		/// <summary>
		/// Reads setup/versione from Setup.xml next to the executable; a missing or unreadable
		/// file, or a missing node, yields the built-in VERSIONE.
		/// </summary>
		public string GetVersioneAggiornamento()
		{
			string pathSetup = Path.Combine(Application.StartupPath, "Setup.xml");
			XmlDocument doc = new XmlDocument();
			try
			{
				doc.Load(pathSetup);
			}
			catch
			{
				return MyEngine.VERSIONE;
			}
			XmlNode nodeVers = doc.SelectSingleNode("setup/versione");
			if (nodeVers != null)
			{
				return nodeVers.InnerText;
			}
			else
			{
				return MyEngine.VERSIONE;
			}
		}
		/// <summary>
		/// Any failure, whether a missing file, bad XML or a missing act/name node (the InnerText
		/// access on null throws), yields "Free".
		/// </summary>
		public string GetNomeChiave()
		{
			XmlDocument doc = new XmlDocument();
			try
			{
				doc.Load(FileAttivazione);
				return doc.SelectSingleNode("act/name").InnerText;
			}
			catch
			{
				return "Free";
			}
		}

		/// <summary>
		/// Post-increment returns the stored counter and then advances it: a counter of 5 hands out
		/// 5 and becomes 6. Throws when no race is open.
		/// </summary>
		internal int ProssimoIdAtleti()
		{
			this.CheckGaraAperta();
			return Progetto.Gara.ContAtleti++;
		}
		internal int ProssimoIdPercorsi()
		{
			this.CheckGaraAperta();
			return Progetto.Gara.ContPercorsi++;
		}
		internal int ProssimoIdCategorie()
		{
			this.CheckGaraAperta();
			return Progetto.Gara.ContCategorie++;
		}
		/// <summary>
		/// A multi-day main race always gets id 0 without consuming a counter value; other races
		/// take the project-level counter, which needs an open project.
		/// </summary>
		internal int ProssimoIdGara(DatiGara gara)
		{
			if (gara is DatiMultiGara) return 0;
			if (Progetto == null)
			{
				throw new Exception("Progetto non aperto");
			}
			return Progetto.ContGare++;
		}
		internal int ProssimoIdStaffetta()
		{
			this.CheckGaraAperta();
			return Progetto.Gara.ContStaffette++;
		}
        /// <summary>
        /// Existing files are never overwritten, so user edits survive. The old data folder is
        /// copied only when CartellaDati is first created, and a failed copy is ignored. Any other
        /// error is shown in a message box instead of being thrown, so the constructor still
        /// completes.
        /// </summary>
        internal void CreaCartelleDati()
        {
            try
            {
                if (!Directory.Exists(CartellaDati))
                {
                    Directory.CreateDirectory(CartellaDati);

					if (Directory.Exists(CartellaDatiOld))
					{
						try
						{
							Engine.Utils.Instance.CopiaDirectory(CartellaDatiOld, CartellaDati);
						}
						catch { }
					}
                }
                if (!Directory.Exists(CartellaElenchi))
                {
                    Directory.CreateDirectory(CartellaElenchi);
                }
                if (!Directory.Exists(CartellaCfg))
                {
                    Directory.CreateDirectory(CartellaCfg);
                }
                if (!Directory.Exists(CartellaBak))
                {
                    Directory.CreateDirectory(CartellaBak);
                }

				// Only flags that the database must be created; the file itself is not produced
				// here.
				if (!File.Exists(DBElenchi))
				{
					DatabaseNuovo = true;
				}
				
                if (!File.Exists(this.FileListeBase))
                {
                    // Resource names are the namespace prefix plus Files plus the file name, so
                    // renaming an embedded file requires the matching change here.
                    Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Engine.Files.Lb.xls", this.FileListeBase);
                }

                string fileEt = Path.Combine(this.CartellaCfg, "Et01.xml");
                if (!File.Exists(fileEt))
                {
                    Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Engine.Files.Et01.xml", fileEt);
                }
                fileEt = Path.Combine(this.CartellaCfg, "TourTrev.xls");
                if (!File.Exists(fileEt))
                {
                    Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Engine.Files.TourTrev.xls", fileEt);
                }
                fileEt = Path.Combine(this.CartellaCfg, "FPG.xls");
                if (!File.Exists(fileEt))
                {
                    Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Engine.Files.FPG.xls", fileEt);
                }
				fileEt = Path.Combine(this.CartellaCfg, "nomifiso2024.xls");
				if (!File.Exists(fileEt))
				{
					Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Engine.Files." + "nomifiso2024.xls", fileEt);
				}
				fileEt = Path.Combine(this.CartellaCfg, "UG.csv");
                if (!File.Exists(fileEt))
                {
                    Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Engine.Files.UG.csv", fileEt);
                }
                fileEt = Path.Combine(this.CartellaCfg, "ORIS.xls");
                if (!File.Exists(fileEt))
                {
                    Utils.Instance.SaveResourceFile(this.GetType().Assembly, "Obterex.Engine.Files." + "ORIS.xls", fileEt);
                }
            }
            catch (Exception ex)
            {
                MsgBoxEx.ShowException(ex.Message, "Si è verificato un errore inaspettato.", ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error);
            }
        }
		/// <summary>
		/// Same fallback as GetNomeChiave, reading act/key instead.
		/// </summary>
		internal string GetAttivazione()
		{
			XmlDocument doc = new XmlDocument();
			try
			{
				doc.Load(FileAttivazione);
				return doc.SelectSingleNode("act/key").InnerText;
			}
			catch
			{
				return "Free";
			}
		}
		/// <summary>
		/// Guards the counters that live on the race rather than on the project.
		/// </summary>
		private void CheckGaraAperta()
		{
			if (Progetto == null || Progetto.Gara == null)
			{
				throw new Exception("Gara non aperta");
			}
		}
		private void AddHandlers()
		{
			if (Progetto != null) Progetto.CambioStatoEvent += CambioStato;
		}
		private void RemoveHandlers()
		{
			if (Progetto != null) Progetto.CambioStatoEvent -= CambioStato;
		}
		/// <summary>
		/// The null check avoids an exception when nobody has subscribed to this engine's event.
		/// </summary>
		private void CambioStato(TypeStatoGara type)
		{
			if (CambioStatoEvent != null)
				CambioStatoEvent(type);
		}
		/// <summary>
		/// Names are parsed as process id, underscore, rest; a name without an underscore or with a
		/// non-numeric first part counts as unused. GetProcessById throws when no process has that
		/// id, which lands in the catch and yields false. Example: '4120_tmp' counts as used only
		/// while process 4120 runs.
		/// </summary>
		private bool IsUsedDir(string name)
		{
			if (!name.Contains("_"))
				return false;

			string[] n = name.Split('_');
			if (n == null || n.Length < 2)
				return false;

			int id;
			if (!int.TryParse(n[0], out id))
				return false;

			try
			{
				Process p = Process.GetProcessById(id);
				if (p != null)
					return true;
			}
			catch
			{ }

			return false;
		}

		/// <summary>
		/// LM translates engine messages such as the import errors in MDUtils.
		/// </summary>
		public LangsManager LM { get; private set; }
		public LangsManager LMP { get; private set; }
		public LangsManager LMD { get; private set; }
		/// <summary>
		/// Set by CreaCartelleDati when the list database file is missing; this class never clears
		/// it.
		/// </summary>
		internal bool DatabaseNuovo;
	}
}

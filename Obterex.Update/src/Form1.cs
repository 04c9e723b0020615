/*
 * Checks for, downloads and installs updates for a set of desktop applications. On load it reads
 * the installed version, type and base address from Setup.xml next to the executable. It then
 * downloads Update.xml from that address and queues every listed package that is newer than the
 * installed version. Once the user agrees, packages are downloaded one at a time. Each completed
 * download is extracted, running listed processes are closed, its files are copied beside the
 * executable and the DLLs named in reg.txt are registered before the next download starts.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Net;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using Ionic.Zip;

namespace Obterex.Update
{
	/// <summary>
	/// The asynchronous WebClient callbacks below run one after another and share their state only
	/// through these fields.
	/// </summary>
	public class Form1 : Form
	{
		/// <summary>
		/// Temporary path that receives Update.xml; set in Form1_Load, read back by CheckVersion
		/// and deleted during cleanup after a package is installed.
		/// </summary>
		private string UpdateFile = "";

		/// <summary>
		/// Temporary path of the zip currently being downloaded; StartDownload replaces it for
		/// every package.
		/// </summary>
		private string PercorsoZipFile = "";

		private const string SITO = "http://www.software-vendor.example/software/obterex/update";

		/// <summary>
		/// Installed version and product type from Setup.xml; CheckVersion matches the type
		/// attribute and compares versions against this value.
		/// </summary>
		private string Version = "";

		private string Type = "";

		/// <summary>
		/// Queue of package URLs; the head is the package being downloaded or installed and is
		/// removed only after its files are copied.
		/// </summary>
		private List<string> Files = new List<string>();

		/// <summary>
		/// Total number of queued packages, fixed once the queue is filled, so progress messages
		/// can show current/total.
		/// </summary>
		private int FilesCount;

		/// <summary>
		/// When true, finding no update closes the form without any message.
		/// </summary>
		private bool CloseAfter = true;

		/// <summary>
		/// Set when any file copy fails and never cleared, so one failure in any package makes the
		/// final report mention errors.
		/// </summary>
		private bool Errori;

		/// <summary>
		/// When true, a version node's beta attribute is checked before its to attribute.
		/// </summary>
		private bool Beta;

		/// <summary>
		/// Maps Italian source text to the chosen language; a missing key falls back to the Italian
		/// text.
		/// </summary>
		private Dictionary<string, string> Traduzioni = new Dictionary<string, string>();

		/// <summary>
		/// Process names, without extension as GetProcessesByName expects, that must not be running
		/// while files are copied.
		/// </summary>
		private List<string> AppNames = new List<string>
		{
			"Obterex",
			"ObterexX64",
			"Callero",
			"Crono",
			"Iscrizioni",
			"Visual",
			"Obterex.Chat",
			"Obterex.Symbols",
			"RadioSender",
			"Obterex.CReader",
			"Obterex.Iscrizioni",
			"Obterex.TV",
			"Obterex.UanStation",
			"Obterex.LiveCenter",
			"Obterex.TS",
			"VideoBrick"
		};
		private System.ComponentModel.IContainer components;
		private ProgressBar Bar;
		private Button cmdEsci;
		private RichTextBox txtLog;

		/// <summary>
		/// lang fills the translation table before the button caption is translated, so the caption
		/// follows the chosen language.
		/// </summary>
		public Form1(bool close, bool beta, string lang)
		{
			this.InitializeComponent();
			this.FilesCount = this.Files.Count;
			this.CloseAfter = close;
			this.Beta = beta;
			this.CaricaTraduzioni(lang);
			this.cmdEsci.Text = this.Traduci("Esci");
		}

		/// <summary>
		/// Starts the chain; the result arrives later in XmlDownloadFileCompleted.
		/// </summary>
		private void Form1_Load(object sender, EventArgs e)
		{
			this.AddLog("Verificare aggiornamamento...");
			// GetTempFileName creates an empty file and returns its path, which the download then
			// overwrites.
			this.UpdateFile = Path.GetTempFileName();
			string source = this.LoadSetupXml();
			// This catch only sees errors raised while starting the download, such as a malformed
			// address; network failures reach XmlDownloadFileCompleted through e.Error.
			try
			{
				this.DownloadFileUpdate(string.Format("{0}/Update.xml", source), this.UpdateFile);
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message, "Obterex.Update", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
		}

		/// <summary>
		/// Only a completion handler is attached, so the progress bar does not move while
		/// Update.xml downloads.
		/// </summary>
		private void DownloadFileUpdate(string source, string destination)
		{
			WebClient webClient = new WebClient();
			this.SetProxy(webClient);
			webClient.DownloadFileCompleted += this.XmlDownloadFileCompleted;
			webClient.DownloadFileAsync(new Uri(source), destination);
		}

		/// <summary>
		/// WebClient raises both events through the synchronization context captured when the
		/// download starts; started from the UI thread, the handlers can update controls directly.
		/// </summary>
		private void DownloadFile(string source, string destination)
		{
			WebClient webClient = new WebClient();
			webClient.DownloadProgressChanged += this.FileDownloadProgressChanged;
			webClient.DownloadFileCompleted += this.FileDownloadFileCompleted;
			webClient.DownloadFileAsync(new Uri(source), destination);
		}

		/// <summary>
		/// ProgressPercentage runs from 0 to 100, which matches the progress bar's default Minimum
		/// and Maximum that InitializeComponent leaves unchanged.
		/// </summary>
		private void FileDownloadProgressChanged(object sender, DownloadProgressChangedEventArgs e)
		{
			this.Bar.Value = e.ProgressPercentage;
		}

		/// <summary>
		/// Returns the base address for Update.xml and fills Version and Type as side effects.
		/// </summary>
		private string LoadSetupXml()
		{
			string result = SITO;
			this.Version = "0.0.0.0";
			this.Type = "Obterex";
			XmlDocument xmlDocument = new XmlDocument();
			try
			{
				xmlDocument.Load(Path.Combine(Application.StartupPath, "Setup.xml"));
			}
			catch
			{
				return result;
			}
			// Each element is optional; a missing one keeps its default.
			XmlNode xmlNode = xmlDocument.SelectSingleNode("setup/versione");
			if (xmlNode != null)
			{
				this.Version = xmlNode.InnerText;
			}
			xmlNode = xmlDocument.SelectSingleNode("setup/tipo");
			if (xmlNode != null)
			{
				this.Type = xmlNode.InnerText;
			}
			xmlNode = xmlDocument.SelectSingleNode("setup/sito");
			if (xmlNode != null)
			{
				result = xmlNode.InnerText;
			}
			return result;
		}

		/// <summary>
		/// Installs the package just downloaded, then either starts the next queued download or
		/// reports the final result, so this handler drives the loop over all packages.
		/// </summary>
		private void FileDownloadFileCompleted(object sender, AsyncCompletedEventArgs e)
		{
			// On a failed download the queue is left as it is and no further package is attempted.
			if (e.Error != null)
			{
				this.AddLog(string.Format("{0}", e.Error.Message));
				MessageBox.Show(e.Error.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				return;
			}
			// The exit button is disabled while extracting and copying; the cancel,
			// extraction-failure and final-report paths enable it again.
			this.cmdEsci.Enabled = false;
			this.AddLog("Download completato");
			this.AddLog("Estrazione in corso...");
			// The extraction folder is emptied first so files from an earlier package or run are
			// not copied again; if the delete fails, extraction overwrites existing files instead.
			DirectoryInfo directoryInfo = new DirectoryInfo(Path.Combine(Path.GetTempPath(), "Obterex.Update"));
			if (directoryInfo.Exists)
			{
				try
				{
					directoryInfo.Delete(true);
				}
				catch
				{
				}
			}
			try
			{
				directoryInfo.Create();
				using (ZipFile zipFile = ZipFile.Read(this.PercorsoZipFile))
				{
					zipFile.ExtractAll(directoryInfo.FullName, ExtractExistingFileAction.OverwriteSilently);
				}
			}
			catch (Exception ex)
			{
				this.AddLog(ex.Message);
				this.cmdEsci.Enabled = true;
				return;
			}
			this.AddLog("Estrazione completata.");
			// The first prompt offers to close the listed processes automatically; Cancel abandons
			// this package and leaves the queue untouched.
			if (this.IsRunApplication())
			{
				if (MessageBox.Show(this.Traduci("Alcune applicazioni Obterex risultano aperte.\r\n\r\nPremere 'Ok' per chiuderle automaticamente\r\n oppure premere 'Annulla' se si vuole completare l'aggiornamento in un secondo momento."), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) == DialogResult.Cancel)
				{
					this.AddLog("Interrotto da utente.");
					this.cmdEsci.Enabled = true;
					return;
				}
				this.CloseApplications();
			}
			// Processes may survive CloseApplications or be reopened, so the user is asked
			// repeatedly until none remain or Cancel is pressed.
			while (this.IsRunApplication())
			{
				if (MessageBox.Show(this.Traduci("Alcune applicazioni Obterex risultano aperte, per completare l'aggiornamento occorre chiuderle tutte.\r\n\r\nPremere 'Ok' quando tutte le applicazioni sono state chiuse.\r\n oppure premere 'Annulla' se si vuole completare l'aggiornamento in un secondo momento."), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) == DialogResult.Cancel)
				{
					this.AddLog("Interrotto da utente.");
					this.cmdEsci.Enabled = true;
					return;
				}
			}
			string directoryName = Path.GetDirectoryName(Application.ExecutablePath);
			// GetFiles returns only top-level files, so subfolders in the archive are not copied;
			// a failed copy is logged and flagged but does not stop the remaining files.
			foreach (FileInfo fileInfo in directoryInfo.GetFiles())
			{
				try
				{
					File.Copy(fileInfo.FullName, Path.Combine(directoryName, fileInfo.Name), true);
					this.AddLog("Copia file {0}", fileInfo.Name);
				}
				catch
				{
					this.AddLog("Errore copia file {0}", fileInfo.Name);
					this.Errori = true;
				}
			}
			try
			{
				directoryInfo.Delete(true);
				File.Delete(this.PercorsoZipFile);
				File.Delete(this.UpdateFile);
			}
			catch
			{
			}
			// Registration runs after copying, so it reads the reg.txt just copied from the
			// package.
			this.RegFile(directoryName);
			// The head of the queue is the package just installed; removing it promotes the next
			// one, e.g. with three queued, the second download logs 2/3.
			if (this.Files.Count > 0)
			{
				this.Files.RemoveAt(0);
			}
			if (this.Files.Count > 0)
			{
				this.StartDownload(this.Files[0]);
				return;
			}
			if (this.Errori)
			{
				this.AddLog("");
				this.AddLog("Aggiornamento completato con errori");
				MessageBox.Show(this.Traduci("Aggiornamento completato con errori"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
			}
			else
			{
				this.AddLog("");
				this.AddLog("Aggiornamento completato");
				// The change log is looked up relative to the current working directory.
				string fileAggiornamenti = Path.Combine(Environment.CurrentDirectory, "aggiornamenti.txt");
				if (File.Exists(fileAggiornamenti))
				{
					if (MessageBox.Show(this.Traduci("Aggiornamento completato. Visualizzare il file con le modifiche?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) == DialogResult.Yes)
					{
						try
						{
							// Process.Start with a document path opens it in its associated
							// program; failures are ignored.
							Process.Start(fileAggiornamenti);
						}
						catch
						{
						}
					}
				}
				else
				{
					MessageBox.Show(this.Traduci("Aggiornamento completato"), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				}
			}
			this.cmdEsci.Enabled = true;
		}

		private void SetProxy(WebClient client)
		{
		}

		private void XmlDownloadFileCompleted(object sender, AsyncCompletedEventArgs e)
		{
			if (e.Error != null)
			{
				this.AddLog(string.Format("{0}\r\n", e.Error.Message));
				return;
			}
			// CheckVersion appends to Files, so the queue is cleared first.
			this.Files.Clear();
			double dimensione;
			string note;
			string versione;
			// dimensione is the sum of the dim attributes of all matching nodes, and versione
			// comes from the last of them.
			if (!this.CheckVersion(this.Version, this.Type, this.UpdateFile, out dimensione, out note, out versione))
			{
				// With CloseAfter, the form closes silently when nothing is newer or Update.xml
				// cannot be parsed.
				if (this.CloseAfter)
				{
					base.Close();
					return;
				}
				this.AddLog("");
				this.AddLog(this.Traduci("Nessun aggiornamento disponibile."));
				this.cmdEsci.Enabled = true;
				return;
			}
			else
			{
				this.AddLog("Nuova versione '{0}' disponibile", versione);
				// Declining closes the form; accepting fixes FilesCount as the total for progress
				// messages and starts the first download.
				if (MessageBox.Show(this.Traduci("Nuova versione '{0}' disponibile, scaricare ({1} Mb)?", versione, dimensione), this.Traduci("Aggiornamento"), MessageBoxButtons.YesNo) != DialogResult.Yes)
				{
					base.Close();
					return;
				}
				if (this.Files.Count <= 0)
				{
					base.Close();
					return;
				}
				this.FilesCount = this.Files.Count;
				this.StartDownload(this.Files[0]);
				return;
			}
		}

		/// <summary>
		/// An empty URL closes the form instead of downloading.
		/// </summary>
		private void StartDownload(string path)
		{
			if (string.IsNullOrEmpty(path))
			{
				base.Close();
				return;
			}
			this.AddLog("");
			// E.g. FilesCount 3 with 3 left gives 1/3; with 1 left it gives 3/3.
			this.AddLog("inizio scaricamento aggiornamento {0}/{1}", this.FilesCount - this.Files.Count + 1, this.FilesCount);
			this.PercorsoZipFile = Path.GetTempFileName();
			try
			{
				this.DownloadFile(path, this.PercorsoZipFile);
			}
			catch (Exception ex)
			{
				this.AddLog(string.Format("{0}\r\n", ex.Message));
			}
		}

		/// <summary>
		/// Every versions/version node whose type equals the installed type and whose version is
		/// newer adds its path attribute, if present, to Files and its dim to dimensione; versione
		/// and note come from the last such node. Returns true only when at least one path was
		/// queued, and false for an unreadable file.
		/// </summary>
		private bool CheckVersion(string verOld, string tipoAggiornamento, string path, out double dimensione, out string note, out string versione)
		{
			dimensione = 0.0;
			note = "";
			versione = "";
			XmlDocument xmlDocument = new XmlDocument();
			try
			{
				xmlDocument.Load(path);
			}
			catch
			{
				return false;
			}
			foreach (XmlNode xmlNode in xmlDocument.SelectNodes("versions/version"))
			{
				// Nodes without a type attribute are skipped.
				if (xmlNode.Attributes["type"] != null && !(xmlNode.Attributes["type"].Value != tipoAggiornamento))
				{
					string value;
					if (this.CompareVersion(verOld, xmlNode, out value))
					{
						versione = value;
						if (xmlNode.Attributes["dim"] != null)
						{
							try
							{
								// The invariant culture makes "12.5" mean 12.5 on any locale; an
								// unparsable value adds nothing.
								dimensione += Convert.ToDouble(xmlNode.Attributes["dim"].Value, CultureInfo.InvariantCulture);
							}
							catch
							{
							}
						}
						if (xmlNode.Attributes["path"] != null)
						{
							this.Files.Add(xmlNode.Attributes["path"].Value);
						}
						if (xmlNode.Attributes["note"] != null)
						{
							note = xmlNode.Attributes["note"].Value;
						}
					}
				}
			}
			return this.Files.Count > 0;
		}

		/// <summary>
		/// With Beta set and a newer beta attribute, that version wins and its display text gets "
		/// Beta"; otherwise the to attribute decides, and a node without one returns false with an
		/// empty versione.
		/// </summary>
		private bool CompareVersion(string oldversion, XmlNode node, out string versione)
		{
			if (this.Beta && node.Attributes["beta"] != null)
			{
				versione = node.Attributes["beta"].Value;
				if (this.CompareVersion(oldversion, versione) > 0)
				{
					versione = string.Format("{0} Beta", versione);
					return true;
				}
			}
			if (node.Attributes["to"] == null)
			{
				versione = "";
				return false;
			}
			versione = node.Attributes["to"].Value;
			return this.CompareVersion(oldversion, versione) > 0;
		}

		private int CompareVersion(string oldversion, string newversion)
		{
			if (string.IsNullOrEmpty(oldversion) || string.IsNullOrEmpty(newversion))
			{
				return -1;
			}
			string[] oldParts = oldversion.Split('.');
			string[] newParts = newversion.Split('.');
			if (oldParts.Length < 4 || newParts.Length < 4)
			{
				return -1;
			}
			try
			{
				for (int i = 0; i < 4; i++)
				{
					int newPart = Convert.ToInt32(newParts[i]);
					int oldPart = Convert.ToInt32(oldParts[i]);
					if (newPart > oldPart)
					{
						return 1;
					}
					if (newPart < oldPart)
					{
						return -1;
					}
				}
			}
			catch
			{
			}
			return 0;
		}

		/// <summary>
		/// Text is translated before formatting, so keys are the unformatted Italian strings, e.g.
		/// "Copia file {0}".
		/// </summary>
		private void AddLog(string text, params object[] args)
		{
			this.txtLog.AppendText(string.Format("{0}\r\n", this.Traduci(text, args)));
			this.txtLog.ScrollToCaret();
		}

		/// <summary>
		/// Reads reg.txt from the install folder until the first empty line or end of file,
		/// unregistering and then registering each listed file through DllRegServer; only
		/// registration failures are logged. The file is deleted afterwards so the list is not
		/// processed again.
		/// </summary>
		private void RegFile(string dir)
		{
			string path = Path.Combine(dir, "reg.txt");
			if (!File.Exists(path))
			{
				return;
			}
			using (StreamReader streamReader = new StreamReader(path))
			{
				for (;;)
				{
					string file = streamReader.ReadLine();
					if (string.IsNullOrEmpty(file))
					{
						break;
					}
					DllRegServer dllRegServer = new DllRegServer(file);
					try
					{
						dllRegServer.UnRegister();
					}
					catch
					{
					}
					try
					{
						dllRegServer.Register();
						this.AddLog("Registrato file '{0}'", file);
					}
					catch (Exception ex)
					{
						this.AddLog("Errore registrazione file '{0}'", file);
						this.AddLog(ex.Message);
					}
				}
			}
			try
			{
				File.Delete(path);
			}
			catch
			{
			}
		}

		/// <summary>
		/// Returns true as soon as any listed name has a running process.
		/// </summary>
		private bool IsRunApplication()
		{
			foreach (string processName in this.AppNames)
			{
				if (Process.GetProcessesByName(processName).Length != 0)
				{
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// Asks each process to close through its main window, waits half a second, then kills any
		/// that are still running; errors for single processes are ignored.
		/// </summary>
		private void CloseApplications()
		{
			foreach (string processName in this.AppNames)
			{
				foreach (Process process in Process.GetProcessesByName(processName))
				{
					try
					{
						process.CloseMainWindow();
					}
					catch
					{
					}
				}
			}
			Thread.Sleep(500);
			foreach (string processName in this.AppNames)
			{
				foreach (Process process in Process.GetProcessesByName(processName))
				{
					try
					{
						process.Kill();
					}
					catch
					{
					}
				}
			}
		}

		private void cmdEsci_Click(object sender, EventArgs e)
		{
			base.Close();
		}

		/// <summary>
		/// Falls back to the key when no translation exists, then applies string.Format; if the
		/// placeholders do not match args, the unformatted text is returned instead of throwing.
		/// </summary>
		private string Traduci(string text, params object[] args)
		{
			string traduzione;
			if (!this.Traduzioni.TryGetValue(text, out traduzione))
			{
				traduzione = text;
			}
			try
			{
				return string.Format(traduzione, args);
			}
			catch
			{
				return traduzione;
			}
		}

		/// <summary>
		/// "IT" and any unrecognized code leave the table empty, so the Italian keys are shown;
		/// only "DE" and "GB" fill it.
		/// </summary>
		private void CaricaTraduzioni(string lang)
		{
			if (lang == "IT")
			{
				return;
			}
			if (lang == "DE")
			{
				this.Traduzioni["Verificare aggiornamamento..."] = "Auf Aktualisierung überprüfen…";
				this.Traduzioni["Download completato"] = "Download vollständig";
				this.Traduzioni["Estrazione in corso..."] = "Extraktion läuft…";
				this.Traduzioni["Estrazione completata."] = "Extraktion vollständig.";
				this.Traduzioni["Interrotto da utente."] = "Von Benutzer unterbrochen.";
				this.Traduzioni["Alcune applicazioni Obterex risultano aperte, per completare l'aggiornamento occorre chiuderle tutte.\r\n\r\nPremere 'Ok' quando tutte le applicazioni sono state chiuse.\r\n oppure premere 'Annulla' se si vuole completare l'aggiornamento in un secondo momento."] = "Obterex Programme sind geöffnet. Für die korrekte Aktualisierung müssen alle Obterex-Programme geschlossen werden. \r\n\r\n'Ok' drücken, sobald alle Programme geschlossen wurden.\r\n Oder 'Abbrechen' drücken, um die Aktualisierung später durchzuführen.";
				this.Traduzioni["Alcune applicazioni Obterex risultano aperte.\r\n\r\nPremere 'Ok' per chiuderle automaticamente\r\n oppure premere 'Annulla' se si vuole completare l'aggiornamento in un secondo momento."] = "Obterex Programme sind geöffnet.\r\n\r\n'Ok' drücken, um sie automatisch zu schließen\r\n Oder  'Abbrechen' drücken, um die Aktualisierung später durchzuführen.";
				this.Traduzioni["Copia file {0}"] = "Kopie Datei {0}";
				this.Traduzioni["Errore copia file {0}"] = "Fehler Kopie Datei {0}";
				this.Traduzioni["Aggiornamento completato con errori"] = "Aktualisierung mit Fehlern erfolgt";
				this.Traduzioni["Aggiornamento completato. Visualizzare il file con le modifiche?"] = "Aktualisierung erfolgreich. Änderungen anzeigen?";
				this.Traduzioni["Aggiornamento completato"] = "Aktualisierung erfolgreich";
				this.Traduzioni["Registrato file '{0}'"] = "Datei '{0}' registriert";
				this.Traduzioni["Errore registrazione file '{0}'"] = "Fehler bei Registrierung Datei '{0}'";
				this.Traduzioni["Nessun aggiornamento disponibile."] = "Keine Aktualisierung verfügbar.";
				this.Traduzioni["Nuova versione '{0}' disponibile"] = "Neue Version '{0}' verfügbar";
				this.Traduzioni["Nuova versione '{0}' disponibile, scaricare ({1} Mb)?"] = "Neue Version '{0}' verfügbar, herunterladen ({1} Mb)?";
				this.Traduzioni["inizio scaricamento aggiornamento {0}/{1}"] = "Beginn Aktualisierung {0}/{1}";
				this.Traduzioni["Aggiornamento"] = "Upgrade";
				this.Traduzioni["Esci"] = "Zurück";
				return;
			}
			if (!(lang == "GB"))
			{
				return;
			}
			this.Traduzioni["Verificare aggiornamamento..."] = "Check update...";
			this.Traduzioni["Download completato"] = "Download completed";
			this.Traduzioni["Estrazione in corso..."] = "Extract in progress...";
			this.Traduzioni["Estrazione completata."] = "Extract completed";
			this.Traduzioni["Interrotto da utente."] = "Abort by user";
			this.Traduzioni["Alcune applicazioni Obterex risultano aperte, per completare l'aggiornamento occorre chiuderle tutte.\r\n\r\nPremere 'Ok' quando tutte le applicazioni sono state chiuse.\r\n oppure premere 'Annulla' se si vuole completare l'aggiornamento in un secondo momento."] = "Please close all Obterex application";
			this.Traduzioni["Alcune applicazioni Obterex risultano aperte.\r\n\r\nPremere 'Ok' per chiuderle automaticamente\r\n oppure premere 'Annulla' se si vuole completare l'aggiornamento in un secondo momento."] = "Some Obterex programs are open.\r\n\r\nPress 'Ok' for close all programs, press 'Cancel' for complete after";
			this.Traduzioni["Copia file {0}"] = "Copy file {0}";
			this.Traduzioni["Errore copia file {0}"] = "Error copy file {0}";
			this.Traduzioni["Aggiornamento completato con errori"] = "Update completed with errors";
			this.Traduzioni["Aggiornamento completato. Visualizzare il file con le modifiche?"] = "Update completed. Show release note?";
			this.Traduzioni["Aggiornamento completato"] = "Update completed";
			this.Traduzioni["Registrato file '{0}'"] = "Register file '{0}'";
			this.Traduzioni["Errore registrazione file '{0}'"] = "Error register file '{0}'";
			this.Traduzioni["Nessun aggiornamento disponibile."] = "Updates are not present";
			this.Traduzioni["Nuova versione '{0}' disponibile"] = "New version '{0}'";
			this.Traduzioni["Nuova versione '{0}' disponibile, scaricare ({1} Mb)?"] = "New version '{0}', start download ({1} Mb)?";
			this.Traduzioni["inizio scaricamento aggiornamento {0}/{1}"] = "Start download {0}/{1}";
			this.Traduzioni["Aggiornamento"] = "Upgrade";
			this.Traduzioni["Esci"] = "Exit";
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Designer layout; it also hooks Form1_Load, which starts the update check when the form
		/// loads.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			this.Bar = new ProgressBar();
			this.cmdEsci = new Button();
			this.txtLog = new RichTextBox();
			base.SuspendLayout();
			this.Bar.Location = new Point(13, 197);
			this.Bar.Name = "Bar";
			this.Bar.Size = new Size(422, 17);
			this.Bar.TabIndex = 3;
			this.cmdEsci.Location = new Point(339, 220);
			this.cmdEsci.Name = "cmdEsci";
			this.cmdEsci.Size = new Size(95, 32);
			this.cmdEsci.TabIndex = 4;
			this.cmdEsci.Text = "Esci";
			this.cmdEsci.UseVisualStyleBackColor = true;
			this.cmdEsci.Click += this.cmdEsci_Click;
			this.txtLog.Location = new Point(12, 2);
			this.txtLog.Name = "txtLog";
			this.txtLog.Size = new Size(423, 189);
			this.txtLog.TabIndex = 5;
			this.txtLog.Text = "";
			base.AutoScaleDimensions = new SizeF(6f, 13f);
			base.AutoScaleMode = AutoScaleMode.Font;
			base.ClientSize = new Size(441, 258);
			base.Controls.Add(this.txtLog);
			base.Controls.Add(this.cmdEsci);
			base.Controls.Add(this.Bar);
			base.FormBorderStyle = FormBorderStyle.FixedSingle;
			base.Icon = (Icon)resources.GetObject("$this.Icon");
			base.MaximizeBox = false;
			base.Name = "Form1";
			this.Text = "Obterex Update";
			base.TopMost = true;
			base.Load += this.Form1_Load;
			base.ResumeLayout(false);
		}
	}
}

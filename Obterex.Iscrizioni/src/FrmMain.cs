/*
 * Runs the registration window, where athletes are entered, kept in a pending list and then
 * written to XML files. Entries come from the add button or from card numbers sent by the card
 * window. Both paths go through AggiungiNuovo, which opens the edit dialog and appends the result
 * to AtletiList. Salva writes that list to a timestamped file under Output/Iscrizioni and then
 * moves the entries into AtletiAllList, which SalvaBackup writes in full under Output/Backup. The
 * configuration dialog opened at load supplies the race file and output folder, and engine state
 * events switch the toolbar on or off.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.IO;
using System.Threading;
using DevAge.ComponentModel;
using Obterex.Engine.Dati;
using Obterex.Reader.Forms;
using Obterex.Engine;
using Obterex.Engine.Enums;
using Obterex.Engine.Managers;
using Evnovo.Windows;

namespace Obterex.Iscrizioni
{
    public partial class FrmMain : Form
    {
        /// <summary>
        /// Entries not yet written to disk. The grid sees this list through AtletiBindingList, so
        /// code changes the list directly and then calls Refresh on the grid.
        /// </summary>
        protected List<DatiAtleta> AtletiList = new List<DatiAtleta>();
        /// <summary>
        /// Entries written by Salva during this session. In this class only LoadGrids clears it and
        /// only Salva adds to it.
        /// </summary>
        protected List<DatiAtleta> AtletiAllList = new List<DatiAtleta>();

        /// <summary>
        /// Wrappers that bind the lists to the grids. LoadGrids sets them to refuse delete, edit
        /// and new rows, so every change goes through the buttons.
        /// </summary>
        protected DevAge.ComponentModel.BoundList<DatiAtleta> AtletiBindingList;
        protected DevAge.ComponentModel.BoundList<DatiAtleta> AtletiAllBindingList;

        /// <summary>
        /// Set only after the configuration dialog returns OK and the project opens without an
        /// exception. Until then Output is null, Path.Combine in SalvaHelper throws, and Salva or
        /// SalvaBackup catches and reports the error.
        /// </summary>
        public string FileGara { get; set; }
        public string Output { get; set; }

        /// <summary>
        /// FormSI holds the single open card window and is null when none is open.
        /// ModificaInProgress is true while an edit dialog is modal, so card reads are ignored
        /// during that time.
        /// </summary>
        protected FrmCard FormSI;
        protected bool ModificaInProgress;

        public FrmMain()
        {
            InitializeComponent();
        }

        void FrmMain_Load(object sender, EventArgs e)
        {
            // The handler is subscribed before LoadConfig opens a project, so any state change
            // raised during that step reaches EnableBar.
            MyEngine.Instance.CambioStatoEvent += Instance_CambioStatoEvent;
            LoadGrids();
            LoadConfig(null, null);
        }

        void FrmMain_FormClosing(object sender, FormClosingEventArgs e)
        {
            // With pending entries, Yes saves, No closes and discards them, and Cancel keeps the
            // window open.
            if (AtletiList.Count > 0)
            {
                var res = MessageBox.Show("Salvare gli atleti inseriti?", "Chiudi", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
                if (res == DialogResult.Yes)
                {
                    Salva();
                    // Salva clears the list only after a successful write. Entries still here mean
                    // the save failed, so closing is stopped to keep them.
                    if (AtletiList.Count > 0)
                        e.Cancel = true;
                }
                else if (res == DialogResult.Cancel)
                {
                    e.Cancel = true;
                }
            }
        }

        private void cmdCard_Click(object sender, EventArgs e)
        {
            // Only one card window can exist at a time, and a second click while it is open does
            // nothing.
            if (FormSI != null)
                return;

            FormSI = new FrmCard();
            FormSI.Show();
            FormSI.OnCardIn += FormSI_OnCardIn;
            FormSI.OnClose += FormSI_OnClose;
        }

        void FormSI_OnClose()
        {
            // The handlers are detached and the field is cleared, so the next click on cmdCard can
            // open a fresh window.
            FormSI.OnCardIn -= FormSI_OnCardIn;
            FormSI.OnClose -= FormSI_OnClose;
            FormSI = null;
        }

        void FormSI_OnCardIn(int card)
        {
            // A card read while an edit dialog is open is dropped, not queued.
            if (!ModificaInProgress)
                AggiungiNuovo(card);
        }

        /// <summary>
        /// Runs only from Load. Calling it again would add a second set of columns through
        /// LoadGrid.
        /// </summary>
        private void LoadGrids()
        {
            AtletiList.Clear();
            AtletiBindingList = new BoundList<DatiAtleta>(AtletiList);
            AtletiBindingList.AllowDelete = false;
            AtletiBindingList.AllowEdit = false;
            AtletiBindingList.AllowNew = false;

            AtletiAllList.Clear();
            AtletiAllBindingList = new BoundList<DatiAtleta>(AtletiAllList);
            AtletiAllBindingList.AllowDelete = false;
            AtletiAllBindingList.AllowEdit = false;
            AtletiAllBindingList.AllowNew = false;

            LoadGrid(GridAtleti);
            LoadGrid(GridAtletiAll);

            GridAtleti.DataSource = AtletiBindingList;
            GridAtletiAll.DataSource = AtletiAllBindingList;
        }

        private void LoadGrid(SourceGrid.DataGrid grid)
        {
            // The first argument of each column names the DatiAtleta property that the cell shows.
            grid.Columns.Add("Tessera", "Tessera", typeof(string)).Width = 80;
            grid.Columns.Add("Cognome", "Cognome", typeof(string)).Width = 80;
            grid.Columns.Add("Nome", "Nome", typeof(string)).Width = 70;
            grid.Columns.Add("CalleRo", "CalleRo", typeof(int)).Width = 60;
            grid.Columns.Add("CodiceSocieta", "Cod.", GridEditors.Instance.CreaEditorSocieta("ITA")).Width = 100;
            grid.Columns.Add("Categoria", "Categoria", typeof(string)).Width = 90;
        }

        private void LoadConfig(string filegara, string output)
        {
            // The dialog is seeded with the current values, which are null at startup. Cancel
            // leaves the current project and paths as they are.
            var frm = new FrmConfig(filegara, output);
            if (frm.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    // The title and both properties are updated only after ApriProgetto returns.
                    // On an exception the previous race file and output folder stay in use.
                    MyEngine.Instance.ApriProgetto(frm.FileGara);
                    Text = String.Format("Obterex Iscrizioni - {0}", Path.GetFileName(frm.FileGara));
                    FileGara = frm.FileGara;
                    Output = frm.Output;
                }
                catch (Exception ex)
                {
                    MsgBoxEx.ShowException(ex.Message, "Errore apertura file gara.", ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error);
                }
            }
        }

        void Instance_CambioStatoEvent(TypeStatoGara type)
        {
            // Buttons are enabled only for the states after CategorieInserite, so this depends on the
            // order of TypeStatoGara; reordering that enum changes which states allow entries.
            EnableBar(type > TypeStatoGara.CategorieInserite);
        }

        /// <summary>
        /// cmdConfig, cmdInfo and cmdExit are not touched, so they stay usable in every state.
        /// </summary>
        void EnableBar(bool enable)
        {
            cmdAggiungi.Enabled = enable;
            cmdCancella.Enabled = enable;
            cmdSalva.Enabled = enable;
            cmdBackup.Enabled = enable;
            cmdApri.Enabled = enable;
            cmdCard.Enabled = enable;
        }

        private void cmdAggiungi_Click(object sender, EventArgs e)
        {
            AggiungiNuovo();
        }

        private void cmdCancella_Click(object sender, EventArgs e)
        {
            if (GridAtleti.SelectedDataRows.Length == 0)
            {
                return;
            }

            if (GridAtleti.SelectedDataRows.Length == 1)
            {
                if (MessageBox.Show("Eliminare l'atleta selezionato?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
                    return;
            }
            else
            {
                if (MessageBox.Show("Eliminare gli atleti selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
                    return;
            }

            // Iterates the array of selected rows, not AtletiList, so removing items inside the
            // loop is allowed.
            foreach (DatiAtleta di in GridAtleti.SelectedDataRows)
            {
                AtletiList.Remove(di);
            }

            GridAtleti.Refresh();
        }

        private void cmdApri_Click(object sender, EventArgs e)
        {
            if (GridAtleti.SelectedDataRows.Length == 0)
            {
                return;
            }

            // With several rows selected, only the first one is opened. The grid is refreshed
            // afterwards to show any changes the dialog made to that object.
            var atleta = GridAtleti.SelectedDataRows[0] as DatiAtleta;
            if (atleta == null)
            {
                return;
            }

            var frm = new frmModificaAtleti(atleta, false, false);
            frm.ShowDialog();
            GridAtleti.Refresh();
        }

        private void cmdInfo_Click(object sender, EventArgs e)
        {
            var frm = new FrmAbout();
            frm.ShowDialog();
        }

        private void cmdSalva_Click(object sender, EventArgs e)
        {
            Salva();
        }

        private void cmdExit_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void cmdBackup_Click(object sender, EventArgs e)
        {
            SalvaBackup();
        }

        private void cmdConfig_Click(object sender, EventArgs e)
        {
            LoadConfig(FileGara, Output);
        }

        private void Salva()
        {
            if (AtletiList.Count <= 0)
            {
                MessageBox.Show("Nessun atleta da salvare.", "", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            try
            {
                // The file is written first. If it throws, the catch leaves AtletiList untouched
                // and nothing is moved to the saved list.
                SalvaHelper(AtletiList, "Iscrizioni");
                AtletiAllList.AddRange(AtletiList);
                AtletiList.Clear();
                GridAtleti.Refresh();
                GridAtletiAll.Refresh();

                MessageBox.Show("Salvataggio completato.", "", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                MsgBoxEx.ShowException(ex.Message, "Errore salvataggio file.", ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error);
            }
        }

        private void SalvaBackup()
        {
            if (AtletiAllList.Count <= 0)
            {
                MessageBox.Show("Nessun atleta da salvare.", "", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            try
            {
                // Writes every athlete saved this session to a new file, without changing either
                // list.
                SalvaHelper(AtletiAllList, "Backup");
                MessageBox.Show("Salvataggio backup completato.", "", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                MsgBoxEx.ShowException(ex.Message, "Errore salvataggio file.", ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// nome serves as both the subfolder and the file-name suffix. For example, Output "out"
        /// and nome "Backup" give out\Backup\yyyyMMddHHmmssBackup.xml.
        /// </summary>
        private void SalvaHelper(List<DatiAtleta> atleti, string nome)
        {
            if (atleti.Count <= 0)
            {
                return;
            }

            var cartella = Path.Combine(Output, nome);
            if (!Directory.Exists(cartella))
                Directory.CreateDirectory(cartella);

            var file = GetNome(cartella, nome);
            SalvaLista(atleti, file);
        }

        private void SalvaLista(List<DatiAtleta> atleti, string file)
        {
            if (atleti.Count <= 0)
            {
                return;
            }

            // The writer comes from the first athlete. The root element "iscrizioni" carries
            // version 101, and each athlete then writes its own XML inside it.
            using (var writer = atleti[0].GetWriter(file))
            {
                writer.WriteStartDocument(true);

                //start our main element
                writer.WriteStartElement("iscrizioni");
                writer.WriteAttributeString("version", "101");

                foreach (var di in atleti)
                {
                    di.ToXml(writer);
                }

                writer.WriteEndElement();
                writer.WriteEndDocument();
                writer.Close();
            }
        }

        private void AggiungiNuovo()
        {
            AggiungiNuovo(0);
        }

        /// <summary>
        /// A zero card number opens a blank form, and a positive one pre-fills it from the loaded
        /// lists. If the dialog's Atleta is null after it closes, nothing is added.
        /// </summary>
        private void AggiungiNuovo(int callero)
        {
            DatiAtleta atleta = null;
            if (callero > 0)
                atleta = LoadAtletaFromCard(atleta, callero);

            // The flag covers only the modal dialog, so card reads that arrive while it is open
            // are ignored.
            ModificaInProgress = true;
            var frm = new frmModificaAtleti(atleta, false, false);
            frm.ShowDialog();
            ModificaInProgress = false;

            if (frm.Atleta == null)
            {
                return;
            }

            AtletiList.Add(frm.Atleta);
            GridAtleti.Refresh();
        }

        /// <summary>
        /// Names use the current time to the second. If the file exists, the loop waits half a
        /// second and retries until the clock reaches an unused second. For example, two saves
        /// within the same second make the second save wait up to about a second.
        /// </summary>
        private string GetNome(string cartella, string suffix)
        {
            var name = String.Format("{0}{1}.xml", DateTime.Now.ToString("yyyyMMddHHmmss"), suffix);
            name = Path.Combine(cartella, name);
            while (File.Exists(name))
            {
                Thread.Sleep(500);
                name = String.Format("{0}{1}.xml", DateTime.Now.ToString("yyyyMMddHHmmss"), suffix);
                name = Path.Combine(cartella, name);
            }

            return name;
        }

        private DatiAtleta LoadAtletaFromCard(DatiAtleta at, int callero)
        {
            // AggiungiNuovo always passes null here, so a new DatiAtleta is created each time.
            if (at == null)
                at = new DatiAtleta();

            at.CalleRo = callero;

            // Every nation's list is scanned without stopping at a match. If several athletes
            // share the card, the last one found wins. With no match, only CalleRo is set.
            foreach (var naz in Elenchi.Instance.NazioniAtleti)
            {
                foreach (var elist in Elenchi.Instance.GetAtleti(naz.Codice).Values)
                {
                    if (elist.CalleRo == callero)
                    {
                        at.Nome = elist.Nome;
                        at.Cognome = elist.Cognome;
                        at.CodiceSocieta = elist.CodiceSocieta;
                        at.NazioneSocieta = naz.Codice;
                        // The club name is taken from the first club with a matching code in the
                        // same nation's list. If no club matches, Societa is left unchanged.
                        foreach (var soc in Elenchi.Instance.GetSocieta(naz.Codice).Values)
                        {
                            if (at.CodiceSocieta == soc.Codice)
                            {
                                at.Societa = soc.Nome;
                                break;
                            }
                        }
                        at.Data = elist.Data;
                        at.Nazione = elist.Nazione;
                        at.Tessera = elist.Tessera;
                    }
                }
            }
            return at;
        }

    }
}

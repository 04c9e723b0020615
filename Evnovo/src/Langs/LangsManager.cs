/*
 * Translates user-interface text through a dictionary loaded from a tab-separated UTF-16 file, and
 * returns the original text when no entry exists. Translate(string) does the work, and the Form,
 * Control, menu and toolbar overloads walk WinForms trees and pass each text through it. Keys with
 * no translation are recorded only after EnableSaveMissingMessages(..., true) has been called.
 * ScanSourceCodeMissingMessages pushes literal keys found in source files through Translate so
 * they are recorded too. SaveMissingTexts then writes the recorded keys, leaving out any on the
 * exclude list.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;

namespace Evnovo.Langs
{
    public class LangsManager
    {
        /// <summary>
        /// Maps source text to translated text, and is emptied at the start of every LoadDictionary
        /// call.
        /// </summary>
        private Dictionary<string, string> CurrentDict = new Dictionary<string, string>();
        private bool EnableMissingMessage;
        /// <summary>
        /// Keys found with no translation; Translate adds each key only once, but
        /// LoadMissingMessages appends lines without checking for duplicates.
        /// </summary>
        private List<string> MissingTexts = new List<string>();
        private List<string> ExcludeMissingTexts = new List<string>();

        public LangsManager()
        {
        }

        public void LoadDictionary(string file)
        {
            // Clearing first means a null, empty or missing path leaves no translations, so every
            // lookup falls back to its key.
            CurrentDict.Clear();
            if (string.IsNullOrEmpty(file)) { return; }
            if (!File.Exists(file)) { return; }

            try
            {
                using (StreamReader sr = new StreamReader(file, System.Text.Encoding.Unicode))
                {
                    while (true)
                    {
                        string line = sr.ReadLine();
                        if (line is null) { break; }
                        var riga = line.Split('\t');
                        if (riga is null) continue;
                        if (riga.Length < 2) continue;
                        if (string.IsNullOrEmpty(riga[1])) continue;
                        // For example, the line Open, tab, "Apri" stores key Open with value Apri
                        // once the quotes are stripped. Columns after the second are ignored, and
                        // a later line with the same key overwrites the earlier one.
                        CurrentDict[riga[0]] = riga[1].Replace("\"", "");
                    }
                }
            }
            catch
            {
                // Read errors reach the caller, and entries read before the error stay loaded.
                throw;
            }
        }

        public string T(string text, params object[] args) => Translate(text, args);

        public string Translate(string text, params object[] args)
        {
            if (!CurrentDict.TryGetValue(text, out string translated))
            {
                if (EnableMissingMessage)
                {
                    if (!MissingTexts.Contains(text))
                    {
                        MissingTexts.Add(text);
                    }
                }
                // With no entry, the key itself is used as the format string.
                translated = text;
            }

            // If formatting fails, the text is returned unformatted, so T("{0}") with no arguments
            // returns "{0}".
            try
            {
                return string.Format(translated, args);
            }
            catch
            {
                return translated;
            }
        }

        public void Translate(Form form) => Translate(form, (ToolTip)null);

        public void Translate(Form form, ToolTip tooltip)
        {
            form.Text = Translate(form.Text);
            foreach (Control c in form.Controls)
            {
                if (c is null) continue;
                Translate(c, tooltip);
            }
        }

        public void Translate(Control control) => Translate(control, (ToolTip)null);

        public void Translate(Control control, ToolTip tooltip)
        {
            try
            {
                // Errors from setting Text are ignored, so one failing control does not stop the
                // walk.
                control.Text = Translate(control.Text);
            }
            catch
            {
            }

            if (tooltip != null)
            {
                string oldtext = tooltip.GetToolTip(control);
                // Only controls that already have a tooltip get one translated.
                if (!string.IsNullOrEmpty(oldtext))
                {
                    tooltip.SetToolTip(control, Translate(oldtext));
                }
            }

            // Recursion reaches controls nested inside panels and other containers.
            foreach (Control c in control.Controls)
            {
                if (c is null) continue;
                Translate(c, tooltip);
            }
        }

        public void Translate(MenuStrip menu)
        {
            foreach (var e in menu.Items)
            {
                // Items that are not drop-down items become null here and are skipped by that
                // overload.
                Translate(e as ToolStripDropDownItem);
            }
        }

        public void Translate(ToolStripDropDownItem item)
        {
            if (item is null) return;
            item.Text = Translate(item.Text);
            foreach (var cit in item.DropDownItems)
            {
                Translate(cit as ToolStripDropDownItem);
            }
        }

        public void Translate(ToolStrip toolbar)
        {
            foreach (var btn in toolbar.Items)
            {
                // Only button tooltips are translated here, and button Text is left as it is.
                if (btn is ToolStripButton b)
                {
                    b.ToolTipText = Translate(b.ToolTipText);
                }
            }
        }

        public void SaveMissingTexts(string percorsofile)
        {
            // Written in UTF-16, the same encoding that LoadMissingMessages reads.
            using (StreamWriter sw = new StreamWriter(percorsofile, false, System.Text.Encoding.Unicode))
            {
                foreach (var e in MissingTexts)
                {
                    if (ExcludeMissingTexts.Contains(e)) continue;
                    sw.WriteLine(e);
                }
            }
        }

        public void EnableSaveMissingMessages(string file, bool enable) => EnableSaveMissingMessages(file, enable, null);

        public void EnableSaveMissingMessages(string file, bool enable, string excludeFile)
        {
            EnableMissingMessage = enable;
            if (!enable) { return; }

            // Reloads previously saved keys so that a later save keeps them.
            LoadMissingMessages(file, MissingTexts);
            LoadMissingMessages(excludeFile, ExcludeMissingTexts);
        }

        public void ScanSourceCodeMissingMessages(string folder)
        {
            var folderinfo = new DirectoryInfo(folder);
            foreach (var e in folderinfo.GetFiles("*.vb"))
            {
                ScanFile(e);
            }

            foreach (var e in folderinfo.GetFiles("*.cs"))
            {
                ScanFile(e);
            }

            foreach (var e in folderinfo.GetDirectories())
            {
                ScanSourceCodeMissingMessages(e.FullName);
            }
        }

        private void ScanFile(FileInfo fi)
        {
            using (StreamReader sr = new StreamReader(fi.FullName, System.Text.Encoding.UTF8, true))
            {
                while (true)
                {
                    string data = sr.ReadLine();
                    if (data is null) return;
                    while (true)
                    {
                        // For example, x = LM.T("Save {0}", n); gives the key Save {0}. The text
                        // then restarts at its closing quote, so further calls on the same line
                        // are found too.
                        int pos = data.IndexOf("LM.T(\"");
                        if (pos < 0) { break; }
                        data = data.Substring(pos + 6);
                        pos = data.IndexOf("\"");
                        if (pos < 0) { break; }
                        // A key is recorded only while missing-message saving is enabled.
                        Translate(data.Substring(0, pos));
                        data = data.Substring(pos);
                    }
                }
            }
        }

        private void LoadMissingMessages(string file, List<string> list)
        {
            // A null path also returns here, because File.Exists returns false for it.
            if (!File.Exists(file)) { return; }
            using (StreamReader sr = new StreamReader(file, System.Text.Encoding.Unicode))
            {
                while (true)
                {
                    string line = sr.ReadLine();
                    if (line is null) break;
                    list.Add(line);
                }
            }
        }
    }
}

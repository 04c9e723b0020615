/*
 * Imports courses from a tab-separated text export, one course per line, into a DatiGara race and
 * can create a matching category for each line. Each line gives a name, a length, a climb and a
 * control sequence. The sequence is split at top-level dashes, parenthesized slash lists become
 * fork alternatives, and every combination of alternatives becomes a PercorsoOcad variant. Import
 * first clears the race according to the overwrite mode, then adds one DatiPercorso per variant
 * and links it to the line's category. GetPercorsi(file) runs the same parse without touching a
 * race and returns the variants by name.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Evnovo;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Impex
{
    public class ImportOcad10 : ImportBase
    {
        /// <summary>
        /// Shared instance; the private constructor forces callers to use it, and this class
        /// declares no per-call fields.
        /// </summary>
        public static ImportOcad10 Instance = new ImportOcad10();

        private ImportOcad10()
        {
        }

        /// <summary>
        /// Non-relay import: names are taken whole and no leg number is put in front of variant
        /// names.
        /// </summary>
        public void Import(string file, DatiGara gara, TypeImportaPercorsi importazione, TypeCreazionePercorsi creazione, List<DatiErrore> logs)
        {
            Import(file, gara, importazione, creazione, false, logs);
        }

        public void Import(string file, DatiGara gara, TypeImportaPercorsi importazione, TypeCreazionePercorsi creazione, bool relay, List<DatiErrore> logs)
        {
            // Runs before any reading so that, in overwrite mode, the imported courses and
            // categories replace the existing ones instead of joining them.
            Cancella(gara, importazione, creazione);

            // Line counter used only in the error message; it also counts skipped lines.
            int i = 0;
            // Maps a category name to the category made for it, so relay legs sharing a base name
            // (H21.1, H21.2) end up in one category instead of one per leg.
            Dictionary<string, DatiCategoria> relayCategorie = new Dictionary<string, DatiCategoria>();
            using (StreamReader sr = new StreamReader(file))
            {
                while (true)
                {
                    string line = sr.ReadLine();
                    i++;
                    // Reading ends at end of file and also at the first empty line.
                    if (string.IsNullOrEmpty(line))
                        break;
                    string[] temp = line.Split('\t');
                    if (temp == null || temp.Length != 5)
                    {
                        // Lines without a tab are skipped; any other wrong field count logs one
                        // error and ends the whole import, keeping what was already added.
                        if (temp.Length == 1)
                            continue;
                        if (logs != null)
                        {
                            DatiErrore err = new DatiErrore(TypeErrore.Errore, string.Format("Riga {0}: Dati mancanti Esportare il file con dislivello e numero controlli", i));
                            logs.Add(err);
                        }
                        return;
                    }
                    string nome = temp[0];
                    int fork = 0;
                    if (relay)
                        nome = GetRelayName(nome, out fork);
                    int lunghezza = GetLunghezza(temp[1]);
                    int dislivello = Utils.Instance.ConvertTo(temp[2]);

                    List<List<string>> punti = SeparaPunti(temp[4]);
                    List<PercorsoOcad> percorsi = GetPercorsi(punti, fork);
                    if (percorsi.Count > 0)
                    {
                        DatiCategoria categoria = null;
                        // Categories are made only when the import mode includes them; otherwise
                        // categoria stays null and UpdateCategoria does nothing.
                        if (ImportaCategoria(importazione))
                        {
                            if (relay && relayCategorie.ContainsKey(nome))
                            {
                                categoria = relayCategorie[nome];
                            }
                            else
                            {
                                categoria = CreaCategoria(nome, gara, creazione, importazione);
                                categoria.Nome = nome;
                                gara.AddCategoria(categoria);
                                relayCategorie[nome] = categoria;
                            }
                        }
                        // One course per variant, so a line with a single two-way fork adds two
                        // courses to the same category.
                        foreach (PercorsoOcad ocad in percorsi)
                        {
                            DatiPercorso nuovo = AggiungiPercorso(ocad, gara, nome, lunghezza, dislivello, importazione, creazione);
                            UpdateCategoria(categoria, nuovo, gara.MultiPercorso);
                        }
                    }
                }
            }
        }

        public Dictionary<string, List<PercorsoOcad>> GetPercorsi(string file)
        {
            return GetPercorsi(file, false);
        }

        public Dictionary<string, List<PercorsoOcad>> GetPercorsi(string file, bool relay)
        {
            Dictionary<string, List<PercorsoOcad>> ret = new Dictionary<string, List<PercorsoOcad>>();

            int i = 0;
            using (StreamReader sr = new StreamReader(file))
            {
                while (true)
                {
                    string line = sr.ReadLine();
                    i++;
                    if (string.IsNullOrEmpty(line))
                        break;
                    string[] temp = line.Split('\t');
                    if (temp == null || temp.Length != 5)
                    {
                        if (temp.Length == 1)
                            continue;
                        // Unlike Import, a malformed line throws here instead of being logged.
                        throw new Exception(string.Format("Riga {0}: Dati mancanti Esportare il file con dislivello e numero controlli", i));
                    }
                    string nome = temp[0];
                    int fork = 0;
                    if (relay)
                        nome = GetRelayName(nome, out fork);
                    int lunghezza = GetLunghezza(temp[1]);
                    int dislivello = Utils.Instance.ConvertTo(temp[2]);

                    List<List<string>> punti = SeparaPunti(temp[4]);
                    // Relay legs with the same base name are merged into one list; without relay,
                    // a later line with the same name replaces the earlier entry.
                    if (relay && ret.ContainsKey(nome))
                        ret[nome].AddRange(GetPercorsi(punti, fork));
                    else
                        ret[nome] = GetPercorsi(punti, fork);
                }
            }
            return ret;
        }

        /// <summary>
        /// Accepts a comma or a dot as decimal mark and turns kilometres into whole metres by
        /// truncation: "4,5" becomes 4.5 * 1000 = 4500.
        /// </summary>
        private int GetLunghezza(string txt)
        {
            if (!string.IsNullOrEmpty(txt))
                txt = txt.Replace(",", ".");
            return (int)(Utils.Instance.ConvertTo(txt, 0d) * 1000);
        }

        /// <summary>
        /// Expands the groups into every combination of fork alternatives. Starting from one
        /// unnamed variant, a one-entry group is appended to all variants, while a group with n
        /// alternatives copies each variant n-1 times, naming the copies with suffix B, C and so on
        /// and the original with suffix A. Example: groups [31], [45/46] give A = 31,45 and B =
        /// 31,46; a second two-way fork then yields AA, BA, AB, BB.
        /// </summary>
        private List<PercorsoOcad> GetPercorsi(List<List<string>> punti, int fork)
        {
            List<PercorsoOcad> ret = new List<PercorsoOcad>();
            ret.Add(new PercorsoOcad());
            foreach (List<string> group in punti)
            {
                if (group.Count == 1)
                {
                    foreach (PercorsoOcad percorso in ret)
                    {
                        // A group that is not one positive number is read as a dash-separated
                        // list, so codes that do not convert are dropped.
                        int r = Utils.Instance.ConvertTo(group[0], -1);
                        if (r > 0)
                            percorso.Punti.Add(r);
                        else
                            percorso.Punti.AddRange(GetRange(group[0]));
                    }
                }
                else
                {
                    List<PercorsoOcad> nuovi = new List<PercorsoOcad>();
                    foreach (PercorsoOcad percorso in ret)
                    {
                        for (int i = 1; i < group.Count; i++)
                        {
                            PercorsoOcad duplicato = percorso.Duplica();
                            duplicato.Punti.AddRange(GetRange(group[i]));
                            duplicato.Nome = string.Format("{0}{1}", percorso.Nome, (char)('A' + i));
                            nuovi.Add(duplicato);
                        }
                        // The original is extended only after its copies were taken, so no copy
                        // inherits alternative A.
                        percorso.Punti.AddRange(GetRange(group[0]));
                        percorso.Nome = string.Format("{0}A", percorso.Nome);
                    }
                    ret.AddRange(nuovi);
                }
            }
            // Relay legs get their leg number in front, so fork 2 turns AB into 2AB.
            if (fork > 0)
            {
                foreach (PercorsoOcad o in ret)
                {
                    o.Nome = string.Format("{0}{1}", fork, o.Nome);
                }
            }
            return ret;
        }

        /// <summary>
        /// Turns the sequence field into groups: a plain number becomes a one-item group, a
        /// parenthesized block becomes one group of alternatives through ParseBlock, and tokens
        /// that are neither are dropped.
        /// </summary>
        private List<List<string>> SeparaPunti(string txt)
        {
            List<string> lista = SeparaBlocchi(txt);
            List<List<string>> ret = new List<List<string>>();
            foreach (string tok in lista)
            {
                if (string.IsNullOrEmpty(tok))
                    continue;
                if (tok.StartsWith("("))
                    ParseBlock(ret, tok);
                else if (Utils.Instance.IsValidNumber(tok))
                    ret.Add(new List<string>() { tok });
            }
            return ret;
        }

        /// <summary>
        /// Splits only at dashes outside parentheses, tracking the depth in level, so
        /// "31-(32/33)-34" gives 31, (32/33) and 34. Empty tokens from consecutive dashes are
        /// skipped.
        /// </summary>
        private List<string> SeparaBlocchi(string txt)
        {
            List<string> lista = new List<string>();
            int level = 0;
            int start = 0;
            for (int i = 0; i < txt.Length; i++)
            {
                if (txt[i] == '(')
                {
                    level++;
                }
                else if (txt[i] == ')')
                {
                    level--;
                }
                else if (txt[i] == '-' && level <= 0)
                {
                    string tok = txt.Substring(start, i - start);
                    if (!string.IsNullOrEmpty(tok))
                        lista.Add(tok);
                    start = i + 1;
                    level = 0;
                }
            }
            if (start < txt.Length - 1)
                lista.Add(txt.Substring(start, txt.Length - start));
            return lista;
        }

        private void ParseBlock(List<List<string>> list, string number)
        {
            // (31.18/31.137/31.187)
            // (32.18/(31.137-(33.7)/31.187)
            string number2 = number.Substring(1, number.Length - 2);
            // With nested parentheses, the inner text is split again at its top-level dashes and
            // each parenthesized piece is parsed recursively.
            if (number2.Contains("("))
            {
                foreach (string tok in SeparaBlocchi(number2))
                {
                    if (tok.StartsWith("("))
                        ParseBlock(list, tok);
                    else
                    {
                        List<string> punti = new List<string>();
                        punti.AddRange(number2.Split('/'));
                        list.Add(punti);
                    }
                }
            }
            else
            {
                // Drops a leftover closing parenthesis; the slash-separated alternatives then form
                // one group, so (31/32/33) gives 31, 32 and 33.
                if (number2.EndsWith(")"))
                    number2 = number2.Substring(0, number2.Length - 1);
                List<string> punti = new List<string>();
                punti.AddRange(number2.Split('/'));
                list.Add(punti);
            }
        }

        /// <summary>
        /// Reads a dash-separated list of codes and keeps only positive integers: "31-x-33" gives
        /// 31 and 33, with no numbers filled in between.
        /// </summary>
        private List<int> GetRange(string txt)
        {
            List<int> ret = new List<int>();
            foreach (string tok in txt.Split('-'))
            {
                int r = Utils.Instance.ConvertTo(tok, -1);
                if (r > 0)
                    ret.Add(r);
            }
            return ret;
        }

        private DatiPercorso AggiungiPercorso(PercorsoOcad ocad, DatiGara gara, string nome, int lunghezza, int dislivello, TypeImportaPercorsi importazione, TypeCreazionePercorsi creazione)
        {
            // The course name is the line name plus the variant name after a dash, so H21 and 2AB
            // give H21-2AB; an unnamed variant keeps the bare line name. Length and climb come
            // from the line and are shared by every variant.
            nome = string.Format("{0}{1}{2}", nome, string.IsNullOrEmpty(ocad.Nome) ? "" : "-", ocad.Nome);
            DatiPercorso nuovo = CreaPercorso(nome, gara, creazione, importazione);
            nuovo.Nome = nome;
            for (int j = 0; j < ocad.Punti.Count; j++)
                nuovo.SequenzaPunti[j] = ocad.Punti[j];
            nuovo.NumeroPunti = ocad.Punti.Count;
            nuovo.DislivelloM = dislivello;
            nuovo.LunghezzaM = lunghezza;
            nuovo.CalcolaKmsf();
            gara.AddPercorso(nuovo);
            return nuovo;
        }

        /// <summary>
        /// With several courses per category the first course becomes the main one and each is also
        /// listed; otherwise each call overwrites, so the last variant wins.
        /// </summary>
        private void UpdateCategoria(DatiCategoria categoria, DatiPercorso percorso, bool multipercorso)
        {
            if (categoria == null)
                return;
            if (multipercorso)
            {
                if (string.IsNullOrEmpty(categoria.Percorso))
                    categoria.Percorso = percorso.Nome;
                categoria.Percorsi.Add(percorso.Nome);
            }
            else
                categoria.Percorso = percorso.Nome;
        }

        private bool ImportaPercorso(TypeImportaPercorsi importazione)
        {
            return importazione == TypeImportaPercorsi.Tutto ||
                importazione == TypeImportaPercorsi.SoloPercorsi;
        }

        private bool ImportaCategoria(TypeImportaPercorsi importazione)
        {
            return importazione == TypeImportaPercorsi.Tutto ||
                importazione == TypeImportaPercorsi.SoloCategorie;
        }

        /// <summary>
        /// In CreaNuovo mode, when courses are imported, an existing course with the same name is
        /// reused and its fields are overwritten; in any other case a new one is made.
        /// </summary>
        private DatiPercorso CreaPercorso(string nome, DatiGara gara, TypeCreazionePercorsi creazione, TypeImportaPercorsi importazione)
        {
            DatiPercorso percorso = null;
            if (creazione == TypeCreazionePercorsi.CreaNuovo && ImportaPercorso(importazione))
            {
                percorso = gara.GetPercorso(nome);
                if (percorso != null)
                    return percorso;
            }
            percorso = new DatiPercorso();
            percorso.Nome = nome;
            return percorso;
        }

        /// <summary>
        /// Same reuse rule as CreaPercorso, applied to categories.
        /// </summary>
        private DatiCategoria CreaCategoria(string nome, DatiGara gara, TypeCreazionePercorsi creazione, TypeImportaPercorsi importazione)
        {
            DatiCategoria categoria = null;
            if (creazione == TypeCreazionePercorsi.CreaNuovo && ImportaCategoria(importazione))
            {
                categoria = gara.GetCategoria(nome);
                if (categoria != null)
                    return categoria;
            }
            categoria = new DatiCategoria();
            categoria.Nome = nome;
            return categoria;
        }

        /// <summary>
        /// Only overwrite mode clears anything, and only the collections that the import mode
        /// covers.
        /// </summary>
        private void Cancella(DatiGara gara, TypeImportaPercorsi importazione, TypeCreazionePercorsi creazione)
        {
            if (creazione == TypeCreazionePercorsi.Sovrascrivi)
            {
                if (ImportaPercorso(importazione))
                    gara.Percorsi.Clear();
                if (ImportaCategoria(importazione))
                    gara.Categorie.Clear();
            }
        }

        /// <summary>
        /// Splits "name.leg" into the name and a positive leg number; any other shape returns the
        /// name unchanged with fork left at or below zero.
        /// </summary>
        private string GetRelayName(string name, out int fork)
        {
            fork = 0;
            if (!name.Contains("."))
                return name;
            string[] tmp = name.Split('.');
            if (tmp == null || tmp.Length != 2)
                return name;
            fork = Utils.Instance.ConvertTo(tmp[1], -1);
            if (fork <= 0)
                return name;
            return tmp[0];
        }
    }

    /// <summary>
    /// One expanded course variant: Nome holds the fork suffixes and Punti the control codes in
    /// order.
    /// </summary>
    public class PercorsoOcad
    {
        public string Nome { get; set; }
        public List<int> Punti { get; set; }

        public PercorsoOcad()
        {
            Punti = new List<int>();
        }

        /// <summary>
        /// Copies the name and the points into a new list, so extending the copy leaves the source
        /// unchanged.
        /// </summary>
        public PercorsoOcad Duplica()
        {
            PercorsoOcad ret = new PercorsoOcad() { Nome = this.Nome };
            ret.Punti.AddRange(this.Punti);
            return ret;
        }
    }
}

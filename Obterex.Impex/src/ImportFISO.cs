using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace Obterex.Impex
{
    /// <summary>
    /// A race official of the federation's register.
    /// </summary>
    public class UfficialeGara
    {
        public string Tessera { get; set; }
    }

    /// <summary>
    /// Lists of the Italian federation (FISO).
    /// </summary>
    public class ImportFISO
    {
        public static ImportFISO Instance = new ImportFISO();

        private ImportFISO()
        {
        }

        /// <summary>
        /// The officials of a register CSV (";" or "," separated, fields optionally quoted): the
        /// card number is the column whose heading holds "tessera", else the first column, and
        /// rows without one are skipped.
        /// </summary>
        public List<UfficialeGara> ImportaUfficiali(string file)
        {
            List<UfficialeGara> list = new List<UfficialeGara>();
            string[] lines = File.ReadAllLines(file, Encoding.UTF8);
            if (lines.Length == 0)
                return list;
            char sep = lines[0].Contains(";") ? ';' : ',';
            string[] heads = lines[0].Split(sep);
            int col = Array.FindIndex(heads, h => h.IndexOf("tessera", StringComparison.OrdinalIgnoreCase) >= 0);
            for (int i = col < 0 ? 0 : 1; i < lines.Length; i++)
            {
                string[] f = lines[i].Split(sep);
                string tessera = f.Length > Math.Max(col, 0) ? f[Math.Max(col, 0)].Trim().Trim('"').Trim() : "";
                if (tessera.Length > 0)
                    list.Add(new UfficialeGara { Tessera = tessera });
            }
            return list;
        }
    }
}

/*
 * Describes a category and decides whether a name given elsewhere matches it. CaricaStringa fills
 * the short name, full name and a list of alternative names from one semicolon-separated line, and
 * VerficaCompatibilita compares an incoming name against all of them.
 */
using System;
using System.Collections.Generic;
using System.Globalization;

namespace Obterex.Engine.Helpers
{
    public class FisoCat
    {
        public string Nome { get; set; }
        public string NomeBreve { get; set; }
        public int EtaMin { get; set; }
        public int EtaMax { get; set; }
        public bool Agonista { get; set; }
        public string Sesso { get; set; }
        public List<string> NomiCompatibili { get; private set; }
        public int Frazionisti { get; set; }

        public FisoCat()
        {
            NomiCompatibili = new List<string>();
        }

        /// <summary>
        /// Example: "W21;Women 21;W21E;D21" sets NomeBreve "W21", Nome "Women 21" and two
        /// compatible names; a line with fewer than two fields leaves the object unchanged, and
        /// each successful call replaces the earlier compatible names.
        /// </summary>
        public void CaricaStringa(string text)
        {
            string[] array = text.Split(';');
            if (array == null || array.Length < 2)
                return;

            NomeBreve = array[0];
            Nome = array[1];

            NomiCompatibili.Clear();

            for (int i = 2; i < array.Length; i++)
                NomiCompatibili.Add(array[i]);
        }

        /// <summary>
        /// Nome and NomeBreve always match case-insensitively. Only with verificaAncheCompatibili
        /// does the method strip +, -, /, \ and spaces from the input and try Nome, NomeBreve and
        /// every compatible name again. Example: "w 21-" becomes "W21" and matches NomeBreve only
        /// in that second pass.
        /// </summary>
        public bool VerficaCompatibilita(string nome, bool verificaAncheCompatibili)
        {
            if (string.IsNullOrEmpty(nome))
                return false;

            if (string.Compare(nome, Nome, StringComparison.InvariantCultureIgnoreCase) == 0)
                return true;

            if(string.Compare(nome, NomeBreve, StringComparison.InvariantCultureIgnoreCase) == 0)
                return true;

            if (!verificaAncheCompatibili)
                return false;

            nome = nome.ToUpper(CultureInfo.InvariantCulture);
            nome = nome.Replace("+", "");
            nome = nome.Replace("-", "");
            nome = nome.Replace("/", "");
            nome = nome.Replace("\\", "");
            nome = nome.Replace(" ", "");

            if (string.Compare(nome, Nome, StringComparison.InvariantCultureIgnoreCase) == 0)
                return true;

            if (string.Compare(nome, NomeBreve, StringComparison.InvariantCultureIgnoreCase) == 0)
                return true;

            foreach(string item in NomiCompatibili)
            {
                if (string.Compare(nome, item, StringComparison.InvariantCultureIgnoreCase) == 0)
                    return true;
            }

            return false;
        }
    }
}

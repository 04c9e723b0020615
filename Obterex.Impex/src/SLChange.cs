using System;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Impex
{
    /// <summary>
    /// One change made at the start (start app log, one line each):
    /// "id;type;entryId;oldValue;newValue". The type is an SLChanges name or number, the entry id
    /// is the competitor's MyId. A line of another shape throws.
    /// </summary>
    public class SLChange
    {
        public int Id { get; set; }
        public SLChanges Type { get; set; }
        public int EntryId { get; set; }
        public string OldValue { get; set; }
        public string NewValue { get; set; }

        public SLChange(string line)
        {
            string[] f = line.Split(';');
            if (f.Length < 5) throw new FormatException(line);
            Id = int.Parse(f[0].Trim());
            Type = (SLChanges)Enum.Parse(typeof(SLChanges), f[1].Trim(), true);
            EntryId = int.Parse(f[2].Trim());
            OldValue = f[3].Trim();
            NewValue = f[4].Trim();
        }

        /// <summary>
        /// The change in words, with the competitor (or its entry id when unknown).
        /// </summary>
        public string Descrizione(DatiAtleta atleta)
        {
            string chi = atleta == null ? "Id " + EntryId : string.Format("{0} {1}", atleta.Pettorale, atleta.NomeCompleto);
            return string.Format("{0} - {1}: {2} -> {3}", chi, Type, OldValue, NewValue);
        }

        /// <summary>
        /// A status by its name (CLA, NPA...) or two-letter code (CL, NP...); anything else is PAR.
        /// </summary>
        public static TypeSituazione ParseStatus(string text)
        {
            TypeSituazione sit;
            if (Enum.TryParse(text, true, out sit)) return sit;
            foreach (TypeSituazione s in Enum.GetValues(typeof(TypeSituazione)))
                if (string.Equals(Utils.Instance.GetSituazioneString(s), text, StringComparison.OrdinalIgnoreCase)) return s;
            return TypeSituazione.PAR;
        }

        public static TimeSpan ParseTime(string text)
        {
            return Utils.Instance.StringToTs(text);
        }
    }
}

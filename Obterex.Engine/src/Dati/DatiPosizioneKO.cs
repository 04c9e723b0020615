/*
 * Orders athletes by four stored positions: PosizioneF first, then PosizioneSF, then PosizioneQF,
 * and PosizioneQ only when the caller asks for it. Positions are looked up in a dictionary keyed
 * by GetKey; the athlete overload handles null and missing entries, then hands both found entries
 * to the position overload.
 */
using System.Collections.Generic;

namespace Obterex.Engine.Dati
{
    public class DatiPosizioneKO
    {
        public int PosizioneF { get; set; }
        public int PosizioneSF { get; set; }
        public int PosizioneQF { get; set; }
        public int PosizioneQ { get; set; }

        /// <summary>
        /// The key is the full name, nation and club code joined with no separator, so callers
        /// filling posizioni must build keys with this same method for lookups to match.
        /// </summary>
        public static string GetKey(DatiAtleta at)
        {
            return string.Format("{0}{1}{2}", at.NomeCompleto, at.NazioneSocieta, at.CodiceSocieta);
        }

        /// <summary>
        /// Athletes with no entry in posizioni sort before those with one; when both are missing, they
        /// compare equal.
        /// </summary>
        public static int Compare(DatiAtleta x, DatiAtleta y, Dictionary<string, DatiPosizioneKO> posizioni, bool controllaQualificazione)
        {
            // A null x sorts first even when y is also null.
            if (x == null)
            {
                return -1;
            }
            else if (y == null)
            {
                return 1;
            }
            else if (x == y)
            {
                return 0;
            }
            else
            {
                DatiPosizioneKO posX;
                if (!posizioni.TryGetValue(GetKey(x), out posX))
                {
                    return posizioni.ContainsKey(GetKey(y)) ? -1 : 0;
                }
                DatiPosizioneKO posY;
                if (!posizioni.TryGetValue(GetKey(y), out posY))
                {
                    return 1;
                }
                return Compare(posX, posY, controllaQualificazione);
            }
        }

        /// <summary>
        /// Lower values rank first, and each field decides only when all earlier ones are equal: F
        /// 3 against 3, then SF 2 against 5, gives -1 without looking at QF. When
        /// controllaQualificazione is false, PosizioneQ is ignored and three equal fields give 0.
        /// </summary>
        public static int Compare(DatiPosizioneKO px, DatiPosizioneKO py, bool controllaQualificazione)
        {
            if (px.PosizioneF < py.PosizioneF)
            {
                return -1;
            }
            else if (px.PosizioneF > py.PosizioneF)
            {
                return 1;
            }
            else if (px.PosizioneSF < py.PosizioneSF)
            {
                return -1;
            }
            else if (px.PosizioneSF > py.PosizioneSF)
            {
                return 1;
            }
            else if (px.PosizioneQF < py.PosizioneQF)
            {
                return -1;
            }
            else if (px.PosizioneQF > py.PosizioneQF)
            {
                return 1;
            }
            else if (controllaQualificazione)
            {
                if (px.PosizioneQ < py.PosizioneQ)
                {
                    return -1;
                }
                else if (px.PosizioneQ > py.PosizioneQ)
                {
                    return 1;
                }
            }
            return 0;
        }


        /// <summary>
        /// Every position starts at 9999, so an athlete with PosizioneF set to 8 sorts ahead of one
        /// whose PosizioneF was never set.
        /// </summary>
        public DatiPosizioneKO()
        {
            PosizioneF = 9999;
            PosizioneQ = 9999;
            PosizioneQF = 9999;
            PosizioneSF = 9999;
        }
    }
}

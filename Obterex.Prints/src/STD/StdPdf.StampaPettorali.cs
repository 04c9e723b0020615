/*
 * Declares three enums and a value-type struct grouping print settings for each element of a
 * label: text sizes, bold flags, strings, on/off switches, integer colours and a header text. As a
 * struct it is copied on assignment, and any field left unset stays at its default: 0, false or
 * null.
 */
using Evnovo.Langs;

using Evnovo.Nations;
using PdfSharp.Drawing;
using PdfSharp.Pdf.Advanced;
using PdfSharp.Pdf;
using PdfSharp.Drawing.Layout;
using Obterex.Engine.Dati;
using System.Windows.Forms;


namespace Obterex.Prints.STD
{
    public enum TipoEtichetta
    {
        /// <summary>
        /// Values start at 1, so a zero or default TipoEtichetta matches no named member.
        /// </summary>
        Piccola = 1,
        Grande = 2,
        Cartellino = 3
    }

    public enum TipoModalitaEtichetta
    {
        /// <summary>
        /// Also numbered from 1, leaving 0 unnamed.
        /// </summary>
        Tutte = 1,
        Societa = 2,
        Pettorali = 3,
        Categoria = 4
    }

    public enum TipoOrdine
    {
        /// <summary>
        /// Unlike the two enums above, values are implicit and start at 0 with Pettorale.
        /// </summary>
        Pettorale,
        Nome,
        Callero,
        Tempo
    }

    /// <summary>
    /// Struttura di un pettorale con le caratteristiche di scrittura. 
    /// </summary>
    public struct StampaPettorale
    {
        public int IntDimCarNumero;

        public int IntDimCarTempo;

        public int IntDimCarNome;

        public int IntDimCarIntestazione;

        public int IntDimCarBarcode;

        public bool BlnBoldNumero;

        public bool BlnBoldTempo;

        public bool BlnBoldNome;

        public bool BlnBoldIntestazione;

        public string StrCarNumero;

        public string StrCarTempo;

        public string StrCarNome;

        public string StrCarIntestazione;

        public string StrSfondo;

        /// <summary>
        /// The stampa flags default to false, so a struct built without setting them enables none
        /// of these elements.
        /// </summary>
        public bool stampaSfondo;

        public bool stampaIntestazione;

        public bool stampaNumero;

        public bool stampaNome;

        public bool stampaTempo;

        public bool stampaCodiceSocieta;

        public bool stampaNazioneSocieta;

        public bool stampaBarCode;

        /// <summary>
        /// Colours are held as plain int values.
        /// </summary>
        public int ColoreNumero;

        public int ColoreNome;

        public int ColoreTempo;

        public int ColoreIntestazione;

        public int ColoreCodiceSocieta;

        public int ColoreBarcode;

        public string Intestazione;


    }
}

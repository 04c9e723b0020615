/*
 * Draws race printouts into PDF documents: course point-sequence tables with their grid lines,
 * athlete labels and start cards laid out on sheets, and several start-grid listings. Each public
 * method gets a document from InizializzaPdf and pages from CreatePage, then draws rows while
 * advancing a y position. When the next row would reach STOP_Y_AREA it opens a new page with its
 * heading, and at the end it draws page numbers with PrintPagesNo and saves. Label printing first
 * filters the race's athletes, and can write QR bitmaps into a temporary folder kept in
 * CartellaQR, which StampaCartellino later reads back by bib number.
 */
using Evnovo.Langs;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// Draws the heading of the point-sequence table: the title line at y 1, then column
        /// headings at the given y. With soloPercorsi a single course column spans x 1 to 8;
        /// otherwise category and course share it at x 1 and 4.5. StampaPuntiPercorso and
        /// CreaGrigliaPercorsi use the same x positions.
        /// </summary>
        private void StampaPuntiPercorsoIntestazione(XGraphics gfx, bool soloPercorsi, double y, DateTime dataStampa)
        {
            gfx.DrawString(LMP.T("SEQUENZA PUNTI"), Font, XBrushes.Black, 1, 1);
            string strTitolo = $"{Gara.DescrizioneGara}    {LMP.T("Data:")} {Gara.DataGara.ToShortDateString()}     {LMP.T("Data creazione:")} {dataStampa}";
            gfx.DrawString(strTitolo, Font, XBrushes.Black, 6, 1);
            //headers
            if (soloPercorsi)
            {
                gfx.DrawString(LMP.T("Percorso"), FontSmall, XBrushes.Black, 1, y);
            }
            else
            {
                gfx.DrawString(LMP.T("Categoria"), FontSmall, XBrushes.Black, 1, y);
                gfx.DrawString(LMP.T("Percorso"), FontSmall, XBrushes.Black, 4.5, y);
            }
            gfx.DrawString(LMP.T("Lung."), FontSmall, XBrushes.Black, 8, y);
            gfx.DrawString(LMP.T("Dis."), FontSmall, XBrushes.Black, 9, y);
            gfx.DrawString(LMP.T("Kmsf"), FontSmall, XBrushes.Black, 10, y);
            // Thirty point columns, 0.6 apart from x 11: P01 sits at 11 and P30 at 11 + 0.6 * 29 =
            // 28.4, just inside the 29 where grid lines end.
            for (int i = 0; i < 30; i++)
            {
                gfx.DrawString(string.Format("P{0:D2}", i + 1), FontSmall, XBrushes.Black, 11 + 0.6 * i, y);
            }
        }

        /// <summary>
        /// Draws one course row, prefixed with the category name when cat is given. y is passed by
        /// ref because long point sequences wrap onto extra rows and the caller must continue below
        /// them. Name widths are measured with Font, while the text is drawn in the 7 pt
        /// fontLittle.
        /// </summary>
        private void StampaPuntiPercorso(XGraphics gfx, DatiCategoria cat, DatiPercorso per, ref double y)
        {
            XFont fontLittle = new XFont(MainFontName, ConvertPointsToCm(7));
            if (cat != null)
            {
                string nome = TroncaStringa(gfx, Font, cat.Nome, 3.5);
                gfx.DrawString(nome, fontLittle, XBrushes.Black, 1, y);
                string nomePercorso = TroncaStringa(gfx, Font, per.Nome, 3.5);
                gfx.DrawString(nomePercorso, fontLittle, XBrushes.Black, 4.5, y);
            }
            else
            {
                string nome = TroncaStringa(gfx, Font, per.Nome, 7);
                gfx.DrawString(nome, fontLittle, XBrushes.Black, 1, y);
            }
            gfx.DrawString(per.Lunghezza.ToString(), fontLittle, XBrushes.Black, 8, y);
            gfx.DrawString(per.Dislivello.ToString(), fontLittle, XBrushes.Black, 9, y);
            gfx.DrawString(per.Kmsf.ToString(), fontLittle, XBrushes.Black, 10, y);
            // Each point goes to column i % 30, and y moves down one row after the 30th, 60th and
            // 90th points. For example, 35 points put points 1 to 30 on row y, then points 31 to
            // 35 in columns 0 to 4 one ROW_HEIGHT lower. y is not advanced after the last point,
            // so the caller adds its own row step.
            for (int i = 0; i < per.NumeroPunti; i++)
            {
                gfx.DrawString(per.SequenzaPunti[i].ToString(), fontLittle, XBrushes.Black, 11 + 0.6 * (i % 30), y);
                switch (i)
                {
                    case 29:
                    case 59:
                    case 89:
                        y += ROW_HEIGHT; 
                        break;
                }
            }
        }

        /// <summary>
        /// Draws the light table grid under the point-sequence rows: vertical separators, one
        /// horizontal line per ROW_HEIGHT from startY while below endY, darker lines at the y
        /// values in righe, and a black frame. The vertical lines run from endY - 0.3 to startY +
        /// 0.1, because StampaRigaH adds 0.3 to both ends. The frame's top edge also starts at endY
        /// - 0.3.
        /// </summary>
        private void CreaGrigliaPercorsi(XGraphics gfx, double startY, double endY, bool soloPercorsi, List<double> righe)
        {
            XPen pen = new XPen(XColor.FromArgb(192, 192, 192), 0.05);

            double topLineY = endY - 0.6;
            double bottomLineY = startY - 0.2;

            // Each separator sits 0.1 left of its heading's x (4.5, 8, 9, 10 and 11 + 0.6 * i).
            // The category and course separator exists only when both columns are printed.
            if (!soloPercorsi) StampaRigaH(gfx, pen, 4.4, topLineY, bottomLineY);
            StampaRigaH(gfx, pen, 7.9, topLineY, bottomLineY);
            StampaRigaH(gfx, pen, 8.9, topLineY, bottomLineY);
            StampaRigaH(gfx, pen, 9.9, topLineY, bottomLineY);
            for (int i = 0; i < 30; i++)
                StampaRigaH(gfx, pen, 10.9 + i * 0.6, topLineY, bottomLineY);
            double y;
            for (y = startY; y < endY; y += ROW_HEIGHT)
                gfx.DrawLine(pen, 0.8, y + 0.1, 29, (y) + 0.1);

            //linee dopo un certo numero
            XPen pen2 = new XPen(XColor.FromArgb(100, 100, 100), 0.025);
            // righe holds row y values that get an extra darker, thinner rule, offset by 0.1 like
            // the regular row lines so both line up.
            foreach (double n in righe)
                gfx.DrawLine(pen2, 0.8, n + 0.1, 29D, (n) + 0.1);
            //riquadro
            XPen pen3 = new XPen(XColors.Black, 0.05);
            gfx.DrawRectangle(pen3, 0.8, endY - 0.3, 28.2D, startY - endY + ROW_HEIGHT);
        }

        /// <summary>
        /// Draws a vertical line at x between y + 0.3 and y1 + 0.3. An x of 0 draws nothing.
        /// </summary>
        private void StampaRigaH(XGraphics gfx, XPen pen, double x, double y, double y1)
        {
            if (x != 0)
                gfx.DrawLine(pen, x, y + 0.3, x, (y1) + 0.3);
        }

        /// <summary>
        /// Builds a label PDF and returns true once it is saved, or false if any step throws. The
        /// modalita filter keeps every athlete (Tutte), those whose club code and nation both match
        /// societa, those with a bib in the inclusive range from intPettoraleMin to
        /// intPettoraleMax, or those whose category name matches categoria. A missing filter
        /// argument selects nobody. intPettoraleMin is an object run through Convert.ToInt32, so
        /// for example "10" with a max of 20 keeps bibs 10 to 20.
        /// </summary>
        public bool StampaEtichette(string strPercorsoFilePdf, TipoEtichetta tipo, TipoModalitaEtichetta modalita, DatiSocieta societa = null, object intPettoraleMin = null, Int16 intPettoraleMax = 0, FoglioEtichette foglio = null, bool stampaPercorso = false, DatiCategoria categoria = null, bool stampaQR = false)
        {
            try
            {
                //crea il pdf
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Etichette");
                //reperisce la lista degli atleti da stampare
                List<DatiAtleta> atleti = new List<DatiAtleta>();
                foreach (DatiAtleta atl in Gara.Atleti.Values)
                {
                    bool inserisci = false;
                    switch (modalita)
                    {
                        case TipoModalitaEtichetta.Tutte:
                            inserisci = true;
                            break;
                        case TipoModalitaEtichetta.Societa:
                            if (societa != null && atl.CodiceSocieta == societa.Codice && atl.NazioneSocieta == societa.Nazione)
                                inserisci = true;
                            break;
                        case TipoModalitaEtichetta.Pettorali:
                            if (intPettoraleMin != null)
                            {
                                int pett = Convert.ToInt32(intPettoraleMin);
                                if (atl.Pettorale >= pett && atl.Pettorale <= intPettoraleMax)
                                    inserisci = true;
                            }
                            break;
                        case TipoModalitaEtichetta.Categoria:
                            if (categoria != null && atl.Categoria == categoria.Nome)
                                inserisci = true;
                            break;
                    }
                    if (inserisci) atleti.Add(atl);
                }
                // The QR files are written before any card is drawn because StampaCartellino only
                // loads them from CartellaQR by bib number.
                if (stampaQR)
                    CaricaImmaginiQR(atleti);
                //prende la prima pagina e la configura
                XGraphics gfx = null;
                PdfPage page = null;
                CreatePage(document, out page, out gfx, PageOrientation.Portrait);
                //stampa gli atleti
                int etichetteOrizzontali = 0;
                int etichetteVerticali = 0;
                int cartellino = 0;
                //ordine e numero etichette
                //I: 1 2 3 4, 5 6 7 8, 9 10 11 12
                foreach (DatiAtleta atl in atleti)
                {
                    switch (tipo)
                    {
                        case TipoEtichetta.Piccola:
                            if (foglio != null)
                            {
                                double parzialeH = foglio.IntMargineLAT + (foglio.IntSpazioORI * etichetteOrizzontali) + (foglio.IntLarghezza * etichetteOrizzontali);
                                double parzialeV = foglio.IntMargineSUP + (foglio.IntSpazioVER * etichetteVerticali) + (foglio.IntAltezza * etichetteVerticali);
                                StampaEtichettaPiccola(gfx, atl, (parzialeH / 10), (parzialeV / 10), foglio.IntLarghezza / 10D, true, stampaPercorso);
                            }
                            break;
                        case TipoEtichetta.Grande:
                            if (foglio != null)
                            {
                                double parzialeH = foglio.IntMargineLAT + (foglio.IntSpazioORI * etichetteOrizzontali) + (foglio.IntLarghezza * etichetteOrizzontali);
                                double parzialeV = foglio.IntMargineSUP + (foglio.IntSpazioVER * etichetteVerticali) + (foglio.IntAltezza * etichetteVerticali);
                                StampaEtichettaGrande(gfx, atl, (parzialeH / 10), (parzialeV / 10), foglio.IntLarghezza / 10D, stampaPercorso);
                            }
                            break;
                        case TipoEtichetta.Cartellino:
                            // Cards stack three per page at x 1.2, with y at 1, 10 and 19, which
                            // leaves a 9-unit slot for each 8.2-high card image and its footer.
                            double x = 1.2;
                            double y = 1 + (9 * cartellino);
                            StampaCartellino(gfx, atl, x, y, stampaQR);
                            break;
                    }
                    if (tipo == TipoEtichetta.Piccola || tipo == TipoEtichetta.Grande)
                    {
                        if (foglio != null)
                        {
                            etichetteOrizzontali++;
                            // After IntNumeroORI labels the column counter returns to 0 and the
                            // row counter advances. After IntNumeroVER rows a fresh page replaces
                            // gfx, so later labels draw on the new page.
                            if (etichetteOrizzontali >= foglio.IntNumeroORI)
                            {
                                etichetteOrizzontali = 0;
                                etichetteVerticali++;
                                if (etichetteVerticali >= foglio.IntNumeroVER)
                                {
                                    etichetteVerticali = 0;
                                    CreatePage(document, out page, out gfx, PageOrientation.Portrait);
                                }
                            }
                        }
                    }
                    else if (tipo == TipoEtichetta.Cartellino)
                    {
                        cartellino++;
                        if (cartellino >= 3)
                        {
                            cartellino = 0;
                            CreatePage(document, out page, out gfx, PageOrientation.Portrait);
                        }
                    }
                }
                //salva il pdf
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Small label: 12/20/8/10 font sizes for bib, barcode, name and start line. It is the only
        /// variant that can leave out the start time, which StampaCartellino relies on because it
        /// draws the time elsewhere.
        /// </summary>
        private void StampaEtichettaPiccola(XGraphics gfx, DatiAtleta atleta, double x, double y, double maxLength, bool stampaTempo = true, bool stampaPercorso = false)
        {
            StampaEtichetta(gfx, atleta, x, y, maxLength, ROW_HEIGHT, ROW_HEIGHT, 12, 20, 8, 10, stampaTempo, stampaPercorso);
        }

        /// <summary>
        /// Large label: the same layout with bigger fonts (18/25/12/16), always printing the start
        /// time.
        /// </summary>
        private void StampaEtichettaGrande(XGraphics gfx, DatiAtleta atleta, double x, double y, double maxLength, bool stampaPercorso = false)
        {
            StampaEtichetta(gfx, atleta, x, y, maxLength, ROW_HEIGHT, ROW_HEIGHT, 18, 25, 12, 16, true, stampaPercorso);
        }

        /// <summary>
        /// Stacks the label lines downward from y. First comes the bib as a barcode in the "3 of 9
        /// Barcode" font, with the asterisks that Code 39 uses as start and stop characters, and
        /// its readable four-digit form 3.4 to the right. Then the name, the club code with the
        /// club name, and CalleRo with the category, plus the course when stampaPercorso is set.
        /// Last comes the start time, 0.5 lower. Every text line is cut by the character-count
        /// overload of TroncaStringa using maxLength.
        /// </summary>
        private void StampaEtichetta(XGraphics gfx, DatiAtleta atleta, double x, double y, double maxLength, double spacePett, double spaceNome, int fontSizePett, int fontSizeBar, int fontSizeNome, int fontSizePart, bool stampaPartenza, bool stampaPercorso)
        {
            //Font
            double parY = y;
            XFont fontBarkCode = new XFont("3 of 9 Barcode", ConvertPointsToCm(fontSizeBar), XFontStyleEx.Regular, Options);
            XFont fontLittleBarkCode = new XFont(MainFontName, ConvertPointsToCm(fontSizeBar), XFontStyleEx.Regular, Options);
            XFont fontNumberName = new XFont(MainFontName, ConvertPointsToCm(fontSizeNome), XFontStyleEx.Regular, Options);
            XFont fontPart = new XFont(MainFontName, ConvertPointsToCm(fontSizePart), XFontStyleEx.Regular, Options);
            //pett
            gfx.DrawString($"*{atleta.Pettorale:D4}*", fontBarkCode, XBrushes.Black, x, parY);
            // The barcode encodes atleta.Pettorale, while this readable text comes from
            // GetPettorale(Gara).
            gfx.DrawString($"{atleta.GetPettorale(Gara):D4}", fontLittleBarkCode, XBrushes.Black, x + 3.4, parY);
            parY += spacePett;
            //nome
            string nomeAtleta = TroncaStringa(atleta.GetNome(), maxLength);
            gfx.DrawString(nomeAtleta, fontNumberName, XBrushes.Black, x, parY);
            parY += spaceNome;
            string codiceSocieta = $"{atleta.CodiceSocieta:D4} - {atleta.Societa}";
            codiceSocieta = TroncaStringa(codiceSocieta, maxLength);
            gfx.DrawString(codiceSocieta, fontNumberName, XBrushes.Black, x, parY);
            parY += ROW_HEIGHT;
            string partenza = $"{atleta.CalleRo}   {atleta.Categoria}";
            if (stampaPercorso)
                partenza += $" - {atleta.Percorso}";
            partenza = TroncaStringa(partenza, maxLength);
            gfx.DrawString(partenza, fontNumberName, XBrushes.Black, x, parY);
            parY += 0.5;
            // The start line is only 0.5 below the previous line, closer than the ROW_HEIGHT steps
            // used above it.
            if (stampaPartenza)
            {
                string tempoString;
                // With Assoluto, the race's TempoPartenza is added to the athlete's own
                // TempoPartenza before formatting.
                if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                    tempoString = LMP.T("Part: {0}", Utils.Instance.TsToString(atleta.TempoPartenza + Gara.TempoPartenza));
                else
                    tempoString = LMP.T("Part: {0}", Utils.Instance.TsToString(atleta.TempoPartenza));
                gfx.DrawString(tempoString, fontPart, XBrushes.Black, x, parY);
            }
        }

        /// <summary>
        /// Draws one start card: an optional background image 17 by 8.2, the QR code, a small label
        /// without start time, the start time in the main font, and a footer. If the card image
        /// cannot be loaded, the exception is swallowed and the rest of the card still prints.
        /// </summary>
        private void StampaCartellino(XGraphics gfx, DatiAtleta atleta, double x, double y, bool stampaQR)
        {
            //stampa immagine cartellino
            if (!string.IsNullOrEmpty(MyEngine.Instance.Progetto.ImmagineCartellino))
            {
                try
                {
                    XImage img = XImage.FromFile(MyEngine.Instance.Progetto.ImmagineCartellino);
                    gfx.DrawImage(img, x, y, 17, 8.2);
                }
                catch { }
            }
            // With stampaQR off, the path is empty and File.Exists returns false, so no QR is
            // drawn. The same happens when the bitmap for this bib was never written.
            string qr = stampaQR ? Path.Combine(CartellaQR, atleta.Pettorale + ".bmp") : "";
            if (File.Exists(qr))
                gfx.DrawImage(XImage.FromFile(qr), x + 1.4, y + 5.4, 2.5, 2.5);
            // The embedded label is limited to 5.9, which TroncaStringa turns into at most 59
            // characters per line.
            StampaEtichettaPiccola(gfx, atleta, x + 4, y + 6, 5.9, false);
            //tempo di partenza
            string testoTempo;
            if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                testoTempo = LMP.T("Part: {0}", Utils.Instance.TsToString(atleta.TempoPartenza + Gara.TempoPartenza));
            else
                testoTempo = LMP.T("Part: {0}", Utils.Instance.TsToString(atleta.TempoPartenza));
            gfx.DrawString(testoTempo, Font, XBrushes.Black, x + 10.5, y + 7.6);
            //copyright
            gfx.DrawString("evnovo.it", FontFooter07, XBrushes.Black, x, y + 8.4);
        }

        /// <summary>Folder of the QR bitmaps that StampaCartellino draws.</summary>
        private string CartellaQR = "";

        /// <summary>
        /// Writes one QR bitmap per athlete into a new temporary folder and remembers that folder
        /// in CartellaQR. If the folder cannot be created, the method returns with CartellaQR
        /// already set, so cards simply find no files. A failure for one athlete skips only that
        /// athlete. Athletes sharing a bib write to the same file.
        /// </summary>
        private void CaricaImmaginiQR(List<DatiAtleta> atleti)
        {
            string basePath = CartellaQR = Utils.Instance.GetTempPathGuid();
            try
            {

                Directory.CreateDirectory(basePath);
            }
            catch { return; }
            foreach (DatiAtleta atl in atleti)
            {
                try
                {
                    // The QR image encodes the bib number as text. It is then redrawn onto a
                    // 24-bit RGB bitmap, scaled to the same size, before being saved as BMP.
                    Image img = Gma.QrCodeNet.Utils.Instance.GetImage(atl.Pettorale.ToString());
                    string filePath = Path.Combine(basePath, atl.Pettorale.ToString() + ".bmp");
                    var bmp = new Bitmap(img.Width, img.Height, PixelFormat.Format24bppRgb);

                    using (var gr = Graphics.FromImage(bmp))
                        gr.DrawImage(img, 0, 0, bmp.Width, bmp.Height);

                    bmp.Save(filePath, ImageFormat.Bmp);
                }
                catch { }
            }
        }

        /// <summary>
        /// Cuts text by character count, not measured width: the limit is maxLength * 10
        /// characters, and longer text keeps its first limit - 3 characters plus "...". For
        /// example, maxLength 3.5 gives 35 characters, so a 40-character name becomes 32 characters
        /// and "...". Null or empty text returns an empty string.
        /// </summary>
        private string TroncaStringa(string testo, double maxLength)
        {
            if (string.IsNullOrEmpty(testo)) return string.Empty;
            int maxChar = (int)(maxLength * 10);
            if (testo.Length > maxChar)
                return testo.Substring(0, maxChar - 3) + "...";
            else
                return testo;
        }

        /// <summary>
        /// Exports the full start grid, one row per athlete in the order returned by
        /// Gara.OrdinaTempiGrigliaSenzaPartenzaLibera. Unlike the other exports it has no
        /// try/catch, so any error reaches the caller. y starts at STOP_Y_AREA so that the first
        /// athlete opens the first page.
        /// </summary>
        public void EsportaGrigliaPDF(string filePath, bool aggiungiCheck = false)
        {
            DateTime dataStampa = DateTime.Now;
            bool multiPercorso = Gara.MultiPercorso;
            PdfDocument document = InizializzaPdf(filePath, "Griglia");

            double y = STOP_Y_AREA;
            List<DatiAtleta> atleti = Gara.OrdinaTempiGrigliaSenzaPartenzaLibera();

            // Column x positions. The narrower defaults leave room for three check boxes at 18.3,
            // 18.9 and 19.5. Without aggiungiCheck the columns spread out to 17.9, and the
            // category column sits at 15.9 whether or not the race has several courses.
            double x1 = 1.6D;
            double x2 = 3.2D;
            double x3 = 4.4D;
            double x4 = 6.1D;
            double x5 = 10.2D;
            double x6 = multiPercorso ? 14.3D : 15.3D;
            double x7 = 16;
            double lung = 4;
            double lungStp = multiPercorso ? 3.8 : 4.7;
            if (!aggiungiCheck)
            {
                x2 = 3.4;
                x3 = 4.9;
                x4 = 6.9;
                x5 = 11.2;
                x6 = 15.9;
                x7 = 17.9;
                lung = 4.4;
                lungStp = 4.4;
            }
            XGraphics gfx = null;
            PdfPage page = null;
            foreach (DatiAtleta atleta in atleti)
            {
                // A row that would reach STOP_Y_AREA starts a new titled page. The header goes at
                // START_Y_AREA_PRINT and rows resume one ROW_HEIGHT below it.
                if (y + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    CreatePage(document, "GRIGLIA DI PARTENZA COMPLETA", dataStampa, out page, out gfx, PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    IntestazioneGriglia(gfx, FontHeader10B, y, aggiungiCheck, multiPercorso);
                    y += ROW_HEIGHT;
                }
                gfx.DrawString(Utils.Instance.TsToString(atleta.TempoPartenza), Font, XBrushes.Black, x1, y);
                gfx.DrawString(atleta.Pettorale.ToString(), Font, XBrushes.Black, x2, y);
                gfx.DrawString(atleta.CalleRo.ToString(), Font, XBrushes.Black, x3, y);
                gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome().Trim(), lung), Font, XBrushes.Black, x4, y);
                gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa.Trim(), lungStp), Font, XBrushes.Black, x5, y);
                // With several courses, category and course share the space in the smaller font.
                // Otherwise the category alone gets a wider column in the main font.
                if (multiPercorso)
                {
                    gfx.DrawString(TroncaStringa(gfx, FontSmall, Gara.GetNomeCategoria(atleta.Categoria.Trim()), 1.7), FontSmall, XBrushes.Black, x6, y);
                    gfx.DrawString(TroncaStringa(gfx, FontSmall, atleta.Percorso.Trim(), 2), FontSmall, XBrushes.Black, x7, y);
                }
                else
                {
                    gfx.DrawString(TroncaStringa(gfx, Font, Gara.GetNomeCategoria(atleta.Categoria.Trim()), 3), Font, XBrushes.Black, x6, y);
                }
                if (aggiungiCheck)
                {
                    gfx.DrawString("[  ]", Font, XBrushes.Black, 18.3, y);
                    gfx.DrawString("[  ]", Font, XBrushes.Black, 18.9, y);
                    gfx.DrawString("[  ]", Font, XBrushes.Black, 19.5, y);
                }
                y += ROW_HEIGHT;
            }
            PrintPagesNo(Gfxs);
            document.Save(filePath);
        }

        /// <summary>
        /// Exports the start grid through one of two layouts, chosen by the
        /// StampaGrigliaMinutiStessaPagina option, and returns false if anything throws. The title
        /// becomes the first-leg variant when stampaSoloPrimiFrazionisti is set, and gets a start
        /// suffix when partenza is positive. For example, partenza 2 gives "GRIGLIA DI PARTENZA
        /// COMPLETA - PARTENZA 2".
        /// </summary>
        public bool EsportaGrigliaPDF2(string filePath, bool minutiMancanti = false, bool stampaSoloPrimiFrazionisti = false, int partenza = 0)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;
                PdfDocument document = InizializzaPdf(filePath, "Griglia");
                string nomeGriglia = LMP.T("GRIGLIA DI PARTENZA COMPLETA");
                if (stampaSoloPrimiFrazionisti)
                    nomeGriglia = LMP.T("GRIGLIA DI PARTENZA - PRIMI FRAZIONISTI");
                if (partenza > 0)
                    nomeGriglia = LMP.T("{0} - PARTENZA {1}", nomeGriglia, partenza);
                if (MyEngine.Instance.Opzioni.StampaGrigliaMinutiStessaPagina)
                    EsportaGrigliaPDFMinutiStessaPagina(document, nomeGriglia, dataStampa, minutiMancanti, stampaSoloPrimiFrazionisti, partenza);
                else
                    EsportaGrigliaPDFMinuti(document, nomeGriglia, dataStampa, minutiMancanti, stampaSoloPrimiFrazionisti, partenza);

                PrintPagesNo(Gfxs);
                document.Save(filePath);
                return true;
            }
            catch { return false; }
        }

        /// <summary>
        /// Exports the grid, or the entry list with listaIscritti, for all enabled categories or
        /// for one given category. y, stampatoFrazioni, gfx and page are shared by ref across the
        /// CreaGrigliaPDFCategoria calls, so each category continues where the previous one
        /// stopped. Errors are rethrown, so the method either returns true or throws. With tutte
        /// false and no categoria, it saves a document with no category printed.
        /// </summary>
        public bool EsportaGrigliaCategorie(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false, bool stampaVacanti = true, bool stampaTempoGriglia = false, bool listaIscritti = false, bool stampaGareMD = false)
        {
            try
            {
                //reperimento data corrente
                DateTime dataStampa = DateTime.Now;
                //creazione pdf e prima pagina
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, listaIscritti ? LMP.T("Lista Iscritti") : LMP.T("Griglia"));
                string intestazioneGriglia = listaIscritti ? LMP.T("LISTA ISCRITTI") : LMP.T("GRIGLIA DI PARTENZA");
                XGraphics gfx = null;
                PdfPage page = null;
                double y = STOP_Y_AREA;
                bool stampatoFrazioni = false;
                if (tutte)
                {
                    int i = 0;
                    List<DatiCategoria> catList = Gara.Categorie.Values.ToList();
                    foreach (DatiCategoria ctg in catList)
                    {
                        if (!IsEnableStampaGriglie(ctg))
                        {
                            // i is also counted for skipped categories, so it stays equal to the
                            // category's index in catList.
                            i++;
                            continue;
                        }
                        CreaGrigliaPDFCategoria(document, ctg, ref y, ref stampatoFrazioni, ref gfx, ref page, dataStampa, intestazioneGriglia, stampaVacanti, stampaTempoGriglia, listaIscritti, stampaGareMD);
                        if (unaCategoriaPerPagina)
                        {
                            // Pushing y back to STOP_Y_AREA, the same value y starts with before
                            // any page exists, makes the next category start on its own page. This
                            // is skipped when the page has no rows yet, and after the last
                            // category in catList, even if that category itself was skipped.
                            if (y != START_Y_AREA && i != catList.Count - 1)
                                y = STOP_Y_AREA;
                        }
                        i++;
                    }
                }
                else if (categoria != null)
                    CreaGrigliaPDFCategoria(document, categoria, ref y, ref stampatoFrazioni, ref gfx, ref page, dataStampa, intestazioneGriglia, stampaVacanti, stampaTempoGriglia, listaIscritti, stampaGareMD);
                //page footer
                PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception ex) { throw ex; }
        }

        /// <summary>
        /// Prints a hand-fill sheet for free-start categories: the start-time cell is a blank "  :
        /// :  " pattern, followed by three check boxes on each row. The first page and header are
        /// created before the loop, so the sheet has at least one page even with no free-start
        /// category. Returns false if anything throws.
        /// </summary>
        public bool EsportaGrigliaPartenzaLibera(string strPercorso, TipoOrdine ordine, bool ragruppaPerCategoria)
        {
            try
            {
                //reperimento data corrente
                DateTime dataStampa = DateTime.Now;
                bool multiPercorso = Gara.MultiPercorso;
                PdfDocument document = InizializzaPdf(strPercorso, LMP.T("Griglia"));
                XGraphics gfx = null;
                PdfPage page = null;
                double y = STOP_Y_AREA;
                CreatePage(document, LMP.T("GRIGLIA PARTENZE LIBERE"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                IntestazioneGriglia(gfx, FontHeader10B, y, true, multiPercorso);
                y += ROW_HEIGHT;
                foreach (DatiCategoria ctg in Gara.Categorie.Values)
                {
                    if (ctg.PartenzaLibera)
                    {
                        List<DatiAtleta> atlMinuti = new List<DatiAtleta>();
                        // Grouped mode prints each free-start category's athletes as a separate
                        // sorted block. Otherwise the first free-start category met gathers the
                        // athletes of every free-start category into one list, sorts it as a
                        // whole, and the break below ends the loop. For example, with free
                        // categories A and C, grouped gives A sorted then C sorted, and ungrouped
                        // gives A and C merged into one sorted list.
                        if (ragruppaPerCategoria)
                            atlMinuti = Gara.GetAtletiCategoria(ctg);
                        else
                        {
                            foreach (DatiCategoria ctg2 in Gara.Categorie.Values)
                            {
                                if (ctg2.PartenzaLibera)
                                    atlMinuti.AddRange(Gara.GetAtletiCategoria(ctg2));
                            }
                        }

                        // Orders not listed here keep the order returned by GetAtletiCategoria.
                        switch (ordine)
                        {
                            case TipoOrdine.Nome:
                                atlMinuti.Sort(new OrdinaPerNome());
                                break;
                            case TipoOrdine.Pettorale:
                                atlMinuti.Sort(new OrdinaPettorale());
                                break;
                            case TipoOrdine.Callero:
                                atlMinuti.Sort(new OrdinaCard());
                                break;
                        }
                        foreach (DatiAtleta atl in atlMinuti)
                        {
                            // Same page-break rule as the other grids: a new titled page with its
                            // header, then rows one ROW_HEIGHT below START_Y_AREA_PRINT.
                            if (y + ROW_HEIGHT >= STOP_Y_AREA)
                            {
                                CreatePage(document, LMP.T("GRIGLIA PARTENZE LIBERE"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                                y = START_Y_AREA_PRINT;
                                IntestazioneGriglia(gfx, FontHeader10B, y, true, multiPercorso);
                                y += ROW_HEIGHT;
                            }
                            gfx.DrawString("  :   :  ", Font, XBrushes.Black, 1.6, y);
                            gfx.DrawString(atl.Pettorale.ToString(), Font, XBrushes.Black, 3.2, y);
                            gfx.DrawString(atl.CalleRo.ToString(), Font, XBrushes.Black, 4.4, y);
                            gfx.DrawString(TroncaStringa(gfx, Font, atl.GetNome().Trim(), 4.1), Font, XBrushes.Black, 6.1, y);
                            // The club column is narrower when a course column must fit after the
                            // category.
                            double lunghezza = multiPercorso ? 3.9 : 4.8;
                            gfx.DrawString(TroncaStringa(gfx, Font, atl.Societa.Trim(), lunghezza), Font, XBrushes.Black, 10.2, y);

                            if (multiPercorso)
                            {
                                gfx.DrawString(TroncaStringa(gfx, Font, Gara.GetNomeCategoria(atl.Categoria.Trim()), 1.8), Font, XBrushes.Black, 14.3, y);
                                gfx.DrawString(TroncaStringa(gfx, Font, atl.Percorso.Trim(), 1.6), Font, XBrushes.Black, 16.1, y);
                            }
                            else
                            {
                                gfx.DrawString(TroncaStringa(gfx, Font, Gara.GetNomeCategoria(atl.Categoria.Trim()), 2.5), Font, XBrushes.Black, 15.3, y);
                            }

                            gfx.DrawString("[  ]", Font, XBrushes.Black, 18.3, y);
                            gfx.DrawString("[  ]", Font, XBrushes.Black, 18.9, y);
                            gfx.DrawString("[  ]", Font, XBrushes.Black, 19.5, y);
                            y += ROW_HEIGHT;
                        }
                        if (!ragruppaPerCategoria)
                            break;
                    }
                }
                //page footer
                PrintPagesNo(Gfxs);
                document.Save(strPercorso);
                return true;
            }
            catch { return false; }
        }
    }
}

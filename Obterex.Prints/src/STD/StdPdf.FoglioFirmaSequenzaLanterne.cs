/*
 * Draws the race's PDF printouts: one bib half-page, a two-column sign-in sheet per category, a
 * grid layout dump, one athlete's control sequence, the list of controls used, and how many
 * athletes pass each control. Every public printer follows the same order: InizializzaPdf opens
 * the document, CreatePage gives the XGraphics and resets the vertical cursor, drawing goes on in
 * centimetre coordinates, then PrintPagesNo(Gfxs) and document.Save end the job. The printers that
 * use try/catch report any exception as false. Race data comes from the shared Gara object, and
 * column headers are translated through LMP.T.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using PdfSharp;
using PdfSharp.Pdf;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;


using Obterex.Engine;
using Obterex.Engine.Dati;

namespace Obterex.Prints.STD
{
  public partial class StdPdf
  {
    /// <summary>
    /// Draws one bib on half of an A4 sheet: posizione 0 is the top half and any other value the
    /// bottom half, starting at 14.85 cm. Each element is drawn only when both its option flag and
    /// its font are set. The element's colour comes from the options as an ARGB value.
    /// </summary>
    private void NumeroMTBO(XGraphics gfx, byte posizione, StampaPettorale opzioni, DatiAtleta atleta, XFont fontNumero, XFont fontNome, XFont fontTempo, XFont fontIntestazione, XFont fontArial, XFont fontBarcode, XImage imgSfondo)
    {
      double altezza = 14.85;

      double y = (posizione == 0) ? 0.0 : 14.85;

      if (imgSfondo != null && opzioni.stampaSfondo) // sfondo
        gfx.DrawImage(imgSfondo, 0.0f, y, A4_WIDTH_CM, altezza);

      // The horizontal centre line is 10.5 cm. The number, name, heading, start time and barcode
      // are all centred on it.
      double xCentro = 4.2 + 6.3;
      // Vertical offsets below are relative to this centre. The name sits 3 cm above it, the start
      // time 4 cm above, and the heading 3.5 cm below.
      double yCentro = y + altezza / 2;

      if (opzioni.stampaNumero && fontNumero != null) // numero
      {
        XSolidBrush brush = new XSolidBrush(XColor.FromArgb(opzioni.ColoreNumero));
        string numero = atleta.GetPettorale(Gara);

        StampaStringaCentro(gfx, fontNumero, brush, xCentro, yCentro, numero);
      }

      if (opzioni.stampaNome && fontNome != null) // nome
      {
        XSolidBrush brush = new XSolidBrush(XColor.FromArgb(opzioni.ColoreNome));
        string nome = atleta.GetNome();

        StampaStringaCentro(gfx, fontNome, brush, xCentro, yCentro - 3.0, nome);
      }

      if (opzioni.stampaIntestazione && fontIntestazione != null) // intestazione
      {
        XSolidBrush brush = new XSolidBrush(XColor.FromArgb(opzioni.ColoreIntestazione));

        StampaStringaCentro(gfx, fontIntestazione, brush, xCentro, yCentro + 3.5, opzioni.Intestazione);
      }

      if (opzioni.stampaTempo && fontTempo != null) // tempo
      {
        XSolidBrush brush = new XSolidBrush(XColor.FromArgb(opzioni.ColoreTempo));

        string tempo = "Partenza: " + Utils.Instance.TsToString(atleta.TempoPartenza);

        StampaStringaCentro(gfx, fontTempo, brush, xCentro, yCentro - 4.0, tempo);
      }

      if (opzioni.stampaCodiceSocieta && fontArial != null) // societa:
      {
        XSolidBrush brush = new XSolidBrush(XColor.FromArgb(opzioni.ColoreCodiceSocieta));

        // The club code is padded to four digits, so club 12 prints as "0012". When the club's
        // nation is included, the code is longer and is placed at 19.4 cm instead of 20.3 cm.
        string codice = ""; double pos;

        if (opzioni.stampaNazioneSocieta == true)
        {
          codice = String.Format("{0}-{1:D4}", atleta.NazioneSocieta, atleta.CodiceSocieta);

          pos = 19.4;
        }
        else
        {
          codice = String.Format("{0:D4}", atleta.CodiceSocieta);

          pos = 20.3;
        }

        // Saving the graphics state lets Restore undo the rotation, so later elements are drawn
        // unrotated.
        XGraphicsState state = gfx.Save();
        gfx.RotateTransform(+90.0);

        // Girate 90...
        double x = y + altezza / 2.0;
        // After a +90° rotation, a rotated point (x, -pos) lands at page position (pos, x). The
        // code is therefore drawn pos cm from the left edge, at the half's vertical middle, and
        // the text runs along the page's y axis.
        double yy = -pos;

        gfx.DrawString(codice, fontArial, brush, x, yy);

        gfx.Restore(state);
      }

      if (opzioni.stampaBarCode && fontBarcode != null) // barcode
      {
        XSolidBrush brush = new XSolidBrush(XColor.FromArgb(opzioni.ColoreBarcode));
        // The raw bib number is wrapped in asterisks, so bib 57 is drawn as "*57*" in the barcode
        // font.
        string com = String.Format("*{0}*", atleta.Pettorale);

        // The barcode sits 0.5 cm above the bottom edge of this half.
        double yb = y + altezza - 0.5;

        StampaStringaCentro(gfx, fontBarcode, brush, xCentro, yb, com);
      }
    }

    /// <summary>
    /// Writes the sign-in sheet for every category, or only for the given category when tutte is
    /// false. It returns false only if the document cannot be created.
    /// </summary>
    public bool ExpPDFFoglioFirma(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null)
    {
      DateTime dataCreazione = DateTime.Now;


      string Intestazione = LMP.T("FOGLIO FIRMA");
      PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Foglio Firma"));
      if (document == null)
        return false;

      XGraphics gfx = null;
      PdfPage page = null;

      // Starting at STOP_Y_AREA makes the first category's space check fail, so a page and gfx are
      // created before anything is drawn. gfx and page stay null until then.
      double y = STOP_Y_AREA;

      if (tutte)
      {
        List<DatiCategoria> listaCategorie = new List<DatiCategoria>(Gara.Categorie.Values);

        int conta = 0;

        foreach (DatiCategoria cat in listaCategorie)
        {
          conta = conta + 1;

          ExpPDFFoglioFirmaCategoriaInternal(document, ref gfx, ref page, Intestazione, cat, ref y, dataCreazione);

          // With one category per page, resetting y to STOP_Y_AREA forces the next category onto a
          // new page. This is skipped after the last category and when the cursor is still at
          // START_Y_AREA_PRINT.
          if (MyEngine.Instance.Opzioni.UnaCategoriaPerPagina == true
            && y != START_Y_AREA_PRINT
            && conta < listaCategorie.Count)
          {
            y = STOP_Y_AREA ;
          }
        }
      }
      else
      {
        ExpPDFFoglioFirmaCategoriaInternal(document, ref gfx, ref page, Intestazione, categoria, ref y, dataCreazione);
      }

      // Runs once, after the last page has been created.
      PrintPagesNo(Gfxs);

      document.Save(strPercorsoFilePdf);

      return true;
    }

    /// <summary>
    /// Draws one category's athletes, sorted by name, in two columns of boxes. The ref parameters
    /// carry the current page, graphics and cursor between calls, so categories can share a page.
    /// </summary>
    private void ExpPDFFoglioFirmaCategoriaInternal(PdfDocument document, ref XGraphics gfx, ref PdfPage page, string intestazione, DatiCategoria categoria, ref double y, DateTime dataStampa)
    {
      var tipoGara = Gara.TipoGara;

      // A new page starts when fewer than 4.8 cm remain before STOP_Y_AREA. The same test is used
      // before every athlete.
      if ((y + 4.8) > STOP_Y_AREA)
      {
        CreatePage(document, intestazione, dataStampa, out page, out gfx);
        y = START_Y_AREA_PRINT;
        y+= ROW_HEIGHT;
      }

      gfx.DrawString(LMP.T("Categoria:") + " " + categoria.Nome, FontIntestazioneUnicode, XBrushes.Black, (2.0), (y));
      y += 0.8;

      List<DatiAtleta> listaAtleti = Gara.GetAtletiCategoria(categoria);

      listaAtleti.Sort(new Obterex.Engine.Compare.OrdinaPerNome());

      // ciclo

      bool sec = false;

      DatiAtleta last = listaAtleti.LastOrDefault<DatiAtleta>();

      foreach (DatiAtleta atleta in listaAtleti)
      {
        if ((y + 4.8) > STOP_Y_AREA)
        {
          CreatePage(document, intestazione, dataStampa, out page, out gfx);
          y = START_Y_AREA_PRINT;
          y += ROW_HEIGHT;

          // A category that continues onto a new page gets its heading again, with leading dots.
          gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome, FontIntestazioneUnicode, XBrushes.Black, (2.0), (y));
          y += 0.8;
        }

        // The right-hand box is shifted 9 cm, so the boxes span 1.5 to 10.5 cm and 10.5 to 19.5
        // cm.
        double x = sec ? 9 : 0; // colonna seconda metà gara

        {
          XPen p = new XPen(XColors.Black, 0.02);
          gfx.DrawRectangle(p, (x + 1.5), (y),      (9.0), (2.5)); // box atleta
        }

        // The name and club are cut to fit 8.5 cm of the 9 cm box.
        string nome = TroncaStringa(gfx, FontIntestazioneUnicode, atleta.NomeCompleto, 8.5);


        gfx.DrawString(nome,
                   FontIntestazioneUnicode, XBrushes.Black,
                   (x + 1.6), (y + ROW_HEIGHT));

        string soc = TroncaStringa(gfx, Font, atleta.GetNomeSocieta(), 8.5);

        gfx.DrawString(soc,
                   Font, XBrushes.Black,
                   (x + 1.6), (y + 0.8));

        // The bib number is right-aligned at x + 10.4, near the box's right edge.
        DrawTextRight(gfx, Font,
                (x + 10.4), (y + ROW_HEIGHT),
                 atleta.Pettorale.ToString());

        // The cursor moves down only after the right-hand box, or after the last athlete so that a
        // lone left box does not get overwritten.
        if (sec == true || atleta == last)
          y += START_Y_AREA;

        sec = !sec;
      }

      y += 0.8;
    }


    /// <summary>
    /// Prints the course and category grids on a first page, then the main grid on further pages.
    /// It returns false on any exception.
    /// </summary>
    public bool StampaSchemaGriglia(string strPercorsoFilePdf, SourceGrid.Grid griglia, SourceGrid.Grid percorsi, SourceGrid.Grid categorie)
    {
      try {
      double y = (29);

      PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Griglia"));

      XGraphics gfx = null;
      PdfPage page = null;

      CreatePage(document, out page, out gfx);

      gfx.DrawString(
          LMP.T("PERCORSI"),
          FontTermica12, XBrushes.Black,
          2, STOP_Y_AREA);

      // The course grid starts at x 2 cm and the category grid at 12 cm, both from y 27.
      DrawGrid(gfx, percorsi, 2, 27);
      gfx.DrawString(
          LMP.T("CATEGORIE"),
          FontTermica12, XBrushes.Black,
          11, STOP_Y_AREA);

      DrawGrid(gfx, categorie, 12, 27);

      y = (29);

      // Each row steps y by -0.3. When y drops below 2 it resets to 29, and that value triggers
      // CreatePage on the next row. From 29 this gives about 91 rows per page.
      for (int r = 0; r < griglia.RowsCount; r++)
      {
        if (y == (29))
        {
          CreatePage(document, out page, out gfx);
        }

        int c = 0;
        // A row ends at its first null cell or its last column, so cells after an empty one are
        // never printed.
        while (c < griglia.ColumnsCount)
        {
          var cell = griglia[r, c];
          if (cell == null)
            break;

          // Columns are 2 cm apart, so column 3 is centred at x 8.
          double x = (2 + c*2);

          DrawCell(gfx, cell, x, y);

          c++;
        }

        y -= 0.3;

        if (y < 2.0)
          y = 29;
      }

      PrintPagesNo(Gfxs);

      document.Save(strPercorsoFilePdf);

      return true;
      }
      catch { return false; }
    }

    /// <summary>
    /// Draws a grid from y downward in 0.3 cm steps, stopping each row at its first null cell. When
    /// y falls below 2, printing wraps back to y 27 with the start column moved 2 cm right.
    /// </summary>
    void DrawGrid(XGraphics gfx, SourceGrid.Grid grid, double xp, double y)
    {
      for (int r = 0; r < grid.RowsCount; r++)
      {
        int c = 0;
        while (c < grid.ColumnsCount)
        {
          var cell = grid[r, c];
          if (cell == null)
            break;

          double x = (xp + c*2);

          DrawCell(gfx, cell, x, y);

          c++;
        }

        y -= 0.3;

        if (y < 2.0)
        {
          xp += 2;

          y = 27;
        }
      }
    }

    /// <summary>
    /// Draws one cell as a 2 × 0.3 cm rectangle around (x, y), filled with the cell view's
    /// background colour (alpha dropped) and outlined in light grey. The fill is skipped when there
    /// is no view.
    /// </summary>
    void DrawCell(XGraphics gfx, SourceGrid.Cells.ICell cell, double x, double y)
    {
      if (cell.View != null)
      {
        var color = XColor.FromArgb(
            cell.View.BackColor.R,
            cell.View.BackColor.G,
            cell.View.BackColor.B
            );

        var colr = XColor.FromArgb(192, 192, 192);

        var brush = new XSolidBrush(color);
        var p = new XPen(colr, 0.025);

        XRect rect = new XRect((x - 1.0), y - 0.1, 2, 0.3);
        gfx.DrawRectangle(p, brush, rect);
      }

      var textBrush = XBrushes.Black;

      // Formatting through "{0}" turns a null Value into an empty string before it is cut to the 2
      // cm cell width.
      var text = TroncaStringa(gfx, FontSmall, string.Format("{0}", cell.Value), 2.0);

      var format = new XStringFormat();
      // Centring on both axes puts the text's middle at (x, y), which matches the rectangle
      // spanning x ± 1.
      format.Alignment = XStringAlignment.Center;
      format.LineAlignment = XLineAlignment.Center;

      gfx.DrawString(
          text, FontSmall, textBrush,
          (x), (y), format);
    }

    /// <summary>
    /// Prints one athlete's record on a single page. Below it come three rows of control codes: the
    /// course's planned sequence, the athlete's modified codes, and the original punches from
    /// tempi. It returns false on any exception.
    /// </summary>
    public bool StampaSequenza(string strPercorsoFilePdf, DatiAtleta atleta, DatiSITempi tempi)
    {
      try {
      DateTime dataCreazione = DateTime.Now;

      double y = (START_Y_AREA_PRINT);

      string title = LMP.T("SEQUENZA PUNTI");

      PdfDocument document = InizializzaPdf(strPercorsoFilePdf, title);

      PdfPage page = null;
      XGraphics gfx = null;

      CreatePage(document, title, dataCreazione, out page, out gfx);

      y = (START_Y_AREA_PRINT);

      gfx.DrawString(LMP.T("SEQUENZA PUNTI"), FontTermica12B, XBrushes.Black, (1.5), (y));
      y += 1;

      // percorso can be null. The course name below uses an empty string in that case, and the
      // planned sequence prints "Nessun percorso" instead.
      DatiPercorso percorso = Gara.GetPercorso(atleta);

      gfx.DrawString(LMP.T("Nome"), FontSmall, XBrushes.Black, (1.5), (y)); ;
      gfx.DrawString(LMP.T("Naz"), FontSmall, XBrushes.Black, (5.5), (y));
      gfx.DrawString(LMP.T("Società"), FontSmall, XBrushes.Black, (6.5), (y));
      gfx.DrawString(LMP.T("Percorso"), FontSmall, XBrushes.Black, (12), (y));
      gfx.DrawString(LMP.T("Categoria"), FontSmall, XBrushes.Black, (14), (y));
      gfx.DrawString(LMP.T("Partenza"), FontSmall, XBrushes.Black, (16), (y));
      gfx.DrawString(LMP.T("Arrivo"), FontSmall, XBrushes.Black, (17.5), (y));
      gfx.DrawString(LMP.T("Totale"), FontSmall, XBrushes.Black, (19), (y));

      y += 0.3;

      // The widths here are passed to TruncateString, which caps length in characters, not
      // centimetres.
      gfx.DrawString(TruncateString(atleta.GetNome(), 4), FontTermica10, XBrushes.Black, (1.5), (y));

      gfx.DrawString(atleta.Nazione ?? "", FontTermica10, XBrushes.Black, (5.5), (y));
      gfx.DrawString(TruncateString(atleta.Societa, 5.5), FontTermica10, XBrushes.Black, (6.5), (y));
      gfx.DrawString(TruncateString(percorso?.Nome ?? "", 3), FontTermica10, XBrushes.Black, (12), (y));
      gfx.DrawString(TruncateString(atleta.Categoria, 2), FontTermica10, XBrushes.Black, (14), (y));
      gfx.DrawString(Utils.Instance.TsToString(atleta.TempoPartenza), FontTermica10, XBrushes.Black, (16), (y));
      gfx.DrawString(Utils.Instance.TsToString(atleta.TempoArrivo), FontTermica10, XBrushes.Black, (17.5), (y));
      gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale), FontTermica10, XBrushes.Black, (19), (y));

      y += 0.6;

      gfx.DrawString(LMP.T("SubJudice"), FontSmall, XBrushes.Black, (14.5), (y));
      gfx.DrawString(LMP.T("Penalità"), FontSmall, XBrushes.Black, (16), (y));
      gfx.DrawString(LMP.T("Abbuono"), FontSmall, XBrushes.Black, (17.5), (y));
      gfx.DrawString(LMP.T("Attrav."), FontSmall, XBrushes.Black, (19), (y));

      y += 0.3;

      string subJudice = atleta.SubJudice ? "Sì" : "No";

      gfx.DrawString(subJudice, FontSmall, XBrushes.Black, (14.5), (y));
      gfx.DrawString(Utils.Instance.TsToString(atleta.TempoPenalita), FontTermica10, XBrushes.Black, (16), (y));
      gfx.DrawString(Utils.Instance.TsToString(atleta.TempoAbbuono), FontTermica10, XBrushes.Black, (17.5), (y));
      gfx.DrawString(Utils.Instance.TsToString(atleta.TempoAttraversamenti), FontTermica10, XBrushes.Black, (19), (y));

      y += 0.6;

      gfx.DrawString(LMP.T("Note Auto"), FontSmall, XBrushes.Black, (1.5), (y));
      gfx.DrawString(LMP.T("Note"), FontSmall, XBrushes.Black, (10), (y));

      y += 0.3;

      gfx.DrawString(TruncateString(atleta.NoteAuto, 8.5), FontTermica10, XBrushes.Black, (1.5), (y));
      gfx.DrawString(TruncateString(atleta.Note, 12), FontTermica10, XBrushes.Black, (10), (y));

      y += 1;

     gfx.DrawString(LMP.T("PERCORSO"), FontIntestazioneUnicode, XBrushes.Black, (1.5), (y));
     y += ROW_HEIGHT;

      if (percorso == null)
        gfx.DrawString(LMP.T("Nessun percorso"), FontTermica10, XBrushes.Black, (2.5), (y));
      else
      {
        double x = 1.5;

        // Codes are placed 0.6 cm apart from x 1.5 and wrap to a new line once x passes 20. That
        // gives 31 codes per line, since 1.5 + 0.6 × 31 = 20.1. There is no page break, so long
        // sequences keep extending downward.
        for (ushort p = 0; p < percorso.NumeroPunti; p++)
        {
          gfx.DrawString(percorso.SequenzaPunti[p].ToString(), FontTermica10, XBrushes.Black, (x), (y));
          x += 0.6;

          if (x > 20)
          {
            y += ROW_HEIGHT;
            x = 1.5;
          }
        }
      }

      y += 0.5;

      gfx.DrawString(LMP.T("MODIFICATA"), Font, XBrushes.Black, (1.5), (y));
      y += ROW_HEIGHT;

      {
        double x = 1.5;

        for (ushort p = 0; p < atleta.NumeroPunti; p++)
        {
          gfx.DrawString(atleta.CodicePunto[p].ToString(), FontTermica10, XBrushes.Black, (x), (y));
          x += 0.6;

          if (x > 20)
          {
            y += ROW_HEIGHT;
            x = 1.5;
          }
        }
      }

      y += 0.5;

      gfx.DrawString(LMP.T("ORIGINALE"), FontIntestazioneUnicode, XBrushes.Black, (1.5), (y));
      y += ROW_HEIGHT;

      {
        double x = 1.5;

        for (ushort p = 0; p < tempi.NumeroPunzonature; p++)
        {
          gfx.DrawString(tempi.CodicePunto[p].ToString(), Font, XBrushes.Black, (x), (y));
          x += 0.6;

          if (x > 20)
          {
            y += ROW_HEIGHT;
            x = 1.5;
          }
        }
      }

      PrintPagesNo(Gfxs);

      document.Save(strPercorsoFilePdf);

      return true;
      }
      catch { return false; }

    }

    /// <summary>
    /// Converts a "width" into a character limit of width × 10 and adds an ellipsis beyond that
    /// limit. For example, 5.5 allows 55 characters, so a 60-character club name becomes 55
    /// characters plus "...". Null or empty text yields "".
    /// </summary>
    private string TruncateString(string text, double maxWidth)
    {
      if (string.IsNullOrEmpty(text))
        return "";

      int maxWidthInt = (int)(maxWidth * 10);

      return text.Length > maxWidthInt ? text.Substring(0, maxWidthInt) + "..." : text;
    }


    private void IntestazioneListaPercorsiAtleta(XGraphics gfx, ref double sngY)
    {
      XFont headFont = FontHeader08B;

      gfx.DrawString(LMP.T("Pett."), headFont, XBrushes.Black, (0.5), (sngY));
      gfx.DrawString(LMP.T("Nome"), headFont, XBrushes.Black, (1.4), (sngY));
      gfx.DrawString(LMP.T("Società"), headFont, XBrushes.Black, (5.4), (sngY));
      gfx.DrawString(LMP.T("Categoria"), headFont, XBrushes.Black, (6.6), (sngY));

      gfx.DrawString(LMP.T("Percorso"), headFont, XBrushes.Black, (8.1), (sngY));

      gfx.DrawString(LMP.T("Sequenza"), headFont, XBrushes.Black, (10.6), (sngY));
    }

    /// <summary>
    /// Draws the GPS list header. When the Card2 column is enabled, every column after it moves
    /// right by 1.4 cm.
    /// </summary>
    private void IntestazioneListaAtletiGPS(XGraphics gfx, ref double sngY)
    {
      gfx.DrawString(LMP.T("Pett."), FontTermica10, XBrushes.Black, (1.1), (sngY));
      gfx.DrawString(LMP.T("Card"), FontTermica10, XBrushes.Black, (1.9), (sngY));

      double grigliaCard2 = 0;

      if (MyEngine.Instance.Opzioni.StampaGrigliaCard2)
      {
        grigliaCard2 = 1.4;
        gfx.DrawString(LMP.T("Card2"), FontTermica10, XBrushes.Black, (3.3), (sngY));
      }

      gfx.DrawString(LMP.T("Nome"), FontTermica10, XBrushes.Black, (3.4 + grigliaCard2), (sngY));
      gfx.DrawString(LMP.T("Società"), FontTermica10, XBrushes.Black, (7.9 + grigliaCard2), (sngY));
      gfx.DrawString(LMP.T("Categoria"), FontTermica10, XBrushes.Black, (12.9 + grigliaCard2), (sngY));

      gfx.DrawString(LMP.T("GPS"), FontTermica10, XBrushes.Black, (15.7 + grigliaCard2), (sngY));
    }
    /// <summary>
    /// Lists every distinct control code used by any course, in ascending order, with the number of
    /// distinct codes printed at the foot. All output goes on one page, and it returns false on any
    /// exception.
    /// </summary>
    public bool StampaLanterne(string strPercorsoFilePdf)
    {
      try {
      DateTime dataCreazione = DateTime.Now;

      double posy = (25.6);
      double posx = 2.5;

      string title = LMP.T("LANTERNE USATE");

      PdfDocument document = InizializzaPdf(strPercorsoFilePdf, title);
      PdfPage page = null;
      XGraphics gfx = null;

      CreatePage(document, title, dataCreazione, out page, out gfx);

      // The set removes duplicates, so a control shared by several courses is listed and counted
      // once.
      HashSet<int> listaLanterne = new HashSet<int>();

      foreach (DatiPercorso percorso in Gara.Percorsi.Values)
      {
        for (ushort ap = 0; ap < percorso.NumeroPunti; ++ap)
        {
          int lan = percorso.SequenzaPunti[ap];

          if (!listaLanterne.Contains(lan))
            listaLanterne.Add(lan);
        }
      }

      var list = listaLanterne.ToList();

      list.Sort();

      double yy = (START_Y_AREA_PRINT);

      // Prints the numbers 1 to 40 down the left edge at 0.5 cm spacing, stopping early if
      // STOP_Y_AREA is reached.
      for (int i = 1; i <= 40; i++)
      {
        if (yy > STOP_Y_AREA)
          break;

        gfx.DrawString(i.ToString(), FontTermica10, XBrushes.Black, (1.5), (yy));
        yy += 0.5;
      }

      posy = (START_Y_AREA_PRINT);
      
      // Codes run down a column 0.5 cm apart. When a column fills, the next one starts 1 cm to the
      // right at START_Y_AREA_PRINT.
      foreach (int l in list)
      {
        gfx.DrawString(l.ToString(), FontTermica10, XBrushes.Black, posx, posy);
        posy += 0.5;

        if (posy > STOP_Y_AREA)
        {
          posx += 1.0;
          posy = (START_Y_AREA_PRINT);
        }
      }

     gfx.DrawString(LMP.T("TOT: {0}", listaLanterne.Count), FontTermica10, XBrushes.Black, (2.5), (27));

      PrintPagesNo(Gfxs);

      document.Save(strPercorsoFilePdf);

      return true;
      }
      catch { return false; }
    }

    /// <summary>
    /// Counts how many non-vacant athletes' courses include each control. Codes are printed in
    /// ascending order, each with its count, and "FIN" shows the number of non-vacant athletes. It
    /// returns false on any exception.
    /// </summary>
    public bool StampaLanternePassaggi(string strPercorsoFilePdf)
    {
      try {
      DateTime dataCreazione = DateTime.Now;

      double posy = (25.6);
      double posx = (2.5);

      string title = LMP.T("PASSAGGI LANTERNE");

      PdfDocument document = InizializzaPdf(strPercorsoFilePdf, title); ;
      PdfPage page = null;
      XGraphics gfx = null;

      CreatePage(document, title, dataCreazione, out page, out gfx);

      // Every control that appears in any course gets a zero entry first, so unused controls still
      // appear with 0.
      Dictionary<int, int> dizio = new Dictionary<int, int>();

      foreach (DatiPercorso percorso in Gara.Percorsi.Values)
      {
        for (ushort ap = 0; ap < percorso.NumeroPunti; ++ap)
        {
          int lan = percorso.SequenzaPunti[ap];

          if (!dizio.ContainsKey(lan))
            dizio[lan] = 0;
        }
      }

      int contArrivi = 0;
      DatiPercorso percorso1;

      foreach (DatiAtleta atleta in Gara.Atleti.Values)
      {
        // Only non-vacant athletes are counted. Each counted athlete adds 1 to every control in
        // their course, so a control appearing twice in a course counts twice.
        if (atleta.Vacante == false)
        {
          contArrivi++;
          percorso1 = Gara.GetPercorso(atleta);

          if (percorso1 != null)
          {
            for (ushort ap = 0; ap < percorso1.NumeroPunti; ++ap)
            {
              int lan = percorso1.SequenzaPunti[ap];

              { dizio[lan] = dizio[lan] + 1; }
            }
          }
        }
      }

      List<int> chiavi = new List<int>();
      chiavi.AddRange(dizio.Keys);
      chiavi.Sort();

      posy = (START_Y_AREA_PRINT);

      foreach (int key in chiavi)
      {
        gfx.DrawString(string.Format("{0}", key), FontSmall, XBrushes.Black, (posx), (posy));
        gfx.DrawString(string.Format("{0}", dizio[key]), FontTermica10, XBrushes.Black, (posx + 1.0), (posy));

        posy += 0.5;

        // Columns are 2.5 cm apart, leaving room for the code and its count 1 cm to its right.
        if (posy > STOP_Y_AREA)
        {
          posx += 2.5;
          posy = (START_Y_AREA_PRINT);
        }
      }

      // The "FIN" line takes the next free slot after the last control, using the same code and
      // count positions.
      gfx.DrawString("FIN", FontSmall, XBrushes.Black, (posx), (posy));
      gfx.DrawString(string.Format("{0}", contArrivi), FontTermica10, XBrushes.Black, (posx + 1.0), (posy));


      PrintPagesNo(Gfxs);

      document.Save(strPercorsoFilePdf);

      return true;
      }
      catch { return false; }
    }
  }
}

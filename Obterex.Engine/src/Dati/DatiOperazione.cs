/*
 * Describes a scheduled export job: its kind, interval, output file name and copy targets, local
 * or by FTP. Its fields are saved through the base class's attribute-driven XML writing.
 */
using System;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
  public class DatiOperazione : DatiSalvaBase
  {
    [SaveXml]
    public TypeOperazione Tipo { get; set; }
    [SaveXml]
    public Int32 Tempo { get; set; }
    [SaveXml]
    public String NomeFile { get; set; }
    [SaveXml]
    public Boolean CopiaFile { get; set; }
    [SaveXml]
    public String DestinazioneFile { get; set; }
    [SaveXml]
    public Boolean CopiaFtp { get; set; }
    [SaveXml]
    public String IndirizzoFtp { get; set; }
    [SaveXml]
    public String CartellaFtp { get; set; }
    [SaveXml]
    public String UtenteFtp { get; set; }
    /// <summary>
    /// Only this encrypted form carries SaveXml; PasswordFtp runs values through Encrypt on set and
    /// Decrypt on get.
    /// </summary>
    [SaveXml]
    private string PasswordFtpH { get; set; }
    public string PasswordFtp
    {
      get
      {
        return Decrypt(PasswordFtpH, "KEY_HERE");
      }
      set
      {
        PasswordFtpH = Encrypt(value, "KEY_HERE");
      }
    }
    [SaveXml]
    public string Configurazione { get; set; }
    
    public DateTime Data { get; set; }

    public override string ToString()
    {
      // Tempo is divided by 60 to show minutes, so a Tempo of 90 shows as 1.5 min.
      double minuti = Tempo / 60.0;
      return String.Format("{0} - {1} min{2}{3}", Tipo.ToString(), minuti, CopiaFile ? " - Locale" : "", CopiaFtp ? " - Ftp" : "");
    }

    public DatiOperazione()
    {
      Tipo = TypeOperazione.Excel;
      Tempo = 1;
      Data = new DateTime(2010, 1, 1);
    }

    /// <summary>
    /// Replaces %D with the current date as yyyyMMdd and %T with the time as HHmmss, then adds the
    /// given extension. A null or empty NomeFile is returned as it is, with no extension added.
    /// </summary>
    public String GetNomeFile(String ext)
    {
      string nn = NomeFile;
      if (String.IsNullOrEmpty(nn)) return nn;
      DateTime dt = DateTime.Now;
      nn = nn.Replace("%D", dt.ToString("yyyyMMdd"));
      nn = nn.Replace("%T", dt.ToString("HHmmss"));
      return String.Format("{0}.{1}", nn, ext);
    }
  }
}

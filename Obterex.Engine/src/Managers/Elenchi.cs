using Evnovo;
using ExcelLibrary.CompoundDocumentFormat;
using ExcelLibrary.SpreadSheet;
using Ionic.Zip;
using Obterex.Engine.Dati;
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Xml;

namespace Obterex.Engine.Managers
{
    public class Elenchi : Dati.DatiSalvaBase
    {
        /// <summary>
        /// Usa il database al posto degli elenchi precedenti.
        /// </summary>
        public const bool USA_DATABASE = true;
        /// <summary>
        /// Stringa di connessione.
        /// </summary>
        const string SQL_CONNECTION = "Data Source={0};Version=3;";
        /// <summary>
        /// Istanza della classe elenchi.
        /// </summary>
        public static Elenchi Instance = new Elenchi();
        /// <summary>
        /// Indica se siamo in versione database o elenchi.
        /// </summary>
        public bool UsaDatabase { get; internal set; }

        /// <summary>
        /// Elenco degli atleti divisi per codice nazione.
        /// </summary>
        public Dictionary<string, Dictionary<string, Dati.ElencoAtleta>> Atleti { get; private set; }
        /// <summary>
        /// Elenco delle società divise per codice nazione.
        /// </summary>
        public Dictionary<string, Dictionary<int, Dati.ElencoSocieta>> Societa { get; private set; }
        /// <summary>
        /// Elenco delle nazioni.
        /// </summary>
        public Dictionary<string, Dati.ElencoNazione> Nazioni { get; private set; }
        /// <summary>
        /// Elenco delle Regioni italiane.
        /// </summary>
        Dictionary<string, Dati.ElencoRegione> _Regioni = null;
        public Dictionary<string, Dati.ElencoRegione> Regioni
        {
            get
            {
                if (_Regioni == null)
                { _Regioni = CaricaRegioni(); }
                return _Regioni;
            }
        }

        /// <summary>
        /// Elenco delle liste base.
        /// </summary>
        public Dictionary<string, Dictionary<string, Dati.ElencoListaBase>> ListeBase { get; private set; }

        /// <summary>
        /// Elenco delle sottoclassifiche.
        /// </summary>
        List<Dati.DatiSottoclassifica> _SottoClassifiche = null;
        public List<Dati.DatiSottoclassifica> SottoClassifiche
        {
            get
            {
                if (_SottoClassifiche == null)
                {
                    try
                    {
                        _SottoClassifiche = CaricaSottoClassifiche(FileSottoClassifiche);
                    }
                    catch
                    {
                        _SottoClassifiche = new List<Dati.DatiSottoclassifica>();
                    }
                }
                return _SottoClassifiche;
            }
        }

        /// <summary>
        /// Percorso del file con archiviati gli elenchi delle nazionali.
        /// </summary>
        public string FileNazioni { get { return MyEngine.Instance.FileNazioni; } }
        /// <summary>
        /// Percorso del file con archiviati gli atleti.
        /// </summary>
        public string FileAtleti { get { return MyEngine.Instance.FileAtleti; } }
        /// <summary>
        /// Percorso del file con archiviati gli elenchi delle società.
        /// </summary>
        public string FileSocieta { get { return MyEngine.Instance.FileSocieta; } }
        /// <summary>
        /// Percorso del file con archiviati gli elenchi delle liste base.
        /// </summary>
        public string FileListeBase { get { return MyEngine.Instance.FileListeBase; } }
        /// <summary>
        /// Percorso dle file con archiviati gli elenchi delle sottoclassifiche.
        /// </summary>
        public string FileSottoClassifiche { get { return MyEngine.Instance.FileSottoclassifiche; } }
        public string Database { get { return MyEngine.Instance.DBElenchi; } }

        AutoCompleteStringCollection _AutoCompleteAtleti = null;
        AutoCompleteStringCollection _AutoCompleteSocieta = null;

        /// <summary>
        /// Lista con gli atleti (nome cognome + tessera) da utilizzare come suggerimenti nelle combo.
        /// </summary>
        [Obsolete("GetAutoCompleteAtleti")]
        public AutoCompleteStringCollection AutoCompleteAtleti
        {
            get
            {
                if (_AutoCompleteAtleti == null)
                {
                    _AutoCompleteAtleti = new AutoCompleteStringCollection();
                    foreach (ElencoAtleta a in GetAtleti("ITA").Values)
                    {
                        _AutoCompleteAtleti.Add(a.GetNome());
                    }
                }
                return _AutoCompleteAtleti;
            }
        }
        [Obsolete("GetAutoCompleteSocieta")]
        public AutoCompleteStringCollection AutoCompleteSocieta
        {
            get
            {
                if (_AutoCompleteSocieta == null)
                {
                    _AutoCompleteSocieta = new AutoCompleteStringCollection();
                    foreach (ElencoSocieta s in GetSocieta("ITA").Values)
                    {
                        _AutoCompleteSocieta.Add(s.Nome);
                    }
                }
                return _AutoCompleteSocieta;
            }
        }
        public IEnumerable<Dati.ElencoNazione> NazioniAtleti
        {
            get
            {
                foreach (string naz in Atleti.Keys)
                {
                    Dati.ElencoNazione c;
                    if (!Nazioni.TryGetValue(naz, out c))
                    {
                        yield return new Dati.ElencoNazione
                        {
                            Codice = naz
                        };
                    }
                    else
                    {
                        yield return c;
                    }
                }
            }
        }
        public IEnumerable<Dati.ElencoNazione> NazioniSocieta
        {
            get
            {
                foreach (string naz in Societa.Keys)
                {
                    Dati.ElencoNazione c;
                    if (!Nazioni.TryGetValue(naz, out c))
                    {
                        yield return new Dati.ElencoNazione
                        {
                            Codice = naz
                        };
                    }
                    else
                    {
                        yield return c;
                    }
                }
            }
        }


        /// <summary>
        /// Costruttore.
        /// </summary>
        public Elenchi()
        {
            UsaDatabase = USA_DATABASE;

            Nazioni = new Dictionary<string, Dati.ElencoNazione>();
            Atleti = new Dictionary<string, Dictionary<string, Dati.ElencoAtleta>>();
            Societa = new Dictionary<string, Dictionary<int, Dati.ElencoSocieta>>();
            ListeBase = new Dictionary<string, Dictionary<string, Dati.ElencoListaBase>>();
            CaricaElenchi();
        }

        #region "AUTOCOMPLETE"
        Dictionary<string, AutoCompleteStringCollection> AutoCompleteCacheAtleti = new Dictionary<string, AutoCompleteStringCollection>();
        Dictionary<string, AutoCompleteStringCollection> AutoCompleteCacheSocieta = new Dictionary<string, AutoCompleteStringCollection>();
        Dictionary<string, List<string>> Omonimi = new Dictionary<string, List<string>>();
        #endregion

        /// <summary>
        /// Torna una lista con i codici delle nazioni società caricate.
        /// </summary>
        /// <returns></returns>
        public List<string> GetNazioniSocieta()
        {
            List<string> ret = new List<string>();
            ret.AddRange(Societa.Keys);
            return ret;
        }

        /// <summary>
        /// Legge l'elenco delle società disponibili per la nazione specificata.
        /// </summary>
        /// <param name="codiceNazione">Codice della nazione.</param>
        /// <returns>Società disponibili per la nazione specificata.</returns>
        public Dictionary<int, Dati.ElencoSocieta> GetSocieta(string codiceNazione)
        {
            if (Societa.ContainsKey(codiceNazione))
            {
                return Societa[codiceNazione];
            }
            return new Dictionary<int, Dati.ElencoSocieta>();
        }
        /// <summary>
        /// Legge l'elenco degli atleti disponibili per la nazione specificata.
        /// </summary>
        /// <param name="codiceNazione">Codice della nazione.</param>
        /// <returns>Atleti disponibili per la nazione specificata.</returns>
        public Dictionary<string, Dati.ElencoAtleta> GetAtleti(string codiceNazione)
        {
            if (Atleti.ContainsKey(codiceNazione))
            {
                return Atleti[codiceNazione];
            }
            return new Dictionary<string, Dati.ElencoAtleta>();
        }

        /// <summary>
        /// Legge il nome dell'atleta dal codice specificato.
        /// </summary>
        /// <param name="codice">Codice dell'atleta di cui cercare il nome.</param>
        /// <param name="nazione">Nazione di provenienza dell'atleta.</param>
        /// <returns>Nome e cognome dell'atleta.</returns>
        [Obsolete("Usare GetNomeAtleta(codice, nazione, out nome, out cognome)")]
        public string GetNomeAtleta(string codice, string nazione)
        {
            ElencoAtleta at = GetAtleta(codice, nazione);
            if (at != null)
            { return at.GetNome(); }
            return "";
        }

        public void GetNomeAtleta(string codice, string nazione, out string nome, out string cognome)
        {
            nome = "";
            cognome = "";
            ElencoAtleta at = GetAtleta(codice, nazione);
            if (at != null)
            {
                nome = at.Nome;
                cognome = at.Cognome;
                return;
            }
        }

        /// <summary>
        /// Legge l'atleta dal codice specificato.
        /// </summary>
        /// <param name="codice">Codice dell'atleta</param>
        /// <param name="nazione">Nazione di provenienza dell'atleta.</param>
        /// <returns>Dati degli atleta.</returns>
        public ElencoAtleta GetAtleta(string codice, string nazione)
        {
            if (string.IsNullOrEmpty(codice) || string.IsNullOrEmpty(nazione))
            {
                return null;
            }
            Dictionary<string, ElencoAtleta> Atleti = GetAtleti(nazione);
            if (Atleti.ContainsKey(codice))
            {
                return Atleti[codice];
            }
            else
            {
                codice = codice.ToUpper();
                if (Atleti.ContainsKey(codice))
                {
                    return Atleti[codice];
                }
                codice = codice.ToLower();
                if (Atleti.ContainsKey(codice))
                {
                    return Atleti[codice];
                }
                return null;
            }

        }
        /// <summary>
        /// Legge il nome della società dal codice specficato.
        /// </summary>
        /// <param name="codice">Codice della società.</param>
        /// <param name="nazione">Nazione a cui appartiene la società.</param>
        /// <returns>Nome della società.</returns>
        public string GetNomeSocieta(int codice, string nazione)
        {
            Dictionary<int, ElencoSocieta> Soc = GetSocieta(nazione);
            if (Soc.ContainsKey(codice))
            {
                return Soc[codice].Nome;
            }
            return "";
        }

        #region "CARICAMENTO ELENCHI DA FILE (MSOFFICE)"
        /// <summary>
        /// Carica gli elenchi delle nazioni partecipanti.
        /// </summary>
        public void CaricaNazioni()
        {
            // Verifica che il file esista
            if (!File.Exists(FileNazioni))
            {
                return;
            }

            // Svuoto l'elenco delle nazioni prima di cominciare
            Nazioni.Clear();

            // Apre un documento compound
            CompoundDocument doc;
            try
            {
                doc = CompoundDocument.Open(FileNazioni);
            }
            catch
            {
                return;
            }
            // Legge lo stream del workbook
            byte[] blockAdd = doc.GetStreamData("Workbook");
            doc.Close();
            if (blockAdd == null)
            {
                return;
            }
            Workbook wb = null;

            // Decodifica il workbook
            using (MemoryStream ms = new MemoryStream(blockAdd))
            {
                using (MemoryStream ms2 = new MemoryStream(blockAdd))
                {
                    wb = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(ms2);
                }
            }
            // Verifica che il Workbook esista e abbia almeno un foglio
            if (wb == null || wb.Worksheets == null || wb.Worksheets.Count <= 0)
            {
                return;
            }

            // Seleziona il primo foglio
            Worksheet ws = wb.Worksheets[0];
            if (ws == null)
            {
                return;
            }
            // Cicla tutte le righe del foglio (saltando la prima che contiene le intestazioni)
            for (int i = ws.Cells.FirstRowIndex + 1; i <= ws.Cells.LastRowIndex; i++)
            {
                // Inizializza l'atleta
                Dati.ElencoNazione at = new Dati.ElencoNazione();
                // Legge la riga
                Row r = ws.Cells.GetRow(i);
                // Legge la colonna del codice
                Cell cell = r.GetCell(0);
                at.Codice = cell.Value.ToString();
                //Legge la colonna del nome
                cell = r.GetCell(1);
                at.Nome = cell.Value.ToString();

                // Aggiungo l'atleta all'elenco.
                Nazioni[at.Codice] = at;
            }
        }

        /// <summary>
        /// Carica gli elenchi degli atleti delle nazioni partecipanti.
        /// </summary>
        public void CaricaAtleti()
        {
            // Verifica che il file esista.
            if (!File.Exists(FileAtleti))
            {
                return;
            }

            // Svuoto l'elenco degli atleti prima di cominciare.
            Atleti.Clear();

            // Apre un documento compound.
            CompoundDocument doc;
            try
            {
                doc = CompoundDocument.Open(FileAtleti);
            }
            catch
            {
                return;
            }
            // Legge lo stream del workbook
            byte[] blockAdd = doc.GetStreamData("Workbook");
            doc.Close();
            if (blockAdd == null)
            {
                return;
            }
            Workbook wb = null;

            // Decodifica il workbook
            using (MemoryStream ms = new MemoryStream(blockAdd))
            {
                using (MemoryStream ms2 = new MemoryStream(blockAdd))
                {
                    wb = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(ms2);
                }
            }
            // Verifica che il Workbook esista e abbia almeno un foglio
            if (wb == null || wb.Worksheets == null || wb.Worksheets.Count <= 0)
            {
                return;
            }

            foreach (Worksheet ws in wb.Worksheets)
            {
                if (string.Compare(ws.Name, "empty", true) != 0)
                {
                    // Inizializza qui ogni elenco.
                    Dictionary<string, ElencoAtleta> elenco = new Dictionary<string, ElencoAtleta>();
                    // Cicla tutte le righe del foglio (saltando la prima che contiene le intestazioni)

                    for (int i = ws.Cells.FirstRowIndex + 1; i <= ws.Cells.LastRowIndex; i++)
                    {
                        // Inizializza l'atleta
                        Dati.ElencoAtleta at = new Dati.ElencoAtleta();
                        // Legge la riga
                        Row r = ws.Cells.GetRow(i);
                        // Legge la colonna del codice
                        Cell cell = r.GetCell(0);
                        at.Tessera = cell.StringValue;
                        // Legge la colonna del cognome
                        cell = r.GetCell(1);
                        at.Cognome = cell.StringValue;
                        // Legge la colonna del nome
                        cell = r.GetCell(2);
                        at.Nome = cell.StringValue;
                        //Legge la colonna della data
                        cell = r.GetCell(3);
                        at.Data = cell.DateTimeValue;
                        //Legge la colonna del cartellino elettronico
                        cell = r.GetCell(4);
                        at.CalleRo = Evnovo.Utils.Instance.ConvertTo(cell.StringValue);
                        //Legge la colonna del codice società
                        cell = r.GetCell(5);
                        at.CodiceSocieta = Evnovo.Utils.Instance.ConvertTo(cell.StringValue);
                        //Legge la colonna della sigla della nazione
                        cell = r.GetCell(6);
                        at.Nazione = cell.StringValue;
                        //Legge la colonna delle note
                        cell = r.GetCell(7);
                        at.Note = cell.StringValue;

                        // Aggiungo l'atleta all'elenco.
                        elenco[at.Tessera] = at;
                    }
                    Atleti[ws.Name] = elenco;
                }
            }
        }

        /// <summary>
        /// Carica gli elenchi delle società partecipanti.
        /// </summary>
        public void CaricaSocieta()
        {
            // Verifica che il file esista.
            if (!File.Exists(FileSocieta))
            {
                return;
            }

            // Svuoto l'elenco delle società prima di partire.
            Societa.Clear();

            // Apre un documento compound.
            CompoundDocument doc;
            try
            {
                doc = CompoundDocument.Open(FileSocieta);
            }
            catch
            {
                return;
            }

            // Legge lo stream del workbook
            byte[] blockAdd = doc.GetStreamData("Workbook");
            doc.Close();
            if (blockAdd == null)
            {
                return;
            }
            Workbook wb = null;

            // Decodifica il workbook
            using (MemoryStream ms = new MemoryStream(blockAdd))
            {
                using (MemoryStream ms2 = new MemoryStream(blockAdd))
                {
                    wb = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(ms2);
                }
            }
            // Verifica che il Workbook esista e abbia almeno un foglio
            if (wb == null || wb.Worksheets == null || wb.Worksheets.Count <= 0)
            {
                return;
            }

            foreach (Worksheet ws in wb.Worksheets)
            {
                if (string.Compare(ws.Name, "empty", true) != 0)
                {
                    // Inizializza qui ogni elenco.
                    Dictionary<int, ElencoSocieta> elenco = new Dictionary<int, ElencoSocieta>();

                    // Inizializzo l'elenco e inserisco la società fittizia con codice 0.
                    Dati.ElencoSocieta so = new Dati.ElencoSocieta();
                    so.Codice = 0;
                    so.Nome = "Senza Società";
                    so.Nazione = ws.Name;
                    elenco[0] = so;

                    // Cicla tutte le righe del foglio (saltando la prima che contiene le intestazioni)
                    for (int i = ws.Cells.FirstRowIndex + 1; i <= ws.Cells.LastRowIndex; i++)
                    {
                        // Inizializza l'atleta
                        Dati.ElencoSocieta s = new Dati.ElencoSocieta();
                        // Legge la riga
                        Row r = ws.Cells.GetRow(i);
                        // Legge la colonna del codice
                        Cell cell = r.GetCell(0);
                        s.Codice = Evnovo.Utils.Instance.ConvertTo(cell.StringValue);
                        // Legge la colonna del cognome
                        cell = r.GetCell(1);
                        s.Nome = cell.StringValue;
                        s.Nazione = ws.Name;
                        // Aggiungo la società all'elenco.
                        elenco[s.Codice] = s;
                    }

                    elenco[0] = so;

                    Societa[ws.Name] = elenco;
                }
            }
        }

        /// <summary>
        /// Carica gli elenchi delle posizioni negli elenchi base.
        /// </summary>
        public void CaricaListeBase()
        {
            // Svuoto gli elenchi prima di partire.
            ListeBase.Clear();
            // Apre un documento compound.
            CompoundDocument doc;
            try
            {
                doc = CompoundDocument.Open(FileListeBase);
            }
            catch
            {
                return;
            }
            // Legge lo stream del workbook
            byte[] blockAdd = doc.GetStreamData("Workbook");
            doc.Close();
            if (blockAdd == null)
            {
                return;
            }
            Workbook wb = null;

            // Decodifica il workbook
            using (MemoryStream ms = new MemoryStream(blockAdd))
            {
                using (MemoryStream ms2 = new MemoryStream(blockAdd))
                {
                    wb = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(ms2);
                }
            }
            // Verifica che il Workbook esista e abbia almeno un foglio
            if (wb == null || wb.Worksheets == null || wb.Worksheets.Count <= 0)
            {
                return;
            }

            foreach (Worksheet ws in wb.Worksheets)
            {
                if (string.Compare(ws.Name, "empty", true) != 0)
                {
                    // Inizializzo l'elenco
                    Dictionary<string, ElencoListaBase> elenco = new Dictionary<string, ElencoListaBase>();

                    // Cicla tutte le righe del foglio (saltando la prima che contiene le intestazioni)
                    for (int i = ws.Cells.FirstRowIndex + 1; i <= ws.Cells.LastRowIndex; i++)
                    {
                        // Inizializza l'atleta
                        Dati.ElencoListaBase lb = new Dati.ElencoListaBase();
                        // Legge la riga
                        Row r = ws.Cells.GetRow(i);
                        // Legge la colonna del codice
                        Cell cell = r.GetCell(0);
                        lb.Posizione = Evnovo.Utils.Instance.ConvertTo(cell.StringValue, 0);
                        // Legge la colonna del cognome
                        cell = r.GetCell(1);
                        lb.Tessera = cell.StringValue;
                        if (!string.IsNullOrEmpty(lb.Tessera))
                        {
                            lb.Tessera = lb.Tessera.ToUpper();
                        }
                        //Legge la colonna del nome
                        cell = r.GetCell(2);
                        lb.Nome = cell.StringValue;
                        //Legge la colonna dei punti
                        cell = r.GetCell(3);
                        lb.Punti = Evnovo.Utils.Instance.ConvertTo(cell.StringValue, 0d);

                        // Aggiungo la società all'elenco.
                        elenco[lb.Tessera] = lb;
                    }

                    ListeBase[ws.Name] = elenco;
                }
            }
        }

        /// <summary>
        /// Carica un file di output delle sotto-classifiche.
        /// </summary>
        /// <param name="file">File da cui leggere.</param>
        /// <returns>Elenco delle sotto classifiche lette.</returns>
        public List<DatiSottoclassifica> CaricaSottoClassifiche(string file)
        {
            List<DatiSottoclassifica> ret = new List<DatiSottoclassifica>();

            // Se il file non esiste, torna l'elenco vuoto senza fare nulla.
            if (!File.Exists(file))
            {
                return ret;
            }

            // Prepara il documento XML e lo carica
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            // Cicla ogni sotto classifica
            foreach (XmlNode n in doc.SelectNodes("scs/sc"))
            {
                DatiSottoclassifica sc = new DatiSottoclassifica();
                sc.FromXml(n);
                ret.Add(sc);
            }

            // Torna l'elenco
            return ret;
        }

        /// <summary>
        /// Salva un file di output delle sottoclassifiche.
        /// </summary>
        public void SalvaSottoclassifiche()
        {
            SalvaSottoclassifiche(FileSottoClassifiche);
        }

        /// <summary>
        /// Salva un file di output delle sottoclassifiche.
        /// </summary>
        /// <param name="file">File in cui salvare.</param>
        public void SalvaSottoclassifiche(string file)
        {
            // Legge l'XML Writer
            XmlWriter w = GetWriter(file);

            // Scrive il documento e il primo nodo.
            w.WriteStartDocument(true);
            w.WriteStartElement("scs");

            // Cicla ogni sotto classifica
            foreach (DatiSottoclassifica sc in SottoClassifiche)
            {
                sc.ToXml(w);
            }

            // Chiude il documento.
            w.WriteEndElement();
            w.WriteEndDocument();
            w.Close();
        }

        #endregion

        #region "CARICAMENTO ELENCHI DA DB"
        /// <summary>
        /// Carica gli elenchi delle nazioni partecipanti.
        /// </summary>
        public void CaricaNazioniDB()
        {
            // Svuoto l'elenco delle nazioni prima di cominciare
            Nazioni.Clear();

            SQLiteConnection cnx = GetConnection();
            try
            {
                cnx.Open();
                SQLiteCommand c = new SQLiteCommand("select * from [Nations] order by [Code]", cnx);
                SQLiteDataReader rdr = c.ExecuteReader();
                while (rdr.Read())
                {
                    Dati.ElencoNazione nz = new ElencoNazione(rdr);
                    Nazioni[nz.Codice] = nz;
                }
            }
            catch
            {
                throw;
            }
            finally
            {
                try
                {
                    cnx.Close();
                }
                catch { }
            }
            // Se non trova l'italia me la definisco io
            if (!Nazioni.ContainsKey("ITA"))
            {
                Dati.ElencoNazione n = new ElencoNazione();
                n.Codice = "ITA";
                n.Nome = "Italia";
                Nazioni["ITA"] = n;
            }
        }

        /// <summary>
        /// Carica gli elenchi delle società partecipanti.
        /// </summary>
        public void CaricaSocietaDB()
        {
            // Svuoto l'elenco delle società prima di partire.
            Societa.Clear();

            SQLiteConnection cnx = GetConnection();
            try
            {
                cnx.Open();
                SQLiteCommand c = new SQLiteCommand("select * from [Teams] order by [Code]", cnx);
                SQLiteDataReader rdr = c.ExecuteReader();

                while (rdr.Read())
                {
                    Dati.ElencoSocieta s = new ElencoSocieta(rdr);
                    Dictionary<int, Dati.ElencoSocieta> l;
                    if (!Societa.TryGetValue(s.Nazione, out l))
                    {
                        l = new Dictionary<int, Dati.ElencoSocieta>();
                        Societa.Add(s.Nazione, l);
                    }
                    l[s.Codice] = s;
                }
            }
            catch
            {
                throw;
            }
            finally
            {
                try { cnx.Close(); } catch { }
            }
            AggiungiSenzaSocieta();
            // Se non trova nulla faccio almeno l'italia
            if (Societa.Count <= 0)
            { Societa["ITA"] = new Dictionary<int, ElencoSocieta>(); }
        }

        /// <summary>
        /// Carica gli elenchi degli atleti delle nazioni partecipanti.
        /// </summary>
        public void CaricaAtletiDB()
        {
            // Svuoto l'elenco degli atleti prima di cominciare.
            Atleti.Clear();

            SQLiteConnection cnx = GetConnection();
            try
            {
                cnx.Open();
                SQLiteCommand c = new SQLiteCommand("select * from [Athletes] order by [Code]", cnx);
                SQLiteDataReader rdr = c.ExecuteReader();
                while (rdr.Read())
                {
                    Dati.ElencoAtleta a = new ElencoAtleta(rdr);
                    Dictionary<string, ElencoAtleta> l;
                    if (!Atleti.TryGetValue(a.NazioneDB, out l))
                    {
                        l = new Dictionary<string, ElencoAtleta>();
                        Atleti.Add(a.NazioneDB, l);
                    }
                    l[a.Tessera] = a;
                }
            }
            catch
            {
                throw;
            }
            finally
            {
                try { cnx.Close(); } catch { }
            }
            // Se non trova nulla faccio almeno l'italia
            if (Atleti.Count <= 0)
            { Atleti["ITA"] = new Dictionary<string, ElencoAtleta>(); }
        }

        /// <summary>
        /// Salva gli elenchi delle nazioni sul DB.
        /// </summary>
        public void SalvaNazioniDB()
        {
            SQLiteConnection cnx = GetConnection();
            try
            {
                cnx.Open();
                // Faccio pulizia dei dati precedenti
                SQLiteCommand c = new SQLiteCommand("delete from [Nations]", cnx);
                c.ExecuteNonQuery();
                c = new SQLiteCommand("delete from sqlite_sequence where name='Nations'", cnx);
                c.ExecuteNonQuery();

                StringBuilder w = new StringBuilder();
                w.Append("insert INTO [Nations] ([Code], [Name]) values ");
                if (Nazioni.Count <= 0) return;

                bool first = true;
                foreach (ElencoNazione n in Nazioni.Values)
                {
                    if (first)
                    { first = false; }
                    else
                    { w.Append(","); }
                    w.Append(n.GetSQLValues());
                }
                c = new SQLiteCommand(w.ToString(), cnx);
                c.ExecuteNonQuery();

            }
            catch
            {
                throw;
            }
            finally
            {
                try { cnx.Close(); } catch { }
            }
        }

        /// <summary>
        /// Salva gli elenchi delle società sul DB.
        /// </summary>
        public void SalvaSocietaDB()
        {
            SQLiteConnection cnx = GetConnection();
            try
            {
                cnx.Open();
                // Faccio pulizia dei dati precedenti
                SQLiteCommand c = new SQLiteCommand("delete from [Teams]", cnx);
                c.ExecuteNonQuery();
                c = new SQLiteCommand("delete from sqlite_sequence where name='Teams'", cnx);
                c.ExecuteNonQuery();
                foreach (Dictionary<int, ElencoSocieta> items in Societa.Values)
                {
                    if (items.Count > 0)
                    {
                        bool first = true;
                        StringBuilder w = new StringBuilder();
                        w.AppendFormat("{0} values ", "insert into [Teams] ([Nation], [Code], [Name], [Iof], [Phone], [Mail], [Region])");
                        foreach (ElencoSocieta s in items.Values)
                        {
                            if (first)
                            { first = false; }
                            else
                            { w.Append(","); }
                            w.Append(s.GetSQLValues());
                        }
                        c = new SQLiteCommand(w.ToString(), cnx);
                        c.ExecuteNonQuery();
                    }
                }
            }
            catch
            {
                throw;
            }
            finally
            {
                try { cnx.Close(); } catch { }
            }
        }

        /// <summary>
        /// Salva gli elenchi degli atleti sul DB.
        /// </summary>
        public void SalvaAtletiDB()
        {
            SQLiteConnection cnx = GetConnection();
            try
            {
                cnx.Open();
                // Faccio pulizia dei dati precedenti
                SQLiteCommand c = new SQLiteCommand("delete from [Athletes]", cnx);
                c.ExecuteNonQuery();
                c = new SQLiteCommand("delete from sqlite_sequence where name='Athletes'", cnx);
                c.ExecuteNonQuery();
                // Scrive 100 atleti al volta
                foreach (Dictionary<string, Dati.ElencoAtleta> atleti in Atleti.Values)
                {
                    if (atleti.Count > 0)
                    {
                        var ll = new List<ElencoAtleta>();
                        ll.AddRange(atleti.Values);
                        for (int i = 0; i < ll.Count; i += 100)
                        {
                            int fi = i + 100;
                            if (fi >= ll.Count)
                            { fi = ll.Count; }
                            WriteAtleti(cnx, ll.GetRange(i, fi - i));
                        }
                    }
                }
            }
            catch
            {
                throw;
            }
            finally
            {
                try { cnx.Close(); } catch { }
            }
        }

        private void WriteAtleti(SQLiteConnection cnx, List<ElencoAtleta> atleti)
        {
            bool first = true;
            StringBuilder w = new StringBuilder();
            w.AppendFormat("{0} values ", "insert into [Athletes] ([DBNat], [Code], [Surname], [Name], [Date], [Card], [Nat], [TeamNat], [TeamCode], [Sex], [Ago], [Iof], [Note])");
            foreach (ElencoAtleta a in atleti)
            {
                if (first)
                { first = false; }
                else
                { w.Append(","); }
                w.Append(a.GetSQLValues());
            }
            SQLiteCommand c = new SQLiteCommand(w.ToString(), cnx);
            c.ExecuteNonQuery();
        }

        #endregion

        /// <summary>
        /// Elimina gli elenchi azzerandoli.
        /// </summary>
        public void ResetElenchi()
        {
            try
            {
                // Svuota gli autocompleti
                _AutoCompleteAtleti = null;
                _AutoCompleteSocieta = null;

                if (File.Exists(FileNazioni))
                { File.Delete(FileNazioni); }
                if (File.Exists(FileSocieta))
                { File.Delete(FileSocieta); }
                if (File.Exists(FileAtleti))
                { File.Delete(FileAtleti); }
                if (File.Exists(FileListeBase))
                { File.Delete(FileListeBase); }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            try
            {
                if (File.Exists(Database))
                {
                    try
                    {
                        //Svuota il database non cancellandolo perchè sempre in uso
                        DeleteAllDB();
                    }
                    catch
                    {
                        File.Delete(Database);
                    }
                }
            }
            catch
            {
                throw;
            }
            MyEngine.Instance.CreaCartelleDati();
            MyEngine.Instance.DatabaseNuovo = false;
            CaricaElenchi();
        }

        /// <summary>
        /// Crea un pacchetto con gli elenchi attualmente in memoria.
        /// </summary>
        /// <param name="file"></param>
        public void CreaBackupElenchi(string file)
        {
            using (ZipFile arc = new ZipFile())
            {
                if (UsaDatabase)
                {
                    if (File.Exists(Database))
                    { arc.AddFile(Database, ""); }
                }
                else
                {
                    if (File.Exists(FileNazioni))
                    { arc.AddFile(FileNazioni, ""); }
                    if (File.Exists(FileSocieta))
                    { arc.AddFile(FileSocieta, ""); }
                    if (File.Exists(FileAtleti))
                    { arc.AddFile(FileAtleti, ""); }
                }
                if (File.Exists(FileListeBase))
                { arc.AddFile(FileListeBase, ""); }
                if (File.Exists(MyEngine.Instance.FileWRE))
                { arc.AddFile(MyEngine.Instance.FileWRE, ""); }
                arc.Save(file);
            }
        }

        /// <summary>
        /// Apre un pacchetto di elenchi.
        /// </summary>
        /// <param name="path">Percorso del file da aprire.</param>
        public void ApriBackupElenchi(string path)
        {
            string tmp = Utils.Instance.GetTempPathGuid();
            using (ZipFile arc = ZipFile.Read(path))
            {
                arc.ExtractAll(tmp, ExtractExistingFileAction.OverwriteSilently);
            }
            string sn = Path.Combine(tmp, "Naz.xls");
            if (File.Exists(sn))
            { File.Copy(sn, this.FileNazioni, true); }
            sn = Path.Combine(tmp, "Soc.xls");
            if (File.Exists(sn))
            { File.Copy(sn, this.FileSocieta, true); }
            sn = Path.Combine(tmp, "Atleti.xls");
            if (File.Exists(sn))
            { File.Copy(sn, this.FileAtleti, true); }
            sn = Path.Combine(tmp, "Lb.xls");
            if (File.Exists(sn))
            { File.Copy(sn, this.FileListeBase, true); }
            sn = Path.Combine(tmp, Path.GetFileName(MyEngine.Instance.FileWRE));
            if (File.Exists(sn))
            { File.Copy(sn, MyEngine.Instance.FileWRE, true); }
            sn = Path.Combine(tmp, "Database.db3");
            if (File.Exists(sn))
            { File.Copy(sn, this.Database, true); }
            CaricaElenchi();
            try
            { Directory.Delete(tmp, true); }
            catch
            { }
        }

        /// <summary>
        /// Carica gli elenchi comprensivi di atleti, società, nazioni e liste base.
        /// </summary>
        void CaricaElenchi()
        {
            bool dbrm = UsaDatabase;
            if (MyEngine.Instance.DatabaseNuovo)
            { dbrm = false; }
            try
            {
                if (dbrm)
                {
                    CaricaNazioniDB();
                }
                else
                {
                    CaricaNazioni();
                }
            }
            catch { }
            try
            {
                if (dbrm)
                {
                    CaricaAtletiDB();
                }
                else
                {
                    CaricaAtleti();
                }
            }
            catch { }
            try
            {
                if (dbrm)
                {
                    CaricaSocietaDB();
                }
                else
                {
                    CaricaSocieta();
                }
            }
            catch { }
            try { CaricaListeBase(); }
            catch { }
            try
            {
                if (MyEngine.Instance.DatabaseNuovo)
                {
                    MyEngine.Instance.DatabaseNuovo = false;
                    Evnovo.Utils.Instance.SaveResourceFile(GetType().Assembly, "Obterex.Engine.Database.Database.db3", MyEngine.Instance.DBElenchi);
                    SalvaAtletiDB();
                    SalvaNazioniDB();
                    SalvaSocietaDB();
                }
            }
            catch (Exception ex)
            { Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, "Si è verificato un errore inaspettato.", ex); }
        }

        /// <summary>
        /// Dato un codice elenco da passare alla GetAtleti o alla GetSocieta, 
        /// torna un'elenco di tutti i codici validi come argomento (compreso quello in ingresso).
        /// </summary>
        /// <returns></returns>
        public List<string> GetElenchiDisponibili()
        {
            List<string> l = new List<string>();
            foreach (string v in Atleti.Keys)
            {
                l.Add(v);
            }
            foreach (string v in Societa.Keys)
            {
                if (!l.Contains(v))
                { l.Add(v); }
            }
            return l;
        }

        /// <summary>
        /// Da la lista per l'autocompletamento dei nomi in base all'elenco a cui punta key.
        /// </summary>
        /// <returns></returns>
        public AutoCompleteStringCollection GetAutoCompleteAtleti(string key)
        {
            if (!AutoCompleteCacheAtleti.ContainsKey(key))
            {
                Omonimi[key] = new List<string>();
                AutoCompleteStringCollection l = new AutoCompleteStringCollection();
                if (!Atleti.ContainsKey(key))
                { return l; }
                foreach (ElencoAtleta a in GetAtleti(key).Values)
                {
                    string s = a.GetNome();
                    if (l.Contains(s))
                    { Omonimi[key].Add(s.ToLowerInvariant()); }
                    else
                    { l.Add(s); }
                }
                AutoCompleteCacheAtleti[key] = l;
            }
            return AutoCompleteCacheAtleti[key];
        }

        public List<string> GetOmonimi(string key)
        {
            if (Omonimi.ContainsKey(key))
            {
                return Omonimi[key];
            }
            return new List<string>();
        }

        /// <summary>
        /// Da la lista per l'autocompletamento dei nomi in base all'elenco a cui punta key.
        /// </summary>
        /// <returns></returns>
        public AutoCompleteStringCollection GetAutoCompleteSocieta(string key)
        {
            if (!AutoCompleteCacheSocieta.ContainsKey(key))
            {
                AutoCompleteStringCollection l = new AutoCompleteStringCollection();
                if (!Societa.ContainsKey(key))
                { return l; }
                foreach (ElencoSocieta s in GetSocieta(key).Values)
                {
                    l.Add(s.Nome);
                }
                AutoCompleteCacheSocieta[key] = l;
            }
            return AutoCompleteCacheSocieta[key];
        }

        public void ResetAutoComplete()
        {
            AutoCompleteCacheAtleti.Clear();
            AutoCompleteCacheSocieta.Clear();
        }

        #region "Regioni"
        Dictionary<string, Dati.ElencoRegione> CaricaRegioni()
        {
            Dictionary<string, Dati.ElencoRegione> ret = new Dictionary<string, ElencoRegione>();
            ret["AA"] = new ElencoRegione { Codice = "AA", Nome = "Alto Adige" };
            ret["AB"] = new ElencoRegione { Codice = "AB", Nome = "Abruzzo" };
            ret["BA"] = new ElencoRegione { Codice = "BA", Nome = "Basilicata" };
            ret["CL"] = new ElencoRegione { Codice = "CL", Nome = "Calabria" };
            ret["CP"] = new ElencoRegione { Codice = "CP", Nome = "Campania" };
            ret["EM"] = new ElencoRegione { Codice = "EM", Nome = "Emilia Romagna" };
            ret["FR"] = new ElencoRegione { Codice = "FR", Nome = "Friuli Venezia Giulia" };
            ret["LB"] = new ElencoRegione { Codice = "LB", Nome = "Lombardia" };
            ret["LI"] = new ElencoRegione { Codice = "LI", Nome = "Liguria" };
            ret["LZ"] = new ElencoRegione { Codice = "LZ", Nome = "Lazio" };
            ret["MA"] = new ElencoRegione { Codice = "MA", Nome = "Marche" };
            ret["MO"] = new ElencoRegione { Codice = "MO", Nome = "Molise" };
            ret["PI"] = new ElencoRegione { Codice = "PI", Nome = "Piemonte" };
            ret["PU"] = new ElencoRegione { Codice = "PU", Nome = "Puglia" };
            ret["SA"] = new ElencoRegione { Codice = "SA", Nome = "Sardegna" };
            ret["SI"] = new ElencoRegione { Codice = "SI", Nome = "Sicilia" };
            ret["TN"] = new ElencoRegione { Codice = "TN", Nome = "Trentino" };
            ret["TO"] = new ElencoRegione { Codice = "TO", Nome = "Toscana" };
            ret["UM"] = new ElencoRegione { Codice = "UM", Nome = "Umbria" };
            ret["VA"] = new ElencoRegione { Codice = "VA", Nome = "Valle d'Aosta" };
            ret["VE"] = new ElencoRegione { Codice = "VE", Nome = "Veneto" };
            return ret;
        }
        #endregion

        /// <summary>
        /// Aggiunge la società fittizia 0 se non esiste per tutte le nazioni.
        /// </summary>
        public void AggiungiSenzaSocieta()
        {
            foreach (string nazione in Societa.Keys)
            {
                Dictionary<int, ElencoSocieta> l1 = Societa[nazione];
                Dati.ElencoSocieta s = new ElencoSocieta();
                s.Codice = 0;
                s.Nome = "Senza Società";
                s.Nazione = nazione;
                l1[0] = s;
            }
        }

        private SQLiteConnection GetConnection()
        {
            return new SQLiteConnection(string.Format(SQL_CONNECTION, Database));
        }

        public void DeleteAllDB()
        {
            SQLiteConnection cnx = GetConnection();
            try
            {
                cnx.Open();
                SQLiteCommand c = new SQLiteCommand("delete from [Athletes]", cnx);
                c.ExecuteNonQuery();
                c = new SQLiteCommand("delete from sqlite_sequence where name='Athletes'", cnx);
                c.ExecuteNonQuery();

                c = new SQLiteCommand("delete from [Teams]", cnx);
                c.ExecuteNonQuery();
                c = new SQLiteCommand("delete from sqlite_sequence where name='Teams'", cnx);
                c.ExecuteNonQuery();

                c = new SQLiteCommand("delete from [Nations]", cnx);
                c.ExecuteNonQuery();
                c = new SQLiteCommand("delete from sqlite_sequence where name='Nations'", cnx);
                c.ExecuteNonQuery();
            }
            catch
            {
                throw;
            }
            finally
            {
                try
                {
                    cnx.Close();
                }
                catch
                { }
            }
        }
    }
}

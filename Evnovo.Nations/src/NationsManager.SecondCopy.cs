namespace Evnovo.Nations {
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Xml;
    using System.Reflection;

    using Evnovo.Image;
    using Evnovo.Xml;
    using System.IO;

    /// <summary>
    /// Gestione dei dati delle nazioni presenti negli xml embeddati
    /// </summary>
    public class NationsManager {

        /// <summary>
        /// Built eagerly on first use of the type; the constructor reads the user flag folder, so
        /// touching Instance performs file I/O.
        /// </summary>
        public static NationsManager Instance = new NationsManager();

        public Dictionary<string, Image> OverrideFlags { get; private set; }

        public Dictionary<string, Image> OverrideBigFlags { get; private set; }

        /// <summary>
        /// Carica la lista delle nazioni, definita in formato xml
        /// </summary>
        /// <returns>Lista con gestione nazioni</returns>
        public List<DatiNazione> GetNazioniISO() {
            // The resource name follows the default namespace plus the folder path of the embedded
            // file; renaming or moving the file breaks loading, which then returns an empty list.
            return CaricaNazioni("Evnovo.Nations.xml.Nations.xml", TipoBandiera.Nazione);
        }

        /// <summary>
        /// Carica la lista delle regioni, definita in formato xml
        /// </summary>
        /// <returns>Lista delle regioni gestite</returns>
        public List<DatiNazione> GetRegioni() {
            return CaricaNazioni("Evnovo.Nations.xml.Regions.xml", TipoBandiera.Regione);
        }

        /// <summary>
        /// Tutte le nazioni caricate
        /// </summary>
        public List<DatiNazione> GetAll() {
            // GetNazioniISO builds a new list on each call, so appending the regions does not
            // alter any previously returned list. Nations come first, then regions.
            List<DatiNazione> l = GetNazioniISO();
            l.AddRange(GetRegioni());

            return l;
        }

        // singleton, costruttore privato
        private NationsManager() {
            OverrideFlags = new Dictionary<string, Image>();
            OverrideBigFlags = new Dictionary<string, Image>();
            OpenOverrideFlags();
        }

        /// <summary>
        /// Apre un documento xml embeddato in resources (caricato da questa assembly)
        /// </summary>
        private XmlDocument OpenResourceXml(string resname) {
            return Evnovo.Xml.XmlLib.OpenResourceXml(Assembly.GetExecutingAssembly(), resname);
        }

        /// <summary>
        /// Carica una lista di nazioni/regioni da file xml
        /// </summary>
        private List<DatiNazione> CaricaNazioni(string xpath, TipoBandiera tipo) {
            List<DatiNazione> l = new List<DatiNazione>();
            XmlDocument xml = OpenResourceXml(xpath);
            // A missing resource gives an empty list rather than an exception.
            if (xml == null) {
                return l;
            }

            foreach (XmlNode xn in xml.SelectNodes("ns/n")) {
                DatiNazione n = new DatiNazione();
                // Missing attributes take the defaults given here: 0 for the numeric code, empty
                // strings for codes and names.
                n.IsoN = XmlLib.GetAttr(xn, "NU", 0);
                n.IsoA2 = XmlLib.GetAttr(xn, "A2", string.Empty);
                n.IsoA3 = XmlLib.GetAttr(xn, "A3", string.Empty);
                n.IOC = XmlLib.GetAttr(xn, "I", string.Empty);
                n.FIFA = XmlLib.GetAttr(xn, "F", string.Empty);
                n.IOF = XmlLib.GetAttr(xn, "O", string.Empty);
                n.Nome = XmlLib.GetAttr(xn, "IT", string.Empty);
                n.NomeEN = XmlLib.GetAttr(xn, "EN", string.Empty);
                n.Tipo = tipo;
                // The membership flags exist only in the regions file; nations keep them false.
                if (tipo == TipoBandiera.Regione) {
                    n.RegioneITA = XmlLib.GetAttr(xn, "ITA", false);
                    n.ArgeAlp = XmlLib.GetAttr(xn, "ALP", false);
                    n.AlpeAdria = XmlLib.GetAttr(xn, "AAD", false);
                    n.RegioneESP = XmlLib.GetAttr(xn, "ESP", false);
                    n.RegioneGBR = XmlLib.GetAttr(xn, "GBR", false);
                }

                l.Add(n);
            }

            return l;
        }

        private Image LoadExternalFile(string file) {
            if (! File.Exists(file)) {
                return null;
            }

            try {
                // The image is decoded from a stream that is disposed on return. GDI+ generally
                // needs the source stream of an Image kept open, so the decoded image is copied
                // into a new bitmap that does not depend on the stream.
                using (FileStream fs = new FileStream(file, FileMode.Open, FileAccess.Read))
                using (Image tmp = Image.FromStream(fs)) {
                    return new Bitmap(tmp);
                }
            } catch { return null; }
        }

        /// <summary>
        /// Loads user flags from the application data folder under Evnovo\Flags, described by
        /// Flags.xml there. It runs once, from the singleton constructor, so later changes to the
        /// folder are not seen until the process restarts.
        /// </summary>
        private void OpenOverrideFlags() {
            string path = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), @"Evnovo\Flags");
            string xml = Path.Combine(path, "Flags.xml");

            if (!File.Exists(xml)) {
                return;
            }

            try {
                XmlDocument doc = new XmlDocument();
                // With no resolver set, external DTDs and entities referenced by the user file are
                // not fetched.
                doc.XmlResolver = null;
                doc.Load(xml);

                foreach (XmlNode xn in doc.SelectNodes("ns/n")) {
                    string iso = XmlLib.GetAttr(xn, "A2");
                    // Entries without an A2 attribute are skipped; a later entry with the same A2
                    // replaces an earlier one.
                    if (! string.IsNullOrEmpty(iso)) {
                        // The normal and big images are optional and independent: a missing or
                        // unreadable file only leaves that size without an override.
                        Image img0 = LoadExternalFile(Path.Combine(path, XmlLib.GetAttr(xn, "flag")));
                        if (img0 != null) {
                            OverrideFlags[iso] = img0;
                        }

                        Image img1 = LoadExternalFile(Path.Combine(path, XmlLib.GetAttr(xn, "big")));
                        if (img1 != null) {
                            OverrideBigFlags[iso] = img1;
                        }
                    }
                }
            } catch {
            }
        }
    }

    /// <summary>
    /// Contiene gli attributi di una singola nazione o regione
    /// </summary>
    public class DatiNazione {
        // formato immagini
        const string FORMAT_NATION_FLAG = "Evnovo.Nations.flags.nations.{0}.png";
        const string FORMAT_NATION_FLAG_ROT = "Evnovo.Nations.Res.flags.nations.{0}.png";
        const string FORMAT_NATION_FLAG_BIG = "Evnovo.Nations.Big.flags.nations.{0}.png";
        const string FORMAT_REGION_FLAG = "Evnovo.Nations.flags.regions.{0}.png";
        const string NULL_FLAG          = "Evnovo.Nations.flags.null.png";

        private static Assembly BigAsm;
        private static Assembly RotondeAsm;

        #region Properties
        public int IsoN { get; set; }

        public string IsoA2 { get; set; }

        public string IsoA3 { get; set; }

        public string IOC { get; set; }

        public string FIFA { get; set; }

        public string IOF { get; set; }

        public string Nome { get; set; }

        public string NomeEN { get; set; }

        /// <summary>
        /// Bandiera della nazione.
        /// Formato PNG qualitÃ  molto bassa.
        /// </summary>
        public Image Bandiera {
            get {
                // Same dispatch as GetBandieraNazione(DatiNazione); each access loads a new image
                // unless an override exists, in which case the shared override instance is
                // returned.
                if (this.Tipo == TipoBandiera.Regione) {
                    return GetBandieraRegione(this.IsoA2);
                }
                else {
                    return GetBandieraNazione(this.IsoA2);
                }
            }
        }

        public TipoBandiera Tipo { get; set; }

        public bool RegioneITA { get; set; }
        public bool RegioneESP { get; set; }
        public bool RegioneGBR { get; set; }
        public bool ArgeAlp { get; set; }
        public bool AlpeAdria { get; set; }
        #endregion

        #region Metodi static
        /// <summary>
        /// Ottiene la bandiera in funzione del tipo di paese
        /// </summary>
        public static Image GetBandieraNazione(DatiNazione nazione) {
            switch (nazione.Tipo) {
                case TipoBandiera.Regione:
                    return GetBandieraRegione(nazione.IsoA2);
                default:
                    return GetBandieraNazione(nazione.IsoA2);
            }
        }

        /// <summary>
        /// Ottiene la bandiera nazione, in media qualitÃ , dalla risorsa image embeddata in assembly.
        /// Non viene modificata nessuna proprietÃ  della nazione.
        /// </summary>
        /// <param name="isoA2">Iso2 della nazione</param>
        public static Image GetBandieraNazione(string isoA2) {
            // A user-supplied image from the Flags folder takes precedence over the embedded
            // resource; the key match is exact, so the Flags.xml A2 value must use the same case
            // as IsoA2.
            if (NationsManager.Instance.OverrideFlags.ContainsKey(isoA2)) {
                return NationsManager.Instance.OverrideFlags[isoA2];
            }

            try {
                return ImgLib.GetResImage(Assembly.GetExecutingAssembly(), string.Format(FORMAT_NATION_FLAG, isoA2.ToLower()));
            } catch { }

            // Any failure while loading the embedded flag (no resource for the code, or a null
            // isoA2 making ToLower throw) falls through to the placeholder flag.
            return ImgLib.GetResImage(Assembly.GetExecutingAssembly(), NULL_FLAG);
        }

        /// <summary>
        /// Ottiene la bandiera nazione, in grande qualitÃ , dalla risorsa image embeddata
        /// in assembly dedicato. Non viene modificata nessuna proprietÃ  della nazione.
        /// </summary>
        /// <param name="isoA2">Iso2 della nazione</param>
        public static Image GetBandieraNazioneBig(string isoA2) {
            // Only the big override dictionary is checked here; a normal-size override does not
            // apply to the big flag.
            if (NationsManager.Instance.OverrideBigFlags.ContainsKey(isoA2)) {
                return NationsManager.Instance.OverrideBigFlags[isoA2];
            }
            return GetBandieraNazioneBig(isoA2, ImgLib.GetResImage(Assembly.GetExecutingAssembly(), NULL_FLAG));
        }

        /// <summary>
        /// Ottiene la bandiera nazione, in grande qualitÃ , dalla risorsa image embeddata
        /// in assembly dedicato. Non viene modificata nessuna proprietÃ  della nazione.
        /// Se non trova lâassembly necessario Ã¨ possibile manipolare il valore di default.
        /// </summary>
        /// <param name="isoA2">Iso2 della nazione</param>
        /// <param name="defaultValue">
        /// Valore di ritorno nel caso in cui non sia possibile caricare le immagini grandi
        /// </param>
        public static Image GetBandieraNazioneBig(string isoA2, Image defaultValue) {
            try {
                // The satellite assembly is loaded once and cached. If loading fails, BigAsm stays
                // null and the load is attempted again on every call.
                if (BigAsm == null) {
                    BigAsm = Assembly.LoadFrom(Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Evnovo.Nations.Big.dll"));
                }
                return ImgLib.GetResImage(BigAsm, string.Format(FORMAT_NATION_FLAG_BIG, isoA2.ToLower()));
            } catch { }
                
            return defaultValue;
        }

        /// <summary>
        /// Ottiene la bandiera nazione, in media qualitÃ , dalla risorsa image embeddata
        /// in assembly dedicato. Non viene modificata nessuna proprietÃ  della nazione.
        /// </summary>
        /// <param name="isoA2">Iso2 della nazione</param>
        public static Image GetBandieraNazioneRotonde(string isoA2) {
            // Round flags have no user override. The same retry-on-failure behaviour as for the
            // big assembly applies.
            try {
                if (RotondeAsm == null) {
                    RotondeAsm = Assembly.LoadFrom(Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Evnovo.Nations.Res.dll"));
                }
                return ImgLib.GetResImage(RotondeAsm, string.Format(FORMAT_NATION_FLAG_ROT, isoA2.ToLower()));
            } catch { }

            return ImgLib.GetResImage(Assembly.GetExecutingAssembly(), NULL_FLAG);
        }

        /// <summary>
        /// Ottiene la bandiera della regione, dalla risorsa image embeddata in assembly.
        /// Non viene modificata nessuna proprietÃ  della nazione.
        /// </summary>
        /// <param name="isoA2">Iso2 della nazione</param>
        public static Image GetBandieraRegione(string isoA2) {
            // Regions share OverrideFlags with nations, so a region code equal to a nation's A2
            // would override both.
            if (NationsManager.Instance.OverrideFlags.ContainsKey(isoA2)) {
                return NationsManager.Instance.OverrideFlags[isoA2];
            }

            try {
                return ImgLib.GetResImage(Assembly.GetExecutingAssembly(), string.Format(FORMAT_REGION_FLAG, isoA2.ToLower()));
            } catch { }

            return ImgLib.GetResImage(Assembly.GetExecutingAssembly(), NULL_FLAG);
        }

        /// <summary>
        /// Crea un file immagine dalla risorse embeddate, della bandiera di
        /// nazione o regione inserita
        /// </summary>
        /// <param name="nazione">Nazione da cui estrarre la bandiera</param>
        /// <param name="percorso">File immagine da creare (crea tutte le cartelle necessarie)</param>
        public static void SalvaFileBandiera(DatiNazione nazione, string percorso) {
            SalvaFileBandiera(nazione.IsoA2, percorso, nazione.Tipo);
        }

        /// <summary>
        /// Crea un file immagine dalla risorse embeddate, della bandiera di
        /// nazione o regione inserita
        /// </summary>
        /// <param name="isoA2">Sigla della nazione (ad esempio IT)</param>
        /// <param name="percorso">File immagine da creare (crea tutte le cartelle necessarie)</param>
        public static void SalvaFileBandiera(string isoA2, string percorso) {
            SalvaFileBandiera(isoA2, percorso, TipoBandiera.Nazione);
        }

        /// <summary>
        /// Crea un file immagine dalla risorse embeddate, della bandiera di
        /// nazione o regione inserita
        /// </summary>
        /// <param name="isoA2">Sigla della nazione (ad esempio IT)</param>
        /// <param name="percorso">File immagine da creare (crea tutte le cartelle necessarie)</param>
        /// <param name="tipo">Nazione o Regione</param>
        public static void SalvaFileBandiera(string isoA2, string percorso, TipoBandiera tipo) {
            // Saving always uses the embedded resource; user overrides are not written out, and an
            // unknown code is not replaced by the placeholder.
            var format = GetFormatString(tipo);
            ImgLib.CreateResImageFile(Assembly.GetExecutingAssembly(), string.Format(format, isoA2.ToLower()), percorso);
        }
        #endregion

        /// <summary>
        /// Ottiene il formato di nome dalla risosrsa bandiera, in base al tipo di
        /// nazione o regione.
        /// </summary>
        private static string GetFormatString(TipoBandiera tipo) {
            switch (tipo) {
                case TipoBandiera.Regione:
                    return FORMAT_REGION_FLAG;
                default:
                    return FORMAT_NATION_FLAG;
            }
        }
    }

    /// <summary>
    /// Tipos enumerare per stabilire se una nazione Ã¨ un paese del mondo
    /// o una regione
    /// </summary>
    public enum TipoBandiera {
        Nazione,
        Regione
    }
}

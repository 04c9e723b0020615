using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using Ionic.Zip;
using Obterex.Engine.Attributes;
using Obterex.Engine.Compare;
using Obterex.Engine.Enums;
using Obterex.Engine.Exceptions;
using Obterex.Engine.Services;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// The race project, kept in one file (.og4): a zip of the project folder, which holds
    ///   Progetto.xml   root "progetto": the [SaveXml] fields, "gare/gara" (one DatiGaraHeader a
    ///                  race) and "FilesBackup";
    ///   Gara{Id}/      one folder a race, as written by DatiGara.Salva (the multi-day main race is
    ///                  Gara0);
    ///   Immagini/      the project's images (Bunner, Pdf, Ricevuta, Cartellino, RicevutaFirma);
    ///   Oris/          the ORIS print settings and logos (GetOrisPath).
    /// While the project is open the folder is unpacked in a temp folder (TempDirectory); races are
    /// opened from there and Salva packs it again. A file without Progetto.xml (the older format)
    /// is opened from its race folders alone.
    /// </summary>
    public class DatiProgetto : DatiSalvaBase
    {
        private const string FILE_PROGETTO = "Progetto.xml";
        private DatiGara _Gara;
        private List<DatiSocieta> ClassificaTrialGSS1 = new List<DatiSocieta>();
        private List<DatiSocieta> ClassificaTrialGSS2 = new List<DatiSocieta>();

        public event DatiGara.StatoHandler CambioStatoEvent;

        [SaveXml(Default = "SingleDay")]
        public TypeProgetto Tipo { get; set; }
        [SaveXml(Default = "1")]
        public int ContGare { get; set; }
        [SaveXml(Default = "False")]
        public bool MostraErroreCopia { get; set; }
        public List<DatiGaraHeader> Gare { get; private set; }
        public List<string> FilesBackup { get; private set; }
        public string FileCorrente { get; set; }
        public DatiMultiGara GaraMain { get; set; }
        /// <summary>
        /// The main race of a multi-day project is written by Salva only while this is set.
        /// </summary>
        public bool SalvaGaraMain { get; set; }
        /// <summary>
        /// Set when the multi-day rankings must be computed again.
        /// </summary>
        public bool AggiornaClassificheMD { get; set; }
        public bool IsMultidays { get { return Tipo == TypeProgetto.MultiDays; } }

        /// <summary>
        /// The race being worked on; its state changes are raised again by CambioStatoEvent.
        /// </summary>
        public DatiGara Gara
        {
            get { return _Gara; }
            set
            {
                if (_Gara != null) _Gara.CambioStatoEvent -= OnCambioStato;
                _Gara = value;
                if (_Gara != null) _Gara.CambioStatoEvent += OnCambioStato;
            }
        }

        public string ImmagineBunner { get { return GetImage(ImageResType.Bunner); } }
        public string ImmaginePdf { get { return GetImage(ImageResType.Pdf); } }
        public string ImmagineRicevuta { get { return GetImage(ImageResType.Ricevuta); } }
        public string ImmagineCartellino { get { return GetImage(ImageResType.Cartellino); } }
        public string ImmagineRicevutaFirma { get { return GetImage(ImageResType.RicevutaFirma); } }

        public DatiProgetto() : this(TypeProgetto.SingleDay)
        {
        }

        public DatiProgetto(TypeProgetto tipo)
        {
            Tipo = tipo;
            ContGare = 1;
            Gare = new List<DatiGaraHeader>();
            FilesBackup = new List<string>();
        }

        #region File

        public void Apri(string file)
        {
            TempDirectory = Utils.Instance.GetUserTempPathGuid();
            using (ZipFile zip = ZipFile.Read(file))
            {
                string basePrefix = Path.GetFullPath(TempDirectory).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
                foreach (ZipEntry entry in zip)
                {
                    // Entries that would land outside the project folder make the file invalid.
                    string target = Path.GetFullPath(Path.Combine(TempDirectory, entry.FileName));
                    if (!target.StartsWith(basePrefix, StringComparison.OrdinalIgnoreCase))
                        throw new Exception("File non riconosciuto.");
                    entry.Extract(TempDirectory, ExtractExistingFileAction.OverwriteSilently);
                }
            }
            FileCorrente = file;

            string fileProgetto = Path.Combine(TempDirectory, FILE_PROGETTO);
            if (File.Exists(fileProgetto))
            {
                XmlDocument doc = new XmlDocument();
                doc.Load(fileProgetto);
                XmlNode root = doc.SelectSingleNode("progetto");
                FromXml(root);
                foreach (XmlNode node in root.SelectNodes("gare/gara"))
                {
                    DatiGaraHeader header = new DatiGaraHeader();
                    header.FromXml(node);
                    Gare.Add(header);
                }
                FilesBackup.AddRange(GetListString("FilesBackup", root));
            }
            else
            {
                CaricaHeaderGare();
            }

            if (IsMultidays)
            {
                GaraMain = new DatiMultiGara();
                GaraMain.Apri(TempDirectory);
                Gara = GaraMain;
            }
            else if (Gare.Count > 0)
            {
                ApriGara(Gare[0]);
            }
        }

        public void Salva()
        {
            Salva(FileCorrente);
        }

        /// <summary>
        /// Writes the race being worked on (and the main race where SalvaGaraMain is set or it is
        /// the one worked on) into the project folder, then packs the folder into the file.
        /// </summary>
        public void Salva(string file)
        {
            CreateTempDirectory();
            if (Gara != null)
            {
                if (Gara.Header == null && !Gara.IsMain) Gara.Header = GetHeader(Gara.IdGara);
                if (Gara.Header == null && !Gara.IsMain)
                {
                    Gara.Header = DatiGaraHeader.CreaHeader(Gara);
                    Gare.Add(Gara.Header);
                }
                Gara.Salva(TempDirectory);
            }
            if (GaraMain != null && (SalvaGaraMain || Gara == GaraMain))
            {
                if (Gara != GaraMain) GaraMain.Salva(TempDirectory);
                SalvaGaraMain = false;
            }

            using (XmlWriter writer = GetWriter(Path.Combine(TempDirectory, FILE_PROGETTO)))
            {
                writer.WriteStartDocument(true);
                ToXml(writer);
                writer.WriteEndDocument();
            }

            string tmpFile = file + ".tmp";
            using (ZipFile zip = new ZipFile())
            {
                zip.AddDirectory(TempDirectory);
                zip.Save(tmpFile);
            }
            if (File.Exists(file)) File.Delete(file);
            File.Move(tmpFile, file);
            FileCorrente = file;
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("progetto");
            base.ToXml(writer);
            writer.WriteStartElement("gare");
            foreach (DatiGaraHeader header in Gare)
                header.ToXml(writer);
            writer.WriteEndElement();
            if (FilesBackup.Count > 0)
                WriterArray(writer, "FilesBackup", FilesBackup.ToArray(), FilesBackup.Count);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Path of a file of the ORIS print settings inside the project folder.
        /// </summary>
        public string GetOrisPath(string name)
        {
            CreateTempDirectory();
            string dir = Path.Combine(TempDirectory, "Oris");
            if (!Directory.Exists(dir)) Directory.CreateDirectory(dir);
            return Path.Combine(dir, name);
        }

        #endregion

        #region Races

        /// <summary>
        /// Makes the race of the header the one worked on; the race left is first written into the
        /// project folder. Throws GaraNPException where the race has no folder yet.
        /// </summary>
        public void ApriGara(DatiGaraHeader header)
        {
            if (GaraMain != null && header.IdGara == GaraMain.IdGara)
            {
                ScriviGaraCorrente();
                Gara = GaraMain;
                return;
            }
            DatiGara gara = CaricaGara(header);
            ScriviGaraCorrente();
            Gara = gara;
        }

        public DatiGara CreaNuovaGara()
        {
            DatiGara gara = new DatiGara(ContGare++);
            gara.Header = DatiGaraHeader.CreaHeader(gara);
            Gare.Add(gara.Header);
            return gara;
        }

        /// <summary>
        /// A new race for a header of the project (a stage of a multi-day project).
        /// </summary>
        public DatiGara CreaNuovaGara(DatiGaraHeader header)
        {
            DatiGara gara = new DatiGara(header.IdGara);
            gara.DescrizioneGara = header.DescrizioneGara;
            gara.DataGara = header.DataGara;
            gara.Header = header;
            return gara;
        }

        public DatiGaraHeader CreaNuovaGaraHeader()
        {
            return new DatiGaraHeader { IdGara = ContGare++, DataGara = DateTime.Today };
        }

        public DatiMultiGara CreaGaraMain()
        {
            return new DatiMultiGara();
        }

        /// <summary>
        /// Gives a new stage the courses and categories of the main race and, as stage records, the
        /// athletes entered for it.
        /// </summary>
        public void CopiaDatiGara(DatiGara gara, DatiMultiGara main)
        {
            foreach (DatiPercorso p in main.Percorsi.Values)
                gara.Percorsi[p.MyId] = new DatiPercorso(Copia(p));
            foreach (DatiCategoria c in main.Categorie.Values)
                gara.Categorie[c.MyId] = new DatiCategoria(Copia(c));
            gara.ContPercorsi = main.ContPercorsi;
            gara.ContCategorie = main.ContCategorie;
            gara.ContAtleti = main.ContAtleti;
            foreach (DatiAtleta a in main.GetAtletiIscritti(gara.IdGara))
            {
                DatiAtletaMD md = new DatiAtletaMD(a);
                md.MyId = a.MyId;
                gara.Atleti[md.MyId] = md;
            }
        }

        /// <summary>
        /// Place (from 1) of the race in the race list; 0 where it is not there.
        /// </summary>
        public int GetIdGaraList(DatiGara gara)
        {
            for (int i = 0; i < Gare.Count; i++)
                if (Gare[i].IdGara == gara.IdGara) return i + 1;
            return 0;
        }

        public void CheckCards()
        {
            if (Gara == null) return;
            string chiave = MyEngine.Instance.GetNomeChiave();
            foreach (DatiAtleta atleta in Gara.Atleti.Values)
                CardService.Instance.CheckCard(atleta, atleta.CalleRo, chiave, "");
        }

        #endregion

        #region Multi-day

        /// <summary>
        /// Each stage counted in the overall ranking gives its results to the main athletes, whose
        /// totals are then summed (over the best results only, where GareScarto drops some).
        /// </summary>
        public void CalcolaPunteggiMD()
        {
            if (GaraMain == null) return;
            foreach (DatiAtleta atleta in GaraMain.Atleti.Values)
                atleta.Posizioni = new Dictionary<int, DatiPosizione>();
            int gare = 0;
            foreach (DatiGara gara in GetGareMD())
            {
                gara.CalcolaPosizioniMD();
                gare++;
            }
            GaraMain.CalcolaTotaliAtletiMD(GaraMain.GareScarto > 0, gare - GaraMain.GareScarto);
            AggiornaClassificheMD = false;
            SalvaGaraMain = true;
        }

        public void CalcolaPunteggiTrailMD()
        {
            if (GaraMain == null) return;
            foreach (DatiAtleta atleta in GaraMain.Atleti.Values)
                atleta.PosizioniTrail = new Dictionary<int, DatiPosizione>();
            foreach (DatiGara gara in GetGareMD())
                gara.CalcolaPosizioniTrailMD();
            GaraMain.CalcolaTotaliAtletiTrailMD();
            SalvaGaraMain = true;
        }

        /// <summary>
        /// Sums the school (GSS trail) rankings of the stages, for each school grade.
        /// </summary>
        public void CalcolaPunteggiGssTrailMD()
        {
            Dictionary<string, DatiSocieta> grado1 = new Dictionary<string, DatiSocieta>();
            Dictionary<string, DatiSocieta> grado2 = new Dictionary<string, DatiSocieta>();
            foreach (DatiGara gara in GetGareMD())
            {
                SommaTrialGSS(grado1, gara, gara.ClassificaTrialGSS(true, true));
                SommaTrialGSS(grado2, gara, gara.ClassificaTrialGSS(false, true));
            }
            ClassificaTrialGSS1 = OrdinaTrialGSS(grado1);
            ClassificaTrialGSS2 = OrdinaTrialGSS(grado2);
        }

        public List<DatiSocieta> GetClassificaTrialGSS(bool grado1)
        {
            return grado1 ? ClassificaTrialGSS1 : ClassificaTrialGSS2;
        }

        /// <summary>
        /// Copies the stages' start times to the main athletes.
        /// </summary>
        public void CaricaTempiPartenzaMD()
        {
            if (GaraMain == null) return;
            foreach (DatiGara gara in GetGareMD(false))
                gara.CopiaTempiPartenzaMD();
            SalvaGaraMain = true;
        }

        /// <summary>
        /// Puts the stages' results together in the main race (one result for each athlete), for
        /// an export as one race.
        /// </summary>
        public void UnisciDatiGareMD()
        {
            if (GaraMain == null) return;
            int gare = GetGareMD().Count;
            CalcolaPunteggiMD();
            foreach (DatiAtleta atleta in GaraMain.Atleti.Values)
            {
                if (atleta.GareClassificato >= gare - GaraMain.GareScarto && gare > 0)
                    atleta.Situazione = TypeSituazione.CLA;
                else if (atleta.GareValide == 0)
                    atleta.Situazione = TypeSituazione.NPA;
                else
                    atleta.Situazione = TypeSituazione.MAN;
            }
        }

        /// <summary>
        /// The fees of each club: its main-race fees and, by race, those of the athletes entered
        /// in a single stage only.
        /// </summary>
        public List<DatiSocieta> GetQuoteMD()
        {
            Dictionary<string, DatiSocieta> soc = new Dictionary<string, DatiSocieta>();
            if (GaraMain == null) return new List<DatiSocieta>();
            foreach (DatiAtleta atleta in GaraMain.Atleti.Values)
            {
                DatiSocieta s = GetSocietaQuote(soc, atleta);
                s.Quota += atleta.Quota;
                if (atleta.Pagato) s.QuotaPagato += atleta.Quota;
            }
            foreach (DatiGara gara in GetGareMD(false))
            {
                foreach (DatiAtleta atleta in gara.Atleti.Values)
                {
                    if (atleta is DatiAtletaMD) continue;
                    DatiSocieta s = GetSocietaQuote(soc, atleta);
                    double q;
                    s.Quote.TryGetValue(gara.IdGara, out q);
                    s.Quote[gara.IdGara] = q + atleta.Quota;
                    s.QuotePagato.TryGetValue(gara.IdGara, out q);
                    s.QuotePagato[gara.IdGara] = q + (atleta.Pagato ? atleta.Quota : 0);
                }
            }
            List<DatiSocieta> ret = new List<DatiSocieta>(soc.Values);
            ret.Sort(new OrdinaSocietaNome());
            return ret;
        }

        /// <summary>
        /// Fees of the stage records are computed again on their main athletes. Returns how many
        /// entries belong to a single stage only (their fees stay in that stage), or -1 without a
        /// main race.
        /// </summary>
        public int SpostaQuoteMD()
        {
            if (GaraMain == null) return -1;
            int soloGara = 0;
            foreach (DatiGara gara in GetGareMD(false))
            {
                foreach (DatiAtleta atleta in gara.Atleti.Values)
                {
                    DatiAtletaMD md = atleta as DatiAtletaMD;
                    if (md == null) soloGara++;
                    else if (md.MyAtleta != null) md.MyAtleta.RicalcolaQuota(GaraMain);
                }
            }
            SalvaGaraMain = true;
            return soloGara;
        }

        #endregion

        #region Images

        /// <summary>
        /// Copies the image file into the project; false where the file is missing or not an image.
        /// </summary>
        public bool SetImage(string file, ImageResType type)
        {
            try
            {
                using (System.Drawing.Image img = System.Drawing.Image.FromFile(file)) { }
                RimuoviImmagine(type);
                File.Copy(file, GetImagePath(type, Path.GetExtension(file)), true);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Puts back the default image (the blank logo that the engine carries).
        /// </summary>
        public void SetImageDefault(ImageResType type)
        {
            RimuoviImmagine(type);
            Evnovo.Utils.Instance.SaveResourceFile(GetType().Assembly, "Obterex.Engine.Immagini.Pdf.bmp", GetImagePath(type, ".bmp"));
        }

        /// <summary>
        /// Path of the project's image of this type; a project without one gets the default.
        /// </summary>
        private string GetImage(ImageResType type)
        {
            string file = CercaImmagine(type);
            if (file != "") return file;
            SetImageDefault(type);
            return CercaImmagine(type);
        }

        private string CercaImmagine(ImageResType type)
        {
            string dir = Path.Combine(TempDirectory ?? "", "Immagini");
            if (TempDirectory == null || !Directory.Exists(dir)) return "";
            string[] files = Directory.GetFiles(dir, type + ".*");
            return files.Length > 0 ? files[0] : "";
        }

        private string GetImagePath(ImageResType type, string ext)
        {
            CreateTempDirectory();
            string dir = Path.Combine(TempDirectory, "Immagini");
            if (!Directory.Exists(dir)) Directory.CreateDirectory(dir);
            return Path.Combine(dir, type + ext);
        }

        private void RimuoviImmagine(ImageResType type)
        {
            string file = CercaImmagine(type);
            if (file != "") File.Delete(file);
        }

        #endregion

        #region Private

        private void OnCambioStato(TypeStatoGara type)
        {
            if (CambioStatoEvent != null) CambioStatoEvent(type);
        }

        private DatiGaraHeader GetHeader(int id)
        {
            foreach (DatiGaraHeader header in Gare)
                if (header.IdGara == id) return header;
            return null;
        }

        /// <summary>
        /// Loads a race of the project from the project folder (a stage links its athletes to the
        /// main race); the race worked on is given as it is.
        /// </summary>
        private DatiGara CaricaGara(DatiGaraHeader header)
        {
            if (Gara != null && Gara.IdGara == header.IdGara && !Gara.IsMain) return Gara;
            DatiGara gara = new DatiGara(header.IdGara);
            gara.Apri(TempDirectory, GaraMain);
            gara.Header = header;
            return gara;
        }

        private void ScriviGaraCorrente()
        {
            CreateTempDirectory();
            if (Gara != null && !Gara.IsMain) Gara.Salva(TempDirectory);
        }

        /// <summary>
        /// The stages of a multi-day project (only those counted in the overall ranking when soloMD),
        /// skipping those not created yet.
        /// </summary>
        private List<DatiGara> GetGareMD(bool soloMD = true)
        {
            List<DatiGara> ret = new List<DatiGara>();
            foreach (DatiGaraHeader header in Gare)
            {
                if (soloMD && !header.ClassificaMD) continue;
                try
                {
                    ret.Add(CaricaGara(header));
                }
                catch (GaraNPException)
                {
                }
            }
            return ret;
        }

        /// <summary>
        /// The older format has no project file: the races are read from their folders.
        /// </summary>
        private void CaricaHeaderGare()
        {
            foreach (string dir in Directory.GetDirectories(TempDirectory, "Gara*"))
            {
                int id;
                if (!int.TryParse(Path.GetFileName(dir).Substring(4), out id)) continue;
                if (id == 0)
                {
                    Tipo = TypeProgetto.MultiDays;
                    continue;
                }
                DatiGaraHeader header = new DatiGaraHeader { IdGara = id };
                XmlDocument doc = new XmlDocument();
                try
                {
                    doc.Load(Path.Combine(dir, "Gara.xml"));
                    header.FromXml(doc.SelectSingleNode("gara"));
                }
                catch (Exception)
                {
                }
                header.IdGara = id;
                Gare.Add(header);
                if (id >= ContGare) ContGare = id + 1;
            }
            Gare.Sort((x, y) => x.IdGara.CompareTo(y.IdGara));
        }

        private static XmlNode Copia(DatiSalvaBase dati)
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(dati.ToXml());
            return doc.DocumentElement;
        }

        private DatiSocieta GetSocietaQuote(Dictionary<string, DatiSocieta> soc, DatiAtleta atleta)
        {
            string key = DatiSocieta.GetKey(atleta);
            DatiSocieta s;
            if (!soc.TryGetValue(key, out s))
            {
                s = new DatiSocieta { Nazione = atleta.NazioneSocieta, Codice = atleta.CodiceSocieta, Nome = atleta.Societa };
                s.Quote = new Dictionary<int, double>();
                s.QuotePagato = new Dictionary<int, double>();
                soc[key] = s;
            }
            return s;
        }

        private void SommaTrialGSS(Dictionary<string, DatiSocieta> somma, DatiGara gara, List<DatiSocieta> classifica)
        {
            foreach (DatiSocieta s in classifica)
            {
                DatiSocieta tot;
                if (!somma.TryGetValue(s.Key, out tot))
                {
                    tot = new DatiSocieta { Nazione = s.Nazione, Codice = s.Codice, Nome = s.Nome };
                    tot.ParzialiGss = new Dictionary<int, DatiSocieta>();
                    somma[s.Key] = tot;
                }
                tot.PuntiTrail += s.PuntiTrail;
                tot.TempoTrail += s.TempoTrail;
                tot.PuntiPosizioneTrail += s.PuntiPosizioneTrail;
                tot.ParzialiGss[gara.IdGara] = s;
            }
        }

        private static List<DatiSocieta> OrdinaTrialGSS(Dictionary<string, DatiSocieta> somma)
        {
            List<DatiSocieta> ret = new List<DatiSocieta>(somma.Values);
            ret.Sort(new OrdinaClassificaSocietaTrailGSS(true));
            return ret;
        }

        #endregion
    }
}

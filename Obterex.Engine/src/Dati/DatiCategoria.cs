/*
 * Keeps the settings of a race category. Most fields are saved through SaveXml attributes; Punti,
 * Percorsi and AlertTime are written and read by hand. Both constructors call Init first, because
 * FromXml relies on the Punti array length and the AlertTime object that Init creates. The
 * category also keeps, for its course, the best split time at each control position.
 * CalcolaBestTimes rebuilds those times from all classified athletes, and UpdateBestTime folds in
 * one more athlete.
 */
using System.Xml;
using System.Collections.Generic;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiCategoria : DatiSalvaBase, ICategoria
    {
        /// <summary>
        /// Backing field that lets NomeBreve fall back to the id.
        /// </summary>
        private string _NomeBreve = "";

        [SaveXml]
        public int MyId { get; set; }
        [SaveXml]
        public string Nome { get; set; }
        /// <summary>
        /// When empty, this caches MyId in invariant form (MyId 7 gives "7"). A later change of
        /// MyId does not refresh it unless an empty string is assigned first.
        /// </summary>
        [SaveXml]
        public string NomeBreve { get { if (string.IsNullOrEmpty(_NomeBreve)) _NomeBreve = MyId.ToString(System.Globalization.CultureInfo.InvariantCulture); return _NomeBreve; } set => _NomeBreve = value; }
        [SaveXml]
        public string Percorso { get; set; }
        [SaveXml(Default = "0")]
        public int Ora { get; set; }
        [SaveXml(Default = "0")]
        public int Min { get; set; }
        [SaveXml(Default = "0")]
        public int Vacanti { get; set; }
        [SaveXml(Default = "0")]
        public int VacantiFine { get; set; }
        [SaveXml(Default = "1")]
        public int Intervallo { get; set; }
        [SaveXml(Default = "0")]
        public double Quota { get; set; }
        [SaveXml(Default = "0")]
        public int NumeroLanci { get; set; }
        [SaveXml(Default = "00:00:00")]
        public System.TimeSpan TempoLancio { get; set; }
        [SaveXml(Default = "0")]
        public int PuntiPrimo { get; set; }
        /// <summary>
        /// Not attribute-saved: Init gives it MAX_PUNTEGGIO_FISSO entries, and that length sets how
        /// many values FromXml reads and ToXml writes.
        /// </summary>
        public int[] Punti { get; set; }
        [SaveXml]
        public int PuntiAltri { get; set; }
        [SaveXml(Default = "0")]
        public int PuntiNoCL { get; set; }
        [SaveXml]
        public int PuntiCategoria { get; set; }
        [SaveXml]
        public bool Classifica { get; set; }
        [SaveXml(Default = "")]
        public string ListaBase { get; set; }
        [SaveXml(Default = "0")]
        public int PosGriglia { get; set; }
        [SaveXml(Default = "False")]
        public bool OneManRelay { get; set; }
        /// <summary>
        /// Replaced wholesale by FromXml and written only when it has entries.
        /// </summary>
        public List<string> Percorsi { get; private set; }
        [SaveXml(Default = "2")]
        public int Frazionisti { get; set; }
        [SaveXml(Default = "1")]
        public int FrazioniAtleta { get; set; }
        /// <summary>
        /// Init sets this to true for both new and loaded categories.
        /// </summary>
        public bool Modificata { get; set; }
        public DatiAlertTime AlertTime { get; private set; }
        [SaveXml(Default = "1")]
        public int Partenza { get; set; }
        [SaveXml(Default = "False")]
        public bool Annullata { get; set; }
        [SaveXml(Default = "False")]
        public bool PartenzaLibera { get; set; }
        [SaveXml(Default = "00:00:00")]
        public System.TimeSpan OffsetPartenza { get; set; }
        public System.DateTime OffsetPartenzaEditor
        {
            get => new System.DateTime(2000, 1, 1, OffsetPartenza.Hours, OffsetPartenza.Minutes, OffsetPartenza.Seconds);
            set => OffsetPartenza = new System.TimeSpan(value.Hour, value.Minute, value.Second);
        }

        [SaveXml(Default = "")]
        public string TestoAnnullata { get; set; }
        [SaveXml(Default = "")]
        public string MotivoAnnullata { get; set; }
        [SaveXml(Default = "False")]
        public bool AnnullataNC { get; set; }
        [SaveXml(Default = "False")]
        public bool Agonista { get; set; }
        [SaveXml(Default = "False")]
        public bool Femminile { get; set; }
        [SaveXml(Default = "0")]
        public int MaxIscrizioni { get; set; }
        [SaveXml(Default = "False")]
        public bool Ludico { get; set; }
        [SaveXml(Default = "")]
        public string Sesso { get; set; }
        [SaveXml(Default = "0")]
        public int EtaMin { get; set; }
        [SaveXml(Default = "99")]
        public int EtaMax { get; set; }
        [SaveXml(Default = "00:00:00")]
        public System.TimeSpan MaxTrail { get; set; }
        public System.DateTime MaxTrailEditor
        {
            get => new System.DateTime(2000, 1, 1, MaxTrail.Hours, MaxTrail.Minutes, MaxTrail.Seconds);
            set => MaxTrail = new System.TimeSpan(value.Hour, value.Minute, value.Second);
        }
        [SaveXml(Default = "False")]
        public bool GrigliaGruppi { get; set; }
        /// <summary>
        /// AtletiIscritti, MinAggiunti, BestTimes and AtletiBestTimes are runtime values with no
        /// SaveXml attribute.
        /// </summary>
        public int AtletiIscritti { get; set; }
        public int MinAggiunti { get; set; }
        public List<System.TimeSpan> BestTimes { get; private set; }
        /// <summary>
        /// Counts the athletes merged into BestTimes by the two best-time methods.
        /// </summary>
        internal int AtletiBestTimes { get; private set; }

        public Dictionary<string, object> MyData { get; private set; }
        public string IdWre { get; set; }
        public int Ordine { get; set; }
        
        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);
            // Punti.Length here is the length of the array made by Init, so Init must run before
            // this.
            Punti = GetArrayInt("Punti", Punti.Length, data);
            Percorsi = GetListString("Percorsi", data);
            AlertTime.FromXml(data);
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("categoria");
            base.ToXml(writer);
            WriterArray(writer, "Punti", Punti, Punti.Length);
            // An empty course list writes no element at all.
            if (Percorsi.Count > 0)
                WriterArray(writer, "Percorsi", Percorsi.ToArray(), Percorsi.Count);
            AlertTime.ToXml(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return Nome;
        }

        public DatiCategoria()
        {
            Init();
            // Each new category draws the next id from the engine; the XML constructor does not,
            // so a loaded category does not consume an id.
            MyId = MyEngine.Instance.ProssimoIdCategorie();
            // Scoring is initialized only when a race is loaded; otherwise Punti stays all zeros
            // from Init.
            if (MyEngine.Instance.Gara != null)
                Managers.Punteggi.Instance.InizializzaPunteggio(this, MyEngine.Instance.Gara.TipoPunteggio);
        }

        public DatiCategoria(XmlNode node)
        {
            Init();
            FromXml(node);
        }

        /// <summary>
        /// Clears first, so when CalcolaErrore is off or the category has no course, the list stays
        /// empty and the count stays 0.
        /// </summary>
        public void CalcolaBestTimes(DatiGara gara)
        {
            BestTimes.Clear();
            AtletiBestTimes = 0;
            if (!gara.CalcolaErrore)
                return;
            DatiPercorso p = gara.GetPercorso(this);
            if (p == null)
                return;
            // Only athletes in situation CLA contribute.
            List<DatiAtleta> lst = gara.GetAtletiCategoria(this, true, new Enums.TypeSituazione[] { Enums.TypeSituazione.CLA });
            // Splits are loaded before they are read in GetBestTime.
            foreach (DatiAtleta at in lst)
                at.CaricaSplits();
            for (int i = 0; i < p.NumeroPunti; i++)
            {
                int punto = p.SequenzaPunti[i];
                // A position where no athlete has a valid split keeps 23:59:59, so the list always
                // ends up with NumeroPunti entries. For example, valid splits of 5:00 and 4:30 at
                // position 0 give BestTimes[0] = 4:30.
                System.TimeSpan mintime = new System.TimeSpan(23, 59, 59);
                foreach (DatiAtleta at in lst)
                {
                    System.TimeSpan t;
                    if (GetBestTime(at, punto, i, out t))
                        if (t < mintime)
                            mintime = t;
                }
                BestTimes.Add(mintime);
            }
            AtletiBestTimes = lst.Count;
        }

        /// <summary>
        /// Does not clear: it only lowers existing entries, ignores positions beyond
        /// BestTimes.Count, and raises the count even when no time improved. The early returns skip
        /// that count.
        /// </summary>
        public void UpdateBestTime(DatiGara gara, DatiAtleta at)
        {
            if (!gara.CalcolaErrore)
                return;
            DatiPercorso p = gara.GetPercorso(this);
            if (p == null)
                return;
            at.CaricaSplits();
            for (int i = 0; i < p.NumeroPunti; i++)
            {
                int punto = p.SequenzaPunti[i];
                if (i < BestTimes.Count)
                {
                    System.TimeSpan t;
                    if (GetBestTime(at, punto, i, out t))
                    {
                        if (t < BestTimes[i])
                            BestTimes[i] = t;
                    }
                }
            }
            AtletiBestTimes++;
        }

        /// <summary>
        /// A zero MaxTrail falls back to the race limit; MaxTrail of 2 hours returns 2 hours
        /// whatever the race sets.
        /// </summary>
        public System.TimeSpan GetTempoMassimoTrail(DatiGara gara)
        {
            if (MaxTrail.TotalSeconds > 0)
                return MaxTrail;
            return gara.TempoMassimo;
        }

        private void Init()
        {
            Classifica = true;
            Punti = new int[Managers.Punteggi.MAX_PUNTEGGIO_FISSO];
            Percorsi = new List<string>();
            Intervallo = 1;
            ListaBase = "";
            Frazionisti = 2;
            FrazioniAtleta = 1;
            Modificata = true;
            Partenza = 1;
            PartenzaLibera = false;
            OffsetPartenza = new System.TimeSpan(0, 0, 0);
            Annullata = false;
            TestoAnnullata = "";
            MotivoAnnullata = "";
            AnnullataNC = false;
            Ludico = false;
            Agonista = false;
            Femminile = false;
            MaxIscrizioni = 0;
            EtaMin = 0;
            EtaMax = 99;
            Sesso = "";
            MaxTrail = new System.TimeSpan(0, 0, 0);
            GrigliaGruppi = false;
            BestTimes = new List<System.TimeSpan>();
            MyData = new Dictionary<string, object>();
            AlertTime = new DatiAlertTime();
        }

        /// <summary>
        /// A split counts only when the athlete has a position i, the control at that position
        /// matches the course's control, and the time is positive. A mismatch, for example a
        /// control at position 3 that differs from the course's, is excluded.
        /// </summary>
        private bool GetBestTime(DatiAtleta at, int punto, int i, out System.TimeSpan t)
        {
            if (i >= at.NumeroPunti)
            {
                t = new System.TimeSpan();
                return false;
            }
            if (at.Splits[i].Punto != punto)
            {
                t = new System.TimeSpan();
                return false;
            }
            t = at.Splits[i].TimeSplit;
            // t still holds the split here, but the false result tells callers to ignore it.
            if (t.TotalMilliseconds <= 0)
                return false;
            return true;
        }
    }
}

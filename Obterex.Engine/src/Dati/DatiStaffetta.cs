/*
 * Models a relay team as an ordered list of athlete ids, resolved against the owning race's
 * athlete dictionary, and derives the team's totals, status and ranking data from those athletes.
 * Almost every calculation goes through GetAtleti, which skips unknown ids and numbers the
 * athletes it finds as legs 1, 2, 3 on the shared athlete objects. CalcolaTutto is the usual entry
 * point: it sums times before it reads status, then runs the Score or Trail totals and the
 * Junior/Senior final-relay time. Score Team, ISF and GSS calculations are separate entry points
 * that take the race explicitly and store their results in the ST, ISF and GSS members. XML
 * persistence writes the athlete list as its own array under a "sta" element.
 */
using Obterex.Engine.Attributes;
using Obterex.Engine.Compare;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace Obterex.Engine.Dati {
    public class DatiStaffetta : DatiSalvaBase {

        #region Variabili

        /// <summary>
        /// Owning race, used by every overload without a race parameter to resolve athlete ids; it
        /// is assigned after FromXml in the loading constructor.
        /// </summary>
        DatiGara Gara;

        #endregion

        #region Proprietà

        [SaveXml]
        public int MyId { get; set; }

        [SaveXml]
        public string Nome { get; set; }

        /// <summary>
        /// Ordered athlete ids, one per leg; ids missing from the race are tolerated and skipped by
        /// readers, and VerificaAtleti prunes them.
        /// </summary>
        public List<int> Atleti { get; set; }

        /// <summary>
        /// With a race attached, counts only ids that exist in the race, so stale ids do not count;
        /// without one, returns the raw list length.
        /// </summary>
        public int NumeroAtleti {
            get {
                if (Gara != null) {
                    int count = 0;
                    foreach (int ide in Atleti) {
                        if (Gara.Atleti.ContainsKey(ide)) {
                            count++;
                        }
                    }
                    return count;
                } else {
                    return Atleti.Count;
                }
            }
        }

        /// <summary>
        /// Numero di atleti classificati per staffetta
        /// </summary>
        public int AtletiCLA { get; private set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoTotale { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoTotaleFM { get; set; }

        [SaveXml(Default = "PAR")]
        public TypeSituazione Situazione { get; set; }

        /// <summary>
        /// Numero di posizione della staffetta calcolato dal motore
        /// </summary>
        [SaveXml(Default = "0")]
        public int Posizione { get; set; }

        [SaveXml]
        public int Pettorale { get; set; }

        [SaveXml]
        public int PuntiScore { get; set; }

        [SaveXml(Default = "False")]
        public bool Selezione { get; set; }

        /// <summary>
        /// True when no listed athlete exists in the race and is not vacant; an empty list or a
        /// list of unknown ids also yields true.
        /// </summary>
        public bool StaffettaVacante {
            get {
                foreach (int i in Atleti) {
                    if (Gara.Atleti.ContainsKey(i) && !Gara.Atleti[i].Vacante) {
                        return false;
                    }
                }
                return true;
            }
        }

        /// <summary>
        /// Taken from the first athlete that resolves in the race, so a mixed-club team reports the
        /// first leg's club; 0 when none resolves.
        /// </summary>
        public int CodiceSocieta {
            get {
                foreach (int idAtleta in Atleti) {
                    if (Gara.Atleti.ContainsKey(idAtleta)) {
                        return Gara.Atleti[idAtleta].CodiceSocieta;
                    }
                }
                return 0;
            }
        }

        /// <summary>
        /// Same first-resolved-athlete rule as CodiceSocieta, returning an empty string when none
        /// resolves.
        /// </summary>
        public string NazioneSocieta {
            get {
                foreach (int idAtleta in Atleti) {
                    if (Gara.Atleti.ContainsKey(idAtleta)) {
                        return Gara.Atleti[idAtleta].NazioneSocieta;
                    }
                }
                return "";
            }
        }

        /// <summary>
        /// Indica se la staffetta è stata digitata o è stata importata da IOF
        /// </summary>
        [SaveXml(Default = "False")]
        public bool ImportIOF { get; set; }

        [SaveXml(Default = "False")]
        public bool ImportOOL { get; set; }

        /// <summary>
        /// True as soon as any resolved athlete is sub judice.
        /// </summary>
        public bool SubJudice {
            get {
                foreach (DatiAtleta a in GetAtleti()) {
                    if (a.SubJudice) {
                        return true;
                    }
                }
                return false;
            }
        }

        /// <summary>
        /// True as soon as any resolved athlete has a photofinish flag.
        /// </summary>
        public bool Photofinish {
            get {
                foreach (DatiAtleta a in GetAtleti()) {
                    if (a.Photofinish) {
                        return true;
                    }
                }
                return false;
            }
        }

        /// <summary>
        /// Punti calcolati con i punti GSS
        /// </summary>
        public double PuntiGSS { get; set; }

        /// <summary>
        /// Salva le posizioni calcolate al termine delle frazioni
        /// </summary>
        public Dictionary<int, DatiPosizioneStaffetta> Parziali { get; set; }

        /// <summary>
        /// Punti calcolati dalla regola dello Score Team
        /// </summary>
        public int STPunti { get; set; }

        /// <summary>
        /// Errori rilevati dalla regola dello Score Team
        /// </summary>
        public string STError { get; set; }

        /// <summary>
        /// Tempo calcolato dalla regola dello Score Team
        /// </summary>
        public TimeSpan STTempo { get; set; }

        /// <summary>
        /// Situazione calcolata dalla regola dello Score Team
        /// </summary>
        public TypeSituazione STSituazione { get; set; }

        /// <summary>
        /// Indica che è stata digitata qualche frazione della staffetta finale in categoria individuale
        /// </summary>
        public bool ISFIncompleto { get; set; }

        /// <summary>
        /// Splits della staffetta finale di Junior e Senior
        /// </summary>
        public List<DatiSplit> SplitFM { get; private set; }

        /// <summary>
        /// True if any resolved athlete has the StaffettaLancio flag; RiassegnaTempiPartenza leaves
        /// such athletes' start times alone.
        /// </summary>
        public bool Lancio {
            get {
                foreach (DatiAtleta a in GetAtleti()) {
                    if (a.StaffettaLancio) {
                        return true;
                    }
                }
                return false;
            }
        }

        /// <summary>
        /// Tempo usando le regole del Trail
        /// </summary>
        public double TempoTrail { get; set; }

        /// <summary>
        /// Punti di penalita usando le regole del Trail
        /// </summary>
        public int PenalitaTrail { get; set; }

        /// <summary>
        /// Errori usando le regole del Trail
        /// </summary>
        public int ErroriTrail { get; set; }

        /// <summary>
        /// Memorizza dati personalizzabili dai plugins
        /// </summary>
        public Dictionary<string, object> MyData { get; private set; }

        #endregion

        #region Metodi

        /// <summary>
        /// Atleti has no SaveXml attribute, so it is read here from its own "Atleti" list after the
        /// base load.
        /// </summary>
        public override void FromXml(XmlNode data) {
            base.FromXml(data);
            Atleti = GetListInt("Atleti", data);
        }

        /// <summary>
        /// Writes a "sta" element whose athlete list is emitted as an array named "Atleti",
        /// matching what FromXml reads back.
        /// </summary>
        public override void ToXml(XmlWriter writer) {
            writer.WriteStartElement("sta");
            base.ToXml(writer);
            WriterArray(writer, "Atleti", Atleti.ToArray(), Atleti.Count);
            writer.WriteEndElement();
        }

        /// <summary>
        /// Pads the bib to three digits, so bib 7 and name "Rossi" give "007 - Rossi".
        /// </summary>
        public override string ToString() {
            return string.Format("{0:D3} - {1}", Pettorale, Nome);
        }

        #endregion

        #region Costruttori

        /// <summary>
        /// New teams take the engine's next relay id; Init must run first so Atleti and MyData are
        /// not null.
        /// </summary>
        public DatiStaffetta(DatiGara gara) {
            Init();
            MyId = MyEngine.Instance.ProssimoIdStaffetta();
            Gara = gara;
        }

        /// <summary>
        /// Loaded teams keep the MyId stored in the XML rather than drawing a new one.
        /// </summary>
        internal DatiStaffetta(DatiGara gara, XmlNode node) {
            Init();
            FromXml(node);
            Gara = gara;
        }

        #endregion

        #region Methods

        /// <summary>
        /// Uses the stored race; callers that work on another race pass it explicitly to the
        /// overload below.
        /// </summary>
        public IEnumerable<DatiAtleta> GetAtleti() {
            return GetAtleti(Gara);
        }

        /// <summary>
        /// Lazy iterator: ids absent from the race are skipped, and each found athlete has its
        /// Frazione overwritten with its position among found athletes, so ids [5, 99, 8] with 99
        /// unknown give legs 1 and 2; every enumeration repeats this mutation.
        /// </summary>
        public IEnumerable<DatiAtleta> GetAtleti(DatiGara gara) {
            int frazione = 1;
            foreach (int id_atleta in Atleti) {
                if (gara.Atleti.ContainsKey(id_atleta)) {
                    var atleta = gara.Atleti[id_atleta];
                    atleta.Frazione = frazione;
                    frazione++;
                    yield return atleta;
                }
            }
        }

        /// <summary>
        /// Ritorna il primo atleta della staffetta
        /// </summary>
        /// <returns></returns>
        internal DatiAtleta PrimoAtleta() {
            // Position 0 of the id list, not the first resolved athlete, so a missing first id
            // yields null.
            return GetAtleta(0);
        }

        /// <summary>
        /// The argument is a position in Atleti, not an athlete id; null when the position is past
        /// the end or the id there is not in the race.
        /// </summary>
        internal DatiAtleta GetAtleta(int id) {
            if (id >= Atleti.Count) {
                return null;
            }
            if (Gara.Atleti.TryGetValue(Atleti[id], out DatiAtleta atleta)) {
                return atleta;
            }
            return null;
        }

        /// <summary>
        /// Ritorna la lista degli atleti di staffetta compresi nelle classifiche
        /// </summary>
        /// <returns></returns>
        public List<DatiAtleta> GetAtletiGSS() {
            // Keeps only athletes not flagged GSSIndividuale and orders them with OrdinaAtleti
            // GSS, so the GSS helpers below read the best-ranked athletes first.
            List<DatiAtleta> lista = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in GetAtleti(Gara)) {
                if (!atleta.GSSIndividuale) {
                    lista.Add(atleta);
                }
            }
            lista.Sort(new OrdinaAtletiGSS());
            return lista;
        }

        public DatiCategoria GetCategoria() {
            return GetCategoria(Gara);
        }

        /// <summary>
        /// Uses the first resolved athlete's category; null when no athlete resolves.
        /// </summary>
        public DatiCategoria GetCategoria(DatiGara gara) {
            foreach (DatiAtleta atleta in GetAtleti(gara)) {
                return gara.GetCategoria(atleta.Categoria);
            }
            return null;
        }

        /// <summary>
        /// Controlla che tutti gli atleti abbiano la stessa categoria
        /// </summary>
        /// <returns></returns>
        public bool CategorieCorrette() {
            return CategorieCorrette(Gara);
        }

        /// <summary>
        /// Controlla che tutti gli atleti abbiano la stessa categoria
        /// </summary>
        /// <returns></returns>
        public bool CategorieCorrette(DatiGara gara) {
            // The first athlete's category is the reference; an empty team is considered correct.
            String cat = null;
            foreach (DatiAtleta atleta in GetAtleti(gara)) {
                if (cat == null) {
                    cat = atleta.Categoria;
                } else if (cat != atleta.Categoria) {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Controlla che tutti gli atleti siano inseriti e che abbiano tutti la stessa categoria
        /// </summary>
        /// <returns></returns>
        public ControlloStaffettaType Controllo() {
            return Controllo(Gara);
        }

        /// <summary>
        /// Controlla che tutti gli atleti siano inseriti e che abbiano tutti la stessa categoria
        /// </summary>
        /// <returns></returns>
        public ControlloStaffettaType Controllo(DatiGara gara) {
            // The first athlete whose category resolves in the race becomes the reference; any
            // later athlete with a different category name fails immediately.
            DatiCategoria cat = null;
            int frazionisti = 0;
            foreach (DatiAtleta atleta in GetAtleti(gara)) {
                frazionisti++;
                if (cat == null) {
                    cat = gara.GetCategoria(atleta.Categoria);
                } else if (cat.Nome != atleta.Categoria) {
                    return ControlloStaffettaType.CategorieSbagliate;
                }
            }
            // An empty team, an unresolved category or a leg count different from the category's
            // Frazionisti all report a missing athlete, e.g. 2 athletes where Frazionisti is 3.
            if (cat == null || frazionisti != cat.Frazionisti) {
                return ControlloStaffettaType.MancaAtleta;
            }
            return ControlloStaffettaType.Corretta;
        }

        public void VerificaAtleti() {
            VerificaAtleti(Gara);
        }

        /// <summary>
        /// Rebuilds the list keeping the first occurrence of each id that exists in the race, in
        /// the original order, so [4, 9, 4, 7] with 9 unknown becomes [4, 7].
        /// </summary>
        public void VerificaAtleti(DatiGara gara) {
            List<int> new_atleti = new List<int>();
            foreach (int id_atleta in Atleti) {
                if (gara.Atleti.ContainsKey(id_atleta) && !new_atleti.Contains(id_atleta)) {
                    new_atleti.Add(id_atleta);
                }
            }
            // The same list instance is cleared and refilled, so other holders of the Atleti
            // reference see the pruned list.
            Atleti.Clear();
            Atleti.AddRange(new_atleti);
        }

        /// <summary>
        /// Time is summed before the Score and Trail steps because CalcolaTrail compares the stored
        /// TempoTotale against the trail limit.
        /// </summary>
        public void CalcolaTutto() {
            CalcolaTempo();
            Situazione = GetSituazione();
            if (Gara.TipoGara == TypeGara.Score) {
                CalcolaPuntiScore();
            } else if (Gara.TipoGara == TypeGara.Trail) {
                CalcolaTrail();
            }
            if (Gara.AbilitaFrazioni) {
                CalcolaTempoFM();
            }
        }

        /// <summary>
        /// Sums every resolved athlete's total time, whatever their status, and stores the result
        /// in TempoTotale.
        /// </summary>
        public TimeSpan CalcolaTempo() {
            TimeSpan tempoTotale = new TimeSpan(0, 0, 0);
            foreach (DatiAtleta atleta in GetAtleti()) {
                tempoTotale += atleta.TempoTotale;
            }
            TempoTotale = tempoTotale;
            return tempoTotale;
        }

        /// <summary>
        /// Calcolo del tempo con la staffetta finale di Junior & Senior
        /// </summary>
        /// <returns></returns>
        public TimeSpan CalcolaTempoFM() {
            // Tracks the first and last resolved legs; the team time runs from the first leg's
            // start to the last leg's arrival.
            DatiAtleta primo = null;
            DatiAtleta ultimo = null;
            foreach (DatiAtleta atleta in GetAtleti()) {
                if (primo == null) {
                    primo = atleta;
                }
                ultimo = atleta;
            }
            // With no resolved athletes it returns zero without touching TempoTotaleFM.
            if (primo == null && ultimo == null) {
                return new TimeSpan(0, 0, 0);
            }
            TimeSpan sfasamento = Gara.GetTempoSfasamento();
            // Adds the race offset from GetTempoSfasamento to the elapsed time, e.g. start 10:00,
            // arrival 11:20, offset 0:05 gives 1:25.
            TimeSpan tempo = (ultimo.TempoArrivo - primo.TempoPartenza) + sfasamento;
            TempoTotaleFM = tempo;
            return tempo;
        }

        /// <summary>
        /// Merges every leg's splits into one list tagged with the athlete id, then orders them
        /// with OrdinaTempoSplit to form a single course.
        /// </summary>
        public void CalcolaSplitFM() {
            SplitFM = new List<DatiSplit>();
            foreach (DatiAtleta atleta in GetAtleti()) {
                // Splits are loaded for each athlete before they are read.
                atleta.CaricaSplits();
                foreach (DatiSplit split in atleta.Splits) {
                    DatiSplit newSplit = new DatiSplit() {
                        TimeSplit = split.TimeSplit,
                        Punto = split.Punto,
                        Punzonato = split.Punzonato,
                        IdAtletaStaffetta = atleta.MyId
                    };
                    SplitFM.Add(newSplit);
                }
            }
            SplitFM.Sort(new OrdinaTempoSplit());
            // After sorting, each split's TimeProgress is the running sum of TimeSplit in that
            // order, e.g. 3:00 and 4:30 give 3:00 and 7:30.
            TimeSpan progress = new TimeSpan(0, 0, 0);
            foreach (DatiSplit split in SplitFM) {
                progress += split.TimeSplit;
                split.TimeProgress = progress;
            }
        }

        /// <summary>
        /// Calcola i punti score usando gli atleti punzonati
        /// </summary>
        /// <returns></returns>
        public int CalcolaPuntiScore() {
            // Sums each resolved athlete's PuntiTotali and stores it in PuntiScore.
            int punti = 0;
            foreach (DatiAtleta atleta in GetAtleti()) {
                punti += atleta.PuntiTotali;
            }
            PuntiScore = punti;
            return punti;
        }

        public void CalcolaTrail() {
            // Totals are reset first because they are accumulated across legs below.
            TempoTrail = 0;
            PenalitaTrail = 0;
            ErroriTrail = 0;
            foreach (DatiAtleta atleta in GetAtleti()) {
                // Each leg's trail figures are recalculated before they are added to the team
                // totals.
                atleta.CalcolaPuntiTrail(Gara);
                TempoTrail += atleta.TempoTrail;
                ErroriTrail += atleta.ErroriTrail;
            }
            // When the time limit is not applied per athlete, the team's stored TempoTotale is
            // checked against the category or race maximum.
            if (!Gara.TrailTempoLimiteStaffettaAtleta) {
                TimeSpan ritardo = TempoTotale - GetTempoMassimoTrail();
                if (ritardo.TotalMinutes > 0) {
                    // One penalty point per started five minutes late, e.g. 12 minutes over gives
                    // ceil(2.4) = 3.
                    PenalitaTrail = (int)Math.Ceiling(ritardo.TotalMinutes / 5);
                }
            }
            // Penalty points become time using the race's relay rate, e.g. 3 points at 60 give 180
            // added to TempoTrail.
            TempoTrail = TempoTrail + (PenalitaTrail * Gara.PenalitaTrailRelayERR);
        }

        public void CalcolaScoreTeam(DatiGara gara) {
            // Results are reset first, so an early return for a missing category or course leaves
            // status PAR, zero points and no error.
            STPunti = 0;
            STSituazione = TypeSituazione.PAR;
            STTempo = new TimeSpan(0, 0, 0);
            STError = "";

            DatiCategoria categoria = GetCategoria(gara);
            if (categoria == null) {
                return;
            }
            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso == null) {
                return;
            }
            List<int> punteggiati = new List<int>();
            List<int> lanterne = new List<int>();
            List<DatiAtleta> atleti = new List<DatiAtleta>();
            // Materialised once so the nested loops below reuse the same athletes and leg numbers.
            atleti.AddRange(GetAtleti(gara));

            // Punti punzonati sempre validi
            foreach (DatiAtleta atleta in atleti) {
                // Every control code punched by any athlete counts once for the team.
                for (int i = 0; i < atleta.NumeroPunti; i++) {
                    int idPunto = atleta.CodicePunto[i];
                    if (!punteggiati.Contains(idPunto)) {
                        punteggiati.Add(idPunto);
                    }
                }

                // Validazione dei punti punzonati col radio
                for (int i = 0; i < percorso.NumeroPunti; i++) {
                    bool punzonato = false;
                    foreach (DatiAtleta atleta2 in atleti) {
                        if (atleta2.PuntoPunzonato[i]) {
                            punzonato = true;
                            break;
                        }
                    }
                    if (punzonato) {
                        int idPunto = percorso.SequenzaPunti[i];
                        if (!punteggiati.Contains(idPunto)) {
                            punteggiati.Add(idPunto);
                        }
                    }
                }
            }

            // Conteggio punti punzonati
            for (int i = 0; i < percorso.NumeroPunti; i++) {
                int idPunto = percorso.SequenzaPunti[i];
                if (punteggiati.Contains(idPunto)) {
                    STPunti += percorso.PuntiScore[i];
                } else if (percorso.LanterneObbligatorie[i]) {
                    lanterne.Add(idPunto);
                }
            }

            // Calcolo del tempo da mostrare e da usare per calcolare la penalita
            foreach (DatiAtleta atleta in atleti) {
                TypeSituazione sit = atleta.Situazione;
                if (sit != TypeSituazione.PAR && sit != TypeSituazione.ERR && sit != TypeSituazione.MAN) {
                    if (atleta.TempoTotale > STTempo) {
                        STTempo = atleta.TempoTotale;
                    }
                }
            }

            // Calcolo della penalita per tempi superiori a quelli massimi
            if (percorso.UtilizzoTempoLimite && STTempo > percorso.TempoLimite) {
                TimeSpan ritardo = STTempo - percorso.TempoLimite;
                if (ritardo.TotalMinutes > 0) {
                    STPunti = STPunti - ((int)(percorso.Penalita * Math.Ceiling(ritardo.TotalMinutes)));
                }
            }

            // Runs after scoring because it subtracts points for failed optional meeting points
            // that the team punched and appends their errors to STError.
            bool meetingPointValido = CheckMeetingPoints(gara, atleti, percorso, punteggiati);

            // Statuses listed in the switch are copied as they are; any other status is evaluated
            // as a finish.
            TypeSituazione situaz = GetSituazione(gara);
            switch (situaz) {
                case TypeSituazione.PAR:
                case TypeSituazione.FTM:
                case TypeSituazione.NPA:
                case TypeSituazione.SQU:
                case TypeSituazione.DIS:
                case TypeSituazione.GAR:
                    STSituazione = situaz;
                    break;
                default:
                    STSituazione = TypeSituazione.CLA;
                    // Missing mandatory lanterns give MAN, and every athlete's Note takes STError
                    // as it stands after the meeting point check, which may be empty.
                    if (lanterne.Count > 0) {
                        STSituazione = TypeSituazione.MAN;
                        foreach (DatiAtleta atleta in atleti) {
                            atleta.Note = STError;
                        }
                    } else if (!meetingPointValido) {
                        STSituazione = TypeSituazione.ERR;
                        STError = MyEngine.Instance.LM.T("Tempo meeting point errato");
                        foreach (DatiAtleta atleta in atleti) {
                            atleta.Note = STError;
                        }
                    } else {
                        // Calcolo del numero di punzonature effettuate
                        foreach (DatiAtleta atleta in atleti) {
                            List<int> list = new List<int>();
                            for (int i = 0; i < atleta.NumeroPunti; i++) {
                                if (!list.Contains(atleta.CodicePunto[i])) {
                                    list.Add(atleta.CodicePunto[i]);
                                }
                            }
                            if (list.Count < MyEngine.Instance.Opzioni.MinScoreTeamPunti) {
                                STSituazione = TypeSituazione.MAN;
                                atleta.Note = MyEngine.Instance.LM.T("Punzonati meno di {0} Punti", MyEngine.Instance.Opzioni.MinScoreTeamPunti);
                            }
                        }
                    }
                    break;
            }
        }

        public void CalcolaISF(DatiGara gara) {
            // Resets the incomplete flag and, below, every athlete's "isf.best" mark before the
            // ranking is rebuilt.
            ISFIncompleto = false;
            List<TimeSpan> tempiOrdinatiAtleti = new List<TimeSpan>();
            List<TimeSpan> tempiOrdinatiAtletiOver19 = new List<TimeSpan>();
            IEnumerable<DatiAtleta> atleti = GetAtleti(gara);
            foreach (DatiAtleta atleta in atleti) {
                atleta.MyData["isf.best"] = false;
                // Only classified athletes count: those aged exactly 18 go to one list, all others
                // to the main list.
                if (atleta.Situazione == TypeSituazione.CLA) {
                    if (atleta.GetEta(gara) == 18) {
                        tempiOrdinatiAtleti.Add(atleta.TempoTotale);
                    } else {
                        tempiOrdinatiAtletiOver19.Add(atleta.TempoTotale);
                    }
                }
            }
            // Only the single fastest 18-year-old time joins the main list.
            if (tempiOrdinatiAtleti.Count > 0) {
                tempiOrdinatiAtleti.Sort();
                tempiOrdinatiAtletiOver19.Add(tempiOrdinatiAtleti[0]);
            }
            tempiOrdinatiAtletiOver19.Sort();
            TempoTotale = new TimeSpan(0, 0, 0);
            // The team time is the sum of the three fastest counted times; fewer than three sets
            // ISFIncompleto and sums what exists.
            int posizioniValide = 3;
            if (tempiOrdinatiAtletiOver19.Count < posizioniValide) {
                ISFIncompleto = true;
                posizioniValide = tempiOrdinatiAtletiOver19.Count;
            }
            for (int i = 0; i < posizioniValide; i++) {
                // Marks "isf.best" on every athlete whose time equals a counted time, so equal
                // times mark more than one athlete.
                foreach (DatiAtleta atleta in atleti) {
                    if (tempiOrdinatiAtletiOver19[i] == atleta.TempoTotale) {
                        atleta.MyData["isf.best"] = true;
                    }
                }
                TempoTotale = TempoTotale + tempiOrdinatiAtletiOver19[i];
            }
        }

        public TypeSituazione GetSituazione() {
            return GetSituazione(Gara);
        }

        /// <summary>
        /// Calcola la situazione della staffetta
        /// </summary>
        /// <param name="gara"></param>
        /// <returns></returns>
        public TypeSituazione GetSituazione(DatiGara gara) {
            // Counts classified athletes until the first non-CLA athlete, whose status is returned
            // as the team's; empty gives PAR with count 0.
            AtletiCLA = 0;
            TypeSituazione ret = TypeSituazione.PAR;
            foreach (DatiAtleta atleta in GetAtleti(gara)) {
                if (atleta.Situazione == TypeSituazione.CLA) {
                    ret = TypeSituazione.CLA;
                    AtletiCLA++;
                } else {
                    return atleta.Situazione;
                }
            }
            return ret;
        }

        /// <summary>
        /// In NC mode a team flagged true under "STA_NC" in MyData reports DIS; otherwise the
        /// ordinary status is returned.
        /// </summary>
        public TypeSituazione GetSituazioneNC(DatiGara gara, bool ncMode) {
            TypeSituazione sit = GetSituazione(gara);

            if(!ncMode) {
                return sit;
            }

            if (MyData.TryGetValue("STA_NC", out object obj) && (bool)obj) {
                return TypeSituazione.DIS;
            }

            return sit;
        }

        public TimeSpan GetTempoPartenza() {
            return GetTempoPartenza(Gara);
        }

        /// <summary>
        /// Start time of the first id that resolves in the race, or zero when none resolves.
        /// </summary>
        public TimeSpan GetTempoPartenza(DatiGara gara) {
            foreach (int idAtleta in Atleti) {
                if (gara.Atleti.ContainsKey(idAtleta)) {
                    return gara.Atleti[idAtleta].TempoPartenza;
                }
            }
            return new TimeSpan(0, 0, 0);
        }

        public string GetNomeSocieta() {
            // Distinct club names in leg order joined with " - ", e.g. clubs A, B, A give "A - B".
            List<string> lista = new List<String>();
            foreach (int idAtleta in Atleti) {
                if (Gara.Atleti.ContainsKey(idAtleta)) {
                    DatiAtleta atleta = Gara.Atleti[idAtleta];
                    if (!lista.Contains(atleta.Societa)) {
                        lista.Add(atleta.Societa);
                    }
                }
            }
            string risultato = "";
            foreach (string nome in lista) {
                risultato = string.Format("{0}{1}{2}", risultato,
                    string.IsNullOrEmpty(risultato) ? "" : " - ", nome);
            }
            return risultato;
        }

        /// <summary>
        /// Ritorna i punti conteggiati nella classifica con i punti GSS
        /// </summary>
        /// <param name="posizioniValide"></param>
        /// <param name="puntiNC"></param>
        /// <returns></returns>
        public double GetPuntiGSS(int posizioniValide, double puntiNC) {
            // Sums the first posizioniValide GSS athletes' points and fills missing places with
            // puntiNC, e.g. 3 places, points 100 and 80, puntiNC 0 give 180.
            double punti = 0;
            var atleti = GetAtletiGSS();
            for (int i = 0; i < posizioniValide; i++) {
                if (atleti.Count > i) {
                    punti += atleti[i].Punti;
                } else {
                    punti += puntiNC;
                }
            }
            return punti;
        }

        /// <summary>
        /// All resolved athletes' names in leg order, joined with " - ".
        /// </summary>
        public string GetNomi() {
            string risultato = "";
            foreach (DatiAtleta atleta in GetAtleti()) {
                risultato = string.Format("{0}{1}{2}", risultato,
                    string.IsNullOrEmpty(risultato) ? "" : " - ", atleta.GetNome());
            }
            return risultato;
        }

        /// <summary>
        /// Names of at most posizioniValide best GSS athletes; unlike GetPuntiGSS, missing places
        /// add nothing.
        /// </summary>
        public string GetNomiGSS(int posizioniValide) {
            string risultato = "";
            var atleti = GetAtletiGSS();
            for (int i = 0; i < posizioniValide; i++) {
                if (atleti.Count > i) {
                    risultato = string.Format("{0}{1}{2}", risultato,
                        string.IsNullOrEmpty(risultato) ? "" : " - ", atleti[i].GetNome());
                }
            }
            return risultato;
        }

        /// <summary>
        /// Positions or status labels of the best GSS athletes joined with "-".
        /// </summary>
        public string GetPosizioniGSS(int posizioniValide) {
            string risultato = "";
            var atleti = GetAtletiGSS();
            for (int i = 0; i < posizioniValide; i++) {
                if (atleti.Count > i) {
                    risultato = string.Format("{0}{1}{2}", risultato,
                        string.IsNullOrEmpty(risultato) ? "" : "-", Utils.Instance.GetPosizioneOSituazione(atleti[i]));
                }
            }
            return risultato;
        }

        /// <summary>
        /// Points of the best GSS athletes joined with "-", e.g. "100-80".
        /// </summary>
        public string GetPuntiStringaGSS(int posizioniValide) {
            string risultato = "";
            var atleti = GetAtletiGSS();
            for (int i = 0; i < posizioniValide; i++) {
                if (atleti.Count > i) {
                    risultato = string.Format("{0}{1}{2}", risultato,
                        string.IsNullOrEmpty(risultato) ? "" : "-", atleti[i].Punti);
                }
            }
            return risultato;
        }

        /// <summary>
        /// Builds one snapshot per leg keyed from 1, with cumulative time and the count of
        /// classified legs so far.
        /// </summary>
        public void CalcolaParziali() {
            Parziali = new Dictionary<int, DatiPosizioneStaffetta>();
            TimeSpan prog = new TimeSpan(0, 0, 0);
            TypeSituazione sit = TypeSituazione.PAR;
            int frazione = 1;
            int claUntillNow = 0;
            foreach (DatiAtleta atleta in GetAtleti()) {
                if (atleta.Situazione == TypeSituazione.CLA) {
                    claUntillNow++;
                }
                DatiPosizioneStaffetta pos = new DatiPosizioneStaffetta();
                pos.Frazione = frazione;
                // Status sticks at the first leg that is not CLA or PAR, so CLA, MAN, CLA give
                // CLA, MAN, MAN while time keeps accumulating.
                if (sit == TypeSituazione.CLA || sit == TypeSituazione.PAR) {
                    sit = atleta.Situazione;
                }
                pos.Situazione = sit;
                prog += atleta.TempoTotale;
                pos.Tempo = prog;
                pos.AtletiCLA = claUntillNow;
                Parziali[frazione] = pos;
                frazione++;
            }
        }

        /// <summary>
        /// A code counts as punched when any athlete punched it directly.
        /// </summary>
        public bool PuntoPunzonato(int punto) {
            foreach (DatiAtleta atleta in GetAtleti()) {
                for (int i = 0; i < atleta.NumeroPunti; i++) {
                    if (punto == atleta.CodicePunto[i]) {
                        return true;
                    }
                }
            }

            // Otherwise the athlete's own course is searched for the code, and the matching
            // position's PuntoPunzonato flag decides.
            foreach (DatiAtleta atleta in GetAtleti()) {
                DatiPercorso per = Gara.GetPercorso(atleta);
                if (per != null) {
                    for (int i = 0; i < per.NumeroPunti; i++) {
                        if (per.SequenzaPunti[i] == punto) {
                            if (atleta.PuntoPunzonato[i]) {
                                return true;
                            }
                        }
                    }
                }
            }

            return false;
        }

        public bool CheckMeetingPoint(int punto, DatiGara gara) {
            // The race start is folded onto a twelve-hour clock, e.g. 13:30 becomes 1:30, as punch
            // times are folded against it.
            TimeSpan partenza = gara.TempoPartenzaSportIdent;
            if (partenza.Hours >= 12) {
                partenza = partenza.Add(new TimeSpan(-12, 0, 0));
            }
            List<DatiAtleta> atleti = new List<DatiAtleta>();
            atleti.AddRange(GetAtleti(gara));
            return CheckMeetingPoint(atleti, punto, partenza);
        }

        /// <summary>
        /// Ritorna la frazione corrente digitata dal responsabile
        /// </summary>
        public int GetFrazioneCorrente() {
            // Highest leg number among athletes with a final status CLA, ERR, MAN or SQU; 0 when
            // none has one.
            int ret = 0;
            foreach (DatiAtleta atleta in GetAtleti()) {
                switch (atleta.Situazione) {
                    case TypeSituazione.CLA:
                    case TypeSituazione.ERR:
                    case TypeSituazione.MAN:
                    case TypeSituazione.SQU:
                        ret = Math.Max(atleta.Frazione, ret);
                        break;
                }
            }
            return ret;
        }

        /// <summary>
        /// Cumulative time up to the given leg, true only if every leg up to it is CLA, e.g. legs
        /// 30:00 and 25:00 give 55:00 for leg 2.
        /// </summary>
        public bool GetTempoFrazione(int frazione, out TimeSpan time) {
            time = new TimeSpan(0, 0, 0);
            int i = 0;
            foreach (DatiAtleta atleta in GetAtleti()) {
                if (atleta.Situazione != TypeSituazione.CLA) {
                    time = new TimeSpan(0, 0, 0);
                    // A non-classified leg before the target resets time to zero and fails.
                    return false;
                }
                time += atleta.TempoTotale;
                i++;
                if (i == frazione) {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// First non-CLA status among the first frazione legs; CLA when all of them are classified
        /// or there are fewer legs.
        /// </summary>
        public TypeSituazione GetSituazioneFrazione(int frazione) {
            int i = 0;
            foreach (DatiAtleta atleta in GetAtleti()) {
                if (atleta.Situazione != TypeSituazione.CLA) {
                    return atleta.Situazione;
                }
                i++;
                if (i == frazione) {
                    break;
                }
            }
            return TypeSituazione.CLA;
        }

        /// <summary>
        /// Leg numbers wrap over the category's leg count; with 3 legs, frazione 4 uses athlete
        /// index 1 on cycle 2 and frazione 3 index 0 on cycle 2.
        /// </summary>
        public bool GetTempoFrazioneFM(int frazione, out TimeSpan time) {
            time = new TimeSpan(0, 0, 0);
            List<DatiAtleta> atleti = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in GetAtleti()) {
                atleti.Add(atleta);
            }
            DatiCategoria cat = GetCategoria();
            if (cat == null)
                return false;
            // Fails when fewer athletes resolve than the category requires.
            if (atleti.Count < cat.Frazionisti)
                return false;
            int cicloIndex = frazione % cat.Frazionisti;
            int ciclo = (int)Math.Floor(frazione / (decimal)cat.Frazionisti) + 1;
            DatiAtleta atletaTime = atleti[cicloIndex];
            DatiPercorso percorso = Gara.GetPercorso(atletaTime);
            if (percorso == null)
                return false;
            // The finish is taken as the last code in that athlete's course sequence.
            int puntoArrivo = percorso.SequenzaPunti[percorso.NumeroPunti - 1];
            if (atletaTime.GetTempoPunto(Gara, puntoArrivo, ciclo, out time))
                return true;
            else {
                // When no punch time exists for that cycle, a radio time is tried, and a time that
                // is not positive counts as missing.
                if (atletaTime.PuntiRadio == null)
                    return false;
                time = atletaTime.GetTempoRadio(Gara, puntoArrivo, ciclo);
                if (time.TotalSeconds <= 0)
                    return false;
                return true;
            }

        }

        /// <summary>
        /// Each later leg starts at the previous leg's arrival, unless it is a mass-start leg or
        /// the previous arrival is zero.
        /// </summary>
        public void RiassegnaTempiPartenza() {
            TimeSpan progress = new TimeSpan(0, 0, 0);
            foreach (DatiAtleta atleta in GetAtleti()) {
                if (progress.TotalSeconds != 0 && !atleta.StaffettaLancio) {
                    atleta.TempoPartenza = progress;
                    atleta.CalcolaTempoTotale(Gara);
                }
                // Read after the possible recalculation, so the next leg chains from this leg's
                // arrival.
                progress = atleta.TempoArrivo;
            }
        }

        /// <summary>
        /// An empty id list counts as one club.
        /// </summary>
        public bool StessaSocieta() {
            if (Atleti.Count <= 0) {
                return true;
            }
            string nazione = "";
            int societa = -1;
            DatiAtleta atleta;
            foreach (int idAtleta in Atleti) {
                if (Gara.Atleti.TryGetValue(idAtleta, out atleta)) {
                    // The reference is replaced while its nation is empty or its code negative;
                    // after that any differing nation or code fails.
                    if (string.IsNullOrEmpty(nazione) || societa < 0) {
                        nazione = atleta.NazioneSocieta;
                        societa = atleta.CodiceSocieta;
                    } else if (nazione != atleta.NazioneSocieta || societa != atleta.CodiceSocieta) {
                        return false;
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// Ritorna i tempi dei soli atleti classificati
        /// </summary>
        /// <returns></returns>
        internal List<TimeSpan> GetTimes(DatiGara gara) {
            // A null race gives an empty list; otherwise classified times are returned in
            // ascending order.
            List<TimeSpan> list = new List<TimeSpan>();
            if (gara == null) {
                return list;
            }
            foreach (DatiAtleta atleta in GetAtleti(gara)) {
                if (atleta.Situazione == TypeSituazione.CLA) {
                    list.Add(atleta.TempoTotale);
                }
            }
            list.Sort();
            return list;
        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Both collections are created here; both constructors call it before anything else.
        /// </summary>
        private void Init() {
            Atleti = new List<int>();
            MyData = new Dictionary<string, object>();
        }

        /// <summary>
        /// Mandatory meeting point failures invalidate the team; optional ones only cost their
        /// points when the team punched that code.
        /// </summary>
        private bool CheckMeetingPoints(DatiGara gara, List<DatiAtleta> atleti, DatiPercorso percorso, List<int> punti) {
            TimeSpan partenza = gara.TempoPartenzaSportIdent;
            if (partenza.Hours >= 12) {
                partenza = partenza.Add(new TimeSpan(-12, 0, 0));
            }
            bool valido = true;
            for (int i = 0; i < percorso.NumeroPunti; i++) {
                int cod = percorso.SequenzaPunti[i];
                if (percorso.MeetingPoints.Contains(cod)) {
                    if (!CheckMeetingPoint(atleti, cod, partenza)) {
                        if (percorso.LanterneObbligatorie[i]) {
                            valido = false;
                        } else if (punti.Contains(cod)) {
                            STError += string.Format("Meeeting Point Error {0}", percorso.SequenzaPunti[i]);
                            STPunti -= percorso.PuntiScore[i];
                        }
                    }
                }
            }
            return valido;
        }

        /// <summary>
        /// Each athlete's punches at this code are folded to twelve hours and shifted past the
        /// start, e.g. with start 1:30, 14:05 gives 2:05 and 1:00 gives 13:00.
        /// </summary>
        private bool CheckMeetingPoint(List<DatiAtleta> atleti, int punto, TimeSpan partenza) {

            if (atleti.Count <= 0) {
                return false;
            }

            foreach (DatiAtleta atleta in atleti) {
                List<TimeSpan> lista = new List<TimeSpan>();
                for (int i = 0; i < atleta.NumeroPunti; i++) {
                    if (atleta.CodicePunto[i] == punto) {
                        TimeSpan tempo = atleta.TempoSplit[i];
                        if (tempo.Hours >= 12) {
                            tempo = tempo.Add(new TimeSpan(-12, 0, 0));
                        }
                        if (tempo < partenza) {
                            tempo = tempo.Add(new TimeSpan(12, 0, 0));
                        }
                        lista.Add(tempo);
                    }
                }
                // The lists are stored in each athlete's MyData because IsMeetingPointValid reads
                // them from there, so they must exist first.
                atleta.MyData["scoreteam.meetingpoint"] = lista;
            }

            // Valid when some punch of the first athlete has, for every other athlete, a punch
            // within 60 seconds; one athlete is always valid if punched.
            DatiAtleta primo = atleti[0];
            foreach (TimeSpan tempo1 in primo.MyData["scoreteam.meetingpoint"] as List<TimeSpan>) {
                bool[] rets = new bool[atleti.Count];
                rets[0] = true;
                for (int i = 1; i < atleti.Count; i++) {
                    DatiAtleta atleta2 = atleti[i];
                    if (IsMeetingPointValid(tempo1, atleta2)) {
                        rets[i] = true;
                    }
                }
                if (IsAllValid(rets)) {
                    return true;
                }
            }
            return false;
        }

        private bool IsAllValid(bool[] valids) {
            foreach (bool vale in valids) {
                if (!vale) {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Accepts differences from -60 to 60 seconds inclusive, so 10:00:00 against 10:01:00
        /// matches and against 10:01:01 does not.
        /// </summary>
        private bool IsMeetingPointValid(TimeSpan time1, DatiAtleta at2) {
            foreach (TimeSpan time2 in at2.MyData["scoreteam.meetingpoint"] as List<TimeSpan>) {
                TimeSpan diff = time1 - time2;
                if (diff.TotalSeconds >= -60 && diff.TotalSeconds <= 60) {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Uses the category's trail maximum and falls back to the race's TempoMassimo when no
        /// athlete resolves a category.
        /// </summary>
        public TimeSpan GetTempoMassimoTrail() {
            DatiCategoria categoria = GetCategoria();
            if (categoria == null) {
                return Gara.TempoMassimo;
            }
            return categoria.GetTempoMassimoTrail(Gara);
        }

        #endregion

    }
}

/*
 * Holds everything about one race: its settings, its courses, categories, athletes, vacancies,
 * relay teams, receipts and rental options, and the logic that saves them to one folder of XML
 * files per race and loads them back. The ranking methods sort the shared athlete or team objects
 * and write places, points and partials straight into them, so each ranking call overwrites what
 * the previous one stored. Start-grid building gives out slot numbers, separates club mates, adds
 * vacancies and turns slots into clock times. It carries per-course minute offsets from one
 * category to the next, so the enumeration order of Categorie matters. Engine-wide options, limits
 * and translations come from MyEngine.Instance, and both constructors run Init before the object
 * is used.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Windows.Forms;
using Evnovo;
using Evnovo.Xml;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;
using Obterex.Engine.Compare;
using Obterex.Engine.Exceptions;
using Obterex.Engine.Helpers;
using Obterex.Engine.Services;
using Obterex.Engine.Managers;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// ToXml, FromXml, GetWriter, the list and array helpers, Encrypt and Decrypt are not defined
    /// in this class; they come from the DatiSalvaBase chain. Collections without the SaveXml mark
    /// are written and read by hand in SalvaDatiGara, ApriDatiGara and the per-file save and open
    /// methods.
    /// </summary>
    public class DatiGara : DatiSalvaBase
    {
        #region Delegati

        /// <summary>
        /// Receives the new state after the backing field has been updated, so a handler that reads
        /// StatoGara sees the same value it was given.
        /// </summary>
        public delegate void StatoHandler(TypeStatoGara type);
        /// <summary>
        /// Shared by both save events; handlers get no arguments and read whatever they need from
        /// the race they subscribed to.
        /// </summary>
        public delegate void DSalvaGara();
        /// <summary>
        /// Parameterless signature used by CardScaricata.
        /// </summary>
        public delegate void DPunching();

        #endregion

        #region Events

        /// <summary>
        /// Raised only from the StatoGara setter and only on a real change. Apri writes the backing
        /// field directly, so loading a file raises nothing.
        /// </summary>
        public event StatoHandler CambioStatoEvent;
        /// <summary>
        /// Raised by Salva before the race folder is resolved or created, so a handler can still
        /// change data that is about to be written.
        /// </summary>
        public event DSalvaGara GaraSalvataPrima;
        /// <summary>
        /// Raised after the last file has been closed. If any write throws, Salva stops and this
        /// event is not raised.
        /// </summary>
        public event DSalvaGara GaraSalvataDopo;
        /// <summary>
        /// Both helpers call the delegate directly and do nothing when no handler is attached.
        /// </summary>
        public void NotificaGaraSalvataPrima() { if (GaraSalvataPrima != null) GaraSalvataPrima(); }
        public void NotificaGaraSalvataDopo() { if (GaraSalvataDopo != null) GaraSalvataDopo(); }


        /// <summary>
        /// Carries no data about the card, so a handler has to read the race state itself. It is
        /// raised only through NotificaCardScaricata.
        /// </summary>
        public event DPunching CardScaricata;
        public void NotificaCardScaricata() { if (CardScaricata != null) CardScaricata(); }

        #endregion

        #region Properties

        /// <summary>
        /// Key in each athlete's MyData written by AssegnaPuntiTrailGSS. The stored values are
        /// tie-aware running points, nc for unclassified athletes and 10000 for individual
        /// entrants.
        /// </summary>
        public const string KEY_PUNTI_TRAIL_GSS = "PuntiGssTrail";

        [SaveXml]
        public int IdGara { get; set; }
        [SaveXml]
        public string Uid { get; set; }
        [SaveXml]
        public bool FileModificato { get; set; }
        
        /// <summary>
        /// Backing field for the state. Apri writes it directly so that raising the state after a
        /// load does not fire CambioStatoEvent.
        /// </summary>
        private TypeStatoGara _StatoGara;
        [SaveXml]
        public TypeStatoGara StatoGara { 
            get { return _StatoGara; } 
            // Setting the same state again does not raise the event.
            set { if (_StatoGara == value) return; _StatoGara = value; if (CambioStatoEvent != null) CambioStatoEvent(value); }
        }

        [SaveXml]
        public string DescrizioneGara { get; set; }
        [SaveXml]
        public string Societa { get; set; }
        [SaveXml]
        public string Luogo { get; set; }
        [SaveXml]
        public DateTime DataGara { get; set; }

        [SaveXml]
        public double QuotaIscrizione { get; set; }
        [SaveXml]
        public bool CostoUguale { get; set; }

        [SaveXml]
        public bool GriglieImpostate { get; set; }
        [SaveXml]
        public int Intervallo { get; set; }

        [SaveXml]
        private int RigaSportIdent { get; set; }
        /// <summary>
        /// Not marked SaveXml. It is written as an array only when it has entries, and on load it
        /// is replaced as a whole by what the file holds.
        /// </summary>
        public List<string> PercorsiSportIdent { get; set; }

        [SaveXml]
        public TypeGara TipoGara { get; set; }
        [SaveXml]
        public TypeTempoFine TipoTempoFine { get; set; }
        [SaveXml]
        public TimeSpan TempoMassimo { get; set; }
        [SaveXml]
        public TimeSpan TempoSfasamentoPartenza { get; set; }
        [SaveXml]
        public bool SfasamentoPositivo { get; set; }

        /// <summary>
        /// TempoPartenza and TempoPartenzaSportIdent share one value, both in memory and in the
        /// file.
        /// </summary>
        [SaveXml]
        public TimeSpan TempoPartenza 
        {
            get { return TempoPartenzaSportIdent; } 
            set { TempoPartenzaSportIdent = value; } 
        }

        [SaveXml]
        public TimeSpan TempoPartenzaSportIdent { get; set; }

        /// <summary>
        /// Kept so that older files still load. Writing false does not reset the start type.
        /// </summary>
        [Obsolete, SaveXml]
        public bool UtilizzoTempoStartSportIdent
        {
            // Derived from TipoTempoPartenza, so the saved value is true only when the start type
            // is Sportident.
            get { return TipoTempoPartenza == TypePartenza.Sportident; }
            set { if (value) TipoTempoPartenza = TypePartenza.Sportident; }
        }

        [SaveXml]
        public TypePartenza TipoTempoPartenza { get; set; }
        [SaveXml]
        public TypeSistema Sistema { get; set; }
        [SaveXml]
        public int NumeroGiorno { get; set; }
        /// <summary>
        /// Codes of stations marked as not working. They are saved as an array only when the list
        /// has entries.
        /// </summary>
        public List<int> StazioniNonFunzionanti { get; set; }
        /// <summary>
        /// Pool of rental card numbers. GetNextCalleRo hands them out in list order and skips any
        /// card an athlete already holds. Saved under the element name CalleRoNoleggio.
        /// </summary>
        public List<int> CalleroNoleggio { get; set; }

        [SaveXml]
        public PunteggiType TipoPunteggio { get; set; }
        [SaveXml]
        public bool OneManRelay { get; set; }
        [SaveXml(Default = "False")]
        public bool ScoreTeam { get; set; }

        [SaveXml]
        public string Valuta { get; set; }
        [SaveXml]
        public string Valuta2 { get; set; }
        [SaveXml]
        public bool AbilitaValuta2 { get; set; }
        [SaveXml]
        public double CambioValuta { get; set; }

        [SaveXml]
        public GrigliaType TipoGriglia { get; set; }

        public string PercorsoBunner
        {
            // Reads through to the open engine project and gives an empty string when no project
            // is open.
            get { return MyEngine.Instance.Progetto != null ? MyEngine.Instance.Progetto.ImmagineBunner : ""; }
            // The setter discards the value, so assignments leave the path unchanged.
            set { }
        }

        [SaveXml]
        public string LinkBunner { get; set; }

        /// <summary>
        /// Keyed by MyId. Lookups by name (GetPercorso) scan the values in order and return the
        /// first exact match.
        /// </summary>
        public Dictionary<int, DatiPercorso> Percorsi { get; private set; }
        /// <summary>
        /// Same layout as Percorsi. Categories are found by Nome or NomeBreve with a linear scan.
        /// </summary>
        public Dictionary<int, DatiCategoria> Categorie { get; private set; }
        /// <summary>
        /// Merged groups refer to their member categories by name. If a category is listed in more
        /// than one group, GetCategoriaAccorpata and GetNomeCategoria resolve it to the first
        /// group.
        /// </summary>
        public List<DatiCategoriaAccorpata> Accorpate { get; private set; }
        /// <summary>
        /// Keyed by MyId. It holds real athletes and vacancies alike (Vacante) and, in multi-day
        /// projects, DatiAtletaMD entries, so many queries filter vacancies out explicitly.
        /// </summary>
        public Dictionary<int, DatiAtleta> Atleti { get; private set; }
        /// <summary>
        /// Keyed by MyId and saved together with the relay bibs in Staffette.xml.
        /// </summary>
        public Dictionary<int, DatiStaffetta> Staffette { get; private set; }

        Dictionary<string, int> CachePercorsi = new Dictionary<string, int>();
        Dictionary<string, int> CacheCategorie = new Dictionary<string, int>();

        [SaveXml]
        public int ContPettorali { get; set; }
        /// <summary>
        /// Init fixes it at four slots. CalcolaQuota reads exactly indices 0 to 3, and loading
        /// overwrites the slots by position.
        /// </summary>
        public DatiNoleggio[] Noleggi { get; private set; }
        [SaveXml]
        public int IntervalloPercorsi { get; set; }
        /// <summary>
        /// Maps from string keys to integer values. They are saved as c elements with f and v
        /// attributes and rebuilt from scratch on load, where a missing value reads as 0.
        /// </summary>
        public Dictionary<string, int> StatoCaricamentoCrono { get; private set; }
        public Dictionary<string, int> StatoModifiche { get; private set; }

        /// <summary>
        /// Shared receipt counter. NuovaRicevute increments it before use, so after Init the first
        /// receipt gets number 1.
        /// </summary>
        [SaveXml]
        public int NumeroRicevute { get; set; }
        /// <summary>
        /// Saved inside Gara.xml under ricevute, and cleared and refilled on load.
        /// </summary>
        public List<DatiRicevuta> Ricevute { get; set; }

        [SaveXml]
        public string PercorsoCrono { get; set; }

        [SaveXml(Default="")] 
        public string PercorsoAuto { get; set; }

        [SaveXml(Default = "")]
        public string PercorsoIscrizioni { get; set; }

        /// <summary>
        /// Not saved, so it goes back to Notifica each time Init runs.
        /// </summary>
        public TypeImportaIscrizioni ModIscrizioni { get; set; }

        /// <summary>
        /// Inclusive bib range that GetPettoraleLibero searches upward from the low end.
        /// </summary>
        [SaveXml(Default = "1")]
        public int PettoraliDa { get; set; }
        [SaveXml(Default = "99999")]
        public int PettoraliA { get; set; }
        /// <summary>
        /// Bibs that are not to be handed out; GetPettoraleLibero treats them as taken.
        /// </summary>
        public List<int> PettoraliND { get; private set; }
        [SaveXml]
        public bool GrigliaSalvata { get; set; }

        /// <summary>
        /// Written after the teams in Staffette.xml. The file is kept on disk as long as either of
        /// the two lists has entries.
        /// </summary>
        public List<DatiPettoraleStaffetta> PettoraliStaffetta { get; private set; }

        /// <summary>
        /// Crossings and minimum legs are each saved only when not empty, and are cleared before
        /// loading.
        /// </summary>
        public List<DatiAttraversamento> Attraversamenti { get; private set; }
        public List<DatiTrattaMinima> TratteMinime { get; private set; }

        #region Punti Radio

        /// <summary>
        /// Maps a radio control code to its description. Saved under puntiradio as p elements;
        /// entries with a negative or missing code are skipped on load. CalcolaPosizionePuntiRadio
        /// ranks athletes at each key.
        /// </summary>
        public Dictionary<int, string> PuntiRadio { get; private set; }
        /// <summary>
        /// Maps an integer key to a category name. Saved under catprova with the key in s and the
        /// name in c.
        /// </summary>
        public Dictionary<int, string> CategorieProva { get; private set; }

        #endregion

        #region Punti Finish 
        
        [SaveXml]
        public bool UsaPuntoFinish { get; set; }

        [SaveXml]
        public int PuntoFinish { get; set; }

        [SaveXml]
        public bool UsaUltimoPuntoFinish { get; set; }

        [SaveXml(Default = "False")]
        public bool UsaFinish2 { get; set; }
        [SaveXml(Default = "False")]
        public bool UsaFinish3 { get; set; }

        #endregion

        #region Punti Start

        [SaveXml]
        public bool UsaPuntoStart { get; set; }

        [SaveXml]
        public int PuntoStart { get; set; }

        [SaveXml]
        public bool UsaPrimoPuntoStart { get; set; }

        [SaveXml(Default = "False")]
        public bool UsaStart2 { get; set; }
        [SaveXml(Default = "False")]
        public bool UsaStart3 { get; set; }

        #endregion

        [SaveXml(Default = "")]
        public string FileSymbols { get; set; }

        [SaveXml(Default = "")]
        public string CartellaCaen { get; set; }

        [SaveXml(Default = "30")]
        public int CaenRefresh { get; set; }

        [SaveXml(Default = "True")]
        public bool ControlloTempoFinish { get; set; }

        [SaveXml(Default = "False")]
        public bool ValidaLanterneMancanti { get; set; }

        [SaveXml(Default = "False")]
        public bool RichiediNomeScarico { get; set; }

        [SaveXml(Default = "True")]
        public bool RichiediNomeSoloNoleggio { get; set; }

        [SaveXml(Default = "False")]
        public bool PettStaffettaXXXS { get; set; }

        [SaveXml(Default = "-1")]
        public int PuntiRadioLastId { get; set; }

        [SaveXml(Default = "False")]
        public bool Pursuit { get; set; }

        [SaveXml(Default = "False")]
        public bool AbilitaFrazioni { get; set; }

        [SaveXml(Default = "False")]
        public bool AlgeRelPartenza { get; set; }

        [SaveXml(Default = "False")]
        public bool SpostaCardStaffetta { get; set; }

        [SaveXml(Default = "2")]
        public int SpostaCardStaffettaFrazionisti { get; set; }

        //Expo MultiPlayer
        [SaveXml(Default = "False")]
        public bool MPExpSingle { get; set; }
        [SaveXml(Default="")]
        public string MPExpFileSingle { get; set; }
        [SaveXml(Default = "False")]
        public bool MPExpRelay { get; set; }
        [SaveXml(Default = "")]
        public string MPExpFileRelay { get; set; }

        [SaveXml(Default = "")]
        public string LiveEvent { get; set; }
        /// <summary>
        /// The password is stored only in encrypted form, with a fixed key.
        /// </summary>
        public string LivePassword
        {
            get { return Decrypt(FSLivePassword, "changeme"); }
            set { FSLivePassword = Encrypt(value, "changeme"); }
        }
        [SaveXml(Default = "")]
        private string FSLivePassword { get; set; }

        [SaveXml(Default = "False")]
        public bool LiveTempoAssoluto { get; set; }

        [SaveXml(Default = "False")]
        public bool LiveSincronizzaObterexStart { get; set; }
        /// <summary>
        /// Indexed by row id. GetRowLiveObterexStartLastImported and
        /// SetRowLiveObterexStartLastImported grow it with zeros on demand, so the stored list can
        /// be shorter than the ids in use. Saved as OSLast.
        /// </summary>
        private List<int> LiveObterexStartLastImported { get; set; }

        /// <summary>
        /// Jury names, saved as a string array only when the list has entries.
        /// </summary>
        public List<string> Giuria { get; private set; }

        //TRAIL
        [SaveXml(Default = "False")]
        public bool ImportaDecimi { get; set; }
        [SaveXml(Default = "False")]
        public bool TrailNonCompilare { get; set; }

        [SaveXml(Default = "False")]
        public bool TrailNonCompilareRisposteTempo { get; set; } 

        [SaveXml(Default = "False")]
        public bool IofExportRaceNumber { get; set; }
        [SaveXml(Default="1")]
        public int IofRaceNumber { get; set; }

        [SaveXml(Default = "60")]
        public int TempoMinimoPuntiRadio { get; set; }

        [SaveXml(Default="60")]
        public int TempoTrailMAX { get; set; }
        [SaveXml(Default="60")]
        public int PenalitaTrailERR { get; set; }
        [SaveXml(Default = "60")]
        public int PenalitaTrailRelayERR { get; set; }

        [SaveXml(Default = "PreO")]
        public TrailMode TrailMode { get; set; }

        [SaveXml(Default = "False")]
        public bool TrailSoloTempo { get; set; }

        [SaveXml(Default = "False")]
        public bool TrailTempoLimiteStaffettaAtleta { get; set; }

        private DatiANT _ANT;
        /// <summary>
        /// Created on first read, so callers never see null. It is written to Gara.xml only for
        /// Trail races, but it is read back whenever the file has an ant node.
        /// </summary>
        public DatiANT ANT
        {
            get
            {
                if (_ANT == null) _ANT = new DatiANT();
                return _ANT;
            }
        }

        [SaveXml(Default = "False")]
        public bool TrailGSS { get; set; }
        [SaveXml(Default = "False")]
        public bool TGSSEnable1 { get; set; }
        [SaveXml(Default = "False")]
        public bool TGSSEnable2 { get; set; }
        [SaveXml(Default = "")]
        public string TGSSOpen1 { get; set; }
        [SaveXml(Default = "")]
        public string TGSSOpen2 { get; set; }
        [SaveXml(Default = "")]
        public string TGSSParaD1 { get; set; }
        [SaveXml(Default = "")]
        public string TGSSParaD2 { get; set; }
        [SaveXml(Default = "")]
        public string TGSSParaH1 { get; set; }
        [SaveXml(Default = "")]
        public string TGSSParaH2 { get; set; }
        [SaveXml(Default = "True")]
        public bool TGSSClassificaPunti { get; set; }

        //TimeOnTouch
        [SaveXml(Default="True")]
        public bool TOETouch { get; set; }

        //BackupCard
        [SaveXml(Default="False")]
        public bool EnableMenuCardBackup { get; set; }

        //ImportaScaricoSRR
        [SaveXml(Default="False")]
        public bool ScaricoSRR { get; set; }

        //Controllo Tempi
        [SaveXml(Default = "0")]
        public AlertTimeMode AlertTimeMode { get; set; }
        [SaveXml(Default = "10")]
        public int AlertTimePercent { get; set; }
        [SaveXml]
        public TimeSpan AlertTimeFixed { get; set; }

        #region Griglie

        [SaveXml(Default = "True")] 
        public bool GriglieStessiVacanti { get; set; }

        [SaveXml(Default = "0")]
        public int GriglieVacanti { get; set; }
        [SaveXml(Default = "0")]
        public int GriglieVacantiFine { get; set; }

        [SaveXml(Default = "True")]
        public bool GriglieStessoIntervallo { get; set; }

        [SaveXml(Default = "False")]
        public bool GriglieAggiungiVacantiAuto { get; set; }

        [SaveXml(Default = "2")] 
        public int GriglieIntervallo { get; set; }

        [SaveXml(Default = "False")]
        public bool Griglie30Sec { get; set; }

        [SaveXml(Default = "True")]
        public bool GriglieCalcolaPartenzaPercorsi { get; set; }

        [SaveXml(Default = "True")]
        public bool GrigliePercorsiPariDispari { get; set; }

        [SaveXml(Default = "1")]
        public int GrigliePercorsiMinuti { get; set; }

        [SaveXml(Default = "True")]
        public bool GriglieOrdineAutomaticoCategorie { get; set; }

        [SaveXml(Default = "False")]
        public bool GriglieUsaListaBase { get; set; }

        [SaveXml(Default = "True")]
        public bool GriglieListaBaseOrdineinverso { get; set; }

        [SaveXml(Default = "True")]
        public bool GriglieSeparaAtletiSoc { get; set; }

        [SaveXml(Default = "6")]
        public int GriglieNonSeparare { get; set; }

        [SaveXml(Default="False")]
        public bool GriglieUsaGruppi { get; set; }

        [SaveXml(Default = "1")]
        public int GriglieGruppi { get; set; }

        [SaveXml(Default = "True")]
        public bool GriglieGruppiAutomatici { get; set; }

        [SaveXml(Default = "True")]
        public bool GriglieGruppiOrdineCasuale { get; set; }

        [SaveXml(Default = "False")]
        public bool GriglieGruppiAtleti { get; set; }

        #endregion

        [SaveXml]
        public int ContAtleti { get; internal set; }
        [SaveXml]
        public int ContCategorie { get; internal set; }
        [SaveXml]
        public int ContPercorsi { get; internal set; }
        [SaveXml(Default="1")]
        public int ContStaffette { get; internal set; }

        /// <summary>
        /// None of the timer settings below is saved. Init sets SITimerOn, SIRefreshTime and
        /// CardNonTrovate; the Crono timer pair keeps the C# defaults, false and 0.
        /// </summary>
        public bool SITimerOn { get; set; }
        public int SIRefreshTime { get; set; }
        public List<int> CardNonTrovate { get; set; }
        public bool CronoTimerOn { get; set; }
        public int CronoTimerRefresh { get; set; }

        /// <summary>
        /// Null until it is loaded from a stampaoris node or assigned. Saving skips it while it is
        /// null.
        /// </summary>
        public DatiStampaOris StampaOris { get; set; }
        /// <summary>
        /// Created by Init and replaced when the file has a liveconfig node.
        /// </summary>
        public DatiLiveConfig LiveCenter { get; set; }
        
        //Per la gestione multipercorso occorre controllare OneManRelay o TypeGara == Staffetta
        public bool MultiPercorso { get { return OneManRelay || TipoGara == TypeGara.Staffetta; } }
        /// <summary>
        /// Team grouping applies to relays, GSS scoring, team Score races and relay trails; every
        /// other combination returns false.
        /// </summary>
        public bool GruppiAbilitati { 
            get 
            {
                if (TipoGara == TypeGara.Staffetta) return true;
                if (TipoPunteggio == PunteggiType.GSS) return true;
                if (TipoGara == TypeGara.Score && ScoreTeam) return true;
                if (TipoGara == TypeGara.Trail && TrailMode == TrailMode.Relay) return true;
                return false;
            } 
        }

        /// <summary>
        /// A plain race reports false; a derived class can override this.
        /// </summary>
        public virtual bool IsMain { get { return false; } }

        /// <summary>
        /// Club-to-grid-group assignments for manual club groups, keyed by DatiSocietaMD.GetKey. In
        /// a multi-day project the main race's list is used instead, through GetGruppiSocieta.
        /// </summary>
        public Dictionary<string, DatiSocietaMD> GruppiSocieta { get; private set; }

        /// <summary>
        /// When not null, trial entrants created by GetAtletaFromScarico go here instead of into
        /// Atleti. GetListaCompletaAtleti appends them, and GetCountAtleti counts only these.
        /// </summary>
        public List<DatiAtleta> TempAtleti { get; set; }

        /// <summary>
        /// May be null. When it is set, Salva copies the date, state, description and Uid into it
        /// before writing files.
        /// </summary>
        public DatiGaraHeader Header { get; internal set; }

        /// <summary>
        /// Only single-course races of type Normale compute errors; multi-course races never do.
        /// </summary>
        public bool CalcolaErrore
        {
            get
            {
                if (MultiPercorso) return false;
                return TipoGara == TypeGara.Normale;
            }
        }

        /// <summary>
        /// False when there is no timing system; otherwise false only when the trail is scored on
        /// time alone.
        /// </summary>
        public bool TrailUsaSportident
        {
            get
            {
                if (Sistema == TypeSistema.Nessuno) return false;
                return !TrailSoloTempo;
            }
        }

        /// <summary>
        /// Not saved; Init sets it to true.
        /// </summary>
        public bool UpdateObterexStart { get; set; }

        #endregion

        #region Constructor

        /// <summary>
        /// The default constructor takes the next id from the engine.
        /// </summary>
        public DatiGara()
        {
            IdGara = MyEngine.Instance.ProssimoIdGara(this);
            Init();
        }

        /// <summary>
        /// Takes the id as given, without asking the engine, and then runs Init like the other
        /// constructor.
        /// </summary>
        public DatiGara(int idgara)
        {
            IdGara = idgara;
            Init();
        }

        /// <summary>
        /// Resets every collection and setting to its default. Both constructors call it, and
        /// calling it again throws away all loaded data. It ends with InitEx so that a derived
        /// class sets its own defaults after these.
        /// </summary>
        public void Init()
        {
            // A new Uid on each call, so running Init again also changes the identity that the
            // next save copies into the header.
            Uid = Guid.NewGuid().ToString();
            Luogo = "";
            StazioniNonFunzionanti = new List<int>();
            CalleroNoleggio = new List<int>();
            Percorsi = new Dictionary<int, DatiPercorso>();
            Categorie = new Dictionary<int, DatiCategoria>();
            Atleti = new Dictionary<int, DatiAtleta>();
            Staffette = new Dictionary<int, DatiStaffetta>();
            Accorpate = new List<DatiCategoriaAccorpata>();
            // Four rental slots: only the first is named, and the other three are created
            // disabled.
            Noleggi = new DatiNoleggio[4];

            StatoCaricamentoCrono = new Dictionary<string, int>();
            StatoModifiche = new Dictionary<string, int>();

            Noleggi[0] = new DatiNoleggio() { Descrizione = "Si-card" };
            Noleggi[1] = new DatiNoleggio() { Abilita = false };
            Noleggi[2] = new DatiNoleggio() { Abilita = false };
            Noleggi[3] = new DatiNoleggio() { Abilita = false };

            TempoMassimo = new TimeSpan(3, 0, 0);
            // Both lines write the same stored value, because TempoPartenza forwards to
            // TempoPartenzaSportIdent.
            TempoPartenza = new TimeSpan(10, 0, 0);
            TempoPartenzaSportIdent = new TimeSpan(10, 0, 0);

            // The id counters start at 1 rather than 0.
            ContAtleti = 1;
            ContCategorie = 1;
            ContPercorsi = 1;
            ContStaffette = 1;

            IntervalloPercorsi = 3;
            SfasamentoPositivo = true;

            PercorsiSportIdent = new List<string>();

            NumeroRicevute = 0;
            Ricevute = new List<DatiRicevuta>();

            PercorsoCrono = "";

            // By default the finish time comes from SportIdent.
            TipoTempoFine = TypeTempoFine.SportIdent;
            SITimerOn = false;
            SIRefreshTime = 60;
            CardNonTrovate = new List<int>();

            NumeroRicevute = 0;

            LinkBunner = "http://www.vendor.example";

            // Default currencies with a fixed exchange rate; the second currency stays off until
            // AbilitaValuta2 is set.
            Valuta = "€";
            Valuta2 = "CHF";
            CambioValuta = 1.20d;
            AbilitaValuta2 = false;

            // These are the same values as the SaveXml defaults declared on the two properties.
            PettoraliDa = 1;
            PettoraliA = 99999;
            PettoraliND = new List<int>();
            PettoraliStaffetta = new List<DatiPettoraleStaffetta>();

            PercorsoAuto = "";
            PercorsoIscrizioni = "";
            ModIscrizioni = TypeImportaIscrizioni.Notifica;

            Attraversamenti = new List<DatiAttraversamento>();
            TratteMinime = new List<DatiTrattaMinima>();

            #region Griglie

            // The grid defaults below match the SaveXml defaults declared on the same properties.
            GriglieStessiVacanti = true;
            GriglieVacanti = 0;
            GriglieVacantiFine = 0;

            GriglieAggiungiVacantiAuto = false;
            GriglieStessoIntervallo = true;
            GriglieIntervallo = 2;

            Griglie30Sec = false;

            GriglieCalcolaPartenzaPercorsi = true;
            GrigliePercorsiPariDispari = true;
            GrigliePercorsiMinuti = 1;

            GriglieOrdineAutomaticoCategorie = true;

            GriglieUsaListaBase = false;
            GriglieListaBaseOrdineinverso = true;

            GriglieSeparaAtletiSoc = true;
            GriglieNonSeparare = 6;

            GrigliaSalvata = false;

            GriglieUsaGruppi = false;
            GriglieGruppi = 1;
            GriglieGruppiAutomatici = true;
            GriglieGruppiOrdineCasuale = true;
            GriglieGruppiAtleti = false;

            #endregion

            PuntiRadio = new Dictionary<int, string>();
            CategorieProva = new Dictionary<int, string>();

            UsaPuntoFinish = false;
            UsaPuntoStart = false;
            // Start and finish controls default to code 200, with both switched off.
            PuntoFinish = 200;
            PuntoStart = 200;
            UsaPrimoPuntoStart = false;
            UsaUltimoPuntoFinish = false;

            // Trail time and penalties start at 60. CaricaTempiDefault can later set them per
            // trail mode.
            TempoTrailMAX = 60;
            PenalitaTrailERR = 60;
            PenalitaTrailRelayERR = 60;

            FileSymbols = "";
            CartellaCaen = "";
            CaenRefresh = 30;

            ValidaLanterneMancanti = false;
            ControlloTempoFinish = true;

            RichiediNomeScarico = false;
            RichiediNomeSoloNoleggio = true;
            PettStaffettaXXXS = false;

            ScoreTeam = false;

            PuntiRadioLastId = -1;

            TrailGSS = false;
            TGSSEnable1 = false;
            TGSSEnable2 = false;
            TGSSOpen1 = "";
            TGSSOpen2 = "";
            TGSSParaD1 = "";
            TGSSParaD2 = "";
            TGSSParaH1 = "";
            TGSSParaH2 = "";
            TGSSClassificaPunti = true;

            AlgeRelPartenza = false;

            SpostaCardStaffetta = false;
            SpostaCardStaffettaFrazionisti = 2;

            MPExpSingle = false;
            MPExpRelay = false;
            MPExpFileSingle = "";
            MPExpFileRelay = "";

            LiveObterexStartLastImported = new List<int>();

            Giuria = new List<string>();
            GruppiSocieta = new Dictionary<string, DatiSocietaMD>();
            TrailNonCompilare = false;
            TrailNonCompilareRisposteTempo = false;

            IofExportRaceNumber = false;
            IofRaceNumber = 1;

            TempoMinimoPuntiRadio = 60;

            TOETouch = true;

            // Created here, so SalvaDatiGara writes a liveconfig node even for a new race.
            LiveCenter = new DatiLiveConfig();

            UpdateObterexStart = true;

            AlertTimeMode = AlertTimeMode.Disable;
            AlertTimePercent = 10;
            // Alerts start disabled, with 10 percent and 30 minutes ready as the values for the
            // other modes.
            AlertTimeFixed = new TimeSpan(0, 30, 0);
            // Called last, so a derived class finds every base default already in place.
            InitEx();
        }

        #endregion

        #region Save Methods

        /// <summary>
        /// Writes each part of the race to its own XML file under Gara{IdGara}. Multi-day athletes
        /// go to AtletiMD.xml, separate from the others.
        /// </summary>
        public void Salva(string dir)
        {
            // Handlers run before anything is written.
            NotificaGaraSalvataPrima();
            // dir becomes the race's own folder, for example Races/Gara7 for IdGara 7, and is
            // created if it is missing.
            dir = GetDirectory(dir);
            if (!Directory.Exists(dir)) Directory.CreateDirectory(dir);
            // Updates only the header in memory; no file is written for it here.
            SalvaDatiHeader();
            SalvaDatiGara(dir);
            // Multi-day athletes first, then the others. Both files are written even when one of
            // them ends up with no athletes.
            SalvaAtleti(dir, true);
            SalvaAtleti(dir, false);
            SalvaPercorsi(dir);
            SalvaCategorie(dir);
            // Comes last among the files because it may delete Staffette.xml instead of writing
            // it.
            SalvaStaffette(dir);
            NotificaGaraSalvataDopo();
        }

        /// <summary>
        /// Empty hook, called at the end of Init.
        /// </summary>
        protected virtual void InitEx()
        {
        }

        /// <summary>
        /// Empty hook, called last in ApriDatiGara with the gara node. It is not reached when
        /// Gara.xml is missing, unreadable or has no gara root.
        /// </summary>
        protected virtual void ApriDatiGaraEx(System.Xml.XmlNode node)
        {
        }

        /// <summary>
        /// Empty hook, called just before the gara element closes, so anything a derived class
        /// writes ends up inside gara.
        /// </summary>
        protected virtual void SalvaDatiGaraEx(System.Xml.XmlWriter writer)
        {
            
        }

        /// <summary>
        /// Writes the element nome with one c child per entry, the key in f and the value in v.
        /// GetDictionaryIS reads the same layout back.
        /// </summary>
        protected void SalvaDictionaryIS(System.Xml.XmlWriter writer, Dictionary<int, string> dict, string nome)
        {
            writer.WriteStartElement(nome);
            foreach (int key in dict.Keys)
            {
                writer.WriteStartElement("c");
                // string.Format turns the int into plain digits; for example, key 12 is written as
                // f="12".
                writer.WriteAttributeString("f", string.Format("{0}", key));
                writer.WriteAttributeString("v", dict[key]);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Salva and Apri both go through this method, so saving and loading use the same folder
        /// name.
        /// </summary>
        private string GetDirectory(string dir)
        {
            return Path.Combine(dir, string.Format("Gara{0}", IdGara));
        }

        /// <summary>
        /// Lists are written only when not empty, and the loader must accept their absence.
        /// </summary>
        private void SalvaDatiGara(string dir)
        {
            // Gara.xml holds the settings and every small collection. Athletes, courses,
            // categories and teams go to separate files.
            string file = Path.Combine(dir, "Gara.xml");
            System.Xml.XmlWriter writer = GetWriter(file);
            writer.WriteStartDocument(true);
            writer.WriteStartElement("gara");
            // The marked properties are written first; the elements written by hand follow inside
            // the same gara element.
            ToXml(writer);
            if (StazioniNonFunzionanti.Count > 0)
                WriterArray(writer, "StazioniNonFunzionanti", StazioniNonFunzionanti.ToArray(), StazioniNonFunzionanti.Count);
            if (PercorsiSportIdent.Count > 0)
                WriterArray(writer, "PercorsiSportIdent", PercorsiSportIdent.ToArray(), PercorsiSportIdent.Count);
            if (CalleroNoleggio.Count > 0)
                WriterArray(writer, "CalleRoNoleggio", CalleroNoleggio.ToArray(), CalleroNoleggio.Count);
            if (PettoraliND.Count > 0)
                WriterArray(writer, "PettoraliND", PettoraliND.ToArray(), PettoraliND.Count);
            if (Giuria.Count > 0)
                WriterArray(writer, "Giuria", Giuria.ToArray(), Giuria.Count);
            if (LiveObterexStartLastImported.Count > 0)
                WriterArray(writer, "OSLast", LiveObterexStartLastImported.ToArray(), LiveObterexStartLastImported.Count);

            // All four slots are written in slot order, which is the order ApriDatiGara relies on
            // when it overwrites slots by position.
            writer.WriteStartElement("noleggi");
            foreach (DatiNoleggio noleggio in Noleggi)
                noleggio.ToXml(writer);
            writer.WriteEndElement();

            // The two maps share one layout; only the element name tells them apart.
            SalvaStatoDictionary(writer, StatoCaricamentoCrono, "statocrono");
            SalvaStatoDictionary(writer, StatoModifiche, "statomod");

            // Written even when empty, unlike the lists above.
            writer.WriteStartElement("ricevute");
            foreach (DatiRicevuta ricevuta in Ricevute)
                ricevuta.ToXml(writer);
            writer.WriteEndElement();

            // Merged categories, crossings, minimum legs, radio controls and trial categories are
            // written only when they have entries.
            if (Accorpate.Count > 0)
            {
                writer.WriteStartElement("accorpate");
                foreach (DatiCategoriaAccorpata accorpata in Accorpate)
                    accorpata.ToXml(writer);
                writer.WriteEndElement();
            }

            #region Attraversamenti

            if (Attraversamenti.Count > 0)
            {
                writer.WriteStartElement("attraversamenti");
                foreach (DatiAttraversamento attr in Attraversamenti)
                    attr.ToXml(writer);
                writer.WriteEndElement();
            }

            #endregion

            #region Tratte Minime

            if (TratteMinime.Count > 0)
            {
                writer.WriteStartElement("tratte");
                foreach (DatiTrattaMinima tratta in TratteMinime)
                    tratta.ToXml(writer);
                writer.WriteEndElement();
            }

            #endregion

            #region Punti Radio
             
            if (PuntiRadio.Count > 0)
            {
                writer.WriteStartElement("puntiradio");
                foreach (int key in PuntiRadio.Keys)
                {
                    writer.WriteStartElement("p");
                    // Keys are formatted with the invariant culture, so they parse back the same
                    // way on any machine.
                    writer.WriteAttributeString("n", key.ToString(System.Globalization.CultureInfo.InvariantCulture));
                    writer.WriteAttributeString("d", PuntiRadio[key]);
                    writer.WriteEndElement();
                }
                writer.WriteEndElement();
            }

            if (CategorieProva.Count > 0)
            {
                writer.WriteStartElement("catprova");
                foreach (int key in CategorieProva.Keys)
                {
                    writer.WriteStartElement("c");
                    writer.WriteAttributeString("s", key.ToString(System.Globalization.CultureInfo.InvariantCulture));
                    writer.WriteAttributeString("c", CategorieProva[key]);
                    writer.WriteEndElement();
                }
                writer.WriteEndElement();
            }
            #endregion

            // Trail settings are written only for Trail races, while the loader reads an ant node
            // whatever the race type.
            if (this.TipoGara == TypeGara.Trail)
                ANT.ToXml(writer);
            if (StampaOris != null)
                StampaOris.ToXml(writer);
            if (LiveCenter != null)
                LiveCenter.ToXml(writer);

            // Dictionary keys are not written; the loader rebuilds them from each club's Key.
            if (GruppiSocieta.Count > 0)
            {
                writer.WriteStartElement("gruppisoc");
                foreach (DatiSocietaMD soc in GruppiSocieta.Values)
                    soc.ToXml(writer);
                writer.WriteEndElement();
            }

             // Runs before the closing gara element, so derived data nests inside it.
             SalvaDatiGaraEx(writer);

            writer.WriteEndElement();
            writer.WriteEndDocument();
            // Closing flushes the file; the next file is opened only after this returns.
            writer.Close();
        }

        /// <summary>
        /// Writes only the regular athletes to Atleti.xml.
        /// </summary>
        private void SalvaAtleti(string dir)
        {
            SalvaAtleti(dir, false);
        }

        private void SalvaAtleti(string dir, bool atletimd)
        {
            // The flag decides both the file name and which athletes go into it, so no athlete is
            // written to both files.
            string file = Path.Combine(dir, atletimd ? "AtletiMD.xml" : "Atleti.xml");
            System.Xml.XmlWriter writer = GetWriter(file);
            writer.WriteStartDocument(true);
            writer.WriteStartElement("atleti");
            if (atletimd)
            {
                foreach (DatiAtleta atleta in Atleti.Values)
                    if (atleta.AtletaMD) 
                        atleta.ToXml(writer);
            }
            else
            {
                foreach (DatiAtleta atleta in Atleti.Values)
                    if (!atleta.AtletaMD)
                        atleta.ToXml(writer);
            }
            writer.WriteEndElement();
            writer.WriteEndDocument();
            writer.Close();
        }

        /// <summary>
        /// Every course goes to Percorsi.xml; a race with no courses still gets a file with an
        /// empty percorsi element.
        /// </summary>
        private void SalvaPercorsi(string dir)
        {
            string file = Path.Combine(dir, "Percorsi.xml");
            System.Xml.XmlWriter writer = GetWriter(file);
            writer.WriteStartDocument(true);
            writer.WriteStartElement("percorsi");
            foreach (DatiPercorso percorso in Percorsi.Values)
                percorso.ToXml(writer);
            writer.WriteEndElement();
            writer.WriteEndDocument();
            writer.Close();
        }

        /// <summary>
        /// Same pattern for the categories in Categorie.xml.
        /// </summary>
        private void SalvaCategorie(string dir)
        {
            string file = Path.Combine(dir, "Categorie.xml");
            System.Xml.XmlWriter writer = GetWriter(file);
            writer.WriteStartDocument(true);
            writer.WriteStartElement("categorie");
            foreach (DatiCategoria categoria in Categorie.Values)
                categoria.ToXml(writer);
            writer.WriteEndElement();
            writer.WriteEndDocument();
            writer.Close();
        }

        private void SalvaStaffette(string dir)
        {
            // With no teams and no relay bibs the file is not written, and an old Staffette.xml
            // is removed from disk.
            string file = Path.Combine(dir, "Staffette.xml");
            if (Staffette.Count <= 0 && PettoraliStaffetta.Count <= 0)
            {
                // Deleting the old file keeps it from bringing back removed teams on the next
                // load.
                if (File.Exists(file)) File.Delete(file);
                return;
            }
            System.Xml.XmlWriter writer = GetWriter(file);
            writer.WriteStartDocument(true);
            writer.WriteStartElement("staffette");
            // Teams first, then the relay bibs. The loader selects each kind by element name, so
            // the order does not matter for reading.
            foreach (DatiStaffetta staffetta in Staffette.Values)
                staffetta.ToXml(writer);
            foreach (DatiPettoraleStaffetta pett in PettoraliStaffetta)
                pett.ToXml(writer);
            writer.WriteEndElement();
            writer.WriteEndDocument();
            writer.Close();
        }

        /// <summary>
        /// Values go through string.Format, so an int such as 42 is written as "42".
        /// GetStatoDictionary reads it back with a default of 0.
        /// </summary>
        private void SalvaStatoDictionary(System.Xml.XmlWriter writer, Dictionary<string, int> stati, string nome)
        {
            writer.WriteStartElement(nome);
            foreach (string key in stati.Keys)
            {
                writer.WriteStartElement("c");
                writer.WriteAttributeString("f", key);
                writer.WriteAttributeString("v", string.Format("{0}", stati[key]));
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }

        private void SalvaDatiHeader()
        {
            // Without a header attached there is nothing to update.
            if (Header == null) return;
            Header.DataGara = DataGara;
            Header.StatoGara = StatoGara;
            Header.DescrizioneGara = DescrizioneGara;
            Header.Uid = Uid;
        }

        #endregion

        #region Open Methods

        /// <summary>
        /// Loads the race folder Gara{IdGara} under dir. Athletes and categories are loaded before
        /// the state is raised to match the data found.
        /// </summary>
        public void Apri(string dir)
        {
            // Single-race load with no multi-day data.
            Apri(dir, null);
        }

        /// <summary>
        /// garamd, when given, supplies the main athletes and categories that the multi-day entries
        /// are rebuilt from.
        /// </summary>
        public void Apri(string dir, DatiMultiGara garamd)
        {
            // Both the base folder and the race folder must exist; otherwise GaraNPException is
            // thrown before anything is read.
            if (!Directory.Exists(dir))
                throw new GaraNPException();

            dir = GetDirectory(dir);

            if (!Directory.Exists(dir))
                throw new GaraNPException();

            // Settings first, then athletes, courses, categories and teams. AtletiMD.xml is read
            // before Atleti.xml, so an entry in Atleti.xml with the same MyId replaces the
            // multi-day one. Atleti, Percorsi and Categorie are added to, not cleared, here.
            ApriDatiGara(dir);
            ApriFileAtletiMD(dir, garamd);
            ApriFileAtleti(dir);
            ApriFilePercorsi(dir);
            ApriFileCategorie(dir, garamd);
            ApriFileStaffette(dir);

            // _StatoGara is set directly so that loading never raises CambioStatoEvent.
            if (StatoGara < TypeStatoGara.CategorieInserite && Categorie.Count > 0)
                _StatoGara = TypeStatoGara.CategorieInserite;

            // Example: a file saved below AtletiInseriti that contains athletes loads as
            // AtletiInseriti; a state already at or past it is kept as it is.
            if (StatoGara < TypeStatoGara.AtletiInseriti && Atleti.Count > 0)
                _StatoGara = TypeStatoGara.AtletiInseriti;

        }

        /// <summary>
        /// Reads what SalvaDictionaryIS writes. A later entry with the same key replaces an earlier
        /// one.
        /// </summary>
        protected Dictionary<int, string> GetDictionaryIS(System.Xml.XmlNode node, string nome)
        {
            Dictionary<int, string> dict = new Dictionary<int, string>();

            // Entries with a negative or missing key are skipped.
            foreach (System.Xml.XmlNode node1 in node.SelectNodes(string.Format("{0}/c", nome)))
            {
                int key = Evnovo.Xml.XmlLib.GetAttr(node1, "f", -1);
                if (key >= 0)
                    dict[key] = Evnovo.Xml.XmlLib.GetAttr(node1, "v");
            }

            return dict;
        }

        /// <summary>
        /// A missing or unreadable Gara.xml leaves the defaults from Init in place without an
        /// error.
        /// </summary>
        private void ApriDatiGara(string dir)
        {
            string file = Path.Combine(dir, "Gara.xml");
            // No Gara.xml means a new race folder, so the defaults from Init stay.
            if (!File.Exists(file)) return;

            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            try
            {
                // Any load error is swallowed, and the method returns with the defaults in place.
                doc.Load(file);
            }
            catch
            {
                return;
            }
            // The root element must be gara; any other root is treated like a missing file.
            System.Xml.XmlNode node = doc.SelectSingleNode("gara");
            if (node == null)
                return;

            // The marked properties are restored first, so the code below already sees TipoGara
            // and the other settings.
            FromXml(node);
            // Each list is replaced as a whole by what the file holds.
            StazioniNonFunzionanti = GetListInt("StazioniNonFunzionanti", node);
            PercorsiSportIdent = GetListString("PercorsiSportIdent", node);
            CalleroNoleggio = GetListInt("CalleRoNoleggio", node);
            PettoraliND = GetListInt("PettoraliND", node);
            Giuria = GetListString("Giuria", node);
            LiveObterexStartLastImported = GetListInt("OSLast", node);

            // j counts rental slots from 0 in file order.
            int j = 0;
            // Rental entries are overwritten by position, so a file with more than four entries
            // throws.
            foreach (System.Xml.XmlNode node1 in node.SelectNodes("noleggi/noleggio"))
            {
                // Slots the file does not mention keep their current objects.
                Noleggi[j] = new DatiNoleggio(node1);
                j++;
            }

            // Replaced, not merged with what was in memory.
            StatoCaricamentoCrono = GetStatoDictionary(node, "statocrono");
            StatoModifiche = GetStatoDictionary(node, "statomod");

            // Each collection is cleared before it is refilled, so loading twice into the same
            // object does not duplicate entries.
            Ricevute.Clear();
            foreach (System.Xml.XmlNode node1 in node.SelectNodes("ricevute/ricevuta"))
            {
                DatiRicevuta ricevuta = new DatiRicevuta(node1);
                Ricevute.Add(ricevuta);
            }

            Accorpate.Clear();
            foreach (System.Xml.XmlNode node1 in node.SelectNodes("accorpate/accorpata"))
            {
                DatiCategoriaAccorpata accorpata = new DatiCategoriaAccorpata(node1);
                Accorpate.Add(accorpata);
            }

            Attraversamenti.Clear();
            foreach (System.Xml.XmlNode node1 in node.SelectNodes("attraversamenti/attraversamento"))
            {
                DatiAttraversamento attr = new DatiAttraversamento(node1);
                Attraversamenti.Add(attr);
            }

            TratteMinime.Clear();
            foreach (System.Xml.XmlNode node1 in node.SelectNodes("tratte/tratta"))
            {
                DatiTrattaMinima tratta = new DatiTrattaMinima(node1);
                TratteMinime.Add(tratta);
            }

            PuntiRadio.Clear();
            // Same key rule as GetDictionaryIS: negative or missing codes are skipped, with the
            // code in n and the text in d.
            foreach (System.Xml.XmlNode node1 in node.SelectNodes("puntiradio/p"))
            {
                int key = Evnovo.Xml.XmlLib.GetAttr(node1, "n", -1);
                if (key >= 0)
                {
                    string txt = Evnovo.Xml.XmlLib.GetAttr(node1, "d");
                    PuntiRadio[key] = txt;
                }
            }

            CategorieProva.Clear();
            // Same pattern, with the key in s and the category name in c.
            foreach (System.Xml.XmlNode node1 in node.SelectNodes("catprova/c"))
            {
                int key = Evnovo.Xml.XmlLib.GetAttr(node1, "s", -1);
                if (key >= 0)
                {
                    string txt = Evnovo.Xml.XmlLib.GetAttr(node1, "c");
                    CategorieProva[key] = txt;
                }
            }

            // Goes through the lazy ANT getter, so the settings object is created if needed before
            // it reads the node.
            System.Xml.XmlNode antnode = node.SelectSingleNode("ant");
            if (antnode != null)
                ANT.FromXml(antnode);

            // Replaced only when the node is present; a file without one leaves the current value.
            System.Xml.XmlNode orisnode = node.SelectSingleNode("stampaoris");
            if (orisnode != null)
                StampaOris = new DatiStampaOris(orisnode);

            System.Xml.XmlNode livenode = node.SelectSingleNode("liveconfig");
            if (livenode != null)
                LiveCenter = new DatiLiveConfig(livenode);

            //Gruppi Societa Griglia
            GruppiSocieta.Clear();
            // A later club with the same Key replaces an earlier one.
            foreach (System.Xml.XmlNode sNode in node.SelectNodes("gruppisoc/societa"))
            {
                DatiSocietaMD soc = new DatiSocietaMD(sNode);
                GruppiSocieta[soc.Key] = soc;
            }

            // Called last, so a derived class sees everything above already loaded.
            ApriDatiGaraEx(node);
            
        }

        private void ApriFileAtleti(string dir)
        {
            // Without Atleti.xml no regular athletes are read; multi-day athletes loaded just
            // before stay.
            string file = Path.Combine(dir, "Atleti.xml");
            if (!File.Exists(file)) return;

            // An unreadable file stops the opening, so a later save cannot overwrite it with no
            // athletes.
            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            doc.Load(file);

            foreach (System.Xml.XmlNode node in doc.SelectNodes("atleti/atleta"))
            {
                DatiAtleta atleta = new DatiAtleta(node);
                // Keyed by each athlete's own MyId, so a repeated id in the file keeps the last
                // record.
                Atleti[atleta.MyId] = atleta;
            }
        }

        /// <summary>
        /// Multi-day entries are rebuilt from the main athlete record. Athletes entered for this
        /// race who have no saved entry are created new, so none is lost.
        /// </summary>
        private void ApriFileAtletiMD(string dir, DatiMultiGara garamd)
        {
            // Without multi-day data there is nothing to rebuild against, so AtletiMD.xml is not
            // read at all.
            if (garamd == null) return;
            string file = Path.Combine(dir, "AtletiMD.xml");

            // There is no existence check here: a missing or unreadable AtletiMD.xml makes Load
            // throw, and the catch returns before any athlete is added.
            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch
            {
                return;
            }

            // Starts as the ids of all main athletes entered for this race. Each saved entry that
            // is matched removes its id, so what remains are entrants with no saved data.
            List<int> controlloid = new List<int>();
            foreach (DatiAtleta atleta in garamd.Atleti.Values)
                if (atleta.Iscrizioni.Contains(this.IdGara)) controlloid.Add(atleta.MyId);
            
            foreach (System.Xml.XmlNode node in doc.SelectNodes("atleti/atleta"))
            {
                // Each saved entry is linked to its main athlete through the MyAtletaId child
                // element; entries without it are skipped.
                System.Xml.XmlNode myidnode = node.SelectSingleNode("MyAtletaId");
                if (myidnode != null)
                {
                    // Text that does not convert gives -1, which matches no main athlete.
                    int myid = Evnovo.Utils.Instance.ConvertTo(myidnode.InnerText, -1);
                    DatiAtleta atleta;
                    // Saved entries whose main athlete is gone, or is no longer entered for this
                    // race, are dropped.
                    if (garamd.Atleti.TryGetValue(myid, out atleta) && atleta.Iscrizioni.Contains(this.IdGara))
                    {
                        // Built from the main athlete plus the saved node, so the per-race data
                        // comes from the file.
                        DatiAtletaMD newatleta = new DatiAtletaMD(atleta, node);
                        controlloid.Remove(newatleta.MyAtletaId);
                        Atleti[newatleta.MyId] = newatleta;
                    }
                }
            }

            // Entrants with no saved record get a fresh entry built from the main athlete alone.
            foreach (int mancanteid in controlloid)
            {
                DatiAtleta atleta;
                if (garamd.Atleti.TryGetValue(mancanteid, out atleta))
                {
                    DatiAtletaMD newatleta = new DatiAtletaMD(atleta);
                    Atleti[newatleta.MyId] = newatleta;
                }
            }
            
        }

        private void ApriFilePercorsi(string dir)
        {
            // No existence check: a missing or unreadable file is caught and leaves Percorsi as it
            // was.
            string file = Path.Combine(dir, "Percorsi.xml");

            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch
            {
                return;
            }

            foreach (System.Xml.XmlNode node in doc.SelectNodes("percorsi/percorso"))
            {
                DatiPercorso percorso = new DatiPercorso(node);
                Percorsi[percorso.MyId] = percorso;
            }
        }

        private void ApriFileCategorie(string dir, DatiMultiGara garamd)
        {
            // A missing file is handled silently, as for courses.
            string file = Path.Combine(dir, "Categorie.xml");

            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch
            {
                return;
            }

            List<string> listcat = new List<string>();

            foreach (System.Xml.XmlNode node in doc.SelectNodes("categorie/categoria"))
            {
                DatiCategoria categoria = new DatiCategoria(node);
                Categorie[categoria.MyId] = categoria;
                // listcat collects the names just loaded, to compare against the main race's
                // categories below.
                listcat.Add(categoria.Nome);
            }

            // Main categories that are missing here create an object that is never stored, so this
            // loop has no effect.
            if (garamd == null) return;
            foreach (DatiCategoria catmain in garamd.Categorie.Values)
            {
                if (!listcat.Contains(catmain.Nome))
                {
                    DatiCategoria newcat = new DatiCategoria();
                    newcat.Nome = catmain.Nome;
                    newcat.Percorso = "Temporaneo";
                }
            }
        }

        private void ApriFileStaffette(string dir)
        {
            string file = Path.Combine(dir, "Staffette.xml");
            // Without Staffette.xml, for example after SalvaStaffette deleted it, the current
            // teams are left untouched.
            if (!File.Exists(file)) return;

            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch
            {
                return;
            }

            // Relay teams are cleared only when Staffette.xml can be loaded.
            Staffette.Clear();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("staffette/sta"))
            {
                // Each team is given this race when it is built.
                DatiStaffetta staffetta = new DatiStaffetta(this, node);
                Staffette[staffetta.MyId] = staffetta;
            }

            PettoraliStaffetta.Clear();
            // Relay bibs share the file with the teams, under their own element name.
            foreach (System.Xml.XmlNode node in doc.SelectNodes("staffette/pettorale"))
            {
                DatiPettoraleStaffetta pu = new DatiPettoraleStaffetta(node);
                PettoraliStaffetta.Add(pu);
            }
        }

        /// <summary>
        /// Reads the c children of nome. A missing v gives 0, and a repeated f keeps the last
        /// value.
        /// </summary>
        private Dictionary<string, int> GetStatoDictionary(System.Xml.XmlNode node, string nome)
        {
            Dictionary<string, int> dict = new Dictionary<string, int>();
            
            foreach (System.Xml.XmlNode node1 in node.SelectNodes(string.Format("{0}/c", nome)))
            {
                dict[Evnovo.Xml.XmlLib.GetAttr(node1, "f")] = Evnovo.Xml.XmlLib.GetAttr(node1, "v", 0);
            }

            return dict;
        }

        #endregion

        #region Getters

        public DatiPercorso GetPercorso(DatiCategoria categoria)
        {
            // A null category gives a null course instead of an exception.
            if (categoria == null) return null;
            return GetPercorso(categoria.Percorso);
        }

        public DatiPercorso GetPercorso(string nomepercorso)
        {
            // Exact, case-sensitive match on the course name. If two courses share a name, the
            // first in dictionary order wins; null when none matches.
            foreach (DatiPercorso percorso in Percorsi.Values)
                if (percorso.Nome.Equals(nomepercorso))
                {
                    return percorso;
                }
            return null;
        }

        /// <summary>
        /// In multi-course mode the course comes from the athlete's own field.
        /// </summary>
        public DatiPercorso GetPercorso(DatiAtleta atleta)
        {
            // In multi-course races the category's course is ignored. Otherwise the athlete's own
            // Percorso field is ignored and the course comes through the category.
            if (MultiPercorso) return GetPercorso(atleta.Percorso);
            DatiCategoria categoria = GetCategoria(atleta.Categoria);
            return GetPercorso(categoria);
        }

        /// <summary>
        /// A merged category uses the course of its first member.
        /// </summary>
        public DatiPercorso GetPercorso(DatiCategoriaAccorpata categoria)
        {
            if (categoria == null) return null;
            // An empty merged group has no course.
            if (categoria.Categorie.Count <= 0) return null;
            DatiCategoria cat = GetCategoria(categoria.Categorie[0]);
            return GetPercorso(cat);
        }

        public DatiCategoria GetCategoria(string nome)
        {
            // Null or empty names get null without a scan.
            if (string.IsNullOrEmpty(nome)) return null;

            foreach (DatiCategoria categoria in Categorie.Values)
                if (categoria.Nome.Equals(nome))
                {
                    return categoria;
                }
            return null;
        }

        public DatiCategoria GetCategoriaFromNomeBreve(string nomebreve)
        {
            // Same rules as GetCategoria, matched on NomeBreve.
            if (string.IsNullOrEmpty(nomebreve)) return null;
            foreach (DatiCategoria categoria in Categorie.Values)
                if (categoria.NomeBreve.Equals(nomebreve))
                {
                    return categoria;
                }
            return null;
        }


        public string GetNomeCategoriaFromNomeBreve(string nomebreve)
        {
            DatiCategoria cat = GetCategoriaFromNomeBreve(nomebreve);
            // Gives an empty string rather than null when no category has that short name.
            return cat == null ? "" : cat.Nome;
        }

        public string GetNomeBreveCategoriaFromNome(string nome)
        {
            DatiCategoria cat = GetCategoria(nome);
            // Gives an empty string when the category is unknown.
            return cat == null ? "" : cat.NomeBreve;
        }


        public DatiAtleta GetAtletaFromPettorale(int pettorale)
        {
            // Linear scan: the first athlete with that bib is returned, vacancies included.
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.Pettorale == pettorale)
                    return atleta;
            return null;
        }

        public DatiAtleta GetAtletaFromCallero(int callero)
        {
            // Matches either the main or the second card number.
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.CalleRo == callero || atleta.CalleRo2 == callero)
                    return atleta;
            return null;
        }

        /// <summary>
        /// Downloads from the entry app either match an athlete already entered, by id and then by
        /// card (or no card) plus name, or find or create a trial entrant by guid. Temporary
        /// entrants go to TempAtleti when that list exists.
        /// </summary>
        public DatiAtleta GetAtletaFromScarico(DatiSITempi tempi)
        {
            if (tempi.Extra != null)
            {
                //Scarico da Application di Iscrizioni
                if (tempi.Extra.GiaIscritto)
                {
                    // Athletes already entered are looked up by id first.
                    DatiAtleta atleta = null;
                   
                    if (Atleti.TryGetValue(tempi.Extra.MyId, out atleta))
                        return atleta;
                    // Fallback when the id is not found: the card must match, or the athlete must
                    // have no card (0), and surname and first name must both match exactly.
                    foreach (DatiAtleta a in Atleti.Values)
                        if ((a.CalleRo == tempi.Callero || a.CalleRo == 0) && a.Cognome == tempi.Extra.Cognome && a.Nome == tempi.Extra.Nome)
                            return a;
                    return null;
                }

                // Trial entrants are matched by the guid carried on the download.
                DatiAtleta atletaProva = GetAtletaFromProva(tempi.Extra); //prendo l'atleta sulla base del guid
                if (atletaProva == null)
                {
                    // A new trial entrant takes the name, contacts and category from the download,
                    // plus a translated placeholder club.
                    atletaProva = new DatiAtleta();
                    atletaProva.Nome = tempi.Extra.Nome;
                    atletaProva.Cognome = tempi.Extra.Cognome;
                    atletaProva.Mail = tempi.Extra.Mail;
                    atletaProva.Telefono = tempi.Extra.Telefono;
                    atletaProva.GuidProve = tempi.Extra.MyGuid;
                    atletaProva.Categoria = tempi.Extra.Categoria;
                    atletaProva.Societa = MyEngine.Instance.LM.T("Senza Società");

                    // With TempAtleti present the entrant stays out of Atleti, so it is not
                    // counted against MaxAtleti and is not written by Salva.
                    if (TempAtleti != null)
                        TempAtleti.Add(atletaProva);
                    else
                        AddAtleta(atletaProva);
                }

                return atletaProva;
            }
            // A plain card download with no entry-app data is matched on the card number alone.
            return GetAtletaFromCallero(tempi.Callero);
        }

        private DatiAtleta GetAtletaFromProva(DatiScarico scarico)
        {
            // Returns the first athlete whose GuidProve equals the download's guid, or null.
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.GuidProve == scarico.MyGuid)
                    return atleta;
            return null;
        }

        public DatiAtleta GetAtletaFromTessera(string tessera)
        {
            // Exact, case-sensitive match on the membership card.
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.Tessera == tessera)
                    return atleta;
            return null;
        }

        public void AddAtleta(DatiAtleta atleta)
        {
            if (atleta == null) return;
            // Throws once the engine's athlete limit is reached, even when the id is already
            // present and would just be replaced.
            if (Atleti.Count >= MyEngine.Instance.MaxAtleti)
                throw new MaxAtletiException();
            // An athlete with an id already present replaces the old one.
            Atleti[atleta.MyId] = atleta;
        }

        public void AddPercorso(DatiPercorso percorso)
        {
            if (percorso == null) return;
            // Null is ignored, and an existing id is replaced without a warning; the category and
            // team adders below follow the same rule.
            Percorsi[percorso.MyId] = percorso;
        }

        public void AddCategoria(DatiCategoria categoria)
        {
            if (categoria == null) return;
            Categorie[categoria.MyId] = categoria;
        }

        public void AddStaffetta(DatiStaffetta staffetta)
        {
            if (staffetta == null) return;
            Staffette[staffetta.MyId] = staffetta;
        }

        public List<DatiAtleta> GetAtletiSocieta(DatiSocieta soc)
        {
            // Vacancies are included by default.
            return GetAtletiSocieta(soc, false);
        }

        public List<DatiAtleta> GetAtletiSocieta(DatiSocieta soc, bool escludiVacanti)
        {
            // A null club gives an empty list, not null.
            if (soc == null) return new List<DatiAtleta>();
            return GetAtletiSocieta(soc.Nazione, soc.Codice, escludiVacanti);
        }

        public List<DatiAtleta> GetAtletiCategoria(DatiCategoria categoria)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            // Matches on category name only, so vacancies and athletes in any situation are
            // returned.
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.Categoria == categoria.Nome)
                    list.Add(atleta);
            return list;
        }

        public List<DatiAtleta> GetAtletiCategoria(DatiCategoriaAccorpata accorpata)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            // The result follows the order of Categorie, not the order of the names inside the
            // merged group.
            foreach (DatiCategoria categoria in Categorie.Values)
                if (accorpata.Categorie.Contains(categoria.Nome))
                    list.AddRange(GetAtletiCategoria(categoria));
            return list;
        }

        public List<DatiAtleta> GetAtletiCategoria(DatiCategoriaAccorpata accorpata, params TypeSituazione[] exclude)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiCategoria categoria in Categorie.Values)
                if (accorpata.Categorie.Contains(categoria.Nome))
                    list.AddRange(GetAtletiCategoria(!MyEngine.Instance.Opzioni.EscludiSJ, categoria, exclude));
            return list;
        }

        public List<DatiAtleta> GetAtletiCategoria(DatiCategoria categoria, string listabase)
        {
            List<DatiAtleta> list = GetAtletiCategoria(categoria);
            // Without a base list name, the category's athletes come back in dictionary order.
            if (string.IsNullOrEmpty(listabase)) return list;
            Dictionary<string, ElencoListaBase> dlista;
            // An unknown list name also leaves the list unsorted.
            if (Elenchi.Instance.ListeBase.TryGetValue(listabase, out dlista))
                list.Sort(new OrdineListaBase(dlista));
            return list;
         }

        /// <summary>
        /// include true turns types from situations to exclude into the only ones to keep.
        /// </summary>
        public List<DatiAtleta> GetAtletiCategoria(DatiCategoria categoria, bool include, params TypeSituazione[] types)
        {
            if (include)
            {
                List<TypeSituazione> used = new List<TypeSituazione>();
                List<TypeSituazione> notused = new List<TypeSituazione>();
                used.AddRange(types);
                // Example: include true with types {CLA} makes every other situation excluded, so
                // only classified athletes remain.
                foreach (TypeSituazione sit in Enum.GetValues(typeof(TypeSituazione)))
                    if (!used.Contains(sit))
                        notused.Add(sit);

                return GetAtletiCategoria(categoria, notused.ToArray());
            }
            return GetAtletiCategoria(categoria, types);
        }

        public List<DatiAtleta> GetAtletiCategoria(DatiCategoria categoria, params TypeSituazione[] exclude)
        {
            // Sub judice athletes are always kept on this path.
            return GetAtletiCategoria(true, categoria, exclude);
        }

        /// <summary>
        /// sj false drops sub judice athletes. exclude lists situations to leave out.
        /// </summary>
        public List<DatiAtleta> GetAtletiCategoria(bool sj, DatiCategoria categoria, params TypeSituazione[] exclude)
        {
            List<TypeSituazione> excluded = new List<TypeSituazione>();
            excluded.AddRange(exclude);
            List<DatiAtleta> list = new List<DatiAtleta>();
            // An athlete is kept when the category name matches, its situation is not excluded,
            // and either sj is true or it is not sub judice.
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.Categoria == categoria.Nome && !excluded.Contains(atleta.Situazione))
                    if (sj || !atleta.SubJudice)
                        list.Add(atleta);
            return list;
        }

        public List<DatiAtleta> GetAtletiCategoriaSenzaLiberi(DatiCategoria categoria)
        {
            // Every situation is kept; only vacancies are dropped.
            return GetAtletiCategoriaSenzaLiberi(categoria, false);
        }

        public List<DatiAtleta> GetAtletiCategoriaSenzaLiberi(DatiCategoria categoria, bool include, params TypeSituazione[] types)
        {
            List<DatiAtleta> atleti;
            if (include)
            {
                List<TypeSituazione> used = new List<TypeSituazione>();
                List<TypeSituazione> notused = new List<TypeSituazione>();
                used.AddRange(types);
                foreach (TypeSituazione sit in Enum.GetValues(typeof(TypeSituazione)))
                    if (!used.Contains(sit))
                        notused.Add(sit);

                // Same inversion of the situation list as in GetAtletiCategoria(categoria,
                // include, types).
                atleti = GetAtletiCategoria(categoria, notused.ToArray());
            }
            else
            {
                atleti = GetAtletiCategoria(categoria, types);
            }

            List<DatiAtleta> list = new List<DatiAtleta>();
            // Vacancies are removed after the situation filter.
            foreach (DatiAtleta atleta in atleti)
                if (!atleta.Vacante) list.Add(atleta);

            return list;
        }

        public List<DatiAtleta> GetAtletiPercorso(DatiPercorso percorso, params TypeSituazione[] exclude)
        {
            List<DatiCategoria> listcat = new List<DatiCategoria>();
            // Athletes are gathered through the categories whose Percorso names this course, not
            // through each athlete's own course field.
            foreach (DatiCategoria categoria in Categorie.Values)
                if (categoria.Percorso == percorso.Nome)
                    listcat.Add(categoria);
            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiCategoria cat in listcat)
                list.AddRange(GetAtletiCategoria(cat, exclude));
            return list;
        }

        public List<DatiAtleta> GetAtletiSocieta(string nazione, int codice)
        {
            return GetAtletiSocieta(nazione, codice, false);
        }

        public List<DatiAtleta> GetAtletiSocieta(string nazione, int codice, bool escludiVacanti)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in Atleti.Values)
            {
                // With escludiVacanti false, vacancies count as club members.
                if (escludiVacanti && atleta.Vacante) continue;
                // Both nation and club code must match.
                if (atleta.NazioneSocieta == nazione && atleta.CodiceSocieta == codice)
                    list.Add(atleta);
            }
            return list;
        }

        public List<DatiStaffetta> GetStaffetteCategoria(DatiCategoria categoria, params TypeSituazione[] exclude)
        {
            // Leg 0 means the team's overall situation.
            return GetStaffetteCategoria(categoria, 0, exclude);
        }

        /// <summary>
        /// frazione 0 filters on the team's overall situation. A positive leg filters on that leg's
        /// partial, and a team without one counts as not started.
        /// </summary>
        public List<DatiStaffetta> GetStaffetteCategoria(DatiCategoria categoria, int frazione, params TypeSituazione[] exclude)
        {
            List<TypeSituazione> excluded = new List<TypeSituazione>();
            excluded.AddRange(exclude);
            List<DatiStaffetta> list = new List<DatiStaffetta>();
            foreach (DatiStaffetta staffetta in Staffette.Values)
            {
                TypeSituazione sit;
                if (frazione == 0)
                {
                    sit = staffetta.GetSituazione();
                }
                else
                {
                    // When a leg is given, partials are recalculated for every team on every call.
                    staffetta.CalcolaParziali();
                    if (staffetta.Parziali.ContainsKey(frazione))
                        sit = staffetta.Parziali[frazione].Situazione;
                    else
                        sit = TypeSituazione.PAR;
                }
                if (!excluded.Contains(sit))
                {
                    // The category comes from the team itself; teams whose category cannot be
                    // resolved are left out.
                    DatiCategoria cat = staffetta.GetCategoria(this);
                    if (cat != null && cat.Nome == categoria.Nome)
                        list.Add(staffetta);
                }
            }
            return list;
        }

        public List<DatiStaffetta> GetStaffetteSocieta(DatiSocieta soc, bool escludiVacanti)
        {
            if (soc == null) return new List<DatiStaffetta>();
            return GetStaffetteSocieta(soc.Nazione, soc.Codice, escludiVacanti);
        }

        /// <summary>
        /// A team belongs to a club if its own club matches or if any of its runners is from that
        /// club.
        /// </summary>
        public List<DatiStaffetta> GetStaffetteSocieta(string nazione, int codice, bool escludiVacanti)
        {
            List<DatiStaffetta> list = new List<DatiStaffetta>();
            foreach (DatiStaffetta staff in Staffette.Values)
            {
                if (escludiVacanti && staff.StaffettaVacante) continue;
                if (staff.CodiceSocieta == codice && staff.NazioneSocieta == nazione)
                {
                    // A team is added at most once: continue after a club match, break after the
                    // first matching runner.
                    list.Add(staff);
                    continue;
                }
                //Cerco se c'è almeno un atleta nella staffetta con nazione e societa uguale
                foreach (DatiAtleta at in staff.GetAtleti())
                {
                    if (at.CodiceSocieta == codice && at.NazioneSocieta == nazione)
                    {
                        list.Add(staff);
                        break;
                    }
                }
            }
            return list;
        }

        public List<DatiAtleta> GetAtletiInOrdineListaBase(string listabase)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            // A copy, so sorting it leaves Atleti untouched.
            list.AddRange(Atleti.Values);
            if (string.IsNullOrEmpty(listabase)) return list;
            Dictionary<string, ElencoListaBase> dlista;
            if (Elenchi.Instance.ListeBase.TryGetValue(listabase, out dlista))
                list.Sort(new OrdineListaBase(dlista));
            return list;
        }

        public List<DatiAtleta> OrdinaTempiGriglia()
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            list.AddRange(this.Atleti.Values);
            // Inside this class the name OrdinaTempiGriglia also denotes the comparer type; new
            // OrdinaTempiGriglia() builds that comparer and does not call this method.
            list.Sort(new OrdinaTempiGriglia());
            return list;
        }

        public List<DatiAtleta> OrdinaTempiGrigliaSenzaPartenzaLibera()
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiCategoria cat in Categorie.Values)
            {
                // Athletes of free-start categories, and athletes whose category is not in
                // Categorie, are not included.
                if (cat.PartenzaLibera) continue;
                list.AddRange(GetAtletiCategoria(cat));
            }
            list.Sort(new OrdinaTempiGriglia());
            return list;
        }

        public void OrdinaTempiGriglia(List<DatiAtleta> list)
        {
            // Sorts the given list in place; null is ignored.
            if (list == null) return;
            list.Sort(new OrdinaTempiGriglia());
        }

        public List<DatiAtleta> OrdinaTempiGriglia(DatiCategoria categoria)
        {
            List<DatiAtleta> list = GetAtletiCategoria(categoria);
            OrdinaTempiGriglia(list);
            return list;
        }

        public List<DatiAtleta> OrdinaTempiGriglia(DatiCategoriaAccorpata accorpata)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            // Gathers the group as GetAtletiCategoria does for a merged group, then sorts it as
            // one list.
            foreach (DatiCategoria categoria in Categorie.Values)
                if (accorpata.Categorie.Contains(categoria.Nome))
                    list.AddRange(GetAtletiCategoria(categoria));
            OrdinaTempiGriglia(list);
            return list;

        }

        public List<DatiSocieta> GetSocietaIscritte()
        {
            // Without course statistics.
            return GetSocietaIscritte(false);
        }

        /// <summary>
        /// A vacant slot counts toward ContAtleti but not toward the fee. The paid amount adds up
        /// any athlete marked paid.
        /// </summary>
        public List<DatiSocieta> GetSocietaIscritte(bool statistichePercorsi)
        {
            Dictionary<string, DatiSocieta> dict = new Dictionary<string, DatiSocieta>();

            foreach (DatiAtleta atleta in Atleti.Values)
            {
                // Athletes are grouped into clubs by DatiSocieta.GetKey, so two athletes share a
                // club entry only when that key matches.
                string key = DatiSocieta.GetKey(atleta);
                
                if (!dict.ContainsKey(key))
                {
                    DatiSocieta soc = new DatiSocieta();
                    soc.Codice = atleta.CodiceSocieta;
                    soc.Nazione = atleta.NazioneSocieta;
                    soc.Nome = atleta.Societa;
                    soc.ContAtleti = 0;
                    soc.Quota = 0;
                    soc.Punti = 0;
                    dict[key] = soc;
                }

                // Example: a real, paid athlete and a vacancy, each with fee 10, give ContAtleti
                // 2, Quota 10 and QuotaPagato 10.
                dict[key].ContAtleti += 1;
                if (!atleta.Vacante)
                    dict[key].Quota += atleta.Quota;
                if (atleta.Pagato)
                    dict[key].QuotaPagato += atleta.Quota;
                dict[key].Punti += atleta.PuntiSocieta;

                // Course counts are keyed by course name; athletes without a course still count in
                // Iscritti.
                if (statistichePercorsi)
                {
                    DatiPercorso p = this.GetPercorso(atleta);
                    if (p != null)
                    {
                        if (dict[key].PercorsiStats.ContainsKey(p.Nome))
                            dict[key].PercorsiStats[p.Nome]++;
                        else
                            dict[key].PercorsiStats[p.Nome] = 1;
                    }
                    dict[key].Iscritti++;
                }
                       
            }
            List<DatiSocieta> list = new List<DatiSocieta>();
            list.AddRange(dict.Values);
            list.Sort(new OrdinaSocieta());
            return list;
        }

        /// <summary>
        /// Clubs are matched by code only, and the athlete count and points are reset but not
        /// recomputed.
        /// </summary>
        public void AggiornaQuota(DatiSocieta soc)
        {
            soc.ContAtleti = 0;
            soc.Quota = 0;
            soc.Punti = 0;
            soc.QuotaPagato = 0;
            foreach (DatiAtleta atleta in Atleti.Values)
                if (soc.Codice == atleta.CodiceSocieta)
                {
                    if (!atleta.Vacante)
                        soc.Quota += atleta.Quota;
                    if (atleta.Pagato)
                        soc.QuotaPagato += atleta.Quota;
                }
        }

        public List<DatiAtleta> GetPosizioni(DatiCategoria categoria, bool calcolapunti)
        {
            // Athletes who have not started, are disqualified, did not start or are still racing
            // are left out. Sub judice athletes are included unless the option excludes them.
            return GetPosizioni(GetAtletiCategoria(!MyEngine.Instance.Opzioni.EscludiSJ, categoria, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR), categoria, calcolapunti);
        }

        /// <summary>
        /// Merged categories are ranked together, and the points rules of the first member category
        /// found are used.
        /// </summary>
        public List<DatiAtleta> GetPosizioni(DatiCategoriaAccorpata accorpata, bool calcolapunti)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            DatiCategoria datcat = null;
            foreach (DatiCategoria categoria in Categorie.Values)
                if (accorpata.Categorie.Contains(categoria.Nome))
                {
                    if (datcat == null)
                        datcat = categoria;
                    list.AddRange(GetAtletiCategoria(!MyEngine.Instance.Opzioni.EscludiSJ, categoria, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR));
                }
            // If no member category was found nothing was gathered, so the empty list is returned
            // without ranking.
            if (datcat == null) return list;
            return GetPosizioni(list, datcat, calcolapunti);
        }

        public List<DatiAtleta> GetPosizioni(List<DatiAtleta> atleti)
        {
            // With no category there is no non-competitive shortcut and no points.
            return GetPosizioni(atleti, null, false);
        }

        public List<DatiAtleta> GetPosizioni(List<DatiAtleta> atleti, DatiCategoria categoria, bool calcolapunti)
        {
            // Null or empty input is returned as it is.
            if (atleti == null || atleti.Count <= 0) return atleti;

            // Non-competitive categories are sorted by name with no place and no points.
            if (categoria != null && categoria.Ludico)
            {
                atleti.Sort(new OrdinaAlfabetico());
                foreach (DatiAtleta atleta in atleti)
                {
                    atleta.Posizione = 0;
                    atleta.Punti = 0;
                }
                return atleti;
            }

            // Competition ranking: tied athletes share a place and the next one skips. Example:
            // times 10, 10, 12 give places 1, 1, 3. itmppos counts every row and tmppos holds the
            // current shared place.
            atleti.Sort(new OrdinaClassifica(this.TipoGara == TypeGara.Score));
            int tmppos = 1;
            int itmppos = 1;
            DatiAtleta prec = null;
            foreach (DatiAtleta atleta in atleti)
            {
                // A non-classified athlete never shares a place, so each one gets its own running
                // number. Example: two classified athletes on 10 followed by a non-classified one
                // give 1, 1, 3.
                if (!StessaPosizione(prec, atleta, TipoGara, MyEngine.Instance.Opzioni.StampaDecimi))
                    tmppos = itmppos;
                itmppos++;
                atleta.Posizione = tmppos;
                prec = atleta;
            }

            // A cancelled category is ranked but earns no points.
            PunteggiType typepunti = TipoPunteggio;
            if (categoria != null && categoria.Annullata)
                typepunti = PunteggiType.Nessuno;

            // Points are worked out only on request, after places are set, over the same sorted
            // list.
            if (calcolapunti)
                Punteggi.Instance.CalcolaPunteggi(atleti, categoria, typepunti);
            return atleti;
        }

        public List<DatiAtleta> GetPosizioni(DatiCategoria categoria, TimeSpan raceTime)
        {
            // Excludes the same situations as GetPosizioni(categoria, bool), but sub judice
            // athletes are always kept and no points are computed.
            List<DatiAtleta> atleti = GetAtletiCategoria(categoria, 
                TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.PAR, TypeSituazione.GAR);

            return GetPosizioni(atleti);
        }

        public List<DatiAtleta> GetPosizioniTrail(DatiCategoria categoria)
        {
            List<DatiAtleta> atleti = GetAtletiCategoria(!MyEngine.Instance.Opzioni.EscludiSJ, categoria, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR);
            return GetPosizioniTrail(atleti, categoria);
        }

        public List<DatiAtleta> GetPosizioniTrail(DatiCategoriaAccorpata categoria)
        {
            // Sub judice handling follows the engine option, through GetAtletiCategoria for merged
            // groups.
            List<DatiAtleta> atleti = GetAtletiCategoria(categoria, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR);
            return GetPosizioniTrail(atleti, categoria);
        }

        /// <summary>
        /// Trail points are worked out for every athlete before sorting, since the comparer reads
        /// them.
        /// </summary>
        public List<DatiAtleta> GetPosizioniTrail(List<DatiAtleta> atleti, ICategoria categoria)
        {
            if (atleti == null || atleti.Count <= 0) return atleti;

            foreach (DatiAtleta atleta in atleti)
                atleta.CalcolaPuntiTrail(this);

            // The sort order depends on the trail mode.
            atleti.Sort(new OrdinaClassificaTrail(this.TrailMode));
            int tmppos = 1;
            int itmppos = 1;
            DatiAtleta prec = null;
            foreach (DatiAtleta atleta in atleti)
            {
                // In TempO mode points must match as well as trail time for two athletes to share
                // a place.
                if (!StessaPosizioneTrail(prec, atleta, TrailMode))
                    tmppos = itmppos;
                itmppos++;
                atleta.Posizione = tmppos;
                prec = atleta;
            }

            PunteggiType typepunti = TipoPunteggio;

            // A null category, as with the combined GSS list, gives places only.
            if (categoria != null)
            {
                if (categoria.Annullata)
                    typepunti = PunteggiType.Nessuno;

                // Points are assigned only for a plain category, so merged categories and the
                // combined list get places but no points.
                if (categoria.GetType() == typeof(DatiCategoria))
                    Punteggi.Instance.CalcolaPunteggi(atleti, categoria as DatiCategoria, typepunti);
            }

            return atleti;
        }

        public List<DatiAtleta> GetPosizioniSplit(DatiCategoria categoria)
        {
            // The Splits helper orders split times first; the list returned is the plain category
            // ranking without points.
            Splits.Instance.OrdinaSplitTime(categoria, this.GetPercorso(categoria), this);
            return GetPosizioni(categoria, false);
        }

        /// <summary>
        /// The qualification place is stored in MyData before the list is ranked again by pursuit
        /// time.
        /// </summary>
        public List<DatiAtleta> GetPosizioniPursuit(DatiCategoria categoria)
        {
            List<DatiAtleta> atleti = GetPosizioni(categoria, false);
            foreach (DatiAtleta atl in atleti)
                atl.MyData["Pursuit.Q.Position"] = atl.Posizione;

            atleti.Sort(new OrdinaClassificaPursuit());
            int tmppos = 1;
            int itmppos = 1;
            DatiAtleta prec = null;
            foreach (DatiAtleta atleta in atleti)
            {
                // A tie needs equal pursuit times and a classified later athlete.
                if (!StessaPosizionePursuit(prec, atleta))
                    tmppos = itmppos;
                itmppos++;
                atleta.Posizione = tmppos;
                prec = atleta;
            }

            return atleti;
        }

        /// <summary>
        /// Every category is ranked with points first, since club totals add up each athlete's
        /// PuntiSocieta.
        /// </summary>
        public List<DatiSocieta> GetPosizioniSocieta()
        {
            foreach (DatiCategoria cat in Categorie.Values)
                GetPosizioni(cat, true);

            List<DatiSocieta> list = GetSocietaIscritte();
            if (list.Count > 1)
                list.Sort(new OrdinaClassificaSocieta(TipoPunteggio));

            // Example: points 50, 50, 40 give places 1, 1, 3. The first club gets place 1 because
            // the comparison is skipped for it.
            int tmppos = 1;
            int itmppos = 1;
            DatiSocieta prec = null;
            foreach (DatiSocieta soc in list)
            {
                // Clubs tie on equal points only, with no further tie-break.
                if (prec != null && prec.Punti != soc.Punti)
                    tmppos = itmppos;
                itmppos++;
                soc.Posizione = tmppos;
                prec = soc;
            }

            return list;
        }

        /// <summary>
        /// Club ranking for GSS scoring. Athletes who did not finish, are disqualified or run
        /// individually give nothing. nc is the points value for unclassified athletes, taken from
        /// the whole ranking.
        /// </summary>
        public List<DatiSocieta> ClassificaSocietaGSS(DatiCategoria categoria)
        {
            // Ranks the category with points first, since the GSS club totals come from those
            // places and points.
            List<DatiAtleta> list = GetPosizioni(categoria, true);
            if (list.Count <= 0) return new List<DatiSocieta>();

            // nc is taken from the whole ranking before anyone is filtered out.
            int nc = Punteggi.Instance.GSSCalcolaPuntiNC(list);

            Dictionary<string, DatiSocieta> dict = new Dictionary<string, DatiSocieta>();
            foreach (DatiAtleta atleta in list)
            {
                if (atleta.Situazione == TypeSituazione.DIS ||
                    atleta.Situazione == TypeSituazione.NPA ||
                    atleta.Situazione == TypeSituazione.PAR ||
                    atleta.GSSIndividuale)
                    continue;
                string key = DatiSocieta.GetKey(atleta);
                if (dict.ContainsKey(key))
                {
                    // Later athletes of a club already seen are added to its GSS data.
                    dict[key].GSS.AddAtleta(atleta);
                    continue;
                }
                DatiSocieta soc = new DatiSocieta();
                soc.Codice = atleta.CodiceSocieta;
                soc.Nazione = atleta.NazioneSocieta;
                soc.Nome = atleta.Societa;
                soc.ContAtleti = 1;
                soc.Quota = 0;
                soc.Punti = 0;
                // Every club gets the same nc value.
                soc.GSS.PuntiNonClassificati = nc;
                soc.GSS.AddAtleta(atleta);
                dict[key] = soc;
            }

            List<DatiSocieta> listsoc = new List<DatiSocieta>();
            listsoc.AddRange(dict.Values);

            if (listsoc.Count > 0)
                listsoc.Sort(new OrdinaClassificaSocietaGSS());

            int tmppos = 1;
            int itmppos = 1;
            DatiSocieta prec = null;
            foreach (DatiSocieta soc in listsoc)
            {
                // A club's points are read from its GSS data after the sort.
                soc.Punti = soc.GSS.GetPunti();
                if (prec != null)
                {
                    // Equal points are broken by comparing the athletes of the two clubs. A tie
                    // remains only when that comparison also returns 0.
                    if (prec.Punti == soc.Punti)
                    {
                        // Example: two clubs on 30 points whose athlete comparison returns 0 share
                        // a place; a non-zero result gives the second club its own place.
                        if (Utils.Instance.CompareAtletiGSS(prec.GSS, soc.GSS) != 0)
                            tmppos = itmppos;
                    }
                    else
                        tmppos = itmppos;
                }
                itmppos++;
                soc.Posizione = tmppos;
                prec = soc;
            }

            return listsoc;
        }

        /// <summary>
        /// Team ranking for GSS groups in one category. The category is ranked with points,
        /// non-finishers are set to nc points, each team's GSS total is worked out with the
        /// engine's count of valid places, and teams are sorted and placed with the same tie rule
        /// as clubs.
        /// </summary>
        public List<DatiStaffetta> ClassificaGruppiGSS(DatiCategoria categoria)
        {
            List<DatiAtleta> list = GetPosizioni(categoria, true);
            if (list.Count <= 0) return new List<DatiStaffetta>();

            // nc comes from the ranked list, which leaves out athletes who have not started, did
            // not start, were disqualified or are still racing.
            int nc = Punteggi.Instance.GSSCalcolaPuntiNC(list);


            // Athletes who did not finish or are not placed get the nc points, so their team
            // totals include them.
            foreach (DatiAtleta  atl in GetAtletiCategoria(categoria))
            {
                // Only PAR, NPA, DIS and GAR reach the assignment; every other situation skips to
                // the next athlete.
                switch (atl.Situazione)
                {
                    case TypeSituazione.PAR:
                    case TypeSituazione.NPA:
                    case TypeSituazione.DIS:
                    case TypeSituazione.GAR:
                        break;
                    default:
                        continue;
                }
                atl.Punti = nc;
            }

            // Every team of the category, with no situation excluded.
            List<DatiStaffetta> listsoc = GetStaffetteCategoria(categoria);

            foreach (DatiStaffetta s in listsoc)
            {
                // The team total uses the same valid-place count as the sort and the tie-break.
                s.PuntiGSS = s.GetPuntiGSS(MyEngine.Instance.Opzioni.PosizioniValideGSS, nc);
            }

            listsoc.Sort(new OrdinaClassificaStaffetteGSS(MyEngine.Instance.Opzioni.PosizioniValideGSS));

            int tmppos = 1;
            int itmppos = 1;
            DatiStaffetta prec = null;
            foreach (DatiStaffetta soc in listsoc)
            {
                if (prec != null)
                {
                    if (prec.PuntiGSS == soc.PuntiGSS)
                    {
                        // Tie-break by comparing athletes, as in ClassificaSocietaGSS.
                        if (Utils.Instance.CompareAtletiGSS(prec, soc, MyEngine.Instance.Opzioni.PosizioniValideGSS) != 0)
                            tmppos = itmppos;
                    }
                    else
                        tmppos = itmppos;
                }
                itmppos++;
                soc.Posizione = tmppos; 
                prec = soc;
            }
            return listsoc;
        }

        /// <summary>
        /// Trail GSS club ranking for grade 1 or 2 from the Open and two Para categories. Only
        /// clubs that pass IsCompleteTGSS are ranked, and places are plain 1..n with no ties.
        /// </summary>
        public List<DatiSocieta> ClassificaTrialGSS(bool grado1, bool classificaPunti)
        {
            List<DatiAtleta> open = new List<DatiAtleta>();
            List<DatiAtleta> paradx = new List<DatiAtleta>();
            List<DatiAtleta> parasx = new List<DatiAtleta>();
            List<DatiAtleta> all = new List<DatiAtleta>();
            DatiCategoria cat;

            // grado1 picks the first set of category names and the second set is used otherwise. A
            // name that matches no category leaves its list empty.
            cat = GetCategoria(grado1 ? TGSSOpen1 : TGSSOpen2);
            if (cat != null)
            {
                // Each category is ranked on its own first, which also works out every athlete's
                // trail points.
                open = GetPosizioniTrail(cat);
                all.AddRange(open);
            }

            cat = GetCategoria(grado1 ? TGSSParaD1 : TGSSParaD2);
            if (cat != null)
            {
                paradx = GetPosizioniTrail(cat);
                all.AddRange(paradx);
            }

            cat = GetCategoria(grado1 ? TGSSParaH1 : TGSSParaH2);
            if (cat != null)
            {
                parasx = GetPosizioniTrail(cat);
                all.AddRange(parasx);
            }

            
            if (classificaPunti)
            {
                // In points mode every athlete is ranked across all three categories together
                // before points are given.
                all = GetPosizioniTrail(all, null);
                AssegnaPuntiTrailGSS(all);
            }

            Dictionary<string, DatiSocieta> dict = new Dictionary<string, DatiSocieta>();
            // Open athletes go to a club's Open list, and both Para categories go to its Para
            // list.
            CaricaSocietaGSS(dict, open, true);
            CaricaSocietaGSS(dict, paradx, false);
            CaricaSocietaGSS(dict, parasx, false);

            List<DatiSocieta> list = new List<DatiSocieta>();
            foreach (DatiSocieta soc in dict.Values)
            {
                if (!soc.IsCompleteTGSS()) continue;
                if (classificaPunti)
                {
                    // In points mode each club's athletes are ordered by the stored trail GSS
                    // points; otherwise by the trail ranking of the current mode.
                    soc.GSSOpen.Sort(new OrdinaAtletiTrailGSS());
                    soc.GSSPara.Sort(new OrdinaAtletiTrailGSS());
                }
                else
                {
                    soc.GSSOpen.Sort(new OrdinaClassificaTrail(this.TrailMode));
                    soc.GSSPara.Sort(new OrdinaClassificaTrail(this.TrailMode));
                }
                soc.CalcolaPunteggioTrailGSS(classificaPunti);
                list.Add(soc);
            }

            if (list.Count > 0)
                list.Sort(new OrdinaClassificaSocietaTrailGSS(classificaPunti));
            int itmppos = 1;
            foreach (DatiSocieta soc in list)
            {
                soc.Posizione = itmppos;
                itmppos++;
            }
               
            return list;
        }

        private void CaricaSocietaGSS(Dictionary<string, DatiSocieta> dict, List<DatiAtleta> list, bool open)
        {
            foreach (DatiAtleta atleta in list)
            {
                // Non-finishers, disqualified athletes, those who did not start and individual
                // entrants are left out of club data.
                if (atleta.Situazione == TypeSituazione.DIS ||
                    atleta.Situazione == TypeSituazione.NPA ||
                    atleta.Situazione == TypeSituazione.PAR ||
                    atleta.GSSIndividuale)
                    continue;

                string key = DatiSocieta.GetKey(atleta);
                if (!dict.ContainsKey(key))
                {
                    // A new club starts with empty Open and Para lists, which ClassificaTrialGSS
                    // sorts later.
                    DatiSocieta soc = new DatiSocieta();
                    soc.Codice = atleta.CodiceSocieta;
                    soc.Nazione = atleta.NazioneSocieta;
                    soc.Nome = atleta.Societa;
                    soc.GSSOpen = new List<DatiAtleta>();
                    soc.GSSPara = new List<DatiAtleta>();
                    dict[key] = soc;
                }

                if (open)
                    dict[key].GSSOpen.Add(atleta);
                else
                    dict[key].GSSPara.Add(atleta);
            }
        }

        /// <summary>
        /// Points increase by the size of the previous tie group. Example: places 1, 2, 2, 4 give
        /// 1, 2, 2, 4.
        /// </summary>
        private void AssegnaPuntiTrailGSS(List<DatiAtleta> list)
        {
            int nc = Punteggi.Instance.GSSCalcolaPuntiNC(list);
            // punti starts at 0 and precPosizione at -1, so the first athlete always opens a new
            // place and gets 0 + 1 = 1.
            int punti = 0;
            int precPosizione = -1;
            int pariMerito = 1;
            foreach (DatiAtleta atleta in list)
            {
                if (atleta.GSSIndividuale)
                {
                    // Individual entrants get 10000 and do not move the counter, so they always
                    // sort after team athletes.
                    atleta.MyData[KEY_PUNTI_TRAIL_GSS] = 10000;
                    continue;
                }

                // A shared place only grows the tie group; the next new place adds its size.
                // Example: places 1, 1, 3 give points 1, 1, 3.
                if (precPosizione == atleta.Posizione)
                    pariMerito++;
                else
                {
                    punti += pariMerito;
                    pariMerito = 1;
                }
                atleta.MyData[KEY_PUNTI_TRAIL_GSS] = punti;
                // An athlete who is not classified takes nc and still updates precPosizione.
                if (atleta.Situazione != TypeSituazione.CLA)
                    atleta.MyData[KEY_PUNTI_TRAIL_GSS] = nc;
                precPosizione = atleta.Posizione;
            }
        }

        /// <summary>
        /// Athletes of the category with a time at control punto, with relative times worked out
        /// before sorting. No places are assigned; the list order is the ranking.
        /// </summary>
        public List<DatiAtleta> ClassificaPuntoRadio(DatiCategoria categoria, int punto)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in GetAtletiCategoria(categoria))
            {
                if (atleta.PuntiRadio.ContainsKey(punto))
                {
                    atleta.CalcolaTempiRelativiPuntiRadio(this);
                    list.Add(atleta);
                }
            }
            list.Sort(new OrdinaPuntiRadio(punto, false));
            return list;
        }

        /// <summary>
        /// Unlike the other filters, the arguments here name the situations to include. A list with
        /// two or more athletes is ordered by OrdinaCronologico.
        /// </summary>
        public List<DatiAtleta> GetCronologico(params TypeSituazione[] include)
        {
            List<TypeSituazione> addsit = new List<TypeSituazione>();
            addsit.AddRange(include);

            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiAtleta atl in Atleti.Values)
            {
                if (addsit.Contains(atl.Situazione))
                    list.Add(atl);
            }
            if (list.Count <= 1) return list;
            list.Sort(new OrdinaCronologico());
            return list;
        }

        public List<DatiStaffetta> OrdinaGrigliaStaffette(DatiCategoria categoria)
        {
            List<DatiStaffetta> list = GetStaffetteCategoria(categoria);
            OrdinaGrigliaStaffette(list);
            return list;
        }

        public void OrdinaGrigliaStaffette(List<DatiStaffetta> list)
        {
            if (list == null) return;
            list.Sort(new OrdinaStaffettaGriglia(this));
        }

        /// <summary>
        /// Overall ranking across all categories, without points. Athletes who have not started,
        /// did not start, were disqualified or are still racing are left out.
        /// </summary>
        public List<DatiAtleta> ClassificaGenerale()
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiAtleta atl in Atleti.Values)
            {
                if (atl.Situazione != TypeSituazione.PAR &&
                    atl.Situazione != TypeSituazione.NPA &&
                    atl.Situazione != TypeSituazione.DIS &&
                    atl.Situazione != TypeSituazione.GAR) 
                    list.Add(atl);
            }

            // With no category passed, non-competitive categories are ranked like any other.
            return GetPosizioni(list, null, false);
        }

        public List<DatiAtleta> ClassificaGeneralePunti()
        {
            return ClassificaGeneralePunti(null);
        }

        /// <summary>
        /// When atletiDaUsare is given, every category is still ranked first so that points are up
        /// to date, and then the supplied list replaces the combined one.
        /// </summary>
        public List<DatiAtleta> ClassificaGeneralePunti(List<DatiAtleta> atletiDaUsare)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();

            // Every category is ranked with points first, which also writes category places; the
            // overall places below then replace them.
            foreach (DatiCategoria c in Categorie.Values)
            {
                List<DatiAtleta> res = GetPosizioni(c, true);
                list.AddRange(res);
            }
            if (atletiDaUsare != null)
                list = atletiDaUsare;
            // Sorted by points under the race's scoring type.
            list.Sort(new OrdinaClassificaPunti(TipoPunteggio));

            int tmppos = 1;
            int itmppos = 1;
            DatiAtleta prec = null;
            foreach (DatiAtleta atleta in list)
            {
                // Athletes tie on points alone.
                if (prec == null || prec.Punti != atleta.Punti)
                    tmppos = itmppos;
                itmppos++;
                atleta.Posizione = tmppos;
                prec = atleta;
            }

            return list;
        }

        public List<DatiStaffetta> GetClassificaStaffette(DatiCategoria categoria)
        {
            return GetClassificaStaffette(categoria, 0);
        }

        public List<DatiStaffetta> GetClassificaStaffette(DatiCategoria categoria, int frazione)
        {
            // Teams that have not started, are disqualified or are still racing are left out;
            // teams that did not start stay in.
            return GetClassificaStaffette(categoria, GetStaffetteCategoria(categoria, frazione, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.GAR), frazione);
        }

        public List<DatiStaffetta> GetClassificaStaffette(DatiCategoria categoria, List<DatiStaffetta> list)
        {
            return GetClassificaStaffette(categoria, list, 0);
        }

        /// <summary>
        /// With a leg number, partials are computed and teams sorted by that leg; otherwise by the
        /// overall result.
        /// </summary>
        public List<DatiStaffetta> GetClassificaStaffette(DatiCategoria categoria, List<DatiStaffetta> list, int frazione)
        {
            if (list == null || list.Count <= 0) return list;

            foreach (DatiStaffetta staffetta in list)
            {
                // Partials are computed before CalcolaTutto only when a leg is asked for.
                if (frazione > 0) staffetta.CalcolaParziali();
                staffetta.CalcolaTutto();
            }

            if (frazione > 0)
                list.Sort(new OrdinaParzialiStaffette(frazione));
            else
            {
                list.Sort(new OrdinaClassificaStaffette(this.TipoGara == TypeGara.Score));
            }

            int tmppos = 1;
            int itmppos = 1;
            DatiStaffetta prec = null;
            foreach (DatiStaffetta staffetta in list)
            {
                // Teams share a place on equal total time, and also on equal score points in Score
                // races.
                if (!StessaPosizione(prec, staffetta, TipoGara))
                    tmppos = itmppos;
                itmppos++;
                staffetta.Posizione = tmppos;
                prec = staffetta;
            }

            return list;
        }

        public List<DatiStaffetta> GetClassificaStaffetteFrazioni(DatiCategoria categoria)
        {
            return GetClassificaStaffetteFrazioni(categoria, 0);
        }

        public List<DatiStaffetta> GetClassificaStaffetteFrazioni(DatiCategoria categoria, int frazione)
        {
            // Only PAR and DIS are excluded here, so teams still racing are included.
            return GetClassificaStaffetteFrazioni(categoria, GetStaffetteCategoria(categoria, frazione, TypeSituazione.PAR, TypeSituazione.DIS), frazione);
        }

        public List<DatiStaffetta> GetClassificaStaffetteFrazioni(DatiCategoria categoria, List<DatiStaffetta> list)
        {
            return GetClassificaStaffetteFrazioni(categoria, list, 0);
        }

        public List<DatiStaffetta> GetClassificaStaffetteFrazioni(DatiCategoria categoria, List<DatiStaffetta> list, int frazione)
        {
            if (list == null || list.Count <= 0) return list;

            foreach (DatiStaffetta staffetta in list)
            {
                staffetta.CalcolaTutto();
            }

            if (frazione > 0)
                list.Sort(new OrdinaParzialiStaffetteFM(frazione));
            else
            {
                list.Sort(new OrdinaClassificaStaffetteFM());
            }

            int tmppos = 1;
            int itmppos = 1;
            DatiStaffetta prec = null;
            foreach (DatiStaffetta staffetta in list)
            {
                // With a leg number, teams share a place whenever their leg times match, whatever
                // their situation.
                if (!StessaPosizioneFM(prec, staffetta, frazione, TipoGara))
                    tmppos = itmppos;
                itmppos++;
                staffetta.Posizione = tmppos;
                prec = staffetta;
            }

            return list;
        }

        public List<DatiStaffetta> GetClassificaStaffetteTrail(DatiCategoria categoria)
        {
            List<DatiStaffetta> list = GetStaffetteCategoria(categoria, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.GAR);
            if (list == null || list.Count <= 0) return list;
            return GetClassificaStaffetteTrail(list);
        }

        public List<DatiStaffetta> GetClassificaStaffetteTrail(DatiCategoriaAccorpata categoria)
        {
            List<DatiStaffetta> list = new List<DatiStaffetta>();
            foreach (DatiCategoria cat in Categorie.Values)
            {
                if (categoria.Categorie.Contains(cat.Nome))
                {
                    List<DatiStaffetta> res = GetStaffetteCategoria(cat, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.GAR);
                    list.AddRange(res);
                }
            }

            if (list == null || list.Count <= 0) return list;
            return GetClassificaStaffetteTrail(list);
        }

        public List<DatiStaffetta> GetClassificaStaffetteTrail(List<DatiStaffetta> list)
        {
            foreach (DatiStaffetta staffetta in list)
                staffetta.CalcolaTutto();
            list.Sort(new OrdinaClassificaStaffetteTrail());

            int tmppos = 1;
            int itmppos = 1;
            DatiStaffetta prec = null;
            foreach (DatiStaffetta staffetta in list)
            {
                if (!StessaPosizioneTrail(prec, staffetta))
                    tmppos = itmppos;
                itmppos++;
                staffetta.Posizione = tmppos;
                prec = staffetta;
            }

            return list;
        }

        /// <summary>
        /// Only the first team of each club is ranked normally. Mixed-club teams and later
        /// classified teams of a club are marked not ranked (STA_NC), given DIS on every leg and
        /// appended at the end. Later teams that are not classified stay in the main list.
        /// </summary>
        public List<DatiStaffetta> GetClassificaStaffetteSoloPrime(DatiCategoria categoria, List<DatiStaffetta> list)
        {
            // Ranks the whole list first; the teams later moved to the end keep the places from
            // this pass.
            list = GetClassificaStaffette(categoria, list);
            Dictionary<string, DatiStaffetta> alreadyfirst = new Dictionary<string, DatiStaffetta>();
            List<DatiStaffetta> firstList = new List<DatiStaffetta>();
            List<DatiStaffetta> DISList = new List<DatiStaffetta>();

            foreach (DatiStaffetta staffetta in list)
            {
                if (!staffetta.StessaSocieta())
                {
                    DISList.Add(staffetta);
                }
                else
                {
                    // The club key is nation and code joined with no separator; for example, ITA
                    // and 123 give ITA123.
                    string key = string.Format("{0}{1}", staffetta.NazioneSocieta, staffetta.CodiceSocieta);
                    if (alreadyfirst.ContainsKey(key))
                    {
                        if (staffetta.GetSituazione(this) != TypeSituazione.CLA)
                            firstList.Add(staffetta);
                        else
                            DISList.Add(staffetta);
                    }
                    else
                    {
                        alreadyfirst[key] = staffetta;
                        firstList.Add(staffetta);
                    }
                }
            }

            foreach (DatiStaffetta staffetta in firstList)
            {
                // The STA_NC flag is cleared on the kept teams and their runners, because a
                // previous call may have set it.
                staffetta.MyData["STA_NC"] = false;
                foreach (DatiAtleta atl in staffetta.GetAtleti(this))
                    atl.MyData["STA_NC"] = false;
            }

            // The main list is ranked again without the excluded teams, so places close up.
            firstList = GetClassificaStaffette(categoria, firstList);
            // Leg partials are worked out for the kept teams only.
            CalcolaParzialiStaffette(categoria, firstList);
            // Leg places are worked out over every athlete of the category, including the runners
            // of the excluded teams.
            CalcolaPosizioniFrazioni(categoria);

            // For every leg, the partials of the excluded teams are replaced by DIS entries after
            // the calculations above.
            for (int i = 1; i <= categoria.Frazionisti; i++)
            {
                foreach (DatiStaffetta staffetta in DISList)
                {
                    DatiPosizioneStaffetta posstaffetta = new DatiPosizioneStaffetta() { Frazione = i, Situazione = TypeSituazione.DIS };
                    if (staffetta.Parziali == null)
                        staffetta.Parziali = new Dictionary<int, DatiPosizioneStaffetta>();
                    staffetta.Parziali[i] = posstaffetta;                    
                }
            }

            foreach (DatiStaffetta staffetta in DISList)
            {
                staffetta.MyData["STA_NC"] = true;
                foreach (DatiAtleta atl in staffetta.GetAtleti(this))
                    atl.MyData["STA_NC"] = true;
                firstList.Add(staffetta);
            }

            return firstList;
        }

        public List<DatiAtleta> GetAtletiFrazione(int frazione)
        {
            return GetAtletiFrazione(null, frazione);
        }

        public List<DatiAtleta> GetAtletiFrazione(DatiCategoria categoria, int frazione)
        {
            List<DatiAtleta> list = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in Atleti.Values)
            {
                // A null category accepts every athlete on that leg.
                if (atleta.Frazione == frazione)
                    if (categoria == null || categoria.Nome == atleta.Categoria)
                        list.Add(atleta);
            }
            // Sorted by bib.
            list.Sort(new OrdinaPettorale());
            return list;
        }

        #endregion

        /// <summary>
        /// Recomputes the whole category ranking without points and returns the place it leaves on
        /// the athlete; gives 0 for a null athlete or an unknown category.
        /// </summary>
        public int GetPosizione(DatiAtleta atleta)
        {
            if (atleta == null) return 0;

            DatiCategoria categoria = GetCategoria(atleta.Categoria);
            if (categoria == null) return 0;

            GetPosizioni(categoria, false);
            return atleta.Posizione;
        }

        /// <summary>
        /// Classified athletes get their place over the ranked count, for example 3/12; others get
        /// -/12. The count is the length of the ranked list, not the number of entrants.
        /// </summary>
        public string GetPosizioneString(DatiAtleta atleta)
        {
            if (atleta == null) return "";

            DatiCategoria categoria = GetCategoria(atleta.Categoria);
            if (categoria == null) return "";

            List<DatiAtleta> list = GetPosizioni(categoria, false);
            if (atleta.Situazione == TypeSituazione.CLA)
                return string.Format("{0}/{1}", atleta.Posizione, list.Count);
            return string.Format("-/{0}", list.Count);
        }

        /// <summary>
        /// The gap is measured to the first classified athlete in first place. Without one, every
        /// gap is zero.
        /// </summary>
        public void CalcolaDifferenzaPrimo(List<DatiAtleta> atleti)
        {
            DatiAtleta firstCla = null;
            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Situazione == TypeSituazione.CLA && atleta.Posizione == 1)
                {
                    firstCla = atleta;
                    break;
                }
            }

            if (firstCla == null)
            {
                foreach (DatiAtleta atleta in atleti)
                {
                    atleta.TempoDiffPrimo = new TimeSpan(0, 0, 0);
                    atleta.AtletiCategoria = atleti.Count;
                }
                return;
            }

            foreach (DatiAtleta atleta in atleti)
            {
                // Example: a leader on 1:00:00 and an athlete on 1:05:30 give a gap of 5:30;
                // athletes who are not classified get zero.
                if (atleta.Situazione == TypeSituazione.CLA)
                    atleta.TempoDiffPrimo = atleta.TempoTotale - firstCla.TempoTotale;
                else                
                    atleta.TempoDiffPrimo = new TimeSpan(0,0,0);

                atleta.AtletiCategoria = atleti.Count;
            }
        }

        /// <summary>
        /// Works out each team's score, sorts the teams and assigns places with ties on score
        /// points and score time.
        /// </summary>
        public List<DatiStaffetta> GetPosizioniScoreTeam(DatiCategoria categoria)
        {
            List<DatiStaffetta> list = GetStaffetteCategoria(categoria);
            // A category with no teams gives a new empty list.
            if (list == null || list.Count <= 0) return new List<DatiStaffetta>();

            foreach (DatiStaffetta sta in list)
                sta.CalcolaScoreTeam(this);

            list.Sort(new OrdinaClassificaStaffetteST());

            int tmppos = 1;
            int itmppos = 1;
            DatiStaffetta prec = null;
            foreach (DatiStaffetta sta in list)
            {
                // Teams share a place on equal score points and equal score time, provided the
                // later team is classified.
                if (!StessaPosizioneScoreTeam(prec, sta))
                    tmppos = itmppos;
                itmppos++;
                sta.Posizione = tmppos;
                prec = sta;
            }
            return list;
        }

        #region Controlli

        /// <summary>
        /// Two athletes tie only when the later one is classified, and both have equal points (in
        /// Score races), equal total time at the chosen precision and equal photo-finish value.
        /// </summary>
        private bool StessaPosizione(DatiAtleta prec, DatiAtleta atleta, TypeGara tipoGara, bool controllaDecimi)
        {
            // The first item of a list never shares a place.
            if (prec == null) return false;
            if (atleta.Situazione != TypeSituazione.CLA) return false;
            if (tipoGara == TypeGara.Score && prec.PuntiTotali != atleta.PuntiTotali) return false;
            // The precision is the StampaDecimi option that the callers pass in.
            if (prec.GetTempoTotale(controllaDecimi) != atleta.GetTempoTotale(controllaDecimi)) return false;
            if (prec.Fotofinish != atleta.Fotofinish) return false;
            return true;
        }

        /// <summary>
        /// Teams tie on classified status, on total time and, in Score races, on score points;
        /// there is no photo-finish check.
        /// </summary>
        private bool StessaPosizione(DatiStaffetta prec, DatiStaffetta staffetta, TypeGara tipoGara)
        {
            if (prec == null) return false;
            if (staffetta.Situazione != TypeSituazione.CLA) return false;
            if (tipoGara == TypeGara.Score && prec.PuntiScore != staffetta.PuntiScore) return false;
            if (prec.TempoTotale != staffetta.TempoTotale) return false;
            return true;
        }

        private bool StessaPosizioneFM(DatiStaffetta prec, DatiStaffetta staffetta, int frazione, TypeGara tipoGara)
        {
            if (prec == null) return false;
            // A leg comparison looks only at the two leg times and does not check the situation.
            if (frazione > 0)
            {
                TimeSpan t1;
                prec.GetTempoFrazioneFM(frazione, out t1);
                TimeSpan t2;
                staffetta.GetTempoFrazioneFM(frazione, out t2);
                return t1 == t2;
            }
            if (staffetta.Situazione != TypeSituazione.CLA) return false;
            if (prec.TempoTotaleFM != staffetta.TempoTotaleFM) return false;
            return true;
        }

        /// <summary>
        /// Relay trail teams tie on equal trail time when the later team is classified.
        /// </summary>
        private bool StessaPosizioneTrail(DatiStaffetta prec, DatiStaffetta staffetta)
        {
            if (prec == null) return false;
            if (staffetta.Situazione != TypeSituazione.CLA) return false;
            if (prec.TempoTrail != staffetta.TempoTrail) return false;
            return true;
        }

        private bool StessaPosizioneScoreTeam(DatiStaffetta prec, DatiStaffetta staffetta)
        {
            if (prec == null) return false;
            if (staffetta.STSituazione != TypeSituazione.CLA) return false;
            if (prec.STPunti != staffetta.STPunti) return false;
            if (prec.STTempo != staffetta.STTempo) return false;
            return true;
        }

        private bool StessaPosizioneTrail(DatiAtleta prec, DatiAtleta atleta, TrailMode mode)
        {
            if (prec == null) return false;
            if (atleta.Situazione != TypeSituazione.CLA) return false;
            if (mode == TrailMode.TempO)
                if (prec.PunteggioTrail != atleta.PunteggioTrail) return false;
            if (prec.TempoTrail != atleta.TempoTrail) return false;
            return true;
        }

        private bool StessaPosizionePursuit(DatiAtleta prec, DatiAtleta atleta)
        {
            if (prec == null) return false;
            if (atleta.Situazione != TypeSituazione.CLA) return false;
            if (atleta.TempoPursuit != prec.TempoPursuit) return false;
            return true;
        }

        #endregion

        #region Griglie

        /// <summary>
        /// True as soon as one vacancy is found in Atleti.
        /// </summary>
        public bool ControllaVacanti()
        {
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.Vacante)
                    return true;
            return false;
        }

        public void CancellaVacanti()
        {
            // Vacancies are collected first because removing entries from Atleti while enumerating
            // it would throw.
            List<DatiAtleta> vacanti = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.Vacante)
                    vacanti.Add(atleta);

            // Each removal goes through CancellaAtleta, which also updates the main record for
            // multi-day athletes.
            foreach (DatiAtleta atleta in vacanti)
                CancellaAtleta(atleta);
        }

        public void CancellaVacantiRichiesta()
        {
            // Asks through a Windows Forms dialog, and only when vacancies exist; answering No
            // keeps them.
            if (ControllaVacanti() &&
                MessageBox.Show("Alcuni spazi vuoti (vacanti) risultano già inseriti. Cancellare quelli già esistenti?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                CancellaVacanti();
        }

        public DatiAtleta CreaVacante(DatiCategoria categoria)
        {
            // Slot 0, and added to Atleti at once.
            return CreaVacante(categoria, 0);
        }

        public DatiAtleta CreaVacante(DatiCategoria categoria, bool aggiungi)
        {
            // aggiungi false gives a vacancy that is not stored, so the caller can add it later.
            return CreaVacante(categoria, 0, aggiungi);
        }

        /// <summary>
        /// Returns a vacancy that is not yet added to Atleti, with its fee computed and a start
        /// time that depends on the start mode. Returns null when the category has no course.
        /// </summary>
        public DatiAtleta CreaVacanteConTempo(DatiCategoria categoria)
        {
            if (GetPercorso(categoria) == null) return null;

            DatiAtleta vacante = CreaVacante(categoria, 0, false);
            // The fee is worked out against this race before the vacancy is returned.
            vacante.RicalcolaQuota(this);
            // Any other TipoGriglia value leaves TempoPartenza as the new athlete has it.
            switch (TipoGriglia)
            {
                case GrigliaType.Nessuna:
                    vacante.TempoPartenza = new TimeSpan(0, 0, 0);
                    break;
                case GrigliaType.Lancio:
                    vacante.TempoPartenza = categoria.TempoLancio;
                    break;
                case GrigliaType.Griglia:
                    vacante.TempoPartenza = GetTempoVacante(categoria);
                    break;
            }
            return vacante;
        }

        /// <summary>
        /// Returns one category interval after the latest start of any athlete in the race, not
        /// only in this category.
        /// </summary>
        public TimeSpan GetTempoVacante(DatiCategoria categoria)
        {
            // Example: a latest start in the race of 10:42 and a category interval of 2 give
            // 10:44. With no athletes the scan gives 0:00 and the result is one interval past
            // midnight.
            TimeSpan tempo = new TimeSpan(0, 0, 0);
            foreach (DatiAtleta atleta in Atleti.Values)
                if (atleta.TempoPartenza > tempo)
                    tempo = atleta.TempoPartenza;
            return tempo.Add(new TimeSpan(0, categoria.Intervallo, 0));
        }

        public int GetAtletiIscritti(DatiCategoria categoria)
        {
            int cont = 0;
            // Vacancies count too; the name comparison is exact and case-sensitive.
            foreach (DatiAtleta atleta in Atleti.Values)
                if (string.Compare(atleta.Categoria, categoria.Nome) == 0)
                    cont++;
            return cont;
        }

        /// <summary>
        /// Clears every start time and marks everyone as not yet started, then moves the race state
        /// forward without ever moving it back.
        /// </summary>
        public void CreaGriglieVuote()
        {
            foreach (DatiAtleta atleta in Atleti.Values)
            {
                atleta.TempoPartenza = new TimeSpan(0, 0, 0);
                atleta.Situazione = TypeSituazione.PAR;
            }

            if (StatoGara < TypeStatoGara.Griglie)
                StatoGara = TypeStatoGara.Griglie;
        }

        /// <summary>
        /// Free-start categories get sequential grid positions but no start time.
        /// </summary>
        public void CreaGriglieVuote(DatiCategoria categoria)
        {
            int posizione = 0;
            // Positions run 0, 1, 2 in the order GetAtletiCategoria returns, and the race state is
            // left alone.
            foreach (DatiAtleta atleta in GetAtletiCategoria(categoria))
            {
                atleta.TempoPartenza = new TimeSpan(0, 0, 0);
                atleta.PosizioneGriglia = posizione++;
                atleta.Situazione = TypeSituazione.PAR;
            }
        }

        public List<DatiErrore> CreaGriglieGSS()
        {
            GrigliaGSS grig = new GrigliaGSS(this);
            return grig.CreaGriglie();
        }

        public List<DatiErrore> CreaGriglie()
        {
            // Clears the per-course minute offsets so a rebuild starts from the configured times
            // rather than adding to the previous run.
            foreach (DatiPercorso percorso in Percorsi.Values)
            {
                percorso.MinAggiunti = 0;
            }

            List<DatiErrore> errori = new List<DatiErrore>();
            // Categories are handled in dictionary order, which decides which category on a shared
            // course starts first.
            foreach (DatiCategoria categoria in Categorie.Values)
            {
                if (categoria.PartenzaLibera)
                    CreaGriglieVuote(categoria);
                else
                    errori.AddRange(CreaGriglieCategoria(categoria));
            }

            if (StatoGara < TypeStatoGara.Griglie)
                StatoGara = TypeStatoGara.Griglie;

            // Adds first-control clash warnings to the same list once every category has its
            // times.
            ControlloGriglie(errori);
            return errori;
        }

        public List<DatiErrore> CreaGriglieCategoria(DatiCategoria categoria)
        {
            List<DatiAtleta> atleti;
            // In relays only first-leg runners get grid slots.
            if (TipoGara == TypeGara.Staffetta)
            {
                atleti = GetAtletiFrazione(categoria, 1);
            }
            else
            {
                atleti = GetAtletiCategoria(categoria);
            }

            // A zero base time. It only matters when GriglieUsaGruppi sends the list to
            // AssegnaTempiGrigliaGruppi.
            return CreaGriglieCategoria(categoria, atleti, new TimeSpan(0, 0, 0));
        }

        /// <summary>
        /// Resets the slots, builds the order (base list, athlete groups or random), then assigns
        /// times. VacantiFine trailing vacancies are added only on the non-group path.
        /// </summary>
        private List<DatiErrore> CreaGriglieCategoria(DatiCategoria categoria, List<DatiAtleta> list, TimeSpan tempoPartenza)
        {
            List<DatiErrore> errori = new List<DatiErrore>();

            // The random and base-list builders rely on -1 meaning a free slot.
            ResetPosizioniGriglia(list);

            // A base list is used only when the option is on and the category names one; otherwise
            // athlete groups are used if that option is on, and a plain shuffle if not.
            if (GriglieUsaListaBase && !string.IsNullOrEmpty(categoria.ListaBase))
                CreaGrigliaListaBase(categoria, list, errori);
            else if (GriglieGruppiAtleti)
                CreaGrigliaGruppiAtleti(categoria, list, errori);
            else
                CreaGrigliaRandom(categoria, list, errori);

            if (GriglieUsaGruppi)
                AssegnaTempiGrigliaGruppi(categoria, list, tempoPartenza);
            else
            {
                // Example: ten athletes in slots 0 to 9 and VacantiFine 2 add vacancies in slots
                // 10 and 11. These vacancies are also stored in Atleti at once.
                for (int n = 0; n < categoria.VacantiFine; n++)
                    list.Add(CreaVacante(categoria, list.Count));

                AssegnaTempiGrigla(categoria, list);

                DatiPercorso percorso = this.GetPercorso(categoria);
                if (percorso != null)
                {
                    // Accumulates the minutes this category added, so the next category on the
                    // same course is pushed later.
                    percorso.MinAggiunti += categoria.MinAggiunti;
                }
            }

            return errori;
        }

        public void AssegnaTempiGrigla(DatiCategoria categoria, List<DatiAtleta> atleti)
        {
            DatiPercorso percorso = GetPercorso(categoria);
            // Minutes already taken by earlier categories on the same course shift this category's
            // start. MinAggiunti is reset in CreaGriglie before categories are processed, so the
            // order of Categorie decides who starts first.
            int catMin = categoria.Min + (percorso == null ? 0 : percorso.MinAggiunti);
            int catOra = categoria.Ora;
            //Controllo se i minuti sono piu di 60
            while (catMin >= 60)
            {
                // Example: Ora 9 and Min 50, with 15 minutes already taken on the course, give 65
                // minutes, which becomes 10:05.
                catMin = catMin - 60;
                catOra = catOra + 1;
            }
            
            int intervallo;
            // The 30-second mode ignores the category interval entirely.
            if (Griglie30Sec)
                intervallo = 30;
            else
                intervallo = categoria.Intervallo * 60;

            foreach (DatiAtleta atl in atleti)
            {
                // The slot set by the grid builder decides the start. Example: slot 4 with a
                // 2-minute interval starts 8 minutes after the category start.
                atl.TempoPartenza = GetTempoPartenza(catOra, catMin, atl.PosizioneGriglia, intervallo);
                // Every athlete given a time is reset to not started.
                atl.Situazione = TypeSituazione.PAR;
            }
        }

        /// <summary>
        /// Assigns every athlete to a club group: early starters go to the first group, late
        /// starters and clubs with an unknown or out-of-range group go to the last. Grids are then
        /// built group by group, each starting after the latest start of the group before.
        /// </summary>
        public List<DatiErrore> CreaGriglieGruppi()
        {
            var errori = new List<DatiErrore>();
            List<DatiSocieta> elenco;

            List<DatiGruppoGriglia> gruppi;
            errori.AddRange(GetGruppiSocieta(out elenco, out gruppi));

            // The indexing into gruppi below needs at least one group.
            if (gruppi.Count < 1)
            {
                errori.Add(new DatiErrore(TypeErrore.Errore, MyEngine.Instance.LM.T("Nessun gruppo società presente")));
                return errori;
            }

            // Clubs indexed by Key, so each athlete's club can be looked up directly.
            Dictionary<string, DatiSocieta> dizsoc = new Dictionary<string, DatiSocieta>();
            foreach (DatiSocieta s in elenco)
                dizsoc[s.Key] = s;

            //assegno gli atleti ai gruppi
            var gprima = gruppi[0];
            // With a single group, early and late starters end up in that same group.
            var gdopo = gruppi[gruppi.Count - 1];
            foreach (DatiAtleta a in this.Atleti.Values)
            {
                // An early or late request overrides the club's group.
                if (a.ModGriglia == TypeGriglia.Presto)
                {
                    gprima.Atleti.Add(a);
                    continue;
                }
                if (a.ModGriglia == TypeGriglia.Tardi)
                {
                    gdopo.Atleti.Add(a);
                    continue;
                }

                string key = DatiSocieta.GetKey(a);
                DatiSocieta soc;
                if (dizsoc.TryGetValue(key, out soc))
                {
                    // Group numbers are 1-based, so group 2 goes to gruppi[1]. A group of 0 or
                    // above the group count sends the athlete to the last group.
                    if (soc.Gruppo > 0 && soc.Gruppo <= gruppi.Count)
                        gruppi[soc.Gruppo - 1].Atleti.Add(a);
                    else
                        gdopo.Atleti.Add(a);
                }
                else
                    gdopo.Atleti.Add(a);
            }

            //per ogni gruppo creo la griglia delle categorie
            TimeSpan tpartenza = new TimeSpan();
            // tpartenza is zero for the first group, so its categories start from their own course
            // offsets.
            foreach (DatiGruppoGriglia gruppo in gruppi)
            {
                // Course offsets are reset for each group, because each group has its own base
                // time in tpartenza.
                foreach (DatiPercorso percorso in Percorsi.Values)
                {
                    percorso.MinAggiunti = 0;
                }

                // Every category is processed for every group, including categories with no
                // athletes in that group and free-start categories.
                foreach (DatiCategoria categoria in Categorie.Values)
                {
                    TimeSpan temppartenza = tpartenza;

                    // From the second group on, one category interval is left after the previous
                    // group's last start.
                    if (temppartenza.TotalSeconds > 0)
                        temppartenza = temppartenza.Add(new TimeSpan(0, categoria.Intervallo, 0));

                    errori.AddRange(this.CreaGriglieCategoria(categoria, gruppo.GetAtletiCategoria(categoria), temppartenza));
                }

                // MaxTime is taken only after every category of the group has been assigned times.
                tpartenza = gruppo.MaxTime();
            }

            if (StatoGara < TypeStatoGara.Griglie)
                StatoGara = TypeStatoGara.Griglie;

            ControlloGriglie(errori);
            return errori;
        }

        /// <summary>
        /// Automatic mode deals clubs round-robin into GriglieGruppi groups. Manual mode uses the
        /// stored club groups, and clubs without a group go into an extra last group.
        /// </summary>
        private List<DatiErrore> GetGruppiSocieta(out List<DatiSocieta> elenco, out List<DatiGruppoGriglia> gruppi)
        {
            var errori = new List<DatiErrore>();

            if (GriglieGruppiAutomatici)
                gruppi = CreaGruppiGriglia(this.GriglieGruppi, out elenco);
            else
            {
                var gruppisoc = GetGruppiSocieta();

                // When no manual groups are defined, the code falls back to automatic dealing with
                // a warning instead of failing.
                if (gruppisoc == null || gruppisoc.Count <= 0)
                {
                    errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("Gruppi società non definiti, viene utilizzata la distribuzione automatica.")));
                    gruppi = CreaGruppiGriglia(this.GriglieGruppi, out elenco);
                }
                else
                {
                    //ordino le società nei gruppi come da elenccoSocieta
                    elenco = GetSocietaIscritte();
                    List<DatiSocieta> socinongruppi = new List<DatiSocieta>();
                    int maxg = 0;
                    foreach (var soc in elenco)
                    {
                        DatiSocietaMD socmd;
                        if (gruppisoc.TryGetValue(soc.Key, out socmd))
                        {
                            soc.Gruppo = socmd.Gruppo;
                            // maxg tracks the highest group number in use.
                            maxg = Math.Max(maxg, socmd.Gruppo);
                        }
                        else
                            socinongruppi.Add(soc);
                    }
                    // The extra last group exists even when every club has a group, so there is
                    // always a slot for unassigned clubs.
                    maxg++;
                    // Example: stored groups 1 and 3 give maxg 3 and then 4, so groups 1 to 4 are
                    // built and group 2 stays empty.
                    foreach (var s in socinongruppi)
                        s.Gruppo = maxg;

                    gruppi = new List<DatiGruppoGriglia>();
                    for (int i = 1; i <= maxg; i++)
                    {
                        gruppi.Add(new DatiGruppoGriglia(i));
                    }
                }
            }

            return errori;
        }

        private Dictionary<string, DatiSocietaMD> GetGruppiSocieta()
        {
            // In a multi-day project the main race's club list decides the groups.
            if (MyEngine.Instance.IsProgettoMD)
                return MyEngine.Instance.Progetto.GaraMain.ElencoSocieta;
            return GruppiSocieta;
        }

        /// <summary>
        /// Clubs are sorted, then dealt 1, 2, ..., n, 1, 2, ... across the groups. Example: 5 clubs
        /// and 2 groups give groups 1,2,1,2,1.
        /// </summary>
        public List<DatiGruppoGriglia> CreaGruppiGriglia(int nGruppi, out List<DatiSocieta> elenco)
        {
            // Built with course statistics before CalcolaMax runs on each club.
            elenco = GetSocietaIscritte(true);
            foreach (DatiSocieta soc in elenco)
                soc.CalcolaMax();
            elenco.Sort(new OrdinaSocietaGrigliaGruppi());

            List<DatiGruppoGriglia> gruppi = new List<DatiGruppoGriglia>();
            for (int i = 1; i <= nGruppi; i++)
            {
                gruppi.Add(new DatiGruppoGriglia(i));
            }

            int indice = 0;
            foreach (DatiSocieta soc in elenco)
            {
                soc.Gruppo = indice + 1;
                gruppi[indice].Societa.Add(soc);
                indice++;
                // Goes back to the first group after the last one.
                if (indice == nGruppi) indice = 0;
            }

            return gruppi;
        }

        public void AssegnaTempiGrigliaGruppi(DatiCategoria categoria, List<DatiAtleta> atleti, TimeSpan tempoPartenza)
        {
            DatiPercorso percorso = GetPercorso(categoria);
            
            // Only the Minutes and Hours components are used below, so any seconds or days in
            // tempoPartenza are dropped.
            int catMin = tempoPartenza.Minutes; 
            // When a previous category on the same course already reserved minutes, the new one
            // starts after them; otherwise it starts at the course's own start offset.
            if (percorso != null && percorso.MinAggiunti > 0)
                catMin += percorso.MinAggiunti;
            else if (percorso != null)
                catMin += percorso.MinPartenza;

            int catOra = tempoPartenza.Hours;
            //Controllo se i minuti sono piu di 60
            while (catMin >= 60)
            {
                catMin = catMin - 60;
                catOra = catOra + 1;
            }

            int intervallo;
            // Same interval rule as in AssegnaTempiGrigla.
            if (Griglie30Sec)
                intervallo = 30;
            else
                intervallo = categoria.Intervallo * 60;

            // maxpart tracks the latest start given here. Example for the course offset set below:
            // base 10:00 (600 minutes), latest start 10:14 and a 2-minute interval give ceil(614 +
            // 2) - 600 = 16, so the next category on the course starts 16 minutes after the group
            // base. Unlike the non-group path, the offset is replaced here, not added to.
            TimeSpan maxpart = new TimeSpan(0,0,0);
            foreach (DatiAtleta atl in atleti)
            {
                atl.TempoPartenza = GetTempoPartenza(catOra, catMin, atl.PosizioneGriglia, intervallo);
                atl.Situazione = TypeSituazione.PAR;
                if (atl.TempoPartenza > maxpart)
                    maxpart = atl.TempoPartenza;
            }

            //aggiungo un ulteriore intervallo, altimenti il prossimo partirebbe troppo vicino
            if (percorso != null)
                percorso.MinAggiunti = (int)Math.Ceiling(maxpart.TotalMinutes + (intervallo / 60d)) - (int)Math.Floor(tempoPartenza.TotalMinutes);
            
        }

        private void ResetPosizioni(List<DatiAtleta> list)
        {
            foreach (DatiAtleta atleta in list)
                atleta.Posizione = -1;
        }

        private void ResetPosizioniGriglia(List<DatiAtleta> list)
        {
            foreach (DatiAtleta atleta in list)
                atleta.PosizioneGriglia = -1;
        }

        /// <summary>
        /// Picks a random slot in 0..Count-1 that no athlete in the list holds yet. It relies on
        /// every athlete's PosizioneGriglia being reset to -1 first, otherwise the loop never finds
        /// a free slot.
        /// </summary>
        private int RandomPosition(List<DatiAtleta> atleti)
        {
            // A new Random is seeded from the clock on each call, so quick repeated calls can
            // return the same sequence. The retry loop still keeps the slots distinct.
            Random rnd = new Random();
            int posizione;
            bool occupata;
            do
            {
                occupata = false;
                // Next gives 0 to Count - 1, the slot range of this block.
                posizione = rnd.Next(atleti.Count);
                foreach (DatiAtleta atleta in atleti)
                {
                    if (atleta.PosizioneGriglia == posizione)
                    {
                        occupata = true;
                        break;
                    }
                }
            } while (occupata);
            return posizione;
        }

        private void CreaGrigliaRandom(DatiCategoria categoria, List<DatiAtleta> list, List<DatiErrore> errori)
        {
            // Athletes who asked to start early or late are shuffled in separate blocks. The
            // blocks are then placed early, normal, late, with normal and late slots offset by the
            // sizes of the blocks before them.
            List<DatiAtleta> presto = new List<DatiAtleta>();
            List<DatiAtleta> tardi = new List<DatiAtleta>();
            List<DatiAtleta> normali = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in list)
            {
                if (atleta.ModGriglia == TypeGriglia.Presto)
                    presto.Add(atleta);
                else if (atleta.ModGriglia == TypeGriglia.Tardi)
                    tardi.Add(atleta);
                else
                    normali.Add(atleta);
            }

            // Each block is shuffled into its own slots 0 to n - 1.
            foreach (DatiAtleta atleta in presto)
                atleta.PosizioneGriglia = RandomPosition(presto);
            foreach (DatiAtleta atleta in tardi)
                atleta.PosizioneGriglia = RandomPosition(tardi);
            foreach (DatiAtleta atleta in normali)
                atleta.PosizioneGriglia = RandomPosition(normali);

            // Sorting by slot puts each block in its shuffled order, which SeparaAtleti then scans
            // for neighbours.
            presto.Sort(new OrdinaPosizione());
            normali.Sort(new OrdinaPosizione());
            tardi.Sort(new OrdinaPosizione());

            // Club separation runs only when the category holds more real athletes than
            // GriglieNonSeparare, counting the configured vacant slots as excluded.
            if (GriglieSeparaAtletiSoc && list.Count - categoria.Vacanti > GriglieNonSeparare)
                SeparaAtleti(categoria, errori, presto, tardi, normali);

            // The offsets are added only after SeparaAtleti, which works on block-local slot
            // numbers.
            foreach (DatiAtleta atleta in normali)
                atleta.PosizioneGriglia = presto.Count + atleta.PosizioneGriglia;
            // Example: 3 early and 10 normal athletes give normal slots 3 to 12 and late slots
            // from 13.
            foreach (DatiAtleta atleta in tardi)
                atleta.PosizioneGriglia = normali.Count + presto.Count + atleta.PosizioneGriglia;

            // The caller's list is rebuilt in block order, so it comes back sorted by slot.
            list.Clear();
            list.AddRange(presto);
            list.AddRange(normali);
            list.AddRange(tardi);
        }

        /// <summary>
        /// Athletes found in the base list, by card number first and then by WRE id, both compared
        /// in upper case, are ranked by their list position. The others are shuffled among
        /// themselves.
        /// </summary>
        private void CreaGrigliaListaBase(DatiCategoria categoria, List<DatiAtleta> list, List<DatiErrore> errori)
        {
            Dictionary<string, ElencoListaBase> lista;
            // An unknown list name gives a warning and an empty list, so every athlete falls into
            // the random part.
            if (!Elenchi.Instance.ListeBase.TryGetValue(categoria.ListaBase, out lista))
            {
                lista = new Dictionary<string, ElencoListaBase>();
                DatiErrore errore = new DatiErrore();
                errore.Tipo = TypeErrore.Warning;
                errore.Messaggio = string.Format("Lista base {0} non trovata.", categoria.ListaBase);
                errori.Add(errore);
            }

            bool modGriglia = false;
            List<DatiAtleta> nonInLista = new List<DatiAtleta>();
            List<DatiAtleta> inLista = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in list)
            {
                string tessera = atleta.Tessera.ToUpper(System.Globalization.CultureInfo.InvariantCulture);
                // A missing WRE id is stored back on the athlete as an empty string.
                if (string.IsNullOrEmpty(atleta.WRE))
                    atleta.WRE = "";
                string wre = atleta.WRE.ToUpper(System.Globalization.CultureInfo.InvariantCulture);

                // The card number is tried first; the WRE id is tried only when the card is not in
                // the list.
                if (lista.ContainsKey(tessera))
                {
                    inLista.Add(atleta);
                    atleta.PosizioneGriglia = lista[tessera].Posizione;
                }
                else if (lista.ContainsKey(wre))
                {
                    inLista.Add(atleta);
                    atleta.PosizioneGriglia = lista[wre].Posizione;
                }
                else
                    nonInLista.Add(atleta);

                // Any early or late request in the category triggers the warning below.
                if (atleta.ModGriglia != TypeGriglia.No)
                    modGriglia = true;
            }

            // Early and late requests are not honoured by the base-list order, so the user is
            // warned to fix them by hand.
            if (modGriglia)
            {
                DatiErrore errore = new DatiErrore();
                errore.Tipo = TypeErrore.Warning;
                errore.Messaggio = MyEngine.Instance.LM.T("Modificare manualmente Presto/Tardi categoria {0} perchè è stata usata la lista base.", categoria.Nome);
                errori.Add(errore);
            }

            // Listed athletes are ordered by their position in the base list.
            inLista.Sort(new OrdinaPosizione());
            // Unlisted athletes are shuffled among themselves into slots 0 to n - 1.
            foreach (DatiAtleta atleta in nonInLista)
                atleta.PosizioneGriglia = RandomPosition(nonInLista);

            if (GriglieListaBaseOrdineinverso)
            {
                // In reverse mode the listed athletes take slots counting down from the last one.
                // The unlisted athletes keep their random slots 0..n-1, so the two sets can
                // collide when there are many unlisted athletes.
                int posizione = list.Count - 1;
                // Example: 6 athletes with 4 listed give listed slots 5, 4, 3, 2, from the best
                // list position down.
                foreach (DatiAtleta atleta in inLista)
                    atleta.PosizioneGriglia = posizione--;
            }
            else
            {
                // Forward order: listed athletes take the first slots, then the unlisted ones in
                // their shuffled order. Example: 3 listed and 2 unlisted give 0, 1, 2 and then 3,
                // 4.
                int posizione = 0;
                foreach (DatiAtleta atleta in inLista)
                    atleta.PosizioneGriglia = posizione++;
                nonInLista.Sort(new OrdinaPosizione());
                foreach (DatiAtleta atleta in nonInLista)
                    atleta.PosizioneGriglia = posizione++;
            }

            list.Sort(new OrdinaPosizione());
        }

        /// <summary>
        /// Groups athletes by GruppoGriglia and sorts the keys ascending. Early and late starters
        /// use int.MinValue and int.MaxValue as keys, so they are always the first and last group.
        /// </summary>
        private void CreaGrigliaGruppiAtleti(DatiCategoria categoria, List<DatiAtleta> list, List<DatiErrore> errori)
        {
            Dictionary<int, List<DatiAtleta>> gruppi = new Dictionary<int, List<DatiAtleta>>();
            List<DatiAtleta> presto = new List<DatiAtleta>();
            List<DatiAtleta> tardi = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in list)
            {
                if (atleta.ModGriglia == TypeGriglia.Presto)
                    presto.Add(atleta);
                else if (atleta.ModGriglia == TypeGriglia.Tardi)
                    tardi.Add(atleta);
                else
                {
                    List<DatiAtleta> gruppo;
                    // Athletes with no early or late request are grouped by their GruppoGriglia
                    // value.
                    if (!gruppi.TryGetValue(atleta.GruppoGriglia, out gruppo))
                    {
                        gruppo = new List<DatiAtleta>();
                        gruppi[atleta.GruppoGriglia] = gruppo;
                    }
                    gruppo.Add(atleta);
                }
            }

            if (presto.Count > 0)
                gruppi[int.MinValue] = presto;
            if (tardi.Count > 0)
                gruppi[int.MaxValue] = tardi;

            List<int> chiavi = new List<int>();
            chiavi.AddRange(gruppi.Keys);
            // Ascending keys put lower group numbers earlier, with the early and late blocks at
            // the two ends.
            chiavi.Sort();

            // precedente carries the last athlete of the previous group into the next separation.
            DatiAtleta precedente = null;
            int minutiAggiunti = 0;
            list.Clear();
            int offset = 0;
            foreach (int chiave in chiavi)
            {
                List<DatiAtleta> gruppo = gruppi[chiave];
                foreach (DatiAtleta atleta in gruppo)
                    atleta.PosizioneGriglia = RandomPosition(gruppo);
                gruppo.Sort(new OrdinaPosizione());
                // Each group is separated against the last athlete of the group before it, so the
                // join between groups is checked.
                SeparaAtleti(categoria, gruppo, precedente, null, ref minutiAggiunti);
                if (gruppo.Count > 0)
                    precedente = gruppo[gruppo.Count - 1];
                list.AddRange(gruppo);
                // Offsets are added after separation. Example: groups of 4 and 3 give slots 0 to 3
                // and then 4 to 6. Vacancies added by SeparaAtleti belong to the group and shift
                // the offset too.
                foreach (DatiAtleta atleta in gruppo)
                    atleta.PosizioneGriglia += offset;
                offset += gruppo.Count;
            }
        }

        /// <summary>
        /// The early block is separated first, then the late block, then the normal block. Normal
        /// athletes are checked against the last early starter and the first late starter, so club
        /// clashes across block borders are caught.
        /// </summary>
        private void SeparaAtleti(DatiCategoria categoria, List<DatiErrore> errori, List<DatiAtleta> listP, List<DatiAtleta> listT, List<DatiAtleta> listN)
        {
            int minutiAggiunti = 0;
            // The early and late blocks are separated on their own, with no neighbours.
            bool okPresto = SeparaAtleti(categoria, listP, null, null, ref minutiAggiunti);
            bool okTardi = SeparaAtleti(categoria, listT, null, null, ref minutiAggiunti);
            // primo is the last early starter and ultimo the first late starter: the athletes just
            // before and just after the normal block.
            DatiAtleta primo = listP.Count > 0 ? listP[listP.Count - 1] : null;
            DatiAtleta ultimo = listT.Count > 0 ? listT[0] : null;
            bool okNormali = SeparaAtleti(categoria, listN, primo, ultimo, ref minutiAggiunti);
            // All three calls add to the same counter, so auto vacancies from every block feed one
            // MinAggiunti value.
            categoria.MinAggiunti = minutiAggiunti;

            if (!okPresto)
            {
                string msg = MyEngine.Instance.LM.T("Controllare la categoria '{0}' due o più atleti della stessa società partono a minuti vicini (Partenza Presto).", categoria.Nome);
                errori.Add(Utils.Instance.CreaErrore(TypeErrore.Warning, msg));
            }
            if (!okTardi)
            {
                string msg = MyEngine.Instance.LM.T("Controllare la categoria '{0}' due o più atleti della stessa società partono a minuti vicini (Partenza Tardi).", categoria.Nome);
                errori.Add(Utils.Instance.CreaErrore(TypeErrore.Warning, msg));
            }
            if (!okNormali)
            {
                string msg = MyEngine.Instance.LM.T("Controllare la categoria '{0}' due o più atleti della stessa società partono a minuti vicini. Modificare manualmente la griglia o aumentare gli spazio liberi.", categoria.Nome);
                errori.Add(Utils.Instance.CreaErrore(TypeErrore.Warning, msg));
            }
        }

        /// <summary>
        /// Looks for adjacent athletes from the same club and moves one of them to a random slot
        /// until no pair remains or 80 attempts are used. primo and ultimo are the neighbours just
        /// before and after this block, so the block boundaries are checked too.
        /// </summary>
        private bool SeparaAtleti(DatiCategoria categoria, List<DatiAtleta> list, DatiAtleta primo, DatiAtleta ultimo, ref int minutiAggiunti)
        {
            // An empty list or a single athlete can have no adjacent pair.
            if (list.Count <= 1) return true;

            Random rnd = new Random();
            // 80 swap attempts before giving up or adding a vacancy, and at most 100 added
            // vacancies.
            int maxTentativi = 80;
            int maxVacanti = 100;
            bool conflitto;
            int tentativi = 0;
            int scambio;
            int vacantiAggiunti = 0;
            // Repeats until a full pass finds no conflict or the attempts reach the limit. Without
            // auto vacancies that ends after 80 swaps; with them, reaching 100 vacancies leaves
            // the counter at the limit, so the result is false.
            do
            {
                conflitto = false;
                // Compares each athlete with the next one, starting again from the top after every
                // swap.
                for (int i = 0; i <= list.Count - 2; i++)
                {
                    // A vacant slot never causes a conflict with the next slot, but a real athlete
                    // can still clash with a vacant one after it only if the club names match.
                    if (list[i].Vacante) continue;

                    // Clubs are compared by their name text.
                    if (list[i].Societa == list[i + 1].Societa)
                        conflitto = true;
                    // The first athlete is also checked against the neighbour just before the
                    // block.
                    if (i == 0 && !conflitto && primo != null && !primo.Vacante && primo.Societa == list[i].Societa)
                        conflitto = true;
                    // For a clash with the following block, the last element becomes the one
                    // swapped out.
                    if (i == list.Count - 2 && !conflitto && ultimo != null && !ultimo.Vacante && ultimo.Societa == list[i + 1].Societa)
                    {
                        i = list.Count - 1;
                        conflitto = true;
                    }

                    if (conflitto)
                    {
                        tentativi++;
                        // After 80 failed swaps, and only when auto vacancies are allowed, a
                        // vacant slot is appended at the end. The conflicting athlete is swapped
                        // onto it, which resets the attempt counter, up to 100 vacancies.
                        if (tentativi >= maxTentativi && GriglieAggiungiVacantiAuto)
                        {
                            vacantiAggiunti++;
                            // The new vacancy takes slot list.Count, the next free slot at the
                            // end.
                            list.Add(CreaVacante(categoria, list.Count));
                            if (vacantiAggiunti >= maxVacanti)
                                break;
                            tentativi = 0;
                            scambio = list.Count - 1;
                        }
                        else
                            scambio = rnd.Next(list.Count);

                        // Swaps slot numbers and re-sorts, then restarts the scan from the
                        // beginning, because the list order has changed under the loop.
                        list[scambio].PosizioneGriglia = list[i].PosizioneGriglia;
                        // Slots are used as list indices, which holds because the callers pass
                        // block-local slots 0 to n - 1 in sorted order. Example: i at slot 2 and
                        // scambio 5 swap slots 2 and 5.
                        list[i].PosizioneGriglia = scambio;
                        list.Sort(new OrdinaPosizione());
                        break;
                    }
                }
            } while (conflitto && tentativi < maxTentativi);

            // Each auto-added vacancy lengthens the category by one interval. The caller turns
            // this into course minutes so the next category on the course starts later.
            if (vacantiAggiunti > 0)
                minutiAggiunti = minutiAggiunti + vacantiAggiunti * categoria.Intervallo;

            // false means the attempt limit was reached while conflicts remained.
            return tentativi < maxTentativi;
        }

        /// <summary>
        /// Walks the start list in time order and checks each set of athletes sharing a start time
        /// for a shared first control.
        /// </summary>
        private void ControlloGriglie(List<DatiErrore> errori)
        {
            // 23:59:59 works as a "no minute yet" marker before the first athlete.
            TimeSpan minuto = new TimeSpan(23, 59, 59);
            List<DatiAtleta> atletiMinuto = new List<DatiAtleta>();
            List<DatiAtleta> atleti;
            // Relays check only first-leg runners, sorted by start time; other races leave out
            // free-start categories.
            if (TipoGara == TypeGara.Staffetta)
            {
                atleti = GetAtletiFrazione(1);
                OrdinaTempiGriglia(atleti);
            }
            else
                atleti = OrdinaTempiGrigliaSenzaPartenzaLibera();

            foreach (DatiAtleta atleta in atleti)
            {
                // Every athlete joins the list of its start minute, and each minute is checked
                // when the next one opens; the last minute is checked after the loop.
                if (minuto != atleta.TempoPartenza)
                {
                    // The first call runs on an empty list with the marker time and finds nothing.
                    VerificaConflitti(minuto, atletiMinuto, errori);
                    minuto = atleta.TempoPartenza;
                    atletiMinuto.Clear();
                }
                atletiMinuto.Add(atleta);
            }
            // Checks the last minute, which no later athlete closes.
            VerificaConflitti(minuto, atletiMinuto, errori);
        }

        /// <summary>
        /// Warns once for every athlete whose course's first control was already used by an earlier
        /// athlete in the same minute.
        /// </summary>
        private void VerificaConflitti(TimeSpan minuto, List<DatiAtleta> atleti, List<DatiErrore> errori)
        {
            // Maps each first control to the first category seen with it in this minute.
            Dictionary<int, string> primiPunti = new Dictionary<int, string>();
            foreach (DatiAtleta atleta in atleti)
            {
                DatiPercorso percorso = GetPercorso(atleta);
                // Athletes without a course, or with an empty control sequence, are skipped.
                if (percorso == null || percorso.SequenzaPunti.Length == 0) continue;

                int primo = percorso.SequenzaPunti[0];
                if (primiPunti.ContainsKey(primo))
                {
                    DatiErrore errore = new DatiErrore();
                    errore.Tipo = TypeErrore.Warning;
                    // The message names the first category seen with that control and the current
                    // athlete's category.
                    errore.Messaggio = string.Format("Minuto {0} : Le categorie '{1}' e '{2}' hanno il primo punto in comune.", Utils.Instance.TsToString(minuto), primiPunti[primo], atleta.Categoria);
                    errori.Add(errore);
                }
                else
                    primiPunti[primo] = atleta.Categoria;
            }
        }

        internal DatiAtleta CreaVacante(DatiCategoria categoria, int posizionegriglia)
        {
            return CreaVacante(categoria, posizionegriglia, true);
        }

        /// <summary>
        /// Builds a placeholder athlete for an empty slot. aggiungi false is used when the caller
        /// decides whether to store it.
        /// </summary>
        private DatiAtleta CreaVacante(DatiCategoria categoria, int posizionegriglia, bool aggiungi)
        {
            DatiAtleta vacante = new DatiAtleta();
            // The placeholder surname and club text mark the slot as empty; Vacante is the flag
            // the code tests.
            vacante.Cognome = "{Libero}";
            vacante.Vacante = true;
            vacante.Categoria = categoria.Nome;
            vacante.PosizioneGriglia = posizionegriglia;
            vacante.Societa = "Senza Società";
            if (aggiungi)
                Atleti[vacante.MyId] = vacante;
            return vacante;
        }

        private TimeSpan GetTempoPartenza(int catOra, int catMin, int posizione, int intervallo)
        {
            // Converts a grid slot into a clock time: slot index times interval seconds, carried
            // into minutes and hours. Example: start 9:58, slot 5, interval 60 gives 300 s, so
            // 58+5 = 63 min, which becomes 10:03:00.
            int secondi = posizione * intervallo;
            // Floor on a non-negative quotient is plain integer division; posizione is expected to
            // be zero or more here.
            int minuti = catMin + (int)Math.Floor(secondi / 60d);
            // Seconds remain only for intervals that are not whole minutes. Example: in 30-second
            // mode slot 3 gives 90 s, so 1 minute and 30 seconds are added.
            secondi %= 60;
            int ore = catOra + (int)Math.Floor(minuti / 60d);
            minuti %= 60;
            return new TimeSpan(ore, minuti, secondi);
        }

        #endregion

        public List<DatiRicevuta> GetRicevuteSocieta(DatiSocieta soc)
        {
            List<DatiRicevuta> list = new List<DatiRicevuta>();
            foreach (DatiRicevuta ricevuta in Ricevute)
            {
                // Receipts with no nation are treated as Italian, and that value is written into
                // the receipt.
                if (string.IsNullOrEmpty(ricevuta.Nazione))
                    ricevuta.Nazione = "ITA";

                // Club receipts match on code and nation; athlete receipts are never returned
                // here.
                if (ricevuta.Tipo == RicevutaType.Societa &&
                    ricevuta.Id == soc.Codice &&
                    ricevuta.Nazione == soc.Nazione)
                    list.Add(ricevuta);
            }
            return list;
        }

        public DatiRicevuta GetRicevutaAtleta(DatiAtleta atleta)
        {
            // Returns the first receipt of type Atleta for the athlete's id, or null.
            foreach (DatiRicevuta ricevuta in Ricevute)
            {
                if (ricevuta.Tipo == RicevutaType.Atleta &&
                    ricevuta.Id == atleta.MyId)
                    return ricevuta;
            }
            return null;
        }

        /// <summary>
        /// Receipt numbers come from one counter stored in the race file, shared by club and
        /// athlete receipts.
        /// </summary>
        public DatiRicevuta NuovaRicevuta(DatiSocieta soc, double quota)
        {
            DatiRicevuta r = new DatiRicevuta();
            // Pre-increment, so after Init the first receipt is number 1.
            r.Numero = ++NumeroRicevute;
            r.Nome = soc.Nome;
            r.Id = soc.Codice;
            r.Nazione = soc.Nazione;
            r.Quota = quota;
            r.Tipo = RicevutaType.Societa;
            Ricevute.Add(r);
            return r;
        }

        public DatiRicevuta NuovaRicevuta(DatiAtleta atleta)
        {
            DatiRicevuta r = new DatiRicevuta();
            // Shares the counter with club receipts, so both kinds follow one number sequence.
            r.Numero = ++NumeroRicevute;
            r.Nome = atleta.GetNome();
            r.Id = atleta.MyId;
            r.Quota = atleta.Quota;
            r.Tipo = RicevutaType.Atleta;
            Ricevute.Add(r);
            return r;
        }

        /// <summary>
        /// The first rental card in the list that no athlete, temporary ones included, is using.
        /// Returns 0 when none is free.
        /// </summary>
        public int GetNextCalleRo()
        {
            // An empty pool gives 0 at once.
            if (CalleroNoleggio.Count <= 0) return 0;

            List<int> list = new List<int>();
            list.AddRange(CalleroNoleggio);

            // Includes temporary entrants, so a card held by a trial entrant is not handed out
            // again. Each athlete removes its card once, and cards not in the pool are ignored.
            foreach (DatiAtleta atleta in GetListaCompletaAtleti())
                if (list.Contains(atleta.CalleRo))
                    list.Remove(atleta.CalleRo);

            // The first free card in pool order.
            if (list.Count > 0) return list[0];
            return 0;
        }

        /// <summary>
        /// Built once and never refreshed after athletes change. GetAutoCompleteAtleti builds a
        /// fresh collection each time.
        /// </summary>
        private AutoCompleteStringCollection _AutoCompleteAtleti;
        public AutoCompleteStringCollection AutoCompleteAtleti
        {
            get 
            {
                if (_AutoCompleteAtleti == null)
                {
                    _AutoCompleteAtleti = new AutoCompleteStringCollection();
                    foreach (DatiAtleta atleta in Atleti.Values)
                        _AutoCompleteAtleti.Add(atleta.GetNome());
                }
                return _AutoCompleteAtleti; 
            }
        }

        #region Modifiche

        public int ApplicaModifiche(List<DatiModifica> modifiche, int progressivo)
        {
            return ApplicaModifiche(modifiche, progressivo, null);
        }

        /// <summary>
        /// Applies changes with a sequence number of at least progressivo, and returns the highest
        /// number seen so the caller can resume from there.
        /// </summary>
        public int ApplicaModifiche(List<DatiModifica> modifiche, int progressivo, List<string> logs)
        {
            int maxprog = 0;
            foreach (DatiModifica dm in modifiche)
            {
                // maxprog covers every change, applied or skipped. Example: changes 3, 4 and 5
                // with progressivo 4 apply 4 and 5 and return 5. Passing 5 back applies change 5
                // again, but each apply method first checks the old value, so a repeated change
                // finds nothing to change.
                maxprog = Math.Max(maxprog, dm.Prog);
                if (dm.Prog < progressivo) continue;

                // Types other than card, category and course are ignored.
                switch (dm.Tipo)
                {
                    case TypeModifica.CalleRo:
                        ApplicaModificaCalleRo(dm, logs);
                        break;
                    case TypeModifica.Categoria:
                        ApplicaModificaCategoria(dm, logs);
                        break;
                    case TypeModifica.Percorso:
                        ApplicaModificaPercorso(dm, logs);
                        break;
                }
            }
            
            return maxprog;
        }

        /// <summary>
        /// Any parse or apply error yields an empty string.
        /// </summary>
        public string ApplicaModifica(string xml)
        {
            try
            {
                System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
                doc.LoadXml(xml);
                // The root element must be mod.
                DatiModifica mod = new DatiModifica(doc.SelectSingleNode("mod"));
                List<string> logs = new List<string>();
                switch (mod.Tipo)
                {
                    case TypeModifica.CalleRo:
                        ApplicaModificaCalleRo(mod, logs);
                        break;
                    case TypeModifica.Categoria:
                        ApplicaModificaCategoria(mod, logs);
                        break;
                    case TypeModifica.Percorso:
                        ApplicaModificaPercorso(mod, logs);
                        break;
                }
                // Returns the log line of the applied change, or an empty string when it was
                // skipped.
                return logs.Count > 0 ? logs[0] : "";
            }
            catch { }
            return "";
        }

        /// <summary>
        /// The change applies only when the athlete still has the old card. This keeps a repeated
        /// or stale change from overwriting a newer value.
        /// </summary>
        private void ApplicaModificaCalleRo(DatiModifica modifica, List<string> logs)
        {
            if (!Atleti.ContainsKey(modifica.Id)) return;
            DatiAtleta atleta = Atleti[modifica.Id];
            if (atleta == null) return;

            // A missing or unreadable old card gives -1, and the change is dropped.
            int oldCard = Evnovo.Utils.Instance.ConvertTo(modifica.OldValue, -1);
            if (oldCard < 0) return;
            if (atleta.CalleRo != oldCard) return;

            int newCard = Evnovo.Utils.Instance.ConvertTo(modifica.NewValue, -1);
            if (newCard < 0) return;

            if (logs != null)
                logs.Add(string.Format("Mod.Callero '{0}': {1}->{2}", atleta.GetNome(), modifica.OldValue, modifica.NewValue));

            atleta.CalleRo = newCard;
            // The card is checked again through CardService after the change.
            CardService.Instance.CheckCard(atleta, atleta.CalleRo, "", "");
        }

        private void ApplicaModificaCategoria(DatiModifica modifica, List<string> logs)
        {
            if (!Atleti.ContainsKey(modifica.Id)) return;
            DatiAtleta atleta = Atleti[modifica.Id];
            if (atleta == null) return;
            // The category changes only while the athlete still has the old one; the new name is
            // not checked against Categorie.
            if (atleta.Categoria != modifica.OldValue) return;

            if (logs != null)
                logs.Add(string.Format("Mod.Categoria '{0}': {1}->{2}", atleta.GetNome(), modifica.OldValue, modifica.NewValue));

            atleta.Categoria = modifica.NewValue;
        }

        private void ApplicaModificaPercorso(DatiModifica modifica, List<string> logs)
        {
            if (!Atleti.ContainsKey(modifica.Id)) return;
            DatiAtleta atleta = Atleti[modifica.Id];
            if (atleta == null) return;

            // The change object itself is rewritten with empty strings in place of null.
            if (string.IsNullOrEmpty(modifica.OldValue))
                modifica.OldValue = "";
            // Empty or null values are treated as equal, so clearing a course can also be matched.
            if (atleta.Percorso != modifica.OldValue) return;

            if (string.IsNullOrEmpty(modifica.NewValue))
                modifica.NewValue = "";

            if (logs != null)
                logs.Add(string.Format("Mod.Percorso '{0}': {1}->{2}", atleta.GetNome(), modifica.OldValue, modifica.NewValue));

            atleta.Percorso = modifica.NewValue;
        }

        #endregion

        #region Punti Radio

        public void CalcolaParzialiStaffette(DatiCategoria categoria)
        {
            // Teams that have not started, are disqualified or are still racing are left out.
            CalcolaParzialiStaffette(categoria, GetStaffetteCategoria(categoria, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.GAR));
        }

        /// <summary>
        /// For each leg, sorts the teams by that leg and records place and gap to the leader. Teams
        /// with no partial for the leg get an NPA entry.
        /// </summary>
        public void CalcolaParzialiStaffette(DatiCategoria categoria, List<DatiStaffetta> list)
        {
            if (list == null || list.Count <= 0) return;

            foreach (DatiStaffetta staffetta in list)
            {
                staffetta.CalcolaParziali();
                staffetta.CalcolaTutto();
            }

            for (int i = 1; i <= categoria.Frazionisti; i++)
            {
                // The list is sorted again for each leg, so it leaves the method in the order of
                // the last leg.
                list.Sort(new OrdinaParzialiStaffette(i));

                int tmppos = 1;
                int itmppos = 1;
                DatiStaffetta prec = null;
                DatiPosizioneStaffetta first = null;
                foreach (DatiStaffetta staffetta in list)
                {
                    // Ties use the overall team comparison, not the leg time.
                    if (!StessaPosizione(prec, staffetta, TipoGara))
                        tmppos = itmppos;
                    itmppos++;
                    if (!staffetta.Parziali.ContainsKey(i))
                    {
                        DatiPosizioneStaffetta posstaffetta = new DatiPosizioneStaffetta() { Frazione = i, Situazione = TypeSituazione.NPA };
                        staffetta.Parziali[i] = posstaffetta;
                    }
                    // first is the leading team's partial for this leg.
                    if (first == null) first = staffetta.Parziali[i];
                    staffetta.Parziali[i].Posizione = tmppos;
                    // The gap is measured from the first team in the leg order.
                    staffetta.Parziali[i].Differenza = staffetta.Parziali[i].Tempo - first.Tempo;
                    
                    prec = staffetta;
                }
            }
        }

        /// <summary>
        /// Ranks each leg's runners by their own result, with the gap to the first in seconds.
        /// </summary>
        public void CalcolaPosizioniFrazioni(DatiCategoria categoria)
        {
            // All athletes of the category, vacancies included.
            List<DatiAtleta> atleti = GetAtletiCategoria(categoria);
            
            for (int i = 1; i <= categoria.Frazionisti; i++)
            {
                List<DatiAtleta> temp = new List<DatiAtleta>();
                foreach (DatiAtleta atl in atleti)
                {
                    if (atl.Frazione == i)
                        temp.Add(atl);
                }

                // Same comparer as the individual ranking.
                temp.Sort(new OrdinaClassifica(TipoGara == TypeGara.Score));

                int tmppos = 1;
                int itmppos = 1;
                DatiAtleta prec = null;
                DatiAtleta first = null;
                foreach (DatiAtleta atleta in temp)
                {
                    if (first == null) first = atleta;
                    if (!StessaPosizione(prec, atleta, TipoGara, MyEngine.Instance.Opzioni.StampaDecimi))
                        tmppos = itmppos;
                    itmppos++;
                    atleta.PosizioneFrazione = tmppos;
                    // The gap is a number of seconds, for example 1250.5 - 1200 = 50.5, and it is
                    // set for every athlete on the leg.
                    atleta.DifferenzaPrimo = atleta.TempoTotale.TotalSeconds - first.TempoTotale.TotalSeconds;
                    prec = atleta;
                }
            }
        }

        public void CalcolaPosizionePuntiRadio(DatiCategoria categoria)
        {
            // -1 means every radio control.
            CalcolaPosizionePuntiRadio(categoria, -1);
        }

        /// <summary>
        /// Ranks athletes at each radio control, or only at filtroPunto when it is 0 or more.
        /// Places are always distinct.
        /// </summary>
        public void CalcolaPosizionePuntiRadio(DatiCategoria categoria, int filtroPunto)
        {
            List<DatiAtleta> atleti = GetAtletiCategoria(categoria);
            // Every athlete's map is replaced first, so an athlete with no time at a control ends
            // up with no entry for it.
            foreach (DatiAtleta atleta in atleti)
                atleta.PosizioniRadio = new Dictionary<int, int>();

            foreach (int punto in PuntiRadio.Keys)
            {
                if (filtroPunto >= 0 && filtroPunto != punto)
                    continue;
                List<DatiAtleta> temp = new List<DatiAtleta>();
                foreach (DatiAtleta atleta in atleti)
                {
                    if (atleta.PuntiRadio.ContainsKey(punto))
                    {
                        atleta.CalcolaTempiRelativiPuntiRadio(this);
                        temp.Add(atleta);
                    }
                }
                // Controls that nobody has passed are skipped.
                if (temp.Count <= 0) continue;
                temp.Sort(new OrdinaPuntiRadio(punto, false));

                int itmppos = 1;
                foreach (DatiAtleta at in temp)
                {
                    // Places run 1, 2, 3 with no ties.
                    at.PosizioniRadio[punto] = itmppos;
                    itmppos++;
                }
            }
        }

        #endregion

        /// <summary>
        /// TempO and relay races use a 30 error penalty; the other modes use 60.
        /// </summary>
        public void CaricaTempiDefault(TrailMode mode)
        {
            switch (mode)
            {
                case TrailMode.TempO:
                case TrailMode.Relay:
                    // TempoTrailMAX is 30 in both branches; only the single-error penalty differs,
                    // 30 against 60, and the relay error penalty stays 60.
                    TempoTrailMAX = 30;
                    PenalitaTrailERR = 30;
                    PenalitaTrailRelayERR = 60;
                    break;
                default:
                    TempoTrailMAX = 30;
                    PenalitaTrailERR = 60;
                    PenalitaTrailRelayERR = 60;
                    break;
            }
        }

        #region Griglia Gruppi

        public void GruppiGrigliaCercaNuoveSocieta()
        {
            foreach (DatiAtleta atleta in Atleti.Values)
            {
                // Missing clubs are added with no group set; existing entries are left as they
                // are.
                string key = DatiSocietaMD.GetKey(atleta);
                if (!GruppiSocieta.ContainsKey(key))
                {
                    DatiSocietaMD soc = new DatiSocietaMD();
                    soc.Codice = atleta.CodiceSocieta;
                    soc.Nazione = atleta.NazioneSocieta;
                    soc.Nome = atleta.Societa;
                    GruppiSocieta[key] = soc;
                }
            }
        }

        /// <summary>
        /// Removes club groups that no athlete belongs to any more.
        /// </summary>
        public void GruppiGrigliaRimuoviSocieta()
        {
            List<String> societaAtleti = new List<string>();
            foreach (DatiAtleta atleta in Atleti.Values)
            {
                string key = DatiSocietaMD.GetKey(atleta);
                if (!societaAtleti.Contains(key))
                    societaAtleti.Add(key);
            }

            // Keys to drop are collected first because removing while enumerating GruppiSocieta
            // would throw.
            List<string> remove = new List<string>();
            foreach (string key in GruppiSocieta.Keys)
                if (!societaAtleti.Contains(key))
                    remove.Add(key);

            foreach (string key in remove)
                GruppiSocieta.Remove(key);
        }

        #endregion
       
        #region Get default Data

        /// <summary>
        /// The offset is applied forward or backward depending on SfasamentoPositivo.
        /// </summary>
        public TimeSpan GetTempoSfasamento()
        {
            if (SfasamentoPositivo)
                return TempoSfasamentoPartenza;
            else
                return -TempoSfasamentoPartenza;
        }

        #endregion

        #region GetValues

        /// <summary>
        /// noleggi must have at least four entries, one for each rental slot.
        /// </summary>
        public double CalcolaQuota(DatiCategoria categoria, bool[] noleggi)
        {
            double tot = 0;
            // Slot i is charged when noleggi[i] is true. Example: slot 0 fee 2 plus category fee
            // 10 gives 12.
            for (int i = 0; i < 4; i++)
                if (noleggi[i]) tot += Noleggi[i].Quota;

            // A null category adds nothing.
            if (categoria != null)
                tot += categoria.Quota;

            return tot;
        }

        #endregion

        #region Controlli

        /// <summary>
        /// The lowest bib in PettoraliDa..PettoraliA that is neither in use nor in PettoraliND.
        /// Returns 0 when the range is full.
        /// </summary>
        public int GetPettoraleLibero()
        {
            List<int> uso = new List<int>();
            // Reserved bibs are treated as used.
            uso.AddRange(PettoraliND);

            foreach (DatiAtleta atleta in GetListaCompletaAtleti())
                uso.Add(atleta.Pettorale);

            // Example: range 1 to 5, with bibs 1 and 2 in use and 3 reserved, gives 4.
            for (int i = PettoraliDa; i <= PettoraliA; i++)
                if (!uso.Contains(i))
                    return i;

            return 0;
        }

        public DatiAtleta ControlloGiaIscrittoTessera(string tessera, int myid)
        {
            if (string.IsNullOrEmpty(tessera)) return null;

            // Searches temporary entrants too; myid excludes the athlete being edited.
            foreach (DatiAtleta atl in GetListaCompletaAtleti())
            {
                if (atl.MyId == myid) continue;
                // Empty card numbers and "0" are never treated as duplicates.
                if (string.IsNullOrEmpty(atl.Tessera) || atl.Tessera == "0") continue;
                // The match ignores case.
                if (string.Equals(tessera, atl.Tessera, StringComparison.InvariantCultureIgnoreCase))
                {
                    return atl;
                }
            }

            return null;
        }

        public DatiAtleta ControlloGiaIscrittoNome(string nome, int myid)
        {
            if (string.IsNullOrEmpty(nome)) return null;

            // Both names are trimmed and compared ignoring case.
            nome = nome.Trim();

            foreach (DatiAtleta atl in GetListaCompletaAtleti())
            {
                if (atl.MyId == myid) continue;
                string tempnome = atl.GetNome();
                if (string.IsNullOrEmpty(tempnome)) continue;
                if (string.Equals(nome, tempnome.Trim(), StringComparison.InvariantCultureIgnoreCase))
                {
                    return atl;
                }
            }

            return null;
        }

        public DatiAtleta ControlloGiaIscrittoCard(int card, int myid)
        {
            // A card of 0 or below never counts as a duplicate.
            if (card <= 0) return null;
            foreach (DatiAtleta atl in GetListaCompletaAtleti())
            {
                if (atl.MyId == myid) continue;
                if (atl.CalleRo == card)
                {
                    return atl;
                }
            }

            return null;
        }

        /// <summary>
        /// Controlla se un atleta è gia iscritto controllando Tessera, nome e card
        /// myid se l'atleta è già assegnato ad una gara
        /// </summary>
        public DatiAtleta ControlloGiaIscritto(string nome, string tessera, string card, int myid)
        {
            //Controllo Tessera
            DatiAtleta atl = ControlloGiaIscrittoTessera(tessera, myid);
            // Tessera is checked first, then the name, then the card; the first athlete found is
            // returned.
            if (atl != null) return atl;

            //Controllo Nome
            atl = ControlloGiaIscrittoNome(nome, myid);
            if (atl != null) return atl;

            //Controllo Card
            if (MyEngine.Instance.Opzioni.ControlloCardDoppia)
            {
                // A card string that does not convert gives 0, which the card check ignores.
                int ncard = Evnovo.Utils.Instance.ConvertTo(card, 0);
                atl = ControlloGiaIscrittoCard(ncard, myid);
                if (atl != null) return atl;
            }           

            return null;
        }

        //Importante garantisce gli atleti anche non iscritti in prove (TempAtleti)
        public List<DatiAtleta> GetListaCompletaAtleti()
        {
            // A new list on each call, with the TempAtleti entries after the stored athletes.
            List<DatiAtleta> atleti = new List<DatiAtleta>();
            atleti.AddRange(Atleti.Values);
            if (TempAtleti != null)
                atleti.AddRange(TempAtleti);
            return atleti;
        }

        #endregion

        #region Statistiche

        /// <summary>
        /// Counts athletes and vacancies per category, per course, and per course inside each
        /// category. Categories and courses with nobody in them still get an empty entry.
        /// </summary>
        public void StatisticheCategorie(out Dictionary<string, StatCategoria> categorie, out Dictionary<string, StatCategoria> percorsi)
        {
            categorie = new Dictionary<string, StatCategoria>();
            percorsi = new Dictionary<string, StatCategoria>();

            foreach (DatiAtleta atleta in GetListaCompletaAtleti())
            {
                // Athletes whose category is unknown are not counted anywhere.
                DatiCategoria cat = GetCategoria(atleta.Categoria);
                if (cat == null) continue;

                StatCategoria stat = AggiornaStatistiche(categorie, cat.Nome, atleta);

                string percorso;
                // The course comes from the athlete in multi-course races and from the category
                // otherwise.
                if (MultiPercorso)
                    percorso = atleta.Percorso;
                else
                    percorso = cat.Percorso;

                // Athletes without a course count only for their category.
                if (!string.IsNullOrEmpty(percorso))
                {
                    AggiornaStatistiche(stat.Percorsi, percorso, atleta);
                    AggiornaStatistiche(percorsi, percorso, atleta);
                }
            }

            //Fa i controlli se non ci sono atleti che hanno la categoria qualla presente nelle statistiche
            foreach (DatiCategoria cat in Categorie.Values)
            {
                if (categorie.ContainsKey(cat.Nome))
                {
                    StatCategoria stat = categorie[cat.Nome];
                    if (MultiPercorso)
                    {
                        // In multi-course races, courses listed on the category appear even when
                        // nobody is on them.
                        foreach (string pst in cat.Percorsi)
                        {
                            if (!stat.Percorsi.ContainsKey(pst))
                                stat.Percorsi[pst] = new StatCategoria(pst);
                        }
                    }
                }
                else
                    categorie[cat.Nome] = new StatCategoria(cat.Nome);
            }

            // Every course of the race appears in the course totals.
            foreach (DatiPercorso pst in Percorsi.Values)
            {
                if (!percorsi.ContainsKey(pst.Nome))
                    percorsi[pst.Nome] = new StatCategoria(pst.Nome);
            }

        }

        /// <summary>
        /// Creates the entry when it is missing and counts the athlete as a vacancy or a real
        /// athlete. It returns the entry so the caller can count per course inside it.
        /// </summary>
        protected StatCategoria AggiornaStatistiche(Dictionary<string, StatCategoria> values, string nome, DatiAtleta atleta)
        {
            if (!values.ContainsKey(nome))
                values[nome] = new StatCategoria(nome);

            StatCategoria stat = values[nome];
            if (atleta.Vacante)
                stat.Vacanti++;
            else
                stat.Atleti++;
            return stat;
        }

        public void GetStatistiche(out int tot, out int mancanti, out int liberi)
        {
            int sj;
            GetStatistiche(out tot, out mancanti, out liberi, out sj);
        }

        public void GetStatistiche(out int tot, out int mancanti, out int liberi, out int sj)
        {
            // tot counts vacancies too.
            tot = Atleti.Count;
            liberi = 0;
            mancanti = 0;
            sj = 0;
            foreach (DatiAtleta atl in Atleti.Values)
            {
                if (atl.Vacante)
                    liberi++;
                else
                {
                    // Athletes not yet started or still racing count as missing. Example: 10
                    // entries with 2 vacancies, 3 racing and 1 sub judice give tot 10, liberi 2,
                    // mancanti 3 and sj 1.
                    switch (atl.Situazione)
                    {
                        case TypeSituazione.PAR:
                        case TypeSituazione.GAR:
                            mancanti++;
                            break;
                    }
                        

                    if (atl.SubJudice)
                        sj++;
                }
            }
            
        }

        public string MessaggioPunti(List<int> punti, string prefix)
        {
            string temp = "";
            foreach (int punto in punti)
            {
                // Example: [31, 45] with prefix "Mancanti" gives "Mancanti 31-45"; an empty list
                // gives an empty string and no prefix.
                temp = string.Format("{0}{1}{2}", temp, string.IsNullOrEmpty(temp) ? "" : "-", punto);
            }
            if (!string.IsNullOrEmpty(temp))
                temp = string.Format("{0} {1}", prefix, temp);
            return temp;
        }

        /// <summary>
        /// Every course control the athlete never punched, one removal per punch, so duplicated
        /// controls are counted.
        /// </summary>
        public List<int> PuntiMancanti(DatiAtleta atleta, DatiPercorso percorso)
        {
            List<int> punti = new List<int>();

            if (atleta == null || percorso == null)
                return punti;

            // Only the first NumeroPunti entries of the course sequence count.
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                punti.Add(percorso.SequenzaPunti[i]);
            }
            for (int i = 0; i < atleta.NumeroPunti; i++)
            {
                // Example: course 31, 32, 33 with punches 31, 33 leaves [32]. List.Remove drops
                // one occurrence per punch.
                if (punti.Contains(atleta.CodicePunto[i]))
                    punti.Remove(atleta.CodicePunto[i]);
            }
            return punti;
        }

        /// <summary>
        /// Positional comparison: returns the 1-based indices where the punch differs from the
        /// course, and stops at the end of the punches.
        /// </summary>
        public List<int> ControlloSequenza(DatiAtleta atleta, DatiPercorso percorso)
        {
            List<int> errori = new List<int>();

            if (atleta == null || percorso == null)
                return errori;

            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                // Example: course 31, 32, 33 with punches 31, 40 gives [2]; position 3 is not
                // checked because the punches end.
                if (atleta.NumeroPunti <= i)
                    return errori;
                if (atleta.CodicePunto[i] != percorso.SequenzaPunti[i])
                    errori.Add(i + 1);
            }

            return errori;
        }

        /// <summary>
        /// Punches not on the course, the reverse of PuntiMancanti.
        /// </summary>
        public List<int> PuntiErrati(DatiAtleta atleta, DatiPercorso percorso)
        {
            List<int> list = new List<int>();

            if (atleta == null || percorso == null)
                return list;

            for (int i = 0; i < atleta.NumeroPunti; i++)
            {
                list.Add(atleta.CodicePunto[i]);
            }
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                // Example: punches 31, 40, 33 against course 31, 32, 33 leave [40].
                if (list.Contains(percorso.SequenzaPunti[i]))
                    list.Remove(percorso.SequenzaPunti[i]);
            }
            return list;
        }

        #endregion

        #region Filter Methods

        public AutoCompleteStringCollection GetAutoCompleteAtleti()
        {
            // A new collection on each call, unlike AutoCompleteAtleti.
            AutoCompleteStringCollection autocomplete = new AutoCompleteStringCollection();
            foreach (DatiAtleta atleta in Atleti.Values)
                autocomplete.Add(atleta.GetNome());
            return autocomplete;
        }

        /// <summary>
        /// Each repeat of a lower-case name adds one entry, so a name used three times appears
        /// twice.
        /// </summary>
        public List<string> GetOmonimi()
        {
            List<string> omonimi = new List<string>();
            List<string> temp = new List<string>();

            foreach (DatiAtleta atleta in Atleti.Values)
            {
                // Names are compared in invariant lower case.
                string sfind = atleta.GetNome().ToLowerInvariant();
                if (temp.Contains(sfind))
                    omonimi.Add(sfind);
                else
                    temp.Add(sfind);
            }
            return omonimi;
        }

        #endregion

        #region Staffette

        public DatiStaffetta GetStaffetta(DatiAtleta atleta)
        {
            if (atleta == null) return null;
            // Returns the first team whose runner list holds the athlete's id.
            foreach (DatiStaffetta staffetta in Staffette.Values)
                if (staffetta.Atleti.Contains(atleta.MyId))
                    return staffetta;
            return null;
        }

        public DatiStaffetta GetStaffettaFromPettorale(int pettorale)
        {
            foreach (DatiStaffetta staffetta in Staffette.Values)
                if (staffetta.Pettorale == pettorale)
                    return staffetta;
            return null;
        }

        /// <summary>
        /// Returns the runner after this one in the team order, or null for the last runner, a
        /// runner not in the team, or an id missing from Atleti.
        /// </summary>
        public DatiAtleta GetNextAtleta(DatiStaffetta staffetta, DatiAtleta atleta)
        {
            if (atleta == null) return null;
            if (staffetta == null) return null;

            bool nextok = false;
            // nextok turns true on the athlete's own id, so the id after it is returned.
            foreach (int atlettaid in staffetta.Atleti)
            {
                if (nextok)
                {
                    // An id missing from Atleti ends the search with null rather than moving to
                    // the runner after it.
                    if (Atleti.ContainsKey(atlettaid))
                        return Atleti[atlettaid];
                    return null;
                }

                if (atleta.MyId == atlettaid)
                    nextok = true;
            }

            return null;
        }
        #endregion

        /// <summary>
        /// Restituisce il nome da stampare in griglie
        /// </summary>
        public string GetNomeCategoria(DatiCategoria categoria)
        {
            return GetNomeCategoria(categoria.Nome);
        }

        /// <summary>
        /// A category inside a merged group shows the group name only when that group asks for it.
        /// </summary>
        public string GetNomeCategoria(string nome)
        {
            // With no merged groups the name is returned unchanged.
            if (Accorpate.Count <= 0) return nome;
            foreach (DatiCategoriaAccorpata accorpata in Accorpate)
            {
                if (accorpata.Categorie.Contains(nome))
                {
                    if (accorpata.StampaNomeGriglie)
                        return accorpata.Nome;
                    else
                        return nome;
                }
            }
            return nome;
        }

        /// <summary>
        /// Age is the current year minus the birth year. Men skip categories with sex F. The first
        /// category in the OrdinaCategorieEta order wins.
        /// </summary>
        public DatiCategoria GetCategoriaIscrizione(DateTime data, bool agonista, bool maschio)
        {
            // Only the years are subtracted, so the birthday within the year is ignored.
            int eta = DateTime.Now.Year - data.Year;
            // A birth date in the future gives age 0.
            if (eta < 0) eta = 0;
            List<DatiCategoria> temp = new List<DatiCategoria>();
            foreach (DatiCategoria cat in Categorie.Values)
            {
                // Non-competitive athletes skip competitive categories; competitive athletes may
                // take any category.
                if (!agonista && cat.Agonista) continue;
                // Only men are filtered by sex; women may match a category of any sex.
                if (maschio && cat.Sesso == "F") continue;
                // Both age bounds are inclusive.
                if (eta < cat.EtaMin || eta > cat.EtaMax) continue;
                temp.Add(cat);
            }
            temp.Sort(new OrdinaCategorieEta());
            if (temp.Count > 0) return temp[0];
            return null;
        }

        /// <summary>
        /// During a trial entry only TempAtleti are counted.
        /// </summary>
        public int GetCountAtleti(DatiCategoria cat, DatiAtleta exclude)
        {
            if (TempAtleti != null)
            {
                int temp = 0;
                foreach (DatiAtleta atl in TempAtleti)
                {
                    // exclude is matched by reference, so the athlete being edited is not counted.
                    if (exclude == atl) continue;
                    if (atl.Categoria == cat.Nome)
                        temp++;
                }
                return temp;
            }
            List<DatiAtleta> list = GetAtletiCategoria(cat);
            if (list.Contains(exclude))
                return list.Count - 1;
            return list.Count;
        }

        public int GetCountAtleti(DatiPercorso per)
        {
            if (TempAtleti != null)
            {
                int temp = 0;
                foreach (DatiAtleta atl in TempAtleti)
                {
                    DatiPercorso p = GetPercorso(atl);
                    // Course objects are compared by reference.
                    if (p != null && p == per)
                        temp++;
                }
                return temp;
            }
            // The normal path counts through the categories on the course, with no situation
            // excluded.
            return GetAtletiPercorso(per).Count;
        }

        /// <summary>
        /// Rewrites the controls of any course whose count is not laps minus one as 1..Giri-1.
        /// </summary>
        public void VerificaGiriPercorso()
        {
            foreach (DatiPercorso per in Percorsi.Values)
            {
                // Example: Giri 4 gives NumeroPunti 3 and controls 1, 2, 3.
                if (per.NumeroPunti != (per.Giri - 1))
                {
                    per.NumeroPunti = per.Giri - 1;
                    for (int i = 0; i < per.NumeroPunti; i++)
                        per.SequenzaPunti[i] = i + 1;
                }
            }
        }

        /// <summary>
        /// A multi-day athlete is also taken off this race in the main record.
        /// </summary>
        public void CancellaAtleta(DatiAtleta atleta)
        {
            if (atleta is DatiAtletaMD)
                ((DatiAtletaMD)atleta).MyAtleta.Iscrizioni.Remove(IdGara);

            if (Atleti.ContainsKey(atleta.MyId))
                Atleti.Remove(atleta.MyId);
        }

        /// <summary>
        /// Valid only if the first NumeroPunti punches match the course in exact order. Extra
        /// punches after that are allowed.
        /// </summary>
        public bool PercorsoValido(DatiPercorso percorso, DatiSITempi tempi)
        {
            if (tempi == null) return false;
            if (percorso == null) return false;

            // Example: for course 31, 32, punches 31, 32, 50 are valid, while punches 31, 50, 32
            // are not.
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                if (i >= tempi.NumeroPunzonature) return false;
                if (percorso.SequenzaPunti[i] != tempi.CodicePunto[i]) return false;
            }

            return true;
        }

        public DatiAtleta CercaAtleta(string nome, string tessera)
        {
            return CercaAtleta(nome, tessera, null);
        }

        public DatiAtleta CercaAtleta(string nome, string tessera, string categoria)
        {
            foreach (DatiAtleta atleta in Atleti.Values)
            {
                // Vacancies are never returned.
                if (atleta.Vacante) continue;
                if (!string.IsNullOrEmpty(categoria) && atleta.Categoria != categoria) continue;
                // Card matches ignore case and are tried only when a card is given.
                if (!string.IsNullOrEmpty(tessera) && string.Compare(tessera, atleta.Tessera, true) == 0)
                    return atleta;
                // Within one athlete the card is tried before the name, but the first athlete in
                // dictionary order that matches either way wins.
                if (string.Compare(nome, atleta.GetNome(), true) == 0)
                    return atleta;
            }
            return null;
        }

        #region Primo Punto

        public List<DatiErrore> VerificaPrimoPuntoGriglia()
        {
            List<DatiErrore> errori = new List<DatiErrore>();
            foreach (DatiCategoria cat in Categorie.Values)
            {
                VerificaPrimoPuntoGriglia(cat, errori);
            }
            return errori;
        }

        /// <summary>
        /// Compares the slot times of every other fixed-start category that shares the first
        /// control, so a clash is reported once from each side.
        /// </summary>
        private void VerificaPrimoPuntoGriglia(DatiCategoria cat, List<DatiErrore> errori)
        {
            if (cat.PartenzaLibera) return;

            List<int> tempi = GetListaTempiGriglia(cat);
            foreach (DatiCategoria altra in GetCategoriaPrimoPunto(cat))
            {
                // Free-start categories, and the category itself, are skipped.
                if (altra == cat || altra.PartenzaLibera) continue;

                List<int> tempiAltra = GetListaTempiGriglia(altra);
                foreach (int tempo in tempi)
                {
                    // One warning per shared start time.
                    if (tempiAltra.Contains(tempo))
                    {
                        // The shared time is a number of seconds from midnight.
                        TimeSpan minuto = new TimeSpan(0, 0, tempo);
                        errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("Primo punto in comune: Categorie '{0}' '{1}' Minuto '{2}'", cat.Nome, altra.Nome, Utils.Instance.TsToString(minuto, false))));
                    }
                }
            }
        }

        /// <summary>
        /// Start offsets in seconds from midnight for every slot of the category: entrants counted
        /// in MyData plus both kinds of vacancy. Example: 10:00, interval 2, 3 slots gives 36000,
        /// 36120, 36240.
        /// </summary>
        private List<int> GetListaTempiGriglia(DatiCategoria cat)
        {
            List<int> tempi = new List<int>();
            // Category start in seconds from midnight.
            int tempo = cat.Ora * 3600 + cat.Min * 60;
            int iscritti = 0;
            // The entrant count comes from MyData under Griglie.Iscritti, which other code sets;
            // without it only the vacancies count.
            if (cat.MyData.ContainsKey("Griglie.Iscritti"))
                iscritti = (int)cat.MyData["Griglie.Iscritti"];
            iscritti += cat.Vacanti + cat.VacantiFine;

            for (int i = 0; i < iscritti; i++)
            {
                tempi.Add(tempo);
                if (Griglie30Sec)
                    tempo += 30;
                else
                    tempo += cat.Intervallo * 60;
            }
            return tempi;
        }

        public int GetPrimoPunto(DatiCategoria cat)
        {
            return GetPrimoPunto(GetPercorso(cat));
        }

        public int GetPrimoPunto(DatiPercorso per)
        {
            if (per == null) return 0;
            // 0 means there is no first control: no course, or no controls.
            if (per.NumeroPunti <= 0) return 0;
            return per.SequenzaPunti[0];
        }

        public List<DatiCategoria> GetCategoriaPrimoPunto(DatiCategoria cat)
        {
            return GetCategoriaPrimoPunto(GetPrimoPunto(cat));
        }

        public List<DatiCategoria> GetCategoriaPrimoPunto(int punto)
        {
            List<DatiCategoria> list = new List<DatiCategoria>();
            // 0 or below matches nothing, so categories without a first control are never paired.
            if (punto <= 0) return list;
            foreach (DatiCategoria cat in Categorie.Values)
            {
                int temp = GetPrimoPunto(cat);
                if (punto == temp)
                    list.Add(cat);
            }
            return list;
        }

        #endregion

        /// <summary>
        /// True if any control code, on the course or in the trail answers, is above 255.
        /// </summary>
        public bool ControlloCallero5()
        {
            foreach (DatiPercorso per in Percorsi.Values)
            {
                for(int i = 0; i < per.NumeroPunti; i++)
                {
                    // Only the first NumeroPunti codes of each course count.
                    if (per.SequenzaPunti[i] > 255) return true;
                }

                if (TipoGara == TypeGara.Trail)
                {
                    // Trail answer controls A to E and Z count too.
                    foreach (DatiPuntoPercorsoTrail pp in per.PuntiTrail)
                    {
                        if (pp.A > 255) return true;
                        if (pp.B > 255) return true;
                        if (pp.C > 255) return true;
                        if (pp.D > 255) return true;
                        if (pp.E > 255) return true;
                        if (pp.Z > 255) return true;
                    }
                }
            }
            return false;
        }

        public bool VerificaAtletiClassificati()
        {
            foreach (DatiAtleta atleta in Atleti.Values)
            {
                // True as soon as one athlete is in any situation other than DIS, PAR or GAR; an
                // empty race gives false.
                switch (atleta.Situazione)
                {
                    case TypeSituazione.DIS:
                    case TypeSituazione.PAR:
                    case TypeSituazione.GAR:
                        break;
                    default:
                        return true;
                }
            }
            return false;
        }

        public TimeSpan GetTempoMassimoTrail(DatiAtleta atleta)
        {
            DatiCategoria cat = GetCategoria(atleta.Categoria);
            // Athletes with an unknown category get the race-wide time limit.
            if (cat == null) return TempoMassimo;
            return cat.GetTempoMassimoTrail(this);
        }

        /// <summary>
        /// Returns the highest leg reached by any team, and stops early once the last leg is
        /// reached.
        /// </summary>
        public int GetFrazioneCorrente(DatiCategoria categoria)
        {
            // A single-leg category is always on leg 1.
            if (categoria.Frazionisti == 1)
                return 1;
            int tempfra = 0;
            foreach (DatiStaffetta staff in GetStaffetteCategoria(categoria))
            {
                tempfra = Math.Max(tempfra, staff.GetFrazioneCorrente());
                if (tempfra == categoria.Frazionisti) return tempfra;
            }
            return tempfra;
        }

        /// <summary>
        /// Returns -1 if the athlete has not started yet, the final place if they have finished,
        /// otherwise the place their current running time would take against the athletes who have
        /// finished.
        /// </summary>
        public int GetPosizioneProvvisoria(DatiCategoria categoria, DatiAtleta atleta, TimeSpan raceTime)
        {
            // Not yet started at raceTime.
            if (atleta.TempoPartenza > raceTime)
                return -1;

            // Ranks the category again, which writes places on every athlete in it.
            List<DatiAtleta> atleti = GetPosizioni(categoria, raceTime);

            // Finished before raceTime, so the final place is returned.
            if (atleta.TempoArrivo > TimeSpan.Zero && atleta.TempoArrivo < raceTime)
                return atleta.Posizione;

            // Example: start 10:00 and raceTime 10:45 give 45 minutes; the first classified
            // athlete in ranking order whose total is 45 minutes or more gives the place.
            TimeSpan tempoCorso = raceTime - atleta.TempoPartenza;
            foreach (DatiAtleta atl in atleti)
            {
                if (atl.Situazione == TypeSituazione.CLA &&
                    tempoCorso <= atl.TempoTotale)
                    return atl.Posizione;
            }

            // Slower than every ranked athlete.
            return atleti.Count + 1;
        }

        public int GetFrazionisti(ICategoria categoria)
        {
            if (categoria is DatiCategoria)
            {
                return ((DatiCategoria)categoria).Frazionisti;
            }
            if (categoria is DatiCategoriaAccorpata)
            {
                // A merged group takes the largest leg count of its member categories, at least 1;
                // unknown names are skipped.
                int res = 1;
                foreach (string catname in ((DatiCategoriaAccorpata)categoria).Categorie)
                {
                    DatiCategoria cat = GetCategoria(catname);
                    if (cat != null)
                        res = Math.Max(res, cat.Frazionisti);
                }
                return res;
            }
            // Any other category type counts as one leg.
            return 1;
        }

        /// <summary>
        /// Drops milliseconds from results that are finished or judged, leaving athletes who have
        /// not started or are still racing untouched.
        /// </summary>
        public void EliminaDecimi()
        {
            foreach (DatiAtleta atl in Atleti.Values)
            {
                switch (atl.Situazione)
                {
                    case TypeSituazione.PAR:
                    case TypeSituazione.GAR:
                        break;
                    default:
                        if (atl.TempoTotale.Milliseconds != 0)
                        {
                            // Example: 0:45:12.340 becomes 0:45:12.
                            atl.TempoTotale -= new TimeSpan(0,0,0,0, atl.TempoTotale.Milliseconds);
                        }
                        break;
                }
            }
        }

        /// <summary>
        /// Controls start as removable and become not removable from the furthest radio control any
        /// athlete still out (not started or racing) has passed. Keys of 65536 or more are pair
        /// codes: the low 16 bits name the single control, which is blocked when the pair is
        /// blocked, and then the pair keys are removed.
        /// </summary>
        public Dictionary<int, bool> GetPuntiRitirabili(bool controllaPuntiRadio)
        {
            Dictionary<int, bool> punti = new Dictionary<int, bool>();
            foreach (DatiPercorso percorso in Percorsi.Values)
            {
                // Every control with passages on any course starts as removable.
                foreach (int puntok in percorso.GetPuntiConPassaggi())
                {
                    punti[puntok] = true;
                }
            }
            foreach (DatiAtleta atl in Atleti.Values)
            {
                // Only athletes who have not started or are still racing can block controls.
                if (atl.Situazione != TypeSituazione.PAR && atl.Situazione != TypeSituazione.GAR)
                    continue;
                DatiPercorso percorso = GetPercorso(atl);
                if (percorso == null)
                    continue;
                List<int> ptemp = percorso.GetPuntiConPassaggi();
                int maxindc = -1; //indice massimo
                if (controllaPuntiRadio)
                    lock (atl.PuntiRadio)
                    {
                        foreach (int p in atl.PuntiRadio.Keys)
                        {
                            // IndexOf gives -1 for a control not on this course, which cannot
                            // raise the maximum.
                            int indp = ptemp.IndexOf(p);
                            maxindc = Math.Max(maxindc, indp);
                        }
                    }
                // maxindc is -1 when nothing has been passed, so after the increment every control
                // on the course is blocked.
                maxindc++;
                // Example: the furthest control passed at index 2 of 5 blocks indices 3 and 4.
                for (int i = maxindc; i < ptemp.Count; i++)
                    punti[ptemp[i]] = false;
            }
            //lista punti da togliere perchè appoggio ad altra cat
            List<int> tempt = new List<int>();
            List<int> lkeys = new List<int>();
            // Keys are copied so the dictionary can be changed inside the loop.
            lkeys.AddRange(punti.Keys);
            foreach (int k in lkeys)
            {
                if (k >= 65536)
                {
                    tempt.Add(k);
                    if (!punti[k]) //sevecon prima non andava bene, metto anche il secondo come non ok, atleta che parte con griglia, set expo dietro la griglia, il primo ok il secondo nò
                    {
                        // Example: key 65567 has low bits 31, so control 31 is blocked.
                        int ksingolo = k & 65535;
                        punti[ksingolo] = false;
                    }
                }
            }
            foreach (int t in tempt)
            {
                punti.Remove(t);
            }
            return punti;
        }

        public DatiCategoriaAccorpata GetCategoriaAccorpata(string categoria)
        {
            // Returns the first merged group that lists the category.
            foreach (DatiCategoriaAccorpata res in Accorpate)
                if (res.Categorie.Contains(categoria))
                    return res;
            return null;
        }

        /// <summary>
        /// Checks every pair of athletes for the same start second and the same first control,
        /// skipping free-start categories. This is quadratic in the number of athletes.
        /// </summary>
        public List<DatiErrore> ControlloPrimoPunto()
        {
            List<DatiErrore> errori = new List<DatiErrore>();
            // Only a grid start or a relay has fixed start times to compare.
            if (this.TipoGriglia != GrigliaType.Griglia && TipoGara != TypeGara.Staffetta)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("Controllo effettuabile solo con partenza con griglia.")));
                return errori;
            }
            List<int> listaerr = new List<int>();
            // PrimoPunto is written on every athlete, 0 when the course has no controls.
            foreach (DatiAtleta atl in Atleti.Values)
            {
                DatiPercorso per = GetPercorso(atl);
                if (per != null && per.NumeroPunti > 0)
                    atl.PrimoPunto = per.SequenzaPunti[0];
                else
                    atl.PrimoPunto = 0;
            }

            List<DatiAtleta> temp = new List<DatiAtleta>();
            temp.AddRange(Atleti.Values);

            for (int i = 0; i < temp.Count; i++)
            {
                for (int nexti = i + 1; nexti < temp.Count; nexti++)
                {
                    // Compares start times in seconds and first controls; vacancies are compared
                    // too.
                    if (temp[i].TempoPartenza.TotalSeconds == temp[nexti].TempoPartenza.TotalSeconds && temp[i].PrimoPunto == temp[nexti].PrimoPunto)
                    {
                        DatiCategoria cat = GetCategoria(temp[i].Categoria);
                        if (cat != null && cat.PartenzaLibera) continue;
                        DatiCategoria cat2 = GetCategoria(temp[nexti].Categoria);
                        if (cat2 != null && cat2.PartenzaLibera) continue;
                        // Each index is stored once, so an athlete in several clashes is listed
                        // once.
                        if (!listaerr.Contains(i))
                            listaerr.Add(i);
                        if (!listaerr.Contains(nexti))
                            listaerr.Add(nexti);
                    }
                }
            }

            if (listaerr.Count > 0)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("Controllo Primo Punto: trovati {0} atleti con lo stesso tempo di partenza e primo punto uguale.", listaerr.Count)));
                foreach (int i in listaerr)
                {
                    DatiAtleta atl = temp[i];
                    errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("{0}: {1} - {2}", Utils.Instance.TsToString(atl.TempoPartenza), atl.Categoria, atl.NomeCompleto)));
                }
            }
            else
                errori.Add(new DatiErrore(TypeErrore.Info, MyEngine.Instance.LM.T("Controllo Primo Punto OK")));
            return errori;
        }

        public List<DatiErrore> ControlloStessoPercorsoStessoTempo()
        {
            List<DatiErrore> errori = new List<DatiErrore>();
            // Same start-type guard as ControlloPrimoPunto.
            if (this.TipoGriglia != GrigliaType.Griglia && TipoGara != TypeGara.Staffetta)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("Controllo effettuabile solo con partenza con griglia.")));
                return errori;
            }
            List<int> listaerr = new List<int>();
            List<DatiAtleta> temp = new List<DatiAtleta>();
            temp.AddRange(Atleti.Values);
            for (int i = 0; i < temp.Count; i++)
            {
                // A vacancy is skipped as the first member of a pair.
                if (temp[i].Vacante) continue;
                for (int j = i + 1; j < temp.Count; j++)
                {
                    if (CompareAtletiStessoPercorsoStessoTempo(temp[i], temp[j]))
                    {
                        if (!listaerr.Contains(i))
                            listaerr.Add(i);
                        if (!listaerr.Contains(j))
                            listaerr.Add(j);
                    }
                }
            }

            if (listaerr.Count > 0)
            {
                errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("Controllo Atleti: trovati {0} atleti della stessa società con stesso percorso e stesso tempo.", listaerr.Count)));
                foreach (int i in listaerr)
                {
                    DatiAtleta atl = temp[i];
                    errori.Add(new DatiErrore(TypeErrore.Warning, MyEngine.Instance.LM.T("{0}: {1} - {2}", Utils.Instance.TsToString(atl.TempoPartenza), atl.Categoria, atl.NomeCompleto)));
                }
            }
            else
                errori.Add(new DatiErrore(TypeErrore.Info, MyEngine.Instance.LM.T("Controllo Atleti stessa società stesso percorso/tempo OK")));
            return errori;
        }

        /// <summary>
        /// A clash here means the same club code, the same course object and the same start time,
        /// with both categories on fixed starts. Nation is not compared.
        /// </summary>
        private bool CompareAtletiStessoPercorsoStessoTempo(DatiAtleta at1, DatiAtleta at2)
        {
            if (at1.CodiceSocieta != at2.CodiceSocieta) return false;

            DatiCategoria cat1 = GetCategoria(at1.Categoria);
            if (cat1 == null || cat1.PartenzaLibera) return false;
            DatiCategoria cat2 = GetCategoria(at2.Categoria);
            if (cat2 == null || cat2.PartenzaLibera) return false;

            DatiPercorso per1 = GetPercorso(at1);
            if (per1 == null) return false;
            DatiPercorso per2 = GetPercorso(at2);
            if (per2 == null) return false;
            // Courses are compared by reference.
            if (per1 != per2) return false;

            return at1.TempoPartenza == at2.TempoPartenza;
        }

        /// <summary>
        /// Ranks every category with points and copies each multi-day athlete's place, points,
        /// time, club points and situation to its main record under this race's IdGara.
        /// </summary>
        public void CalcolaPosizioniMD()
        {
            foreach (DatiCategoria cat in Categorie.Values)
            {
                List<DatiAtleta> list = GetPosizioni(cat, true);
                foreach (DatiAtleta atl in list)
                {
                    DatiAtletaMD atlmd = atl as DatiAtletaMD;
                    if (atlmd == null) continue;
                    DatiAtleta atlparent = atlmd.MyAtleta;
                    if (atlparent == null) continue;
                    DatiPosizione dpos = new DatiPosizione();
                    dpos.Posizione = atlmd.Posizione;
                    dpos.Punti = atlmd.Punti;
                    dpos.Tempo = atlmd.TempoTotale;
                    dpos.PuntiSocieta = atlmd.PuntiSocieta;
                    dpos.Situazione = atlmd.Situazione;
                    // The main record's map is created on first use.
                    if (atlparent.Posizioni == null) atlparent.Posizioni = new Dictionary<int, DatiPosizione>();
                    atlparent.Posizioni[this.IdGara] = dpos;
                }
            }
        }

        /// <summary>
        /// Copies each multi-day athlete's start time to its main record under this race's IdGara.
        /// </summary>
        internal void CopiaTempiPartenzaMD()
        {
            foreach (DatiAtleta atl in Atleti.Values)
            {
                DatiAtletaMD atlmd = atl as DatiAtletaMD;
                if (atlmd == null) continue;
                DatiAtleta atlparent = atlmd.MyAtleta;
                if (atlparent == null) continue;
                if (atlparent.Partenze == null) atlparent.Partenze = new Dictionary<int, TimeSpan>();

                DatiCategoria cat = GetCategoria(atlmd.Categoria);
                if (cat != null && cat.PartenzaLibera)
                {
                    // -1 second marks a free start in the main record.
                    atlparent.Partenze[IdGara] = new TimeSpan(0,0,-1);
                    continue;
                }

                atlparent.Partenze[IdGara] = atl.TempoPartenza;
            }
        }

        /// <summary>
        /// Same copy for trail rankings. The main record's PosizioniTrail map is not created here,
        /// so it has to exist already.
        /// </summary>
        public void CalcolaPosizioniTrailMD()
        {
            foreach (DatiCategoria cat in Categorie.Values)
            {
                List<DatiAtleta> list = GetPosizioniTrail(cat);
                foreach (DatiAtleta atl in list)
                {
                    DatiAtletaMD atlmd = atl as DatiAtletaMD;
                    if (atlmd == null) continue;
                    DatiAtleta atlparent = atlmd.MyAtleta;
                    if (atlparent == null) continue;
                    DatiPosizione dpos = new DatiPosizione();
                    dpos.Posizione = atlmd.Posizione;
                    dpos.Punti = atlmd.PunteggioTrail;
                    dpos.TempoTrail = atlmd.TempoAggregatoTrail;
                    dpos.PuntiSocieta = atlmd.PuntiSocieta;
                    dpos.Situazione = atlmd.Situazione;
                    atlparent.PosizioniTrail[this.IdGara] = dpos;
                }
            }
        }

        #region Oris Start

        /// <summary>
        /// Extends the list with zeros so that any id is a valid index.
        /// </summary>
        public int GetRowLiveObterexStartLastImported(int id)
        {
            // Example: a list of 2 entries and id 4 adds three zeros, then returns 0.
            for (int i = LiveObterexStartLastImported.Count; i <= id; i++)
                LiveObterexStartLastImported.Add(0);
            return LiveObterexStartLastImported[id];
        }

        public void SetRowLiveObterexStartLastImported(int id, int value)
        {
            // Grows the list the same way before storing, so any non-negative id can be set.
            for (int i = LiveObterexStartLastImported.Count; i <= id; i++)
                LiveObterexStartLastImported.Add(0);
            LiveObterexStartLastImported[id] = value;
        }

        #endregion
    }
}

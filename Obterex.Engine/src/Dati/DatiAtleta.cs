/*
 * Holds one competitor's registration, timing, punch-card and trail-orienteering data, and derives
 * results from it. A new object runs Init to allocate the fixed-size punch arrays and empty
 * collections before anything else. On load, the base FromXml runs first; arrays, radio times,
 * grid modes, trail answers and ANT times are then read from their own child elements, which ToXml
 * writes back inside an "atleta" element. CalcolaTempoTotale derives TempoTotale, CaricaSplits
 * turns progressive punch times into legs and applies crossings, CalcolaTempiErrori compares legs
 * with category best times, and the trail methods align answers to the course before scoring. Many
 * members read shared state from MyEngine.Instance: the current race, the project, options and
 * translations.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using Evnovo;
using Obterex.Engine.Attributes;
using Obterex.Engine.Compare;
using Obterex.Engine.Enums;
using Obterex.Engine.Managers;
using System.Xml;
using System.Reflection;
using System.Xml.Serialization;
using Evnovo.Xml;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Ordered by MyId through CompareTo. The public constructor draws the id from the engine, the
    /// XML constructor takes it from the stored data, and CopiaDati keeps it.
    /// </summary>
    public class DatiAtleta : DatiSalvaBase, IComparable<DatiAtleta>
    {

        /// <summary>
        /// Capacity of PuntoPunzonato, CodicePunto and TempoSplit as allocated by Init. NumeroPunti
        /// counts how many leading entries are in use, and CreaTempiDaPuntiRadio stops copying
        /// punches once this many are written.
        /// </summary>
        public const int MAX_PUNTI = 128;

        /// <summary>
        /// Init runs first so the arrays and collections exist. The id then comes from the engine's
        /// counter, and a free bib is requested only when a race is loaded; otherwise Pettorale
        /// stays 0.
        /// </summary>
        public DatiAtleta()
        {
            Init();
            MyId = MyEngine.Instance.ProssimoIdAtleti();
            if (MyEngine.Instance.Gara != null)
                Pettorale = MyEngine.Instance.Gara.GetPettoraleLibero();
        }

        /// <summary>
        /// Init must precede FromXml, which reads each array using the length Init allocated. No
        /// new id is drawn here, so MyId and Pettorale are whatever the XML holds.
        /// </summary>
        internal DatiAtleta(XmlNode node)
        {
            Init();
            FromXml(node);
        }

        [SaveXml()]
        public int MyId { get; set; }

        [SaveXml()]
        public virtual int Pettorale { get; set; }

        [SaveXml()]
        public virtual string Nome { get; set; }

        [SaveXml()]
        public virtual string Cognome { get; set; }

        /// <summary>
        /// Same text as ToString; whether surname or first name comes first follows the
        /// InvertiNomeCognome option in GetNome.
        /// </summary>
        public string NomeCompleto { get { return GetNome(); } }

        /// <summary>
        /// Surname in upper case followed by the first name passed through FirstCharToUpper,
        /// whatever the InvertiNomeCognome option; Init sets both to empty strings.
        /// </summary>
        public string NomeCompletoOris { 
            get { 
                return string.Format("{0} {1}",Cognome.ToUpper(), 
                    Evnovo.Utils.Instance.FirstCharToUpper(Nome)); } }

        [SaveXml()]
        public virtual DateTime Data { get; set; }

        /// <summary>
        /// The getter has a side effect: any Data with a year below 100, such as the default
        /// DateTime of year 1, is replaced by the current moment before the date part is returned,
        /// so merely displaying the field can change the stored birth date.
        /// </summary>
        public virtual DateTime DataEditor
        {
            get
            {
                if (Data.Year < 100)
                    Data = DateTime.Now;
                return Data.Date;
            }
            set
            {
                Data = value;
            }
        }

        [SaveXml(Default = "")]
        public virtual string Tessera { get; set; }

        [SaveXml(Default = "0")]
        public virtual int CalleRo { get; set; }

        [SaveXml(Default = "0")]
        public virtual int CalleRo2 { get; set; }

        [SaveXml(Default = "0")]
        public virtual int CalleRoRelay { get; set; }

        [SaveXml(Default = "0")]
        public virtual int CalleRoOld { get; set; }

        [SaveXml(Default = "0")]
        public virtual int CalleRo2Old { get; set; }

        [SaveXml(Default = "ITA")]
        public virtual string Nazione { get; set; }

        [SaveXml(Default = "ITA")]
        public virtual string NazioneSocieta { get; set; }

        [SaveXml()]
        public virtual int CodiceSocieta { get; set; }

        [SaveXml()]
        public virtual string Societa { get; set; }

        /// <summary>
        /// Zero-pads the club code to four digits: code 12 with club name X gives "0012 - X".
        /// GetNomeSocieta builds the same text.
        /// </summary>
        public string SocietaEx { get { return string.Format("{0:D4} - {1}", CodiceSocieta, Societa); } }

        [SaveXml()]
        public virtual string Categoria { get; set; }

        [SaveXml()]
        public string Percorso { get; set; }

        /// <summary>
        /// Starts as PAR. CalcolaTempoTotale skips PAR and GAR unless forced, and switches between
        /// CLA and FTM against the race's maximum time.
        /// </summary>
        [SaveXml(Default = "PAR")]
        public TypeSituazione Situazione { get; set; }

        [SaveXml(Default = "No")]
        public virtual TypeGriglia ModGriglia { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoPartenza { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoPartenzaGriglia { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoCheck { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoClear { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoPenalita { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoAbbuono { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoAttraversamenti { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoArrivo { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoTotale { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoPartenzaSportIdent { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoArrivoSportIdent { get; set; }

        /// <summary>
        /// Carries no SaveXml attribute; CaricaSplits recomputes it on each call.
        /// </summary>
        public TimeSpan TempoSprintFinale { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoQualificazione { get; set; }

        /// <summary>
        /// Number of leading entries in use in the punch arrays. ToXml writes only this many
        /// CodicePunto and TempoSplit values, and the split, lookup and minimum-leg methods scan
        /// only this range.
        /// </summary>
        [SaveXml(Default = "0")]
        public int NumeroPunti { get; set; }

        /// <summary>
        /// Progressive times from the start at each punch. CaricaSplits obtains each leg as the
        /// difference from the previous entry, and ControlloTrattaMimina compares the last entry
        /// with TempoTotale.
        /// </summary>
        public TimeSpan[] TempoSplit { get; private set; }

        public int[] CodicePunto { get; private set; }

        public bool[] PuntoPunzonato { get; private set; }

        public bool NoFinish { get; set; }

        public bool NoStart { get; set; }

        /// <summary>
        /// Four rental flags, matched by index with gara.Noleggi in RicalcolaQuota and exposed one
        /// by one through Noleggio0 to Noleggio3. ToXml writes the array only when at least one
        /// flag is set.
        /// </summary>
        public virtual bool[] Noleggi { get; private set; }

        [SaveXml(Default="")]
        public string Note { get; set; }

        [SaveXml(Default = "")]
        public string NoteAuto { get; set; }

        [SaveXml(Default = "0")]
        public double Quota { get; set; }

        /// <summary>
        /// When true, RicalcolaQuota(gara) returns without touching Quota; the four-argument
        /// overload sets this flag itself.
        /// </summary>
        [SaveXml(Default = "False")]
        public bool QuotaManuale { get; set; }

        [SaveXml(Default = "False")]
        public bool SportIdentCaricato { get; set; }

        [SaveXml(Default = "False")]
        public bool SportIdentControllo { get; set; }

        [SaveXml(Default = "False")]
        public bool SportIdentAnalizzato { get; set; }

        [SaveXml(Default = "False")]
        public bool Pagato { get; set; }

        [SaveXml(Default = "0")]
        public int PuntiTotali { get; set; }

        [SaveXml(Default = "0")]
        public int AltrePenalita { get; set; }

        [SaveXml(Default = "0")]
        public int Posizione { get; set; }

        [SaveXml(Default = "0")]
        public int PosizioneGriglia { get; set; }

        public int PosizioneGrigliaTemp { get; set; }

        [SaveXml(Default = "0")]
        public double Punti { get; set; }

        [SaveXml(Default = "0")]
        public double PuntiSocieta { get; set; }

        [SaveXml(Default = "False")]
        public bool GSSIndividuale { get; set; }

        [SaveXml(Default = "False")]
        public virtual bool Vacante { get; set; }

        [SaveXml(Default = "0")]
        public int Frazione { get; set; }

        [SaveXml(Default = "False")]
        public bool StaffettaLancio { get; set; }

        public bool ForzaControllo { get; set; }

        public string NoteControllo { get; set; }

        /// <summary>
        /// IdGara values of the project races the athlete is enrolled in. The IscrittoGaraNN
        /// properties add and remove entries without duplicates, and in a main race the fee is
        /// multiplied by the count.
        /// </summary>
        public List<int> Iscrizioni { get; private set; }


        [SaveXml(Default = "U")]
        public virtual TypeSesso Sesso { get; set; }

        [SaveXml(Default = "True")]
        public virtual bool Agonista { get; set; }

        [SaveXml(Default = "False")]
        public bool SubJudice { get; set; }

        [SaveXml(Default = "False")]
        public bool Photofinish { get; set; }

        [SaveXml(Default = "")]
        public virtual string Regione { get; set; }

        [SaveXml(Default = "")]
        public virtual string WRE { get; set; }

        [SaveXml()]
        public DateTime TempoScarico { get; set; }

        [SaveXml(Default = "False")]
        public bool SoloFinish { get; set; }

        [SaveXml(Default = "False")]
        public bool ImportIOF { get; set; }

        [SaveXml(Default = "False")]
        public bool ImportOOL { get; set; }

        [SaveXml(Default = "False")]
        public bool ImportFinish { get; set; }

        [SaveXml(Default = "False")]
        public bool ControlloSiOk { get; set; }

        [SaveXml(Default="")]
        public string RFID { get; set; }

        [SaveXml(Default = "")]
        public virtual string Mail { get; set; }

        [SaveXml(Default = "")]
        public virtual string Telefono { get; set; }

        [SaveXml(Default = "")]
        public string GuidProve { get; set; }

        [SaveXml(Default = "")]
        public string VarianteTrail { get; set; }

        [SaveXml(Default = "1")]
        public double CompensazioneTrail { get; set; }

        [SaveXml(Default = "0")]
        public int PenalitaExtraTrail { get; set; }

        [SaveXml(Default = "")]
        public string GPS { get; set; }

        [SaveXml(Default = "0")]
        public int GruppoGriglia { get; set; }

        [SaveXml(Default = "0")]
        public int OrdineInGriglia { get; set; }

        [SaveXml(Default = "False")]
        public bool CheckRelayTime { get; set; }

        [SaveXml(Default = "0")]
        public double BatteryVolt1 { get; set; }

        [SaveXml(Default = "0")]
        public double BatteryVolt2 { get; set; }

        [SaveXml(Default = "")]
        public string BatteryDate1 { get; set; }

        [SaveXml(Default = "")]
        public string BatteryDate2 { get; set; }

        [SaveXml(Default = "0")]
        public int Fotofinish { get; set; }

        /// <summary>
        /// Each number picks a race by its zero-based position in Progetto.Gare, not by IdGara:
        /// IscrittoGara01 uses position 0. With no project, or a position past the end of the list,
        /// the getter yields false and the setter does nothing. A successful set also recalculates
        /// the fee when a race is loaded.
        /// </summary>
        public bool IscrittoGara01 { get { return GetIscrittoGara(0); } set { SetIscrittoGara(0, value); } }
        public bool IscrittoGara02 { get { return GetIscrittoGara(1); } set { SetIscrittoGara(1, value); } }
        public bool IscrittoGara03 { get { return GetIscrittoGara(2); } set { SetIscrittoGara(2, value); } }
        public bool IscrittoGara04 { get { return GetIscrittoGara(3); } set { SetIscrittoGara(3, value); } }
        public bool IscrittoGara05 { get { return GetIscrittoGara(4); } set { SetIscrittoGara(4, value); } }
        public bool IscrittoGara06 { get { return GetIscrittoGara(5); } set { SetIscrittoGara(5, value); } }
        public bool IscrittoGara07 { get { return GetIscrittoGara(6); } set { SetIscrittoGara(6, value); } }
        public bool IscrittoGara08 { get { return GetIscrittoGara(7); } set { SetIscrittoGara(7, value); } }
        public bool IscrittoGara09 { get { return GetIscrittoGara(8); } set { SetIscrittoGara(8, value); } }
        public bool IscrittoGara10 { get { return GetIscrittoGara(9); } set { SetIscrittoGara(9, value); } }
        /// <summary>
        /// Rebuilt from the punch arrays by each CaricaSplits call and null until the first one;
        /// CalcolaTempiErrori calls CaricaSplits before indexing it.
        /// </summary>
        public List<DatiSplit> Splits { get; set; }
        public int PosSprintFinale { get; set; }
        public bool Selezionato { get; set; }
        /// <summary>
        /// Radio punch times keyed by an int whose low 16 bits hold the control code, as
        /// CreaTempiDaPuntiRadio shows by masking with 0xFFFF; the higher bits carry the pass
        /// number.
        /// </summary>
        public Dictionary<int, TimeSpan> PuntiRadio { get; set; }
        public List<DatiPuntoTrail> PuntiTrail { get; private set; }
        public Dictionary<int, TypeGriglia> ModGrigliaMD { get; private set; }
        public List<DatiTempoANT> TempiANT { get; private set; }
        public int PosizioneFrazione { get; set; }
        public double DifferenzaPrimo { get; set; }
        public int PrimoPunto { get; set; }
        public TimeSpan TempoDiffPrimo { get; set; }
        public int AtletiCategoria { get; set; }
        public Dictionary<int, int> PosizioniRadio { get; internal set; }
        public string OOLStaffetta { get; set; }
        public int OOLStaffettaOrdine { get; set; }
        public DateTime LastUpdate { get; set; }
        /// <summary>
        /// Free-form values keyed by string; GetSituazioneNC reads a bool stored under "STA_NC".
        /// </summary>
        public Dictionary<string, object> MyData { get; private set; }
        public bool AttraversamentoSprint { get; set; }
        public bool SuperamentoMaxSprint { get; set; }
        public bool AnnullaTrattaSprint { get; set; }



        /// <summary>
        /// Set only by ModificaNT when a neutral crossing ends at the finish; CaricaSplits then
        /// subtracts it from the final leg.
        /// </summary>
        private TimeSpan TempoSprintMax { get; set; }

        /// <summary>
        /// Raw arrival minus start, with no offset, penalty or bonus. An arrival earlier than the
        /// start is treated as a 12-hour clock wrap: start 11:50 and arrival 00:10 give 12:10 −
        /// 11:50 = 20 minutes.
        /// </summary>
        public TimeSpan TempoTotaleP
        {
            get
            {
                TimeSpan t = TempoArrivo;
                if (t < TempoPartenza)
                    t = t.Add(new TimeSpan(12, 0, 0));
                return t - TempoPartenza; 
            }
        }

        /// <summary>
        /// Unless StampaDecimi is on, the millisecond part is dropped: 1:02:03.450 becomes 1:02:03.
        /// </summary>
        public TimeSpan TempoTotaleD
        {
            get
            {
                if (MyEngine.Instance.Opzioni.StampaDecimi)
                    return TempoTotale;
                TimeSpan ts = new TimeSpan(0, 0, 0, 0, TempoTotale.Milliseconds);
                return (TempoTotale - ts);
            }
        }

        public double TempoTrail { get; set; }
        public double TempoRisposteTrail { get; set; }
        public int PunteggioTrail { get; set; }
        public int PenalitaTrail { get; set; }
        public int ErroriTrail { get; set; }
        public double TempoAggregatoTrail { get; set; }
        public Dictionary<int, DatiSITempi> MergeScarichi { get; set; }
        public int PosizioneKO { get; set; }
        public TimeSpan TempoKO { get; set; }

        #region MultiDay

        public virtual bool AtletaMD { get { return false; } }

        public bool Noleggio0 { get { return Noleggi[0]; } set { Noleggi[0] = value; } }
        public bool Noleggio1 { get { return Noleggi[1]; } set { Noleggi[1] = value; } }
        public bool Noleggio2 { get { return Noleggi[2]; } set { Noleggi[2] = value; } }
        public bool Noleggio3 { get { return Noleggi[3]; } set { Noleggi[3] = value; } }

        #endregion

        /// <summary>
        /// Projects the start time onto a fixed calendar day for a time editor. The getter drops
        /// days and milliseconds, and the setter keeps only the hours, minutes and seconds of the
        /// chosen value.
        /// </summary>
        public DateTime TempoPartenzaEditor
        {
            get
            {
                return new DateTime(2000, 1, 1, TempoPartenza.Hours, TempoPartenza.Minutes, TempoPartenza.Seconds);
            }
            set
            {
                TempoPartenza = new TimeSpan(value.Hour, value.Minute, value.Second);
            }
        }

        /// <summary>
        /// Same projection as TempoPartenzaEditor, but milliseconds are kept in both directions.
        /// </summary>
        public DateTime TempoQualificazioneEditor
        {
            get
            {
                TimeSpan ts = TempoQualificazione;
                return new DateTime(2000, 1, 1, ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds); 
            }
            set
            {
                TempoQualificazione = new TimeSpan(0, value.Hour, value.Minute, value.Second, value.Millisecond);
            }
        }

        /// <summary>
        /// If no qualification time is set, the getter first stores 10 hours into
        /// TempoQualificazione, so reading this value changes persisted data. Otherwise the result
        /// is TempoTotale plus the qualification time, e.g. 25:00 + 1:10:00 = 1:35:00.
        /// </summary>
        public TimeSpan TempoPursuit
        {
            get
            {
                if (TempoQualificazione.TotalSeconds == 0)
                    TempoQualificazione = new TimeSpan(10, 0, 0);
                return TempoTotale + TempoQualificazione;
            }
        }

        /// <summary>
        /// Maps Presto and Tardi to "P" and "T". Any other string, including empty or lower-case
        /// input, sets TypeGriglia.No.
        /// </summary>
        public string ModGrigliaEditor
        {
            get
            {
                switch(ModGriglia)
                {
                    case TypeGriglia.Presto: return "P";
                    case TypeGriglia.Tardi: return "T";
                    default: return "";
                }
            }
            set
            {
                switch(value)
                {
                    case "P": ModGriglia = TypeGriglia.Presto; break;
                    case "T": ModGriglia = TypeGriglia.Tardi; break;
                    default: ModGriglia = TypeGriglia.No; break;
                }
            }
        }

        /// <summary>
        /// Only "F" and "M" map to a sex; anything else, including lower case, sets TypeSesso.U.
        /// </summary>
        public string SessoEditor
        {
            get
            {
                switch(Sesso)
                {
                    case TypeSesso.F: return "F";
                    case TypeSesso.M: return "M";
                    default: return "";
                }
            }
            set
            {
                switch(value)
                {
                    case "F": Sesso = TypeSesso.F; break;
                    case "M": Sesso = TypeSesso.M; break;
                    default: Sesso = TypeSesso.U; break;
                }
            }
        }

        public Dictionary<int, DatiPosizione> Posizioni { get; internal set; }
        public Dictionary<int, DatiPosizione> PosizioniTrail { get; internal set; }
        public Dictionary<int, TimeSpan> Partenze { get; internal set; }
        public int GareValide { get; set; }
        public int GareClassificato { get; set; }

        public Dictionary<int, TimeSpan> PuntiRadioRelative { get; private set; }

        /// <summary>
        /// Estimated seconds lost per course leg, filled by CalcolaTempiErrori. It is reset to null
        /// once that method's option and CLA checks pass, and rebuilt only if category, course and
        /// best times are available.
        /// </summary>
        public int[] TempiErrore { get; private set; }

        /// <summary>
        /// Per-punch sequence status; GetMessaggioErroriScarico reads it only when it holds at
        /// least NumeroPunti entries.
        /// </summary>
        public List<TypeSequenza> StatoSequenza { get; internal set; }

        /// <summary>
        /// Id dell'atleta principale in caso di atleta MultiDay
        /// In caso di atleta normale il campo è 0
        /// </summary>
        internal int MyMainId
        {
            get 
            {
                DatiAtletaMD am = this as DatiAtletaMD;
                if (am == null)
                    return 0;
                return am.MyAtletaId;
            }
        }

        /// <summary>
        /// A null other returns -1, placing this instance before it. Otherwise ordering uses MyId
        /// alone, so two athletes with equal ids compare as equal.
        /// </summary>
        public int CompareTo(DatiAtleta other)
        {
            if (other == null)
                return -1;

            return MyId.CompareTo(other.MyId);
        }

        public override void FromXml(XmlNode data)
        {
            FromXml(data, false);
        }

        /// <summary>
        /// The base class reads first. Each array is then read with the length Init gave it
        /// (MAX_PUNTI or 4), so Init must have run. Lists and dictionaries are replaced by new ones
        /// built from the child elements rather than merged with existing content.
        /// </summary>
        public override void FromXml(XmlNode data, bool web)
        {
            base.FromXml(data, web);

            PuntoPunzonato = GetArrayBool("PuntoPunzonato", PuntoPunzonato.Length, data);
            CodicePunto = GetArrayInt("CodicePunto", CodicePunto.Length, data);
            TempoSplit = GetArrayTime("TempoSplit", TempoSplit.Length, data);
            Noleggi = GetArrayBool("Noleggi", Noleggi.Length, data);
            
            Iscrizioni = GetListInt("Iscrizioni", data);
            PuntiRadio = GetPuntiRadio(data);
            ModGrigliaMD = GetPT(data);
            PuntiTrail = GetPuntiTrail(data);
            TempiANT = GetTempiANT(data);
        }

        public override void ToXml(XmlWriter writer)
        {
            ToXml(writer, false);
        }

        /// <summary>
        /// Opens the "atleta" element that CopiaDati later looks for. Flag arrays are written only
        /// when a flag is set, codes and split times only up to NumeroPunti, and enrolments only
        /// when present; each helper writes nothing for an empty collection.
        /// </summary>
        public override void ToXml(XmlWriter writer, bool web)
        {
            writer.WriteStartElement("atleta");
            base.ToXml(writer, web);

            if (CheckSalvaArray(PuntoPunzonato))
                WriterArray(writer, "PuntoPunzonato", PuntoPunzonato, PuntoPunzonato.Length);
            WriterArray(writer, "CodicePunto", CodicePunto, NumeroPunti);
            WriterArray(writer, "TempoSplit", TempoSplit, NumeroPunti);
            if (CheckSalvaArray(Noleggi))
                WriterArray(writer, "Noleggi", Noleggi, Noleggi.Length);
            if (Iscrizioni.Count > 0)
                WriterArray(writer, "Iscrizioni", Iscrizioni.ToArray(), Iscrizioni.Count);
            SalvaPuntiRadio(writer);
            SalvaPT(writer);
            SalvaPuntiTrial(writer);
            SalvaTempiANT(writer);

            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return GetNome();
        }

        public void CaricaSplits()
        {
            CaricaSplits(null);
        }

        /// <summary>
        /// Builds one DatiSplit per used punch. The first leg equals its progressive time and later
        /// legs are differences, so progressive times 2:00 and 5:30 give legs 2:00 and 3:30. The
        /// three sprint flags are cleared first because ModificaAT and ModificaNT only ever set
        /// them.
        /// </summary>
        public void CaricaSplits(List<DatiAttraversamento> atts)
        {
            Splits = new List<DatiSplit>();
            for(int i = 0; i < NumeroPunti; i++)
            {
                DatiSplit sp = new DatiSplit();
                if (i == 0)
                    sp.TimeSplit = TempoSplit[i];
                else
                    sp.TimeSplit = TempoSplit[i] - TempoSplit[i - 1];

                sp.TimeProgress = TempoSplit[i];
                sp.Punto = CodicePunto[i];
                sp.Punzonato = PuntoPunzonato[i];
                Splits.Add(sp);
            }

            //Modifica attraversamenti
            AttraversamentoSprint = false;
            SuperamentoMaxSprint = false;
            AnnullaTrattaSprint = false;
            // Crossings rewrite TimeProgress values before the final leg is derived from the last
            // one.
            if (atts!=null && atts.Count>0)
                ModificaTempiAttraversamenti(atts);

            //Calcolo finale
            if (Splits.Count > 0)
                TempoSprintFinale = TempoTotale - Splits[Splits.Count - 1].TimeProgress;
            else
                TempoSprintFinale = TempoTotale;
            // By default the final leg is TempoTotale minus the last progressive time (30:00 −
            // 28:40 = 1:20). When a neutral crossing ends at the finish, the raw TempoTotaleP is
            // used instead and only the part over TempoSprintMax remains: a 3:00 leg with a 2:00
            // maximum leaves 1:00 and sets SuperamentoMaxSprint, while a leg within the maximum
            // becomes zero.
            if (AttraversamentoSprint && !AnnullaTrattaSprint)
            {
                if (Splits.Count > 0)
                    TempoSprintFinale = TempoTotaleP - Splits[Splits.Count - 1].TimeProgress;
                else
                    TempoSprintFinale = TempoTotaleP;

                if (TempoSprintFinale > TempoSprintMax)
                {
                    TempoSprintFinale -= TempoSprintMax;
                    SuperamentoMaxSprint = true;
                }
                else
                    TempoSprintFinale = new TimeSpan(0, 0, 0);
            }
        }

        /// <summary>
        /// The fee is the sum of the flagged rentals' fees plus the category fee, multiplied by the
        /// number of enrolments in a main race. Rentals of 5 and a category fee of 10 with three
        /// enrolments give 45; no enrolments give 0. An unknown category adds nothing.
        /// </summary>
        public void RicalcolaQuota(DatiGara gara)
        {
            if (QuotaManuale)
                return;

            Quota = 0;
            for (int i = 0; i < 4; i++)
            {
                if (Noleggi[i])
                    Quota += gara.Noleggi[i].Quota;
            }

            DatiCategoria categoria = gara.GetCategoria(Categoria);
            if (categoria != null)
            {
                Quota += categoria.Quota;
            }
            if (gara.IsMain)
                Quota *= Iscrizioni.Count;
        }

        /// <summary>
        /// Starts from the category fee or from nuovaQuota, adds rentals unless ignoraNoleggi is
        /// set, and multiplies by enrolments in a main race. QuotaManuale ends up true when a
        /// custom fee was used or flagged rentals were ignored, which stops the one-argument
        /// overload from overwriting the result later.
        /// </summary>
        public void RicalcolaQuota(DatiGara gara, double nuovaQuota, bool usaQuotaCategoria, bool ignoraNoleggi)
        {
            Quota = 0;
            if (usaQuotaCategoria)
            {
                DatiCategoria categoria = gara.GetCategoria(Categoria);

                //Aggiunge la quota della categoria
                if (categoria != null)
                    Quota += categoria.Quota;
            }
            else
            {
                Quota = nuovaQuota;
            }

            //Aggiunge le quote dei noleggi
            bool haNoleggi = false;
            for (int i = 0; i < 4; i++)
            {
                if (Noleggi[i])
                {
                    haNoleggi = true;
                    if (!ignoraNoleggi)
                        Quota += gara.Noleggi[i].Quota;
                }
            }

            if (gara.IsMain)
                Quota *= Iscrizioni.Count;
            QuotaManuale = (!usaQuotaCategoria) || (ignoraNoleggi && haNoleggi);
        }

        /// <summary>
        /// With usaScarto only the best risultatiValidi positions are kept; otherwise every stored
        /// position is returned in dictionary order.
        /// </summary>
        public List<DatiPosizione> GetPosizioniMD(bool usaScarto, int risultatiValidi)
        {
            if (usaScarto)
                return GetPosizioniMigliori(risultatiValidi);
            List<DatiPosizione> list = new List<DatiPosizione>();
            list.AddRange(Posizioni.Values);
            return list;
        }

        /// <summary>
        /// Sorts by OrdinaPosizioniMD and drops entries from the end until validi remain: five
        /// positions with validi 3 lose the last two after sorting. A list shorter than validi is
        /// returned whole.
        /// </summary>
        public List<DatiPosizione> GetPosizioniMigliori(int validi)
        {
            List<DatiPosizione> list = new List<DatiPosizione>();
            list.AddRange(Posizioni.Values);
            list.Sort(new OrdinaPosizioniMD());
            if (list.Count < validi)
                return list;

            int cont = list.Count - validi;
            for (int i = 0; i < cont; i++)
            {
                list.RemoveAt(list.Count - 1);
            }
            return list;
        }

        public List<DatiPosizione> GetPosizioniTrailMD()
        {
            List<DatiPosizione> list = new List<DatiPosizione>();
            list.AddRange(PosizioniTrail.Values);
            return list;
        }

        /// <summary>
        /// Calcola il tempo totale
        /// </summary>
        /// <param name="gara"></param>
        public void CalcolaTempoTotale(DatiGara gara)
        {
            CalcolaTempoTotale(gara, false);
        }

        /// <summary>
        /// PAR and GAR athletes are skipped unless forzaCalcolo is set, and a zero arrival leaves
        /// TempoTotale unchanged. The total is arrival − start + race offset + penalty − bonus −
        /// crossing time: start 0:10:00, arrival 0:45:30, penalty 1:00, crossings 0:30 and no
        /// offset give 36:00.
        /// </summary>
        public void CalcolaTempoTotale(DatiGara gara, bool forzaCalcolo)
        {
            if (Situazione == TypeSituazione.PAR || Situazione == TypeSituazione.GAR)
                if(!forzaCalcolo)
                    return;

            if (TempoArrivo.TotalSeconds == 0)
                return;

            TimeSpan sfasamento = gara.GetTempoSfasamento();

            TempoTotale = TempoArrivo - TempoPartenza + sfasamento + TempoPenalita - TempoAbbuono - TempoAttraversamenti;

            // Without ImportaDecimi the millisecond part of the total is dropped.
            if (!gara.ImportaDecimi)
                TempoTotale -= new TimeSpan(0, 0, 0, 0, TempoTotale.Milliseconds);

            if (TempoTotale.TotalSeconds < 0)
            {
                //Azzeramento dei tempi negativi
                TempoTotale = new TimeSpan(0, 0, 0);
            }

            // Only CLA and FTM are switched against TempoMassimo: over the limit CLA becomes FTM,
            // and back within it FTM returns to CLA. Other states are left alone.
            if (TempoTotale > gara.TempoMassimo)
            {
                if (Situazione == TypeSituazione.CLA)
                    Situazione = TypeSituazione.FTM;
            }
            else
            {
                if (Situazione == TypeSituazione.FTM)
                    Situazione = TypeSituazione.CLA;
            }
        }

        /// <summary>
        /// Copies by serialising the source to XML and loading it back, so every field carried by
        /// the XML round trip is taken over; this object's MyId is restored afterwards. Fields
        /// outside the XML, such as Splits, are not copied. If the text has no "atleta" element
        /// nothing changes, and parse errors reach the caller.
        /// </summary>
        public void CopiaDati(DatiAtleta source)
        {
            int myId = this.MyId;

            //Converto in xml e ricopio nell'atleta
            string xml = source.ToXml();
            XmlDocument xmlDoc = new XmlDocument();
            try
            {
                xmlDoc.LoadXml(xml);
            }
            catch
            {
                throw;
            }            
            XmlNode node = xmlDoc.SelectSingleNode("atleta");
            if (node == null)
                return;

            this.FromXml(node);
            this.MyId = myId;
        }

        /// <summary>
        /// Aligns PuntiTrail to the course first, so index i of the course list and of PuntiTrail
        /// refer to the same point. Timed points keep their answer; the others get the letter read
        /// from the card.
        /// </summary>
        public void CaricaPuntiTrail(DatiPercorso percorso, DatiSITempi tempi, DatiGara gara)
        {
            AllineaPuntiTrail(gara);
            List<DatiPuntoPercorsoTrail> list = percorso.GetPuntiTrail(gara, this);

            for (int i = 0; i < list.Count; i++)
            {
                DatiPuntoPercorsoTrail punto = list[i];

                if (!punto.ATempo)
                    PuntiTrail[i].Risposta = GetPuntoPunzonatoTrail(tempi, punto);
            }
        }

        /// <summary>
        /// Pads with empty answers, or trims from the end, until PuntiTrail has one entry per
        /// course trail point. Without a course the list is left as it is.
        /// </summary>
        public void AllineaPuntiTrail(DatiGara gara)
        {
            DatiPercorso percorso = gara.GetPercorso(this);
            if (percorso == null)
                return;
            List<DatiPuntoPercorsoTrail> list = percorso.GetPuntiTrail(gara, this);

            for (int i = PuntiTrail.Count; i < list.Count; i++)
            {
                PuntiTrail.Add(new DatiPuntoTrail());
            }

            while (PuntiTrail.Count > list.Count)
                PuntiTrail.RemoveAt(PuntiTrail.Count - 1);
        }

        /// <summary>
        /// Scans punches in card order and returns the letter of the first punch that matches any
        /// of the point's codes. If one code equals several letters, the earlier check wins, A to F
        /// and then Z. No match gives "X".
        /// </summary>
        private string GetPuntoPunzonatoTrail(DatiSITempi tempi, DatiPuntoPercorsoTrail punto)
        {
            for (int i = 0; i < tempi.NumeroPunzonature; i++)
            {
                int codice = tempi.CodicePunto[i];

                if (codice == punto.A)
                    return "A";
                if (codice == punto.B)
                    return "B";
                if (codice == punto.C)
                    return "C";
                if (codice == punto.D)
                    return "D";
                if (codice == punto.E)
                    return "E";
                if (codice == punto.F)
                    return "F";
                if (codice == punto.Z)
                    return "Z";
            }
            return "X";
        }

        /// <summary>
        /// All totals are reset first. Without a course the athlete gets sentinel values (999
        /// points, 9999 for the times) and the method stops. Otherwise cancelled points are
        /// skipped, timed points go to VerificaPuntoATempoTrail, and the rest are scored per
        /// TrailMode before the mode-specific totals below.
        /// </summary>
        public void CalcolaPuntiTrail(DatiGara gara)
        {
            PunteggioTrail = 0;
            PenalitaTrail = 0;
            TempoTrail = 0;
            TempoRisposteTrail = 0;
            ErroriTrail = 0;
            TempoAggregatoTrail = 0;
            int erroriNonT = 0;

            //Gara senza percroso
            DatiPercorso percorso = gara.GetPercorso(this);
            if (percorso == null)
            {
                PunteggioTrail = 999;
                TempoTrail = 9999;
                TempoRisposteTrail = 9999;
                TempoAggregatoTrail = 9999;
                return;
            }

            List<DatiPuntoPercorsoTrail> list = percorso.GetPuntiTrail(gara, this);
            AllineaPuntiTrail(gara);
            for (int i = 0; i < list.Count; i++)
            {
                DatiPuntoPercorsoTrail punto = list[i];

                if (punto.Annullato)
                    continue;

                DatiPuntoTrail atleta = PuntiTrail[i];
                if (punto.ATempo)
                {
                    VerificaPuntoATempoTrail(gara, punto, atleta);
                    continue;
                }

                // PreO and Sprint score one point for each answer matching the correct one,
                // ignoring case.
                if (gara.TrailMode == TrailMode.PreO || gara.TrailMode == TrailMode.Sprint)
                {
                    if (string.Compare(punto.Corretto, atleta.Risposta, true) == 0)
                        PunteggioTrail++;
                    else
                    {
                        // erroriNonT counts only untimed wrong answers, which are later priced at
                        // 60 seconds each; ErroriTrail also includes errors counted at timed
                        // points.
                        ErroriTrail++;
                        erroriNonT++;
                    }
                }
                else if (gara.TrailMode == TrailMode.Relay)
                {
                    // In Relay a blank answer carries no penalty, while a wrong one adds
                    // PenalitaTrailRelayERR to TempoTrail.
                    if (!string.IsNullOrEmpty(atleta.Risposta))
                    {
                        if (string.Compare(punto.Corretto, atleta.Risposta, true) != 0)
                        {
                            //Wrong answers time penalty
                            TempoTrail += gara.PenalitaTrailRelayERR;
                            ErroriTrail++;
                        }
                    }
                }
            }

            //PreO mode calculation
            if (gara.TrailMode == TrailMode.PreO)
            {
                // Overtime penalties use the default five-minute steps and the uncompensated
                // maximum; both they and the extra penalty are subtracted from the score.
                CalcolaPenalitaTempoMassimoTrail(gara);
                PunteggioTrail -= PenalitaTrail;
                PunteggioTrail -= PenalitaExtraTrail;
                // Every error or penalty counts as 60 seconds: 2 wrong answers, 1 overtime penalty
                // and 0 extra give 180, and 30 s of time added at the end give 210.
                TempoAggregatoTrail = (erroriNonT + PenalitaTrail + PenalitaExtraTrail) * 60;
            }

            //Sprint mode calculation
            if (gara.TrailMode == TrailMode.Sprint)
            {
                // Sprint uses one-minute steps against a maximum divided by CompensazioneTrail,
                // and TempoTrail is the total in minutes times the compensation. For example, 20
                // minutes at 1.1 give 22, so two wrong answers make TempoAggregatoTrail 120 + 22 =
                // 142.
                CalcolaPenalitaTempoMassimoTrail(gara, 1, CompensazioneTrail);
                PunteggioTrail -= PenalitaTrail;
                PunteggioTrail -= PenalitaExtraTrail;
                TempoTrail = TempoTotale.TotalMinutes * CompensazioneTrail;
                TempoAggregatoTrail = (erroriNonT + PenalitaTrail + PenalitaExtraTrail) * 60 + TempoTrail;
                return;
            }

            //Relay mode calculation
            if (gara.TrailMode == TrailMode.Relay)
            {
                // Only with TrailTempoLimiteStaffettaAtleta do overtime penalties count, each
                // priced like a wrong Relay answer.
                if (gara.TrailTempoLimiteStaffettaAtleta)
                {
                    CalcolaPenalitaTempoMassimoTrail(gara);
                    TempoTrail += PenalitaTrail * gara.PenalitaTrailRelayERR;
                }
            }
            // Only PreO and Relay get here; Sprint has already returned.
            TempoTrail += PenalitaExtraTrail;
            // For PreO this adds the answer time onto the penalty seconds already stored. For
            // other modes TempoAggregatoTrail was reset to zero at the start, so it ends equal to
            // TempoTrail.
            TempoAggregatoTrail += TempoTrail;
        }

        /// <summary>
        /// maxTime comes from the race, and a percent other than 1 divides it, so 20 minutes at
        /// 1.25 become 16. Each started block of the given number of minutes over the limit costs
        /// one penalty: 97:30 against 90:00 in five-minute blocks gives ceil(1.5) = 2. Within the
        /// limit, PenalitaTrail keeps the value the caller reset it to.
        /// </summary>
        private void CalcolaPenalitaTempoMassimoTrail(DatiGara gara, int minute = 5, double percent = 1)
        {
            TimeSpan maxTime = gara.GetTempoMassimoTrail(this);
            if (percent != 1)
            {
                double s = maxTime.TotalSeconds / percent;
                maxTime = new TimeSpan((long)(s * TimeSpan.TicksPerSecond));
            }
            TimeSpan penaTempo = TempoTotale - maxTime;
            if (penaTempo.TotalMinutes > 0)
                PenalitaTrail = (int)Math.Ceiling(penaTempo.TotalMinutes / minute);
        }

        /// <summary>
        /// Verifica la sequenza dei punti per la gara Trail
        /// </summary>
        /// <param name="percorso"></param>
        /// <param name="tempi"></param>
        /// <param name="gara"></param>
        /// <returns></returns>
        public bool VerificaSequenzaPuntiTrail(DatiPercorso percorso, DatiSITempi tempi, DatiGara gara)
        {
            //Genera la lista degli attraversamenti in ordine crescente
            List<int> list = new List<int>();
            AllineaPuntiTrail(gara);
            List<DatiPuntoPercorsoTrail> lp = percorso.GetPuntiTrail(gara, this);
            for (int i = 0; i < lp.Count; i++)
            {
                DatiPuntoPercorsoTrail punto = lp[i];
                if (punto.ATempo)
                    continue;
                var cp = PuntiTrail[i];
                // Card position of the first punch matching any of the point's codes, or −1 when
                // none does; unpunched points are left out of the list.
                int ordine = GetOrdinePuntoPunzonatoTrail(tempi, punto);
                if (ordine >= 0)
                    list.Add(ordine);
            }

            // Any decrease in position fails, while equal positions pass: positions 2, 5, 4 give
            // false.
            int c = -1;
            for (int i = 0; i < list.Count; i++)
            {
                if (list[i] < c)
                    return false;
                c = list[i];
            }
            return true;
        }

        /// <summary>
        /// Sorts TempiANT in place with OrdinaTempiANT, then pairs each Start that opens an
        /// interval with the next Finish and sums the intervals. Further Starts inside an open
        /// interval, and a trailing Start with no Finish, add nothing. Start 10:00, Finish 10:03,
        /// Start 10:20, Finish 10:22 sum to 5 minutes.
        /// </summary>
        public TimeSpan CalcolaTempoFinaleAnt()
        {
            TimeSpan ts = new TimeSpan();
            TempiANT.Sort(new OrdinaTempiANT());
            bool noStart = true;
            DateTime timeStart = new DateTime();
            foreach (var t in TempiANT)
            {
                if (noStart && t.Start)
                {
                    timeStart = t.Tempo;
                    noStart = false;
                }
                if (!noStart && t.Finish)
                {
                    noStart = true;
                    ts += t.Tempo - timeStart;
                }
            }
            return ts;
        }


        /// <summary>
        /// Returns true with empty codici when there is no course. TempiANT is sorted in place and
        /// intervals are paired as in CalcolaTempoFinaleAnt. Each untimed, uncancelled answer
        /// marked DTImportato whose timestamp lies outside every interval (bounds count as inside)
        /// is saved in RispostaOrig, replaced by "X", flagged FuoriTempo and appended to codici as
        /// name-answer plus a space. Any such replacement makes the result false.
        /// </summary>
        public bool VerificaTempiPuntiANT(DatiGara gara, out string codici)
        {
            codici = "";
            //Gara senza percroso
            DatiPercorso percorso = gara.GetPercorso(this);
            if (percorso == null)
                return true;

            List<DatiPuntoPercorsoTrail> list = percorso.GetPuntiTrail(gara, this);
            if (list == null)
                return true;

            //Calcolo tempi partenza/finish
            TempiANT.Sort(new OrdinaTempiANT());
            List<DateTime> start = new List<DateTime>();
            List<DateTime> finish = new List<DateTime>();

            bool noStart = true;
            DateTime timeStart = new DateTime();
            foreach (var t in TempiANT)
            {
                if (noStart && t.Start)
                {
                    timeStart = t.Tempo;
                    noStart = false;
                }
                if (!noStart && t.Finish)
                {
                    start.Add(timeStart);
                    finish.Add(t.Tempo);
                    noStart = true;
                }
            }

            AllineaPuntiTrail(gara);
            bool alert = false;
            for (int i = 0; i < list.Count; i++)
            {
                DatiPuntoPercorsoTrail punto = list[i];
                if (punto.Annullato)
                    continue;
                DatiPuntoTrail puntoAtleta = PuntiTrail[i];
                if (!punto.ATempo)
                {

                    if (puntoAtleta.DTImportato)
                    {
                        bool esiste = false;
                        for (int j = 0; j < start.Count; j++)
                        {
                            if (puntoAtleta.DateTime >= start[j] && puntoAtleta.DateTime <= finish[j])
                            {
                                esiste = true;
                                break;
                            }
                        }

                        if (esiste == false)
                        {
                            codici = $"{codici}{punto.Nome}-{puntoAtleta.Risposta} ";
                            puntoAtleta.RispostaOrig = puntoAtleta.Risposta;
                            puntoAtleta.Risposta = "X";
                            puntoAtleta.FuoriTempo = true;
                            alert = true;
                        }

                    }
                }
            }
            return !alert;
        }

        public bool CalcolaTempiErrori(DatiGara gara)
        {
            return CalcolaTempiErrori(gara, 3);
        }

        /// <summary>
        /// Works only when the race enables error analysis, the athlete is CLA and the category
        /// exists. Category best times are built from scratch when absent, otherwise updated with
        /// this athlete, and they must cover every course point. The result tells whether the best
        /// times rest on at least atletiMin athletes; TempiErrore is filled even when that is
        /// false.
        /// </summary>
        public bool CalcolaTempiErrori(DatiGara gara, int atletiMin)
        {
            if (!gara.CalcolaErrore)
                return false;

            if (Situazione != TypeSituazione.CLA)
                return false;

            TempiErrore = null;
            DatiCategoria categoria = gara.GetCategoria(Categoria);
            if (categoria == null)
                return false;

            if (categoria.BestTimes == null || categoria.BestTimes.Count <= 0)
                categoria.CalcolaBestTimes(gara);
            else
                categoria.UpdateBestTime(gara, this);

            DatiPercorso percorso = gara.GetPercorso(categoria);
            if (percorso == null)
                return false;

            if (categoria.BestTimes.Count < percorso.NumeroPunti)
                return false;

            CaricaSplits();
            double[] differenze = new double[percorso.NumeroPunti];
            double[] rapporti = new double[percorso.NumeroPunti];
            TempiErrore = new int[percorso.NumeroPunti];

            //Differenza di ogni tratta rispetto al miglior tempo di categoria
            for (int i = 0; i < percorso.NumeroPunti && i < NumeroPunti; i++)
            {
                // For each leg, the seconds behind the category best and that gap as a share of
                // the athlete's own leg; legs beyond NumeroPunti stay 0.
                differenze[i] = (Splits[i].TimeSplit - categoria.BestTimes[i]).TotalSeconds;
                rapporti[i] = differenze[i] / Splits[i].TimeSplit.TotalSeconds;
            }

            double medianaDifferenze = Utils.Instance.Median(differenze);
            double medianaRapporti = Utils.Instance.Median(rapporti);

            // A leg counts as an error only when both its gap and its share reach their medians.
            // The loss is the gap minus the median gap, and losses under 10 seconds are dropped.
            // Gaps of 5, 40 and 12 s with shares 0.05, 0.3 and 0.1 have medians 12 and 0.1: the
            // second leg gets 28 s, and the first and third get 0.
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                if (differenze[i] >= medianaDifferenze && rapporti[i] >= medianaRapporti)
                {
                    TempiErrore[i] = (int)(differenze[i] - medianaDifferenze);
                    if (TempiErrore[i] < 10)
                        TempiErrore[i] = 0;
                }
                else
                    TempiErrore[i] = 0;
            }

            return categoria.AtletiBestTimes >= atletiMin;
        }

        /// <summary>
        /// True as soon as one flag is set, so ToXml skips all-false arrays.
        /// </summary>
        private bool CheckSalvaArray(bool[] array)
        {
            for (int i = 0; i < array.Length; i++)
            {
                if (array[i])
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Writes a Radio element with one p child per key, the id in invariant digits and the time
        /// through TsToString; GetPuntiRadio reads the same layout.
        /// </summary>
        private void SalvaPuntiRadio(XmlWriter writer)
        {
            if (PuntiRadio.Count <= 0)
                return;

            writer.WriteStartElement("Radio");
            foreach (int key in PuntiRadio.Keys)
            {
                writer.WriteStartElement("p");
                writer.WriteAttributeString("id", string.Format(CultureInfo.InvariantCulture, "{0}", key));
                writer.WriteAttributeString("t", Utils.Instance.TsToString(PuntiRadio[key]));
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Ids that are missing or not positive are dropped, and a repeated id keeps the last time
        /// read.
        /// </summary>
        protected Dictionary<int, TimeSpan> GetPuntiRadio(XmlNode data)
        {
            Dictionary<int, TimeSpan> radio = new Dictionary<int, TimeSpan>();
            foreach (XmlNode node in data.SelectNodes("Radio/p"))
            {
                int id = Evnovo.Xml.XmlLib.GetAttr(node, "id", 0);
                TimeSpan ild = Utils.Instance.StringToTs(Evnovo.Xml.XmlLib.GetAttr(node, "t", ""));
                if (id > 0)
                    radio[id] = ild;
            }
            return radio;
        }

        /// <summary>
        /// Grid modes are stored as their integer enum values, which GetPT casts back.
        /// </summary>
        private void SalvaPT(XmlWriter writer)
        {
            if (this.ModGrigliaMD.Count <= 0)
                return;

            writer.WriteStartElement("ModGrigliaMD");
            foreach (int key in ModGrigliaMD.Keys)
            {
                writer.WriteStartElement("p");
                writer.WriteAttributeString("id", string.Format(CultureInfo.InvariantCulture, "{0}", key));
                writer.WriteAttributeString("t", string.Format("{0}", (int)ModGrigliaMD[key]));
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Same id rule as GetPuntiRadio; a missing t attribute reads as 0 and is cast to
        /// TypeGriglia as is.
        /// </summary>
        protected Dictionary<int, TypeGriglia> GetPT(XmlNode data)
        {
            Dictionary<int, TypeGriglia> pt = new Dictionary<int, TypeGriglia>();
            foreach (XmlNode node in data.SelectNodes("ModGrigliaMD/p"))
            {
                int id = Evnovo.Xml.XmlLib.GetAttr(node, "id", 0);
                TypeGriglia ild = (TypeGriglia)Evnovo.Xml.XmlLib.GetAttr(node, "t", 0);
                if (id > 0)
                    pt[id] = ild;
            }
            return pt;
        }

        /// <summary>
        /// One p element per trail answer in list order, so reloading restores each answer at the
        /// same course index.
        /// </summary>
        private void SalvaPuntiTrial(XmlWriter writer)
        {
            if (PuntiTrail.Count <= 0)
                return;

            writer.WriteStartElement("Trail");
            foreach (var punto in PuntiTrail)
            {
                writer.WriteStartElement("p");
                punto.ToXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }

        private List<DatiPuntoTrail> GetPuntiTrail(XmlNode data)
        {
            List<DatiPuntoTrail> trail = new List<DatiPuntoTrail>();
            foreach (XmlNode node in data.SelectNodes("Trail/p"))
            {
                DatiPuntoTrail punto = new DatiPuntoTrail();
                punto.FromXml(node);
                trail.Add(punto);
            }

            return trail;
        }

        private void SalvaTempiANT(XmlWriter writer)
        {
            if (TempiANT.Count <= 0)
                return;

            writer.WriteStartElement("ANTT");
            foreach (var time in TempiANT)
            {
                writer.WriteStartElement("t");
                time.ToXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }

        private List<DatiTempoANT> GetTempiANT(XmlNode data)
        {
            List<DatiTempoANT> tempi = new List<DatiTempoANT>();
            // Accepts children named either t or p under ANTT; SalvaTempiANT writes t.
            foreach (XmlNode node in data.SelectNodes("ANTT/t|ANTT/p"))
            {
                DatiTempoANT time = new DatiTempoANT();
                time.FromXml(node);
                tempi.Add(time);
            }
            return tempi;
        }

        private bool GetIscrittoGara(DatiGaraHeader gara)
        {
            return this.Iscrizioni.Contains(gara.IdGara);
        }

        private bool GetIscrittoGara(int idgara)
        {
            DatiGaraHeader gara = GetGaraFromId(idgara);
            if (gara == null)
                return false;

            return this.Iscrizioni.Contains(gara.IdGara);
        }

        private void SetIscrittoGara(int idgara, bool value)
        {
            DatiGaraHeader gara = GetGaraFromId(idgara);
            if (gara != null)
                SetIscrittoGara(gara, value);
        }

        /// <summary>
        /// Adds the id without duplicates, or removes it, then recalculates the fee against the
        /// loaded race; RicalcolaQuota leaves the fee alone when QuotaManuale is set.
        /// </summary>
        private void SetIscrittoGara(DatiGaraHeader gara, bool value)
        {
            if (value)
            {
                if (!this.Iscrizioni.Contains(gara.IdGara))
                    this.Iscrizioni.Add(gara.IdGara);
            }
            else
                if (this.Iscrizioni.Contains(gara.IdGara))
                    this.Iscrizioni.Remove(gara.IdGara);

            if (MyEngine.Instance.Gara != null)
                RicalcolaQuota(MyEngine.Instance.Gara);
        }

        /// <summary>
        /// idgara is a list position; anything outside 0..Count−1, or a missing project, gives
        /// null.
        /// </summary>
        private DatiGaraHeader GetGaraFromId(int idgara)
        {
            if (MyEngine.Instance.Progetto == null)
                return null;

            if (idgara < 0 || idgara >= MyEngine.Instance.Progetto.Gare.Count)
                return null;

            return MyEngine.Instance.Progetto.Gare[idgara];
        }

        /// <summary>
        /// Evaluated once when the class is first used, so it holds January 1 of that year for
        /// every later instance.
        /// </summary>
        private static DateTime DateDefault = new DateTime(DateTime.Now.Year, 1, 1);

        /// <summary>
        /// Allocates the MAX_PUNTI punch arrays, the four rental flags and empty collections, and
        /// sets defaults. It does not set MyId, Pettorale, TempoPartenza, TempoArrivo or
        /// TempoTotale. Both constructors call it before anything else, and FromXml depends on the
        /// array lengths it sets.
        /// </summary>
        protected void Init()
        {
            PuntoPunzonato = new bool[MAX_PUNTI];
            CodicePunto = new int[MAX_PUNTI];
            TempoSplit = new TimeSpan[MAX_PUNTI];
            Noleggi = new bool[4];
            Vacante = false;
            Nazione = "ITA";
            Tessera = "";
            CalleRo = 0;
            NazioneSocieta = "ITA";
            Nome = "";
            Cognome = "";
            NoFinish = false;
            Categoria = "";
            Percorso = "";
            QuotaManuale = false;
            Pagato = false;
            AltrePenalita = 0;
            Posizione = 0;
            PosizioneGriglia = 0;
            Punti = 0;
            PuntiSocieta = 0;
            GSSIndividuale = false;
            Vacante = false;
            Frazione = 0;
            ForzaControllo = false;
            NoteControllo = "";
            Data = DateDefault;
            VarianteTrail = "";
            GruppoGriglia = 0;
            CompensazioneTrail = 1;
            SportIdentCaricato = false;
            SportIdentControllo = false;
            SportIdentAnalizzato = false;
            Iscrizioni = new List<int>();
            Sesso = TypeSesso.U;
            SubJudice = false;
            Agonista = true;
            TempoPartenzaGriglia = new TimeSpan();
            TempoCheck = new TimeSpan();
            TempoClear = new TimeSpan();
            TempoPenalita = new TimeSpan();
            TempoAbbuono = new TimeSpan();
            TempoAttraversamenti = new TimeSpan();
            TempoQualificazione = new TimeSpan();
            Regione = "";
            WRE = "";
            RFID = "";

            PuntiRadio = new Dictionary<int, TimeSpan>();
            PuntiTrail = new List<DatiPuntoTrail>();
            ModGrigliaMD = new Dictionary<int, TypeGriglia>();
            TempiANT = new List<DatiTempoANT>();

            Telefono = "";
            Mail = "";
            MyData = new Dictionary<string, object>();

        }

        /// <summary>
        /// Restituisce il nome dell'atleta 
        /// </summary>
        /// <returns></returns>
        public string GetNome()
        {
            // With InvertiNomeCognome the first name comes first, otherwise the surname does. An
            // empty leading part returns the other part alone, with no stray space. Surname A and
            // first name B give "A B" with the option off.
            if (MyEngine.Instance.Opzioni.InvertiNomeCognome)
            {
                if (string.IsNullOrEmpty(Nome))
                    return Cognome;
                return string.Format("{0} {1}", Nome, Cognome);
            }
            else
            {
                if (string.IsNullOrEmpty(Cognome))
                    return Nome;
                return string.Format("{0} {1}", Cognome, Nome);
            }
        }

        public string GetNomeSocieta()
        {
            return string.Format("{0:D4} - {1}", CodiceSocieta, Societa);
        }

        public TimeSpan GetTempoRadio(DatiGara gara, int point, int passaggio)
        {            
            // The key for a given pass is point + 65536 × passaggio: point 45 at pass 1 looks up
            // 65581.
            return GetTempoRadio(gara, point + (65536 * passaggio));
        }

        /// <summary>
        /// Converte il tempo radio impostando l'orario di partenza della griglia come inizio
        /// </summary>
        /// <param name="gara"></param>
        /// <param name="point"></param>
        /// <returns></returns>
        public TimeSpan GetTempoRadio(DatiGara gara, int point)
        {
            // A missing key gives zero. The reference is the race SportIdent start plus the
            // offset, folded below 12 hours. A radio time before the reference gains 12 hours;
            // then the reference and the athlete's start are subtracted, and a negative result
            // gains 12 hours more. Reference 10:00, start 0:15 and radio time 10:40 give 0:25.
            if (!PuntiRadio.ContainsKey(point))
                return new TimeSpan(0, 0, 0);

            TimeSpan tsPart = gara.TempoPartenzaSportIdent + gara.GetTempoSfasamento();

            if(tsPart.Hours >= 12)
                tsPart = tsPart.Add(new TimeSpan(-12, 0, 0));

            TimeSpan ts = PuntiRadio[point];

            //Nuova modifica per l'importazione dei tempi radio dopo la mezzanotte
            if (ts < tsPart)
                ts = ts.Add(new TimeSpan(12, 0, 0));

            ts = ts - tsPart;
            ts = ts - TempoPartenza;

            if (ts.TotalSeconds < 0)
                ts = ts.Add(new TimeSpan(12, 0, 0));

            return ts;
        }

        /// <summary>
        /// Restituisce il tempo radio in orario assoluto senza impostare nessun tempo di partenza
        /// </summary>
        /// <param name="gara"></param>
        /// <param name="point"></param>
        public TimeSpan GetTempoRadioAbsoluteTime(DatiGara gara, int point)
        {
            // Only the after-midnight wrap is applied: a radio time earlier than the race
            // SportIdent start plus the offset gains 12 hours. The reference is not folded and
            // nothing is subtracted.
            if (!PuntiRadio.ContainsKey(point))
                return new TimeSpan(0, 0, 0);

            TimeSpan tsPart = gara.TempoPartenzaSportIdent + gara.GetTempoSfasamento();

            TimeSpan ts = PuntiRadio[point];

            //Nuova modifica per l'importazione dei tempi radio dopo la mezzanotte
            if (ts < tsPart)
                ts = ts.Add(new TimeSpan(12, 0, 0));

            return ts;
        }

        /// <summary>
        /// Finds the passaggio-th occurrence (counting from 1) of the code among the used punches
        /// and returns its progressive time. Passaggio 0 or an absent code gives false and zero.
        /// </summary>
        public bool GetTempoPunto(DatiGara gara, int point, int passaggio, out TimeSpan time)
        {
            int lp = 1;
            for (int i = 0; i < NumeroPunti; i++)
            {
                if (point == CodicePunto[i])
                {
                    if (lp == passaggio)
                    {
                        time = TempoSplit[i];
                        return true;                        
                    }
                    lp++;
                }
            }

            time = new TimeSpan();
            return false;
        }

        /// <summary>
        /// Calcola i tempi relativi ai punti radio corrispondenti all'inizio della griglia
        /// </summary>
        public void CalcolaTempiRelativiPuntiRadio(DatiGara gara)
        {
            // Replaces PuntiRadioRelative with GetTempoRadio applied to every radio key, with the
            // keys kept as they are.
            PuntiRadioRelative = new Dictionary<int, TimeSpan>();
            foreach (int key in PuntiRadio.Keys)
            {
                PuntiRadioRelative[key] = GetTempoRadio(gara, key);
            }
        }

        /// <summary>
        /// Looks the club up by code in the registry for NazioneSocieta; a missing nation list or
        /// club yields an empty string.
        /// </summary>
        public string GetTeamIofId()
        {
            Dictionary<int, ElencoSocieta> list = Elenchi.Instance.GetSocieta(NazioneSocieta);

            if (list == null)
                return "";

            if (list.TryGetValue(CodiceSocieta, out ElencoSocieta s))
                return s.Iof;
            else
                return "";
        }

        /// <summary>
        /// Restituisce l'Iof ID dell'atleta
        /// </summary>
        /// <returns></returns>
        public string GetIofId()
        {
            // Matched by card number and club nation in the registry; no match gives an empty
            // string.
            ElencoAtleta ea = Elenchi.Instance.GetAtleta(Tessera, NazioneSocieta);
            if (ea == null)
                return "";

            return ea.Iof;
        }

        /// <summary>
        /// Verifica se un atleta è una vacanza
        /// </summary>
        public void VerificaVacante()
        {
            // Vacant when the surname contains the placeholder, either literally or as returned by
            // LM.T.
            Vacante = Cognome.Contains("{Libero}") || Cognome.Contains(MyEngine.Instance.LM.T("{Libero}"));
        }

        /// <summary>
        /// Crea un oggetto DatiSITempi corrispondente ai tempi radio dell'oggetto
        /// </summary>
        /// <returns></returns>
        public DatiSITempi CreaTempiDaPuntiRadio(DatiGara gara)
        {
            // Radio keys lose their pass bits through the 0xFFFF mask, and entries are sorted with
            // OrdinaDatiPunzonature. An entry identical in code and time to the one kept before it
            // is dropped, so two passes of the same control at the same time collapse into one.
            // Copying stops at MAX_PUNTI punches. Arrival becomes absolute by adding the race
            // start, and start is reported missing.
            DatiSITempi tempi = new DatiSITempi();
            tempi.Callero = CalleRo;

            //Crea la lista dei tempi radio corretta!
            List<DatiPunzonatura> list = new List<DatiPunzonatura>();
            foreach (int key in PuntiRadio.Keys)
            {
                TimeSpan ts = PuntiRadio[key];

                DatiPunzonatura p = new DatiPunzonatura();
                p.Codice = key & 0x0000FFFF;
                p.Tempo = ts;
                list.Add(p);
            }
            //Ordino la lista sulla base del tempo
            list.Sort(new OrdinaDatiPunzonature());

            //Crea l'elenco delle punzonature rimuovendo i duplicati
            DatiPunzonatura lastP = new DatiPunzonatura();
            lastP.Codice = -1;
            tempi.NumeroPunzonature = 0;
            foreach (DatiPunzonatura punto in list)
            {
                if (lastP.Codice != punto.Codice || lastP.Tempo != punto.Tempo)
                {
                    lastP = punto;
                    tempi.CodicePunto[tempi.NumeroPunzonature] = punto.Codice;
                    tempi.TempoSplit[tempi.NumeroPunzonature] = punto.Tempo;
                    tempi.NumeroPunzonature++;
                    if (tempi.NumeroPunzonature >= DatiAtleta.MAX_PUNTI)
                        break;
                }
            }

            if (TempoArrivo.TotalSeconds > 0)
            {
                tempi.TempoArrivoSportIdent = gara.TempoPartenza + TempoArrivo;
                tempi.MancaFinish = false;
            }
            else
            {
                tempi.MancaFinish = true;
            }

            tempi.MancaStart = true;

            return tempi;
        }

        /// <summary>
        /// Only clubs of nation ITA qualify, and then only when the registry gives the club the
        /// region "LB".
        /// </summary>
        public bool IsLombardo()
        {
            if (NazioneSocieta != "ITA")
                return false;

            Dictionary<int, ElencoSocieta> italia = Elenchi.Instance.GetSocieta("ITA");
            if (italia.TryGetValue(CodiceSocieta, out ElencoSocieta s))
                return s.Regione == "LB";
            else
                return false;
        }

        /// <summary>
        /// Controlla se l'atleta passato è lo stesso atleta dell'oggetto
        /// </summary>
        /// <param name="at"></param>
        /// <returns></returns>
        public bool StessoAtleta(DatiAtleta at)
        {
            // If at has a card number equal to this one ignoring case, that decides a match.
            // Otherwise, even when the card numbers differ, the names decide: both surname and
            // first name must be equal, ignoring case and surrounding spaces.
            if (!string.IsNullOrEmpty(at.Tessera))
            {
                if (string.Compare(at.Tessera, Tessera, true) == 0)
                    return true;
            }

            if (string.Compare(at.Cognome.Trim(), Cognome.Trim(), true) != 0)
                return false;
            if (string.Compare(at.Nome.Trim(), Nome.Trim(), true) != 0)
                return false;

            return true;
        }

        /// <summary>
        /// Calcola l'età dell'atlea rispetto alla data gara
        /// </summary>
        /// <returns></returns>
        public int GetEta(DatiGara gara)
        {
            // Age at the date of the race loaded in MyEngine.Instance. The year difference drops
            // by one when the race month is earlier than the birth month, or the months match and
            // the race day is earlier.
            int eta = MyEngine.Instance.Gara.DataGara.Year - Data.Year;
            if (MyEngine.Instance.Gara.DataGara.Month < Data.Month)
                eta--;
            else
                if (MyEngine.Instance.Gara.DataGara.Month == Data.Month)
                    if (MyEngine.Instance.Gara.DataGara.Day < Data.Day)
                        eta--;
            return eta;
        }

        /// <summary>
        /// Non-relay races print the plain number. Relay formats split the bib: S_XXX divides by
        /// 1000 (2015 gives "2-015"), while XXX_S and OcadXXXS divide by 10 (153 gives "15-3" and
        /// "15.3").
        /// </summary>
        public string GetPettorale(DatiGara gara)
        {
            if (gara.TipoGara != TypeGara.Staffetta)
                return string.Format("{0}", Pettorale);

            switch (MyEngine.Instance.Opzioni.PettoraliStaffetta)
            {
                case PettoraliStaffetta.Numero: return string.Format("{0}", Pettorale);
                case PettoraliStaffetta.S_XXX: return string.Format("{0}-{1:000}", Math.Floor(Pettorale / 1000.0), Pettorale % 1000);
                case PettoraliStaffetta.XXX_S: return string.Format("{0}-{1}", Math.Floor(Pettorale / 10.0), Pettorale % 10);
                case PettoraliStaffetta.OcadXXXS: return string.Format("{0}.{1}", Math.Floor(Pettorale / 10.0), Pettorale % 10);
                default:
                    return string.Format("{0}", Pettorale);
            }
        }

        /// <summary>
        /// The radio lookup builds the key ((passaggio − 1) &lt;&lt; 16) + codice, so pass 1 is the
        /// bare code. Otherwise the passaggio-th occurrence among the used punches counts.
        /// </summary>
        public bool IsPuntoPunzonato(int codice, int passaggio, bool radio)
        {
            int lp = 1;
            if (radio)
            {
                int code = ((passaggio - 1) << 16) + codice;
                return PuntiRadio.ContainsKey(code);
            }

            for (int i = 0; i < this.NumeroPunti; i++)
            {
                if (codice == CodicePunto[i])
                {
                    if (lp == passaggio)
                        return true;
                    lp++;
                }
            }

            return false;
        }

        /// <summary>
        /// Copies into the same category through CopiaAtleta, so the copy gets a new id.
        /// </summary>
        public DatiAtleta GetCopiaAtleta(bool copiaPettorale)
        {
            return CopiaAtleta(this, Categoria, copiaPettorale);
        }

        /// <summary>
        /// Without decimals the days and milliseconds are dropped: 1:02:03.4 becomes 1:02:03.
        /// </summary>
        public TimeSpan GetTempoTotale(bool esportaDecimi)
        {
            if (esportaDecimi)
                return TempoTotale;
            return new TimeSpan(TempoTotale.Hours, TempoTotale.Minutes, TempoTotale.Seconds);
        }

        /// <summary>
        /// Score and Trail races, or a missing course, give empty text. Missing controls come from
        /// the free-order or fixed-order sequence check according to TipoGara, and fixed order also
        /// lists punches marked Invalid in StatoSequenza. The two messages are joined by two
        /// spaces.
        /// </summary>
        public string GetMessaggioErroriScarico(DatiGara gara)
        {
            if (gara.TipoGara == TypeGara.Score || gara.TipoGara == TypeGara.Trail)
                return "";

            var percorso = gara.GetPercorso(this);
            if (percorso == null)
                return "";

            List<int> punti = new List<int>();
            List<int> invalid = new List<int>();

            if (gara.TipoGara == TypeGara.SequenzaLibera)
            {
                var list = Utils.Instance.VerificaSequenzaLiberaExtra(this, percorso);
                punti = GetListaPuntiErrori(list, TypeSequenza.Missing);
            }
            else
            {
                var list = Utils.Instance.VerificaSequenzaExtra(this, percorso);
                punti = GetListaPuntiErrori(list, TypeSequenza.Missing);

                if (StatoSequenza != null)
                    if (StatoSequenza.Count >= NumeroPunti)
                        for (int i = 0; i < NumeroPunti; i++)
                            if (StatoSequenza[i] == TypeSequenza.Invalid)
                                invalid.Add(CodicePunto[i]);
            }

            var result = "";
            if (punti.Count > 0)
                result += gara.MessaggioPunti(punti, MyEngine.Instance.LM.T("Manca"));
            if (invalid.Count > 0)
            {
                if (!string.IsNullOrEmpty(result))
                    result += "  ";
                result += gara.MessaggioPunti(invalid, MyEngine.Instance.LM.T("Sequenza non valida"));
            }
            return result;
        }

        /// <summary>
        /// In NC mode, an athlete whose MyData holds true under "STA_NC" is reported as DIS; the
        /// stored value must be a bool for the cast to succeed.
        /// </summary>
        public TypeSituazione GetSituazioneNC(DatiGara gara, bool ncMode)
        {
            if (!ncMode)
                return Situazione;
            if (MyData.TryGetValue("STA_NC", out var made))
                if ((bool)made == true)
                    return TypeSituazione.DIS;
            return Situazione;
        }


        /// <summary>
        /// Copia un nuovo atleta sulla base dell'atleta in input
        /// </summary>
        /// <param name="source"></param>
        /// <param name="copiaPettorale"></param>
        /// <returns></returns>
        public static DatiAtleta CopiaAtleta(DatiAtleta source, string categoria, bool copiaPettorale = true)
        {
            // The public constructor gives the copy a fresh id and, when a race is loaded, a free
            // bib, which copiaPettorale may overwrite. Only registry, rental, fee and contact
            // fields are copied; times, punches and enrolments are not.
            DatiAtleta at = new DatiAtleta();

            at.Nome = source.Nome;
            at.Cognome = source.Cognome;
            at.Tessera = source.Tessera;
            at.CalleRo = source.CalleRo;
            at.CalleRo2 = source.CalleRo2;
            at.Categoria = categoria;
            at.CodiceSocieta = source.CodiceSocieta;
            at.Societa = source.Societa;
            at.Noleggio0 = source.Noleggio0;
            at.Noleggio1 = source.Noleggio1;
            at.Noleggio2 = source.Noleggio2;
            at.Noleggio3 = source.Noleggio3;
            at.Data = source.Data;
            at.GSSIndividuale = source.GSSIndividuale;
            at.Nazione = source.Nazione;
            at.NazioneSocieta = source.NazioneSocieta;
            if (copiaPettorale)
                at.Pettorale = source.Pettorale;
            at.QuotaManuale = source.QuotaManuale;
            at.Quota = source.Quota;
            at.Sesso = source.Sesso;
            at.Telefono = source.Telefono;
            at.GPS = source.GPS;
            at.WRE = source.WRE;
            at.Mail = source.Mail;

            return at;
        }

        /// <summary>
        /// Marks every slot up to MAX_PUNTI as unused, with code −1, zero time and no punch;
        /// NumeroPunti is not changed.
        /// </summary>
        public void ResetPuntiSplit()
        {
            for (int i = 0; i < DatiAtleta.MAX_PUNTI; i++)
            {
                this.CodicePunto[i] = -1;
                this.TempoSplit[i] = new TimeSpan(0, 0, 0);
                this.PuntoPunzonato[i] = false;
            }
        }

        /// <summary>
        /// A null entry changes nothing. The club name is looked up from code and nation rather
        /// than copied, and WRE takes the entry's Iof value.
        /// </summary>
        public void CaricaDaElenco(ElencoAtleta at)
        {
            if (at == null)
                return;

            Nome = at.Nome;
            Cognome = at.Cognome;
            Tessera = at.Tessera;
            Nazione = at.Nazione;
            Data = at.Data;
            CalleRo = at.CalleRo;
            Agonista = at.Agonista;
            Sesso = at.GetSesso();
            WRE = at.Iof;
            NazioneSocieta = at.NazioneSocieta;
            CodiceSocieta = at.CodiceSocieta;
            Societa = Elenchi.Instance.GetNomeSocieta(at.CodiceSocieta, at.NazioneSocieta);
        }

        /// <summary>
        /// Time in seconds for a timed trail point, read from the card: first the punch of
        /// PuntoStart, then the last later punch matching any answer code. A missing start costs
        /// PenalitaTrailERR plus TempoTrailMAX, and a missing answer costs TempoTrailMAX. Going
        /// over the maximum sets ftm and costs the full amount. Start at 10:00:00 and answer at
        /// 10:00:45 give 45, or 45 plus the penalty when the answer is wrong.
        /// </summary>
        [Obsolete]
        private int GetTempoTrail(DatiSITempi tempi, DatiPuntoPercorsoTrail punto, DatiGara gara, bool corretto, out bool ftm)
        {
            ftm = false;

            int barrePunchTrail = -1;
            for (int i = 0; i < tempi.NumeroPunzonature; i++)
            {
                if (punto.PuntoStart == tempi.CodicePunto[i])
                {
                    barrePunchTrail = i;
                    break;
                }
            }
            if (barrePunchTrail < 0)
                return gara.PenalitaTrailERR + gara.TempoTrailMAX;

            int myTrailPunch = -1;
            for (int i = barrePunchTrail + 1; i < tempi.NumeroPunzonature; i++)
            {
                int cp = tempi.CodicePunto[i];
                if (cp == punto.A || cp == punto.B || cp == punto.C || cp == punto.D || cp == punto.E || cp == punto.F || cp == punto.Z)
                    myTrailPunch = i;
            }

            //Mano mancante
            if (myTrailPunch < 0)
                return gara.TempoTrailMAX;

            TimeSpan tsTrail = tempi.TempoSplit[myTrailPunch] - tempi.TempoSplit[barrePunchTrail];
            if (tsTrail.TotalSeconds < 0 && tsTrail.TotalHours < 10)
            {
                tsTrail = tempi.TempoSplit[myTrailPunch] + new TimeSpan(12, 0, 0);
                tsTrail -= tempi.TempoSplit[barrePunchTrail];
            }

            int contTrail = (int)tsTrail.TotalSeconds;

            if (contTrail < 0)
                contTrail = 0;

            if (contTrail > gara.TempoTrailMAX)
            {
                ftm = true;
                return gara.PenalitaTrailERR + gara.TempoTrailMAX;
            }

            if (corretto)
                return contTrail;

            return contTrail + gara.PenalitaTrailERR;
        }

        /// <summary>
        /// Relay points with neither an answer nor a time are skipped. Tempo is in tenths of a
        /// second and is capped at one penalty per expected letter, then added to both time totals.
        /// Each letter of the correct answer is compared, ignoring case, with the same position of
        /// the answer, and missing positions count as wrong. Each wrong letter adds
        /// PenalitaTrailERR and an error; each right one adds a point in GSS mode. Tempo 235,
        /// correct "AB", answer "AC", penalty 30: 23.5 + 30 = 53.5.
        /// </summary>
        public void VerificaPuntoATempoTrail(DatiGara gara, DatiPuntoPercorsoTrail puntoPercorso, DatiPuntoTrail puntoAtleta)
        {
            if(gara.TrailMode == TrailMode.Relay && 
                string.IsNullOrEmpty(puntoAtleta.Risposta) && puntoAtleta.Tempo <=0)
                return;
            
            double sec = puntoAtleta.Tempo / 10.0;
            int max = puntoPercorso.Corretto.Length * gara.PenalitaTrailERR;

            if (sec > max)
                sec = max;

            TempoTrail += sec;
            TempoRisposteTrail += sec;
            for (int i = 0; i < puntoPercorso.Corretto.Length; i++)
            {
                string cod = string.Format("{0}", puntoPercorso.Corretto[i]);
                string ris = "";
                if (i < puntoAtleta.Risposta.Length)
                    ris = string.Format("{0}", puntoAtleta.Risposta[i]);

                if (string.Compare(ris, cod, true) != 0)
                {
                    TempoTrail += gara.PenalitaTrailERR;
                    ErroriTrail++;
                }
                else
                {
                    if(gara.TrailGSS)
                        PunteggioTrail++;
                }
            }            
        }


        /// <summary>
        /// Card index of the first punch matching any of the point's codes, or −1;
        /// VerificaSequenzaPuntiTrail uses it to test ordering.
        /// </summary>
        private int GetOrdinePuntoPunzonatoTrail(DatiSITempi tempi, DatiPuntoPercorsoTrail punto)
        {
            for (int i = 0; i < tempi.NumeroPunzonature; i++)
            {
                int codice = tempi.CodicePunto[i];

                if (codice == punto.A)
                    return i;
                if (codice == punto.B)
                    return i;
                if (codice == punto.C)
                    return i;
                if (codice == punto.D)
                    return i;
                if (codice == punto.E)
                    return i;
                if (codice == punto.F)
                    return i;
                if (codice == punto.Z)
                    return i;
            }
            return -1;
        }

        private List<int> GetListaPuntiErrori(List<DatiSIPunto> list, TypeSequenza type)
        {
            List<int> ris = new List<int>();
            foreach (DatiSIPunto p in list)
            {
                if (p.Stato == type)
                    ris.Add(p.CodicePunto);
            }
            return ris;
        }


        /// <summary>
        /// An empty list returns false. Rules are checked in order, and the first violated one
        /// returns true with a message naming its ends, STA and FIN standing for start and finish.
        /// </summary>
        public bool ControlloTempoMinimo(List<DatiTrattaMinima> atts, out string message)
        {
            message = "";
            if (atts.Count <= 0)
                return false;

            foreach (DatiTrattaMinima att in atts)
            {
                if (ControlloTrattaMimina(att))
                {
                    string p1 = att.Punto1Start ? "STA" : att.Punto1.ToString();
                    string p2 = att.Punto2Finish ? "FIN" : att.Punto2.ToString();
                    message = MyEngine.Instance.LM.T("Tempo tratta minima {0}-{1} non rispettato", p1, p2);
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Zero or negative legs do not count as violations. Start rules test only the first punch,
        /// and finish rules only the gap from the last punch to TempoTotale. Point-to-point rules
        /// count consecutive pairs and test the Passaggio-th: a 0:40 leg against a 1:00 minimum
        /// fails.
        /// </summary>
        private bool ControlloTrattaMimina(DatiTrattaMinima att)
        {
            if (NumeroPunti <= 0)
                return false;

            //Start-punto2
            if (att.Punto1Start)
            {
                if (CodicePunto[0] == att.Punto2Ex)
                {
                    if (TempoSplit[0] < att.TempoMin && TempoSplit[0].TotalSeconds > 0)
                        return true;
                }
            }
            //punto1-finish
            else if (att.Punto2Finish)
            {
                if (CodicePunto[NumeroPunti - 1] == att.Punto1Ex)
                {
                    TimeSpan ts = TempoTotale - TempoSplit[NumeroPunti - 1];

                    if (ts < att.TempoMin && ts.TotalSeconds > 0)
                        return true;
                }
            }
            //punto1-punto2
            else
            {
                int passaggio = 0;
                for (int i = 0; i < NumeroPunti - 1; i++)
                {
                    int p1 = CodicePunto[i];
                    int p2 = CodicePunto[i + 1];

                    if (p1 == att.Punto1Ex && p2 == att.Punto2Ex)
                    {
                        passaggio++;
                        if (passaggio == att.Passaggio)
                        {
                            TimeSpan ts = TempoSplit[i + 1];
                            ts -= TempoSplit[i];

                            if (ts < att.TempoMin && ts.TotalSeconds > 0)
                                return true;
                        }
                    }
                }
            }
            return false;
        }

        #region Attraversamenti

        /// <summary>
        /// Crossings are applied in list order, each to the Splits already changed by the previous
        /// ones. AnnullaTratta crossings cancel a stretch between two positions; the others
        /// neutralise a single leg.
        /// </summary>
        private void ModificaTempiAttraversamenti(List<DatiAttraversamento> atts)
        {
            if (atts.Count <= 0)
                return;
            foreach (DatiAttraversamento att in atts)
            {
                if (att.AnnullaTratta)
                    ModificaAT(att);
                else
                    ModificaNT(att);
            }
        }

        /// <summary>
        /// Finds the Passaggio-th occurrence of each end independently, then gives up if an end is
        /// missing or the ends are in the wrong order. The crossing time runs from the start, to
        /// the finish (via TempoTotaleP) or between the ends; it is capped at TempoMax, and a time
        /// of zero or less is ignored. Splits between the ends take the first end's progressive
        /// time, and later splits lose the capped time: ends at 10:00 and 14:00 with a 3:00 maximum
        /// leave the second end at 11:00.
        /// </summary>
        private void ModificaAT(DatiAttraversamento att)
        {
            int pos1 = -1;
            int pos2 = -1;

            int pss1 = 0;
            int pss2 = 0;

            for (int i = 0; i < Splits.Count; i++)
            {
                if (Splits[i].Punto == att.Punto1Ex && pos1 < 0)
                {
                    pss1++;
                    if (pss1 == att.Passaggio)
                        pos1 = i;
                }
                if (Splits[i].Punto == att.Punto2Ex && pos2 < 0)
                {
                    pss2++;
                    if (pss2 == att.Passaggio)
                        pos2 = i;
                }
            }

            if (pos1 < 0 && !att.Punto1Start)
                return;

            if (pos2 < 0 && !att.Punto2Finish)
                return;

            if (pos1 >= 0 && pos2 >= 0)
                if (pos1 >= pos2)
                    return;

            bool superamento = false;
            TimeSpan ts;

            if (att.Punto1Start)
            {
                pos1 = -1;
                ts = Splits[pos2].TimeProgress;
            }
            else if (att.Punto2Finish)
            {
                ts = TempoTotaleP - Splits[pos1].TimeProgress;
            }
            else
            {
                ts = Splits[pos2].TimeProgress - Splits[pos1].TimeProgress;
            }

            if (ts.TotalSeconds <= 0)
                return;

            TimeSpan newTime;

            if (ts > att.TempoMax)
            {
                newTime = att.TempoMax;
                superamento = true;
            }
            else
            {
                newTime = ts;
            }

            //Modifica l'attraversamento
            if (att.Punto2Finish)
                pos2 = Splits.Count;

            for (int i = pos1 + 1; i < pos2; i++)
            {
                Splits[i].Attraversamento = true;
                Splits[i].SuperamentoMax = superamento;
                if (att.Punto1Start)
                    Splits[i].TimeProgress = new TimeSpan(0, 0, 0);
                else
                    Splits[i].TimeProgress = Splits[pos1].TimeProgress;
            }

            // A stretch ending at the finish only sets the sprint flags; CaricaSplits skips its
            // own sprint adjustment because AnnullaTrattaSprint is set.
            if (att.Punto2Finish)
            {
                AttraversamentoSprint = true;
                SuperamentoMaxSprint = superamento;
                AnnullaTrattaSprint = true;
                return;
            }

            Splits[pos2].Attraversamento = true;
            Splits[pos2].SuperamentoMax = superamento;

            for (int i = pos2; i < Splits.Count; i++)
            {
                //Updatate progressive time
                Splits[i].TimeProgress -= newTime;
            }
        }

        /// <summary>
        /// Neutralises one leg: for a start rule it must be the first punch, and for a point pair
        /// the Passaggio-th adjacent occurrence. From that split onward, progressive times drop by
        /// the leg, capped at TempoMax. A finish rule only records the maximum for CaricaSplits. A
        /// 4:00 leg with a 2:30 maximum removes 2:30; a 1:30 leg is removed entirely.
        /// </summary>
        private void ModificaNT(DatiAttraversamento att)
        {
            TimeSpan newTime = new TimeSpan(0, 0, 0);
            int startDalPunto = -1;

            if (Splits.Count <= 0)
                return;

            if (att.Punto1Start)
            {
                DatiSplit sp = Splits[0];
                if (sp.Punto == att.Punto2Ex)
                {
                    newTime = SetAttraversamento(att, sp);
                    startDalPunto = 0;
                }
            }
            else if (att.Punto2Finish)
            {
                DatiSplit sp = Splits[Splits.Count - 1];
                if (sp.Punto == att.Punto1Ex)
                {
                    AttraversamentoSprint = true;
                    TempoSprintMax = att.TempoMax;
                }
            }
            else
            {
                int pass = 0;
                for (int i = 0; i < Splits.Count - 1; i++)
                {
                    DatiSplit sp1 = Splits[i];
                    DatiSplit sp2 = Splits[i + 1];

                    if (sp1.Punto == att.Punto1Ex && sp2.Punto == att.Punto2Ex)
                    {
                        pass++;
                        if (pass == att.Passaggio)
                        {
                            newTime = SetAttraversamento(att, sp2);
                            startDalPunto = i + 1;
                            break;
                        }
                    }
                }
            }

            if (startDalPunto >= 0)
            {
                for (int i = startDalPunto; i < Splits.Count; i++)
                {
                    //Updatate progressive time
                    Splits[i].TimeProgress -= newTime;
                }
            }
        }

        /// <summary>
        /// Marks the split as crossed and returns the time to remove: the whole leg, or TempoMax
        /// with SuperamentoMax set when the leg is longer.
        /// </summary>
        private TimeSpan SetAttraversamento(DatiAttraversamento att, DatiSplit split)
        {
            //Calcola il tempo da eliminare
            split.Attraversamento = true;
            if (split.TimeSplit > att.TempoMax)
            {
                split.SuperamentoMax = true;
                return att.TempoMax;
            }
            return split.TimeSplit;
        }

        #endregion

    }
}

/*
 * Holds one race course: its control sequence, optional per-control flags and scores, length and
 * climb, time limit, relay legs, bibs and trail points, and reads and writes all of it as a
 * "percorso" XML element. Init sizes the per-control arrays to MAX_PUNTI and must run before
 * FromXml, which uses those array lengths. ToXml writes only the first NumeroPunti entries. For
 * relays, CaricaSequenzaPuntiFrazione joins the control sequences of the leg courses named in
 * Frazioni. The trail part groups variant points by CodiceVariante, expands the groups into
 * variant strings, and builds sets of mutually differing strings to hand out to relay teams.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Evnovo;
using Evnovo.Extensions;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Definisce il tracciato di gara
    /// </summary>
    public class DatiPercorso : DatiSalvaBase
    {
        #region Dati

        /// <summary>
        /// Capacity of SequenzaPunti, LanterneObbligatorie and PuntiScore; NumeroPunti counts how
        /// many leading entries are in use, and CaricaSequenzaPuntiFrazione stops appending once it
        /// reaches this value.
        /// </summary>
        public const int MAX_PUNTI = 100;

        /// <summary>
        /// Identificativo univoco
        /// </summary>
        [SaveXml]
        public int MyId { get; set; }

        /// <summary>
        /// Nome del percorso
        /// </summary>
        [SaveXml]
        public string Nome { get; set; }

        /// <summary>
        /// Descrizione testuale del percorso
        /// </summary>
        public string Descrizione
        {
            // Descrizione has no storage of its own: reads and writes go to Nome, and only Nome
            // carries SaveXml.
            get { return Nome; }
            set { Nome = value; }
        }

        /// <summary>
        /// Lunghezza in metri del percorso come stringa
        /// </summary>
        [SaveXml(Default = "")]
        public string Lunghezza { get; set; }

        /// <summary>
        /// Lunghezza in metri del percorso
        /// </summary>
        public int LunghezzaM
        {
            get
            {
                // Reading this property rewrites Lunghezza in place, so a stored "5.200" becomes
                // "5200" before it is passed to Utils.Instance.ConvertTo with 0 as the second
                // argument.
                if (!String.IsNullOrEmpty(Lunghezza))
                {
                    Lunghezza = Lunghezza.Replace(".", "");
                    Lunghezza = Lunghezza.Replace(",", "");
                }
                return Utils.Instance.ConvertTo(Lunghezza, 0);
            }
            set
            {
                // Formatted with the invariant culture, so 5200 is stored as "5200", which the
                // getter reads back unchanged.
                Lunghezza = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}", value);
            }
        }

        /// <summary>
        /// Dislivello in metri come stringa
        /// </summary>
        [SaveXml(Default = "")]
        public string Dislivello { get; set; }

        /// <summary>
        /// Dislivelli in metri del percorso
        /// </summary>
        public int DislivelloM
        {
            get 
            {
                // Same in-place cleanup as LunghezzaM: "1.200" is stored back as "1200" before
                // conversion.
                if (!String.IsNullOrEmpty(Dislivello))
                {
                    Dislivello = Dislivello.Replace(".", "");
                    Dislivello = Dislivello.Replace(",", "");
                }
                return Utils.Instance.ConvertTo(Dislivello, 0); 
            }
            set
            {
                Dislivello = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}", value);
            }
        }

        /// <summary>
        /// Chilometri sforzo del percorso
        /// </summary>
        [SaveXml(Default = "0")]
        public double Kmsf { get; set; }

        /// <summary>
        /// Numero di punti del percorso
        /// </summary>
        [SaveXml(Default = "0")]
        public int NumeroPunti { get; set; }

        /// <summary>
        /// Sequenza dei numeri dei punti da trovare
        /// </summary>
        public int[] SequenzaPunti { get; set; }

        /// <summary>
        /// Indica se il punto ha la lanterna obbligatoria
        /// </summary>
        public bool[] LanterneObbligatorie { get; set; }

        /// <summary>
        /// Valori dei punti del percorso
        /// </summary>
        public int[] PuntiScore { get; set; }

        /// <summary>
        /// Elenco dei punti meeting point
        /// </summary>
        public List<int> MeetingPoints { get; private set; }

        /// <summary>
        /// Indica se utilizzare il tempo limite
        /// </summary>
        [SaveXml(Default="False")]
        public bool UtilizzoTempoLimite { get; set; }

        /// <summary>
        /// Tempo limite per effettuare il percorso
        /// </summary>
        [SaveXml(Default="03:00:00")]
        public TimeSpan TempoLimite { get; set; }

        /// <summary>
        /// Punti da togliere per ogni minuto fuori tempo
        /// </summary>
        [SaveXml(Default = "0")]
        public int Penalita { get; set; }

        /// <summary>
        /// Tempo minimo di partenza in minuti
        /// </summary>
        [SaveXml(Default = "0")]
        public int MinPartenza { get; set; }

        /// <summary>
        /// Definisce il corridoio di lavoro per i punti del percorso
        /// </summary>
        [SaveXml(Default = "1")]
        public int Corridoio { get; set; }

        /// <summary>
        /// Elenco dei punti con le varianti di gara trail
        /// </summary>
        public List<DatiPuntoPercorsoTrail> PuntiTrail { get; private set; }

        /// <summary>
        /// Numero di giri
        /// </summary>
        [SaveXml(Default = "1")]
        public int Giri { get; set; }

        /// <summary>
        /// Numero massimo di iscrizioni per questo percorso
        /// </summary>
        [SaveXml(Default = "0")]
        public int MaxIscrizioni { get; set; }

        /// <summary>
        /// Percorsi di frazione
        /// </summary>
        public List<String> Frazioni { get; private set; }
        /// <summary>
        /// Pettorale assegnato in automatico
        /// </summary>
        public List<int> Pettorali { get; private set; }
        /// <summary>
        /// Ultimo pettorale assegnato in automatico
        /// </summary>
        public int Pettorale { get; set; }
        /// <summary>
        /// Minimo aggiunto ai pettorali di questo percorso
        /// </summary>
        public int MinAggiunti { get; set; }
        /// <summary>
        /// Nome categoria di importazione
        /// </summary>
        public string ImportNomeCategoria { get; set; }
        /// <summary>
        /// Id della categoria di importazione
        /// </summary>
        public int ImportId { get; set; }
        /// <summary>
        /// Lista di id di percorsi di importazione
        /// </summary>
        public List<int> ImportPercorsi { get; set; }
        /// <summary>
        /// Dictionary dove tenere dati vari interni
        /// </summary>
        public Dictionary<string, object> MyData { get; private set; }

        #endregion

        #region Funzioni

        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);
            // The current array lengths, MAX_PUNTI after Init, are passed as the size to read, so
            // Init must have run before FromXml, as the XML constructor ensures by calling it
            // first.
            SequenzaPunti = GetArrayInt("SequenzaPunti", SequenzaPunti.Length, data);
            LanterneObbligatorie = GetArrayBool("LanterneObbligatorie", LanterneObbligatorie.Length, data);
            PuntiScore = GetArrayInt("PuntiScore", PuntiScore.Length, data);

            Pettorali = GetListInt("Pettorali", data);
            MeetingPoints = GetListInt("MeetingPoints", data);

            Frazioni = GetListString("Frazioni", data);

            LoadPuntiTrail(data);
        }

        public override void ToXml(System.Xml.XmlWriter writer)
        {
            // Everything is wrapped in a "percorso" element, with the base class output first and
            // the arrays and lists after it.
            writer.WriteStartElement("percorso");
            base.ToXml(writer);
            // Only the first NumeroPunti entries of each fixed-size array are written, so the
            // unused tail up to MAX_PUNTI is not saved.
            WriterArray(writer, "SequenzaPunti", SequenzaPunti, NumeroPunti);
            WriterArray(writer, "LanterneObbligatorie", LanterneObbligatorie, NumeroPunti);
            WriterArray(writer, "PuntiScore", PuntiScore, NumeroPunti);
            if (Pettorali.Count > 0) { WriterArray(writer, "Pettorali", Pettorali.ToArray(), Pettorali.Count); }
            if (MeetingPoints.Count > 0) { WriterArray(writer, "MeetingPoints", MeetingPoints.ToArray(), MeetingPoints.Count); }
            if (Frazioni.Count > 0) { WriterArray(writer, "Frazioni", Frazioni.ToArray(), Frazioni.Count); }
            SavePuntiTrail(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return Nome;
        }

        /// <summary>
        /// A new course draws its id from MyEngine.Instance.ProssimoIdPercorsi after Init has set
        /// the defaults.
        /// </summary>
        public DatiPercorso()
        {
            Init();
            MyId = MyEngine.Instance.ProssimoIdPercorsi();
        }

        /// <summary>
        /// The XML constructor does not draw a new id; Init runs first so FromXml finds the arrays
        /// and lists it needs.
        /// </summary>
        internal DatiPercorso(XmlNode node)
        {
            Init();
            FromXml(node);
        }

        /// <summary>
        /// Calcola i chilometri sforzo del percorso
        /// </summary>
        public void CalcolaKmsf()
        {
            // Length plus ten times the climb, in kilometres: 5000 m with 200 m of climb gives
            // (5000 + 2000) / 1000.0 = 7.0; dividing by 1000.0 keeps the fractional part.
            Kmsf = (LunghezzaM + (DislivelloM * 10)) / 1000.0;
        }

        /// <summary>
        /// Puntri trail per questo atleta
        /// </summary>
        /// <param name="atleta"></param>
        /// <returns></returns>
        public List<DatiPuntoPercorsoTrail> GetPuntiTrail(DatiGara gara, DatiAtleta atleta)
        {
            List<DatiPuntoPercorsoTrail> ret = new List<DatiPuntoPercorsoTrail>();
            // Outside relay mode, or when the athlete has no variant string, every trail point is
            // returned in a new list, so callers can change it without touching PuntiTrail.
            if (gara.TrailMode != Enums.TrailMode.Relay || String.IsNullOrEmpty(atleta.VarianteTrail))
            {
                ret.AddRange(PuntiTrail);
                return ret;
            }

            // The variant string holds one letter per multi-point group, lowered before
            // comparison; the n-th such group takes the letter at position n.
            string tag = atleta.VarianteTrail.ToLowerInvariant();

            List<List<DatiPuntoPercorsoTrail>> puntiVarianti = new List<List<DatiPuntoPercorsoTrail>>();
            int num = 0;
            List<DatiPuntoPercorsoTrail> puntiVariante = new List<DatiPuntoPercorsoTrail>();
            foreach (DatiPuntoPercorsoTrail p in PuntiTrail)
            {
                // A plain point, or a variant point whose code is "a" in any case, opens a new
                // group; following variant points join it, so a group is either one point or a run
                // of alternatives.
                if (!p.Variante || p.CodiceVariante.ToLowerInvariant() == "a")
                {
                    puntiVariante = new List<DatiPuntoPercorsoTrail>();
                    puntiVarianti.Add(puntiVariante);
                }
                puntiVariante.Add(p);
            }

            foreach (List<DatiPuntoPercorsoTrail> puntiVar in puntiVarianti)
            {
                // Single-point groups are always taken; in a multi-point group only the point
                // whose CodiceVariante equals the tag letter is kept, and num moves on once per
                // such group. Example: points 1, 2a, 2b, 3, 4a, 4b with tag "ba" give 1, 2b, 3,
                // 4a.
                if (puntiVar.Count == 1) { ret.Add(puntiVar[0]); }
                else if (puntiVar.Count > 1)
                {
                    foreach (var pv in puntiVar)
                    {
                        // When the tag is shorter than the number of multi-point groups, the
                        // remaining groups contribute no point.
                        if (num < tag.Length)
                        {
                            if (pv.CodiceVariante == String.Format("{0}", tag[num]))
                            {
                                ret.Add(pv);
                            }
                        }
                    }
                    num++;
                }
            }

            return ret;
        }

        /// <summary>
        /// Elenco delle varianti disponibili
        /// </summary>
        /// <returns></returns>
        public List<string> GetVariantiTrail()
        {
            // Each inner list holds the codes of one variant group; expanding them yields every
            // combination, one letter per group, e.g. groups [a,b] and [a,b,c] give aa, ab, ac,
            // ba, bb, bc.
            List<List<string>> puntiVarianti = GetVariantiPuntiTrail();

            List<string> varianti = new List<string>();
            AggiungiVariante("", varianti, puntiVarianti, 0);

            return varianti;
        }

        public int GetCombinazioniTrail()
        {
            List<List<string>> puntiVarianti = GetVariantiPuntiTrail();

            // Starts at 1, so a course without variant groups reports one combination.
            int combinazioni = 1;

            foreach (List<string> pv in puntiVarianti)
            {
                // Each group contributes its size minus one, and only when that exceeds 1: group
                // sizes 2, 3 and 4 give 1 (skipped), 2 and 3, so the result is 6.
                int num = pv.Count - 1;
                if (num > 1) { combinazioni *= num; };
            }

            return combinazioni;
        }

        /// <summary>
        /// Verifica che ogni gruppo di varianti abbia almeno tante varianti quanti sono i frazionisti
        /// </summary>
        /// <param name="frazionisti"></param>
        /// <returns></returns>
        public bool VerificaCombinazioniTrail(int frazionisti)
        {
            List<List<string>> puntiVarianti = GetVariantiPuntiTrail();

            // With no variant groups the loop does not run and the check passes.
            foreach (List<string> pv in puntiVarianti)
            {
                if (pv.Count < frazionisti)
                {
                    return false;
                }
            }

            return true;
        }

        public List<List<string>> GetVariantiTrail(int frazionisti, int staffette)
        {
            List<List<string>> ret = new List<List<string>>();

            // Each association is a list of frazionisti variant strings, one per leg; with none
            // available the result is empty.
            List<List<string>> assoc = GetAssociazionePerFrazionisti(frazionisti);
            if (assoc.Count <= 0)
            {
                return ret;
            }

            // Associations are handed out in turn and Shuffle is called again each time the list
            // is used up, so staffette = 5 with 2 associations gives 5 entries drawn in rounds of
            // two; repeated entries are the same list instances.
            assoc.Shuffle();

            int num = 0;
            for (int i = 0; i < staffette; i++)
            {
                ret.Add(assoc[num]);
                num++;
                if (num >= assoc.Count)
                {
                    assoc.Shuffle();
                    num = 0;
                }
            }

            return ret;
        }

        /// <summary>
        /// Converte il campo Frazioni nei punti da effettuare per una staffetta di questo percorso
        /// </summary>
        public void CaricaSequenzaPuntiFrazione(DatiGara gara)
        {
            // Without leg courses the existing sequence is kept; otherwise NumeroPunti is reset
            // and rebuilt from the legs, e.g. legs with 5 and 7 controls give 12.
            if (Frazioni.Count <= 0) return;
            
            NumeroPunti = 0;
            foreach (string f in Frazioni)
            {
                // Leg names that gara.GetPercorso does not resolve (null) are skipped.
                DatiPercorso percorso = gara.GetPercorso(f);
                if (percorso != null)
                {
                    for (int i = 0; i < percorso.NumeroPunti && NumeroPunti < MAX_PUNTI; i++)
                    {
                        // Controls of the legs are appended in order; controls beyond MAX_PUNTI
                        // are not added.
                        SequenzaPunti[NumeroPunti] = percorso.SequenzaPunti[i];
                        NumeroPunti++;
                    }
                }
            }
        }

        /// <summary>
        /// Restituisce un elenco di punti che comprende i punti doppi, fino ad un massimo di 65535 (multipli di 65536)
        /// </summary>
        /// <returns></returns>
        public List<int> GetPuntiConPassaggi()
        {
            List<int> ret = new List<int>();
            Dictionary<int, int> count = new Dictionary<int, int>();
            // Each control becomes its code plus 0x10000 times the number of earlier passes at the
            // same code, so sequence 31, 45, 31 yields 31, 45, 65567 (65536 + 31); values stay
            // distinct only while codes are below 0x10000.
            for (int i = 0; i < NumeroPunti; i++)
            {
                int numero = SequenzaPunti[i];
                int num;
                if (!count.TryGetValue(numero, out num)) { num = 0; }
                ret.Add((0x10000 * num) + numero);
                num++;
                count[numero] = num;
            }

            return ret;
        }

        public void CaricaTempiAlertTime(DatiAlertTime dati, DatiGara gara)
        {
            // Existing times are indexed by code before the lists are cleared, so times already
            // set survive the rebuild; codes beyond the length of Tempi are dropped, and a
            // repeated code keeps its last time.
            Dictionary<int, TimeSpan> radio = new Dictionary<int, TimeSpan>();

            for (int i = 0; i < dati.Codici.Count; i++)
            {
                if (i < dati.Tempi.Count)
                    radio[dati.Codici[i]] = dati.Tempi[i];
            }

            dati.Codici.Clear();
            dati.Tempi.Clear();

            // Codes are the encoded values from GetPuntiConPassaggi, so a repeated control matches
            // only a gara.PuntiRadio key equal to its encoded value; matches keep their earlier
            // time or get one hour.
            foreach (int codice in GetPuntiConPassaggi())
            {
                foreach (int c in gara.PuntiRadio.Keys)
                {
                    if (c == codice)
                    {
                        dati.Codici.Add(c);

                        TimeSpan ts;
                        if (radio.TryGetValue(c, out ts))
                        {
                            dati.Tempi.Add(ts);
                        }
                        else dati.Tempi.Add(new TimeSpan(1, 0, 0));
                        break;
                    }
                }
            }
            // After the loop both lists have the same length, so once FINISH_ID is appended this
            // condition holds and the finish gets a zero time, keeping Tempi aligned with Codici.
            dati.Codici.Add(DatiAlertTime.FINISH_ID);
            if ((dati.Codici.Count - 1) >= dati.Tempi.Count)
            {
                dati.Tempi.Add(new TimeSpan(0, 0, 0));
            }
        }

        #endregion

        #region Private

        void Init()
        {
            // Arrays are allocated at full capacity and the scalar defaults mirror the SaveXml
            // Default values, e.g. TempoLimite of 3 hours for "03:00:00", Corridoio and Giri of 1.
            SequenzaPunti = new int[MAX_PUNTI];
            LanterneObbligatorie = new bool[MAX_PUNTI];
            PuntiScore = new int[MAX_PUNTI];
            PuntiTrail = new List<DatiPuntoPercorsoTrail>();
            MeetingPoints = new List<int>();
            Frazioni = new List<string>();
            TempoLimite = new TimeSpan(3, 0, 0);
            UtilizzoTempoLimite = false;

            Penalita = 0;
            MinPartenza = 0;
            Pettorali = new List<int>();
            Pettorale = 0;
            Corridoio = 1;
            Giri = 1;
            MaxIscrizioni = 0;
            MyData = new Dictionary<string, object>();
        }

        void SavePuntiTrail(System.Xml.XmlWriter writer)
        {
            // With no trail points the PuntiTrail element is not written at all, and
            // LoadPuntiTrail then finds no nodes.
            if (PuntiTrail.Count <= 0) return;

            writer.WriteStartElement("PuntiTrail");

            foreach (DatiPuntoPercorsoTrail punto in PuntiTrail)
            {
                writer.WriteStartElement("Punto");
                punto.ToXml(writer);
                writer.WriteEndElement();
            }

            writer.WriteEndElement();
        }

        void LoadPuntiTrail(XmlNode data)
        {
            // Cleared first so loading again into the same object does not append duplicates; the
            // XPath is relative to the course node.
            PuntiTrail.Clear();

            var nodes = data.SelectNodes("PuntiTrail/Punto");
            foreach (XmlNode node in nodes)
            {
                DatiPuntoPercorsoTrail p = new DatiPuntoPercorsoTrail();
                p.FromXml(node);
                PuntiTrail.Add(p);
            }
        }

        /// <summary>
        /// Depth-first expansion: index selects the variant group, each code is appended to prefix,
        /// and only complete strings, built once the last group is reached, go into varianti.
        /// </summary>
        void AggiungiVariante(string prefix, List<string> varianti, List<List<string>> variantiPunti, int index)
        {
            if (variantiPunti.Count <= 0) return;

            foreach (string variante in variantiPunti[index])
            {
                string s = String.Format("{0}{1}", prefix, variante);
                
                if (index >= variantiPunti.Count - 1)
                {
                    varianti.Add(s);
                    continue;
                }
                else
                {
                    AggiungiVariante(s, varianti, variantiPunti, index + 1);
                }
            }
        }

        List<List<string>> GetVariantiPuntiTrail()
        {
            // Only variant points are collected; a new group starts at code "a", matched
            // case-sensitively here, and later codes join the current group.
            List<List<string>> puntiVarianti = new List<List<string>>();
            List<string> puntiVariante = new List<string>();
            foreach (DatiPuntoPercorsoTrail p in PuntiTrail)
            {
                if (p.Variante)
                {
                    if (p.CodiceVariante == "a")
                    {
                        puntiVariante = new List<string>();
                        puntiVarianti.Add(puntiVariante);
                    }
                    puntiVariante.Add(p.CodiceVariante);
                }
            }
            return puntiVarianti;
        }

        List<List<string>> GetAssociazionePerFrazionisti(int frazionisti)
        {
            // For combinazioniTrail rounds each full variant string is tried as the first leg of a
            // new group; GetGruppoVarianti returns null once no new group can be formed from it.
            List<string> varianti = GetVariantiTrail();

            List<List<string>> associazioni = new List<List<string>>();

            if (varianti.Count <= 0) return associazioni;

            int combinazioniTrail = GetCombinazioniTrail();

            for (int iCombinazione = 0; iCombinazione < combinazioniTrail; iCombinazione++)
            {
                foreach (string variante in varianti)
                {
                    List<string> gruppo = GetGruppoVarianti(associazioni, varianti, variante, frazionisti);
                    if (gruppo != null)
                    {
                        associazioni.Add(gruppo);
                    }
                }
            }

            return associazioni;
        }

        List<string> GetGruppoVarianti(List<List<string>> associazioni, List<string> varianti, string variante1, int frazionisti)
        {
            // Candidates differ from variante1 at every position; each further leg takes the first
            // candidate that differs at every position from the previous leg only, and that pick
            // is removed. Example: variants aa, ab, ba, bb, frazionisti 2, variante1 aa give
            // candidates [bb] and group [aa, bb].
            List<string> variantiUtilizzate = new List<string>();
            foreach (string variante in varianti)
            {
                if (VarianteCompatibile(variante1, variante))
                {
                    variantiUtilizzate.Add(variante);
                }
            }

            do
            {
                List<string> gruppo = new List<string>();
                string varianteP = variante1;
                gruppo.Add(varianteP);

                for (int i = 1; i < frazionisti; i++)
                {
                    foreach (string sizeV in variantiUtilizzate)
                    {
                        if (VarianteCompatibile(sizeV, varianteP))
                        {
                            gruppo.Add(sizeV);
                            varianteP = sizeV;
                            break;
                        }
                    }
                    variantiUtilizzate.Remove(varianteP);
                }
                // A complete group already in associazioni is discarded and the attempt repeats
                // with the reduced candidates; null is returned once fewer than frazionisti
                // candidates remain.
                if (gruppo.Count == frazionisti)
                {
                    if (!EsisteGruppoVariante(associazioni, gruppo)) return gruppo;
                }
            } while (variantiUtilizzate.Count >= frazionisti);

            return null;
        }

        bool VarianteCompatibile(string s1, string s2)
        {
            // Compatible means no position holds the same letter: "ab" and "ba" are compatible,
            // "ab" and "bb" are not; s2 must be at least as long as s1, and an empty s1 is
            // compatible with anything.
            for (int i = 0; i < s1.Length; i++)
            {
                if (s1[i] == s2[i])
                    return false;
            }
            return true;
        }

        bool EsisteGruppoVariante(List<List<string>> associazioni, List<string> variante)
        {
            foreach (List<string> compl in associazioni)
            {
                // A group counts as existing only when every position matches an existing group;
                // the comparison assumes both groups have the same length, frazionisti.
                int num = 0;
                for (int i = 0; i < compl.Count; i++)
                {
                    if (variante[i] == compl[i]) num++;
                }
                if (num == variante.Count) return true;
            }
            return false;
        }
        #endregion
    }
}

/*
 * Holds the program's option settings as one object and converts them to and from an XML "opzioni"
 * element. Most settings are auto-properties tagged [SaveXml] and are left to the DatiSalvaBase
 * base calls. The four collections without the tag (FileRecenti, Extra, Colonne, ElencoServer) are
 * read and written by the FromXml and ToXml overrides, each time after the base call. The
 * constructor gives many properties a default and leaves the rest at their type's zero value, so
 * an object is usable before any XML is loaded. UtenteFiso and PswFiso keep only the result of
 * Encrypt in private stored properties.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Xml;
using Obterex.Engine;
using Obterex.Engine.Attributes;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// [OPZIONI] di Salvataggio delle Opzioni del Programma.
    /// </summary>
    public class DatiOpzioni : DatiSalvaBase
    {
        /// <summary>
        /// Abilita l'associazione coi file di tipo osi e osiz.
        /// </summary>
        [SaveXml]
        public bool AssociazioneFile { get; set; }

        /// <summary>
        /// Abilita il salvataggio automatico alla chiusura del programma.
        /// </summary>
        [SaveXml]
        public bool SalvataggioAutomatico { get; set; }

        /// <summary>
        /// Abilita il salvataggio automatico dopo un congruo intervallo di tempo.
        /// </summary>
        [SaveXml]
        public bool SalvataggioTimer { get; set; }

        [SaveXml]
        public bool SalvataggioNoZip { get; set; }

        /// <summary>
        /// Abilita il salvataggio automatico tramite questo intervallo di tempo.
        /// </summary>
        [SaveXml]
        public int SalvataggioTempo { get; set; }

        /// <summary>
        /// Percorso da cui prendere i letture per una importazione Automatica
        /// </summary>
        [SaveXml]
        public string PercorsoCrono { get; set; }

        [SaveXml]
        public bool ObbligTessera { get; set; }

        [SaveXml]
        public bool ObbligNazione { get; set; }

        [SaveXml]
        public bool ObbligPercorso { get; set; }

        [SaveXml]
        public bool UsaStampaPDF { get; set; }

        [SaveXml]
        public bool ApriFileDopoCreazione { get; set; }

        [SaveXml]
        public bool CreaGrigliaPDF { get; set; }

        [SaveXml]
        public bool UnaCategoriaPerPagina { get; set; }

        [SaveXml]
        public bool StampaPunteggiGaraChiusa { get; set; }

        [SaveXml]
        public bool ApriFileAllaPartenza { get; set; }

        [SaveXml]
        public bool IncludiElenchiNelFileDiGara { get; set; }

        [SaveXml]
        public bool VisualizzaLicenza { get; set; }

        [SaveXml]
        public bool VisualizzaLicenza33 { get; set; }

        [SaveXml]
        public bool VisualizzaBannerUlt { get; set; }

        [SaveXml]
        public bool VisualizzaAvviso400 { get; set; }

        [SaveXml]
        public bool VisualizzaAvviso400_01 { get; set; }

        [SaveXml]
        public bool Reset400 { get; set; }

        [SaveXml]
        public bool VisualizzaPrivacy { get; set; }

        /// <summary>
        /// Carries no [SaveXml], so it is persisted only by FromXml and ToXml as a fixed array of 4
        /// entries. The constructor fills it with 4 empty strings, and FromXml reads it back with
        /// the same size 4.
        /// </summary>
        public string[] FileRecenti { get; set; }

        [SaveXml]
        public bool RicevutaStandard { get; set; }

        [SaveXml]
        public bool RicevutaFirmaPersonalizzata { get; set; }

        [SaveXml]
        public bool EliminaDoppiaPunzonatura { get; set; }

        [SaveXml]
        public bool AbilitaAggiornamento { get; set; }

        [SaveXml]
        public bool ModalitaSlaveManuale { get; set; }

        [SaveXml]
        public bool StampaMarcaDaBollo { get; set; }

        [SaveXml]
        public double LimiteMarcaDaBollo { get; set; }

        [SaveXml]
        public double QuotaMarcaDaBollo { get; set; }

        [SaveXml]
        public bool AggiungiMarcaDaBollo { get; set; }

        [SaveXml]
        public bool StampaEsenzioneBollo { get; set; }

        [SaveXml]
        public bool StampaBandiera { get; set; }

        [SaveXml]
        public bool StampaAnno { get; set; }

        [SaveXml]
        public bool StampaDatiCategoria { get; set; }

        [SaveXml]
        public int PosizioniPodio { get; set; }

        [SaveXml]
        public bool OrdinaListaX10 { get; set; }

        [SaveXml]
        public bool PdfEncodeASCII85 { get; set; }

        [SaveXml]
        public bool StampaPercorso { get; set; }

        [SaveXml]
        public bool EliminaVacantiPartenza { get; set; }

        [SaveXml]
        public bool SequenzaDaControllare { get; set; }

        /// <summary>
        /// Se impostato a false lascia in bianco i dati della classifica se il concorrente non è arrivato
        /// </summary>
        [SaveXml]
        public bool StampaMinutiMancanti { get; set; }

        [SaveXml]
        public bool NonStampareCatVuote { get; set; }

        [SaveXml]
        public bool AutoCompletamento { get; set; }

        [SaveXml]
        public int LivelliBackup { get; set; }

        [SaveXml]
        public bool VisualizzaContributo { get; set; }

        [SaveXml]
        public bool VisualizzaContributo33 { get; set; }

        [SaveXml]
        public int PosizioniValideGSS { get; set; }

        [SaveXml]
        public bool StampaFirmaSocieta { get; set; }

        [SaveXml]
        public bool StampaParzialiStaffette { get; set; }

        /// <summary>
        /// Not tagged for the base serializer. ToXml writes it only when it has at least one
        /// element, and FromXml rebuilds it through GetListInt.
        /// </summary>
        public List<int> Extra { get; set; }

        /// <summary>
        /// The user's chosen column names. When it is null or empty, GetColonneSelezionate falls
        /// back to a default selection instead of returning nothing.
        /// </summary>
        public List<string> Colonne { get; set; }

        /// <summary>
        /// Written by ToXml only when non-empty and restored by FromXml through GetListString. The
        /// constructor starts it as an empty list.
        /// </summary>
        public List<string> ElencoServer { get; set; }

        [SaveXml]
        public string UtenteFiso
        {
            // Each read passes the stored FSData2 text to Decrypt with the same literal key used
            // by the setter, so the plain value exists only transiently.
            get { return this.Decrypt(this.FSData2, "osiffiso"); }
            // Assigning replaces FSData2 with the Encrypt result, so only the transformed text
            // ends up in the saved options.
            set { this.FSData2 = this.Encrypt(value, "osiffiso"); }
        }
        /// <summary>
        /// Private, yet tagged [SaveXml], so the encrypted form is the one persisted. The
        /// constructor starts it as an empty string rather than null.
        /// </summary>
        [SaveXml]
        private string FSData2 { get; set; }

        public string PswFiso
        {
            // Same scheme as UtenteFiso, but backed by FSData1 with the same key. PswFiso itself
            // has no [SaveXml], so it reaches the file only through FSData1.
            get { return this.Decrypt(this.FSData1, "osiffiso"); }
            set { this.FSData1 = this.Encrypt(value, "osiffiso"); }
        }
        /// <summary>
        /// The only persisted copy of PswFiso's value, stored as Encrypt output. The constructor
        /// sets it to an empty string.
        /// </summary>
        [SaveXml]
        private string FSData1 { get; set; }

        [SaveXml]
        public bool StampaPuntiParzialiGSS { get; set; }

        [SaveXml]
        public string DefaultArchivio { get; set; }

        [SaveXml]
        public bool MostraAvvertimenti { get; set; }

        /// <summary>
        /// Abilita il Web server
        /// </summary>
        [SaveXml]
        public bool EnableWebServer { get; set; }

        /// <summary>
        /// porta di ascolto del Web server
        /// </summary>
        [SaveXml]
        public int WebServerPort { get; set; }

        /// <summary>
        /// Abilita il server
        /// </summary>
        [SaveXml]
        public bool EnableServer { get; set; }

        /// <summary>
        /// porta di ascolto del server
        /// </summary>
        [SaveXml]
        public int ServerPort { get; set; }

        /// <summary>
        /// Se impostato a true ricarica sempre dalla callero i dati anche se il concorrente è già presente nel programma
        /// </summary>
        [SaveXml]
        public bool RicaricaCallero { get; set; }

        /// <summary>
        /// Indica se si vuole stampare il valore dei decimi
        /// </summary>
        [SaveXml]
        public bool StampaDecimi { get; set; }

        /// <summary>
        /// Indica se si desidera visualizzare i decimi di secondo anche nei settori della trail
        /// </summary>
        [SaveXml]
        public bool DecimiTrail { get; set; }

        [SaveXml]
        public DateTime BLUpdate { get; set; }

        [SaveXml]
        public DateTime USUpdate { get; set; }

        /// <summary>
        /// Indica se si vuole stampare le griglie minuti nella stessa pagina
        /// </summary>
        [SaveXml]
        public bool StampaGrigliaMinutiStessaPagina { get; set; }

        /// <summary>
        /// Indica la modalita di stampa della griglia partenza
        /// </summary>
        [SaveXml]
        public TypeStampaPartenza ModStampaPartenza { get; set; }

        /// <summary>
        /// Se impostato a true permette di stampare le classifiche ludico e non le strade
        /// </summary>
        [SaveXml]
        public bool StampaClassificaLudico { get; set; }

        [SaveXml]
        public bool MostraMessaggioLudico { get; set; }

        [SaveXml]
        public bool MostraMessaggioCallero5 { get; set; }

        [SaveXml]
        public bool MostraMessaggioSalvataggioAuto { get; set; }

        [SaveXml]
        public bool IscrizioneMVP2 { get; set; }
        /// <summary>
        /// Read-only mirror of IscrizioneMVP2. Callers read the flag here, while the stored and
        /// settable value is IscrizioneMVP2, which the constructor sets to true.
        /// </summary>
        public bool IscrizioneMVP { get { return this.IscrizioneMVP2; } }

        [SaveXml]
        public bool MostraMessaggioMVP { get; set; }

        [SaveXml]
        public bool MostraPercorsoCompleto { get; set; }

        [SaveXml]
        public bool StampaIscrittiTutteLeGareMD { get; set; }

        [SaveXml]
        public bool ControlloIscrizioneCat { get; set; }

        [SaveXml]
        public bool IscrizioneAutoCat { get; set; }

        [SaveXml]
        public TypeIscrizioniFocus IscrizioneFocus { get; set; }

        [SaveXml]
        public string IntestazioneRicevutaTer { get; set; }

        [SaveXml]
        public bool DescrizionePuntiTer { get; set; }

        [SaveXml]
        public bool StampaDirettaTer { get; set; }

        [SaveXml]
        public bool StampaEtichettaVerticale { get; set; }

        [SaveXml]
        public bool IscrizioneRFID { get; set; }

        [SaveXml]
        public TypeOrdineStampaGriglia OrdineStampaGrigliaSocieta { get; set; }

        [SaveXml]
        public TypeOrdineStampa OrdineStampaGriglia { get; set; }

        [SaveXml]
        public bool ScaricaVersioniBeta { get; set; }

        [SaveXml]
        public TypeStampaAnno StampaAnnoMode { get; set; }

        [SaveXml]
        public bool ControlloCardDoppia { get; set; }

        [SaveXml]
        public bool EscludiSJ { get; set; }

        [SaveXml]
        public string TestoPersonalizzatoRicevuta { get; set; }

        [SaveXml]
        public bool StampaTotIscritti { get; set; }

        [SaveXml]
        public bool StampaNazioneSocieta { get; set; }

        [SaveXml]
        public int MinScoreTeamPunti { get; set; }

        [SaveXml]
        public bool PermettiScoreTeamIncompleti { get; set; }

        [SaveXml]
        public ModNomiSocieta ModificaNomiSocieta { get; set; }

        [SaveXml]
        public bool AvvisoRicalcoloMultidays { get; set; }

        [SaveXml]
        public bool TrailControlloSequenza { get; set; }

        [SaveXml]
        public bool TrailAbilitaStampeClass { get; set; }

        [SaveXml]
        public bool StampaGrigliaCard2 { get; set; }

        [SaveXml]
        public bool ClassStaffettaLancio { get; set; }

        [SaveXml]
        public bool AutoMergeCard { get; set; }

        [SaveXml(Default = "True")]
        public bool CreaPuntiRadioAuto { get; set; }

        [SaveXml]
        public bool News1 { get; set; }

        [SaveXml]
        public int NewsUltimate4 { get; set; }

        [SaveXml]
        public int LastNewsYoutube { get; set; }

        [SaveXml(Default = "True")]
        public bool InvertiNomeCognome { get; set; }

        [SaveXml]
        public PettoraliStaffetta PettoraliStaffetta { get; set; }

        [SaveXml]
        public bool SJCrono { get; set; }

        [SaveXml]
        public DateTime AggiornamentoCertificati { get; set; }

        [SaveXml]
        public bool ControlloCertificato { get; set; }

        [SaveXml]
        public bool StampaUnicode { get; set; }

        #region Metodi
        /// <summary>
        /// Lista completa di tutte le colonne
        /// </summary>
        /// <returns></returns>
        public List<string> GetListaColonneCompleta()
        {
            // A new list is built on every call, so a caller can modify the result without
            // affecting later calls. It holds 34 names: 24 named columns plus Gara1 to Gara10.
            return new List<string>()
                {
                    "Pettorale", "Tessera", "Cognome", "Nome", "Data", "CalleRo","CalleRo2", "Noleggio Card", "Noleggio 1", "Noleggio 2", "Noleggio 3", 
                    "Nazione", "Società", "Categoria", "Percorso", "Situazione", "Quota", "Pagato", "TempoPartenza", 
                    "GSSIndividuale", "P/T", "F/M", "WREid", "Variante",
                    "Gara1", "Gara2", "Gara3", "Gara4", "Gara5", "Gara6", "Gara7", "Gara8", "Gara9", "Gara10"
                };
        }

        /// <summary>
        /// Lista delle colonne selezionate dall'utente
        /// </summary>
        /// <returns></returns>
        public List<string> GetColonneSelezionate()
        {
            // Reads the Colonne list of the engine's shared Opzioni instance, not this object's
            // own Colonne. The result therefore reflects the options held by MyEngine.Instance.
            List<string> coll = MyEngine.Instance.Opzioni.Colonne;
            // When that list is null, the defaults go into a fresh list that is returned but not
            // stored back, so the next call builds it again.
            if (coll == null) coll = new List<string>();
            // When the list exists but is empty, the 21 default names below are added to that same
            // list. The engine's options then keep them for later calls and for ToXml.
            if (coll.Count <= 0)
            {
                // Every default name also appears in GetListaColonneCompleta. The default set
                // omits CalleRo2, the three numbered Noleggio entries, and the columns from
                // Situazione to Variante.
                coll.Add("Pettorale");
                coll.Add("Tessera");
                coll.Add("Cognome");
                coll.Add("Nome");
                coll.Add("Data");
                coll.Add("CalleRo");
                coll.Add("Noleggio Card");
                coll.Add("Nazione");
                coll.Add("Società");
                coll.Add("Categoria");
                coll.Add("Percorso");
                coll.Add("Gara1");
                coll.Add("Gara2");
                coll.Add("Gara3");
                coll.Add("Gara4");
                coll.Add("Gara5");
                coll.Add("Gara6");
                coll.Add("Gara7");
                coll.Add("Gara8");
                coll.Add("Gara9");
                coll.Add("Gara10");
            }
            // May be the same list object that Opzioni holds, so changes made by the caller affect
            // the stored options.
            return coll;
        }

        /// <summary>
        /// Metodo che ritorna il tempo di salvataggio in millisecondi
        /// </summary>
        /// <returns></returns>
        public int GetTempoSalvataggioMS()
        {
            // SalvataggioTempo is in minutes. With the default of 5 this gives 5 × 60000 = 300000
            // ms. The product is computed in int, so values above 35791 minutes do not fit and
            // wrap around.
            return (this.SalvataggioTempo * 60000);
        }
        #endregion

        #region DatiSalvaBase
        /// <summary>
        /// Converte un XmlNode in strutture dati del programma.
        /// </summary>
        /// <param name="data">XmlNode da cui leggere i dati.</param>
        public override void FromXml(XmlNode data)
        {
            // The base call comes first and handles the [SaveXml] members. The lines below then
            // overwrite the four untagged collections from the same node.
            base.FromXml(data);
            // The size 4 matches the four slots created by the constructor, so the recent-files
            // array keeps the same length after loading.
            this.FileRecenti = DatiSalvaBase.GetArrayString("FileRecenti", 4, data);
            this.Extra = DatiSalvaBase.GetListInt("Extra", data);
            this.Colonne = DatiSalvaBase.GetListString("Colonne", data);
            this.ElencoServer = DatiSalvaBase.GetListString("ElencoServer", data);
        }

        /// <summary>
        /// Converte le strutture dati del programma in un nodo Xml.
        /// </summary>
        /// <param name="writer">Istanza di XmlWriter su cui chiamare il metodo WriteNode.</param>
        public override void ToXml(XmlWriter writer)
        {
            // Everything the base class writes, plus the collections, is nested inside this
            // element, which is closed last.
            writer.WriteStartElement("opzioni");
            base.ToXml(writer);
            // Always written, with its current length, even when every entry is empty.
            DatiSalvaBase.WriterArray(writer, "FileRecenti", this.FileRecenti, this.FileRecenti.Length);
            // Skipped when the list is empty, so an empty Extra leaves no element in the XML.
            if (this.Extra.Count > 0) DatiSalvaBase.WriterArray(writer, "Extra", this.Extra.ToArray(), this.Extra.Count);
            // Colonne is written only when it is non-null and has entries. An empty selection is
            // therefore not saved, and GetColonneSelezionate supplies the defaults after
            // reloading.
            if (this.Colonne != null && this.Colonne.Count > 0) DatiSalvaBase.WriterArray(writer, "Colonne", this.Colonne.ToArray(), this.Colonne.Count);
            // Like Extra, it is omitted when empty.
            if (this.ElencoServer.Count > 0) DatiSalvaBase.WriterArray(writer, "ElencoServer", this.ElencoServer.ToArray(), this.ElencoServer.Count);
            // Must follow every write above so that all option data stays inside "opzioni".
            writer.WriteEndElement();
        }
        #endregion

        #region Costruttore

        public DatiOpzioni()
        {
            // Four empty entries, so FileRecenti.Length in ToXml is 4 before any file has been
            // opened.
            this.FileRecenti = new string[] { "", "", "", "" };
            this.AssociazioneFile = false;
            this.SalvataggioAutomatico = true;
            this.SalvataggioTimer = false;
            // In minutes, and read through GetTempoSalvataggioMS.
            this.SalvataggioTempo = 5;
            this.SalvataggioNoZip = false;
            this.RicevutaStandard = true;
            this.AbilitaAggiornamento = true;
            this.ModalitaSlaveManuale = true;
            this.EliminaDoppiaPunzonatura = true;
            this.VisualizzaLicenza = true;
            this.VisualizzaLicenza33 = true;
            this.VisualizzaBannerUlt = true;
            this.VisualizzaPrivacy = true;
            this.VisualizzaAvviso400 = true;
            this.VisualizzaAvviso400_01 = true;
            this.Reset400 = false;
            this.AggiungiMarcaDaBollo =  true;
            this.StampaMarcaDaBollo = false;
            this.LimiteMarcaDaBollo = 77.47;
            this.QuotaMarcaDaBollo = 2.00;
            this.StampaEsenzioneBollo = true;
            this.StampaBandiera = true;
            this.StampaAnno = true;
            this.StampaDatiCategoria = true;
            this.PosizioniPodio = 3;
            this.OrdinaListaX10 = true;
            this.PdfEncodeASCII85 = true;
            this.StampaPercorso = true;
            this.EliminaVacantiPartenza = false;
            this.SequenzaDaControllare = true;
            this.StampaMinutiMancanti = true;
            this.NonStampareCatVuote = true;
            this.AutoCompletamento = true;
            this.VisualizzaContributo = true;
            this.VisualizzaContributo33 = true;
            this.PosizioniValideGSS = 3;
            // Extra and ElencoServer start as empty lists, which ToXml expects when it reads their
            // Count.
            this.Extra = new List<int>();
            this.LivelliBackup = 10;
            this.StampaFirmaSocieta = false;
            this.StampaParzialiStaffette = true;
            this.StampaPuntiParzialiGSS = false;
            // Set directly rather than through the PswFiso and UtenteFiso setters, so no Encrypt
            // call runs during construction.
            this.FSData1 = "";
            this.FSData2 = "";
            this.DefaultArchivio = "ITA";
            this.MostraAvvertimenti = true;
            this.EnableWebServer = false;
            this.EnableServer = false;
            this.WebServerPort = 8080;
            this.ServerPort = 2020;
            this.RicaricaCallero = true;
            this.StampaDecimi = false;
            this.DecimiTrail = false;
            this.BLUpdate = new DateTime(2000, 1, 1);
            this.USUpdate = new DateTime(2000, 1, 1);
            this.StampaGrigliaMinutiStessaPagina = false;
            this.ModStampaPartenza = TypeStampaPartenza.Intestazione;
            this.StampaClassificaLudico = true;
            this.MostraMessaggioLudico = true;
            this.MostraMessaggioCallero5 = true;
            this.MostraMessaggioSalvataggioAuto = true;
            this.IscrizioneMVP2 = true;
            this.MostraMessaggioMVP = true;
            this.ElencoServer = new List<string>();
            this.MostraPercorsoCompleto = true;
            this.ControlloIscrizioneCat = false;
            this.IscrizioneAutoCat = false;
            this.IscrizioneFocus = TypeIscrizioniFocus.Cognome;
            this.IntestazioneRicevutaTer = "Ricevuta";
            this.DescrizionePuntiTer = false;
            this.StampaDirettaTer = false;
            this.IscrizioneRFID = false;
            this.StampaEtichettaVerticale = false;
            this.OrdineStampaGrigliaSocieta = TypeOrdineStampaGriglia.Tempo;
            this.ScaricaVersioniBeta = false;
            this.StampaAnnoMode = TypeStampaAnno.Anno;
            this.ControlloCardDoppia = true;
            this.EscludiSJ = false;
            this.TestoPersonalizzatoRicevuta = "";
            this.StampaTotIscritti = false;
            this.StampaNazioneSocieta = true;
            this.MinScoreTeamPunti = 0;
            this.PermettiScoreTeamIncompleti = false;
            this.ModificaNomiSocieta = ModNomiSocieta.AbbreviaMaiuscolo;
            // These assignments omit "this." but set the same instance properties as the lines
            // above.
            PettoraliStaffetta = PettoraliStaffetta.Numero;
            AvvisoRicalcoloMultidays = true;
            TrailControlloSequenza = false;
            StampaGrigliaCard2 = false;
            ClassStaffettaLancio = true;
            AutoMergeCard = false;
            News1 = false;
            CreaPuntiRadioAuto = true;
            NewsUltimate4 = 10;
            LastNewsYoutube = 0;
            SJCrono = true;
            ControlloCertificato = false;
            InvertiNomeCognome = false;
        }

        #endregion
    }
}

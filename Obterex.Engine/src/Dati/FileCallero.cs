using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using Evnovo.Xml;
using Obterex.Engine.Attributes;


namespace Obterex.Engine.Dati
{
    /// <summary>
    /// CalleRo readout file: port and print settings, manual changes and readout data under a
    /// "Program" root.
    /// </summary>
    public class FileCallero : DatiSalvaBase
    {
        private const string PROGRAMNAME_CALLERO = "EVNOVO OBTEREX CALLERO";
        private const string PROGRAMVER_CALLERO = "230";

        [SaveXml]
        public string Port { get; set; }

        [SaveXml]
        public string BaudRate { get; set; }

        [SaveXml]
        public string NomeFileDati { get; set; }

        [SaveXml]
        public string NomeFileObterex { get; set; }

        [SaveXml]
        public bool UsaFileObterex { get; set; }

        [SaveXml]
        public bool UsaTempoObterex { get; set; }

        [SaveXml]
        public TimeSpan TempoPartenza { get; set; }

        [SaveXml]
        public bool UsaStampante { get; set; }

        [SaveXml]
        public string Stampante { get; set; }

        [SaveXml]
        public short TipoPagina { get; set; }

        [SaveXml]
        public bool CalcolaTempi { get; set; }

        [SaveXml]
        public bool UseOldProtocol { get; set; }

        [SaveXml]
        public int ProgMod { get; set; }

        [SaveXml]
        public int Giorno { get; set; }

        [SaveXml]
        public bool UsaWebServer { get; set; }

        [SaveXml]
        public string Backup1 { get; set; }

        [SaveXml]
        public string Backup2 { get; set; }

        [SaveXml]
        public bool AvvisaErroreBackup { get; set; }

        [SaveXml(Default = "0")]
        public int ProveCont { get; set; }

        public string NomeFile { get; set; }

        /// <summary>
        /// Elenco dei dati importati dal CalleRo
        /// </summary>
        public List<DatiSITempi> Dati = new List<DatiSITempi>();

        /// <summary>
        /// Lista delle modifiche apportate manualmente
        /// </summary>
        public List<DatiModifica> Modifiche = new List<DatiModifica>();

        public FileCallero()
        {
            Reset();
        }

        /// <summary>
        /// Reset di tutti i dati
        /// </summary>
        public virtual void Reset()
        {
            Port = "";
            BaudRate = "38400";
            UseOldProtocol = false;
            UsaFileObterex = false;
            UsaTempoObterex = false;
            UsaWebServer = false;
            NomeFileObterex = "";
            TipoPagina = 1;
            UsaStampante = false;
            Stampante = "";
            TempoPartenza = new TimeSpan(10, 0, 0);
            // Dati gets a new list but Modifiche is left as it is; ApriFile clears it explicitly.
            Dati = new List<DatiSITempi>();
            ProgMod = 1;
            Giorno = 1;
            NomeFile = "";
            Backup1 = "";
            Backup2 = "";
            AvvisaErroreBackup = false;
            ProveCont = 0;
        }

        /// <summary>
        /// Salva il file con i dati caricati, le impostazioni e le
        /// modifiche apportate.
        /// </summary>
        /// <param name="percorsofile">Percorso del file da salvare</param>
        public virtual void SalvaFile(string percorsofile)
        {
            SalvaFile(percorsofile, PROGRAMNAME_CALLERO, PROGRAMVER_CALLERO);
        }

        /// <summary>
        /// Salva il file con i dati caricati, le impostazioni e le
        /// modifiche apportate.
        /// </summary>
        /// <param name="percorsofile">Percorso del file da salvare</param>
        public void SalvaFile(string percorsofile, string programName, string programVer)
        {
            NomeFile = percorsofile;
            // The writer is closed only at the end; an exception while writing leaves it unclosed.
            XmlWriter writer = GetWriter(percorsofile);
            writer.WriteStartDocument(true);
            writer.WriteStartElement("Program");
            writer.WriteAttributeString("type", programName);
            writer.WriteAttributeString("version", programVer);
            ToXml(writer);

            writer.WriteStartElement("mods");
            foreach (var item in Modifiche)
            {
                item.ToXml(writer);
            }
            writer.WriteEndElement();

            // Readout entries are written directly under "Program" after "mods", matching the
            // "Program/CalleRo" path read back.
            foreach (var item in Dati)
            {
                item.ToXml(writer);
            }
            writer.WriteEndElement();
            writer.WriteEndDocument();
            writer.Close();
        }

        /// <summary>
        /// Apre un file con i dati degli atleti, impostazioni delle opzioni
        /// e modifiche manuali dei tempi.
        /// </summary>
        /// <param name="file">Percorso del file da aprire</param>
        public virtual void ApriFile(string file)
        {
            ApriFile(file, PROGRAMNAME_CALLERO, PROGRAMVER_CALLERO);
        }

        /// <summary>
        /// Apre un file con i dati degli atleti, impostazioni delle opzioni
        /// e modifiche manuali dei tempi.
        /// </summary>
        /// <param name="file">Percorso del file da aprire</param>
        public void ApriFile(string file, string programName, string programVer)
        {
            NomeFile = file;
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            var node = doc.SelectSingleNode("Program");
            // Type and version must match exactly; a file with another program type is refused
            // before any setting is loaded.
            if (XmlLib.GetAttr(node, "type") != programName)
            {
                throw new Exception("File non riconosciuto.");
            }
            
            var version = XmlLib.GetAttr(node, "version");
            // For CalleRo files only, version "200" is accepted as the current version.
            if (programVer == PROGRAMVER_CALLERO && version == "200")
            {
                version = PROGRAMVER_CALLERO;
            }
            if (version != programVer)
            {
                throw new Exception("File creato con una versione non compatibile.");
            }

            FromXml(node);
            Modifiche.Clear();

            foreach (XmlNode subNode in doc.SelectNodes("Program/mods/mod"))
            {
                Modifiche.Add(new DatiModifica(subNode));
            }

            Dati.Clear();
            foreach (XmlNode subNode in doc.SelectNodes("Program/CalleRo"))
            {
                DatiSITempi dt = new DatiSITempi();
                dt.FromXml(subNode);
                Dati.Add(dt);
            }
        }

        /// <summary>
        /// Funzione per l'elaborazione della posizione in classifica.
        /// </summary>
        /// <param name="tempi">Dati dell'atleta</param>
        public string GetPositione(DatiSITempi tempi)
        {
            if (tempi == null)
            {
                return "";
            }

            int pos = 1;
            int tot = 0;
            foreach (var dato in Dati)
            {
                // Compared by reference, so the athlete counts once in tot and never against
                // itself.
                if (tempi == dato)
                {
                    tot++;
                    continue;
                }

                if (tempi.Categoria != dato.Categoria)
                {
                    continue;
                }

                tot++;

                if (!CambiaPosizione(tempi, dato))
                {
                    continue;
                }
                // Each category member ranked ahead raises the position by one; ties on everything
                // leave both at the same position.
                pos++;
            }

            if (tempi.Stato != "CLA")
            {
                return String.Format("-/{0}", tot);
            }

            return String.Format("{0}/{1}", pos, tot);
        }

        /// <summary>
        /// Funzione di confronto per verificare se l'atleta delle informazioni passate
        /// sia prima dell'altro atleta come valore della posizione
        /// </summary>
        private bool CambiaPosizione(DatiSITempi tempi, DatiSITempi tempi2)
        {
            // Status ranks first: CLA before ERR before MAN before any other value.
            int state = GetIdStato(tempi);
            int state2 = GetIdStato(tempi2);

            if (state < state2)
            {
                return false;
            }

            if (state > state2)
            {
                return true;
            }

            if (tempi.Punti != tempi2.Punti)
            {
                // Fewer points rank behind more points; time decides only on equal points, the
                // longer final time ranking behind.
                return tempi.Punti < tempi2.Punti;
            }

            return tempi.TempoFinale > tempi2.TempoFinale;
        }

        private int GetIdStato(DatiSITempi tempi)
        {
            switch (tempi.Stato)
            {
                case "CLA":
                    return 1;
                case "ERR":
                    return 2;
                case "MAN":
                    return 3;
            }
            return 4;
        }

    }
}

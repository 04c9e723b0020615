using System;
using System.Collections.Generic;

using Evnovo.Xml;
using System.Xml;

namespace Evnovo.Nations
{
    using System.Drawing;
    using System.IO;

    public class NationsManager
    {
        /// <summary>
        /// Created during type initialization, so the override folder is read once. Later changes
        /// to it are not picked up.
        /// </summary>
        static public NationsManager Instance = new NationsManager();

        public Dictionary<String, Image> OverrideFlags { get; private set; }
        public Dictionary<String, Image> OverrideBigFlags { get; private set; }

        /// <summary>
        /// Returns a List of Nations, with data (normals and
        /// for each sport-Olimpic)
        /// </summary>
        /// <returns></returns>
        public List<DatiNazione> GetNazioniISO()
        {
            // Each call parses the resource again and returns new objects, so callers may change
            // the list freely.
            return CaricaNazioni("Evnovo.Nations.xml.Nations.xml", TipoBandiera.Nazione);
        }

        /// <summary>
        /// Returns a List of Regions, with data 
        /// for each sport-Olimpic)
        /// </summary>
        /// <returns></returns>
        public List<DatiNazione> GetRegioni()
        {
            return CaricaNazioni("Evnovo.Nations.xml.Regions.xml", TipoBandiera.Regione);

        }

        /// <summary>
        /// Returns a List of all Regions and Nation in the world
        /// </summary>
        /// <returns></returns>
        public List<DatiNazione> GetAll()
        {
            List<DatiNazione> nazioni = GetNazioniISO();
            // Nations come first, then regions. Entries are not deduplicated, so the same A2 can
            // appear twice.
            nazioni.AddRange(GetRegioni());
            return nazioni;
        }

        private NationsManager()
        {
            OverrideFlags = new Dictionary<string, Image>();
            OverrideBigFlags = new Dictionary<string, Image>();
            OpenOverrideFlags();
        }
        private XmlDocument OpenResourceXml(string resname)
        {
            return XmlLib.OpenResourceXml(System.Reflection.Assembly.GetExecutingAssembly(), resname);
        }
        private List<DatiNazione> CaricaNazioni( string resname, TipoBandiera tipo)
        {
            List<DatiNazione> nazioni = new List<DatiNazione>();
            XmlDocument doc = OpenResourceXml(resname);
            // Controllo se il documento XML è caricato
            if (doc == null)
                return nazioni;

            // Itero su tutti i nodi
            foreach (XmlNode curNode in doc.SelectNodes("ns/n"))
            {
                DatiNazione naz = new DatiNazione();

                // Missing attributes become 0 or an empty string rather than failing.
                naz.IsoN = XmlLib.GetAttr(curNode, "NU", 0);
                naz.IsoA2 = XmlLib.GetAttr(curNode, "A2", "");
                naz.IsoA3 = XmlLib.GetAttr(curNode, "A3", "");
                naz.IOC = XmlLib.GetAttr(curNode, "I", "");
                naz.FIFA = XmlLib.GetAttr(curNode, "F", "");
                naz.IOF = XmlLib.GetAttr(curNode, "O", "");
                naz.Nome = XmlLib.GetAttr(curNode, "IT", "");
                naz.NomeEN = XmlLib.GetAttr(curNode, "EN", "");
                naz.Tipo = tipo;

                // The membership flags are read only for regions; for nations they stay false.
                if (tipo == TipoBandiera.Regione)
                {
                    naz.RegioneITA = XmlLib.GetAttr(curNode, "ITA", false);
                    naz.ArgeAlp = XmlLib.GetAttr(curNode, "ALP", false);
                    naz.AlpeAdria = XmlLib.GetAttr(curNode, "AAD", false);
                    naz.RegioneESP = XmlLib.GetAttr(curNode, "ESP", false);
                    naz.RegioneGBR = XmlLib.GetAttr(curNode, "GBR", false);
                }
                nazioni.Add(naz);
            }
            return nazioni;
        }

        private Image LoadExternalFile(string file)
        {
            // Returns null for a missing or unreadable file, so callers only need a null check.
            if (!File.Exists(file))
                return null;

            try
            {
                using (FileStream str = new FileStream(file, FileMode.Open, FileAccess.Read))
                {
                    // The image keeps reading from its stream, so it gets an in-memory copy that is never closed.
                    MemoryStream mem = new MemoryStream();
                    str.CopyTo(mem);
                    mem.Position = 0;
                    return Image.FromStream(mem);
                }
            }
            catch
            {
                return null;
            }
        }

        /// <summary>
        /// Apre il documento XML Flags.xml in AppDir\Evnovo\Flags\ e carica tutte le
        /// bandiere in esso contenute
        /// </summary>
        private void OpenOverrideFlags()
        {
            // Overrides live in the Evnovo\Flags folder under the roaming application data
            // folder, and image paths in Flags.xml are relative to it.
            string appDir = Path.Combine(
                                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                                @"Evnovo\Flags");

            String pathFlagsXml = Path.Combine(appDir, "Flags.xml");
            if (!File.Exists(pathFlagsXml))
                return;

            // The try wraps the whole loop, so an exception stops the remaining entries but keeps
            // the ones already loaded.
            try
            {
                XmlDocument doc = new XmlDocument();
                // External DTDs and entities named in the user file are not fetched.
                doc.XmlResolver = null;
                doc.Load(pathFlagsXml);
                foreach (XmlNode curNode in doc.SelectNodes("ns/n"))
                {
                    string isoA2 = XmlLib.GetAttr(curNode, "A2");
                    // Entries without A2 are skipped. A later entry with the same A2 replaces an
                    // earlier one.
                    if (!String.IsNullOrEmpty(isoA2))
                    {
                        Image img = LoadExternalFile(Path.Combine(appDir, XmlLib.GetAttr(curNode, "flag")));
                        if (img != null)
                            OverrideFlags[isoA2] = img;

                        Image imgBig = LoadExternalFile(Path.Combine(appDir, XmlLib.GetAttr(curNode, "big")));
                        if (imgBig != null)
                            OverrideBigFlags[isoA2] = imgBig;
                    }
                }
            }
            catch
            {
            }
        }
    }
}

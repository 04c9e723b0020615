/*
 * Keeps the user's language catalogue in a Langs.xml file under the roaming application data
 * folder and merges into it the catalogue embedded in this assembly. Callers use the shared
 * Instance. Load reads the disk file into CurrentConfiguration. Update compares its six category
 * lists with the embedded copy, adding or upgrading entries by code and extracting their files.
 * Save writes the result back. Load must run before Update, which reads and changes
 * CurrentConfiguration's lists in place.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Xml;
using System.IO;
using Evnovo;

namespace Obterex.Langs
{
    public class LangConfig
    {
        #region Membri pubblici
        /// <summary>
        /// Built from the current user's roaming application data path, so each user gets a
        /// separate catalogue and separate extracted files.
        /// </summary>
        public string ConfigurationFolder
        {
            get { return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), @"Evnovo\Obterex4\Langs"); }
        }

        public string ConfigurationFile
        {
            get { return Path.Combine(this.ConfigurationFolder, CONFIG_FILE); }
        }

        public LangFile CurrentConfiguration
        { get; set; }

        /// <summary>
        /// Always leaves a non-null CurrentConfiguration; with no file on disk it stays empty, so
        /// the first Update adds every embedded entry.
        /// </summary>
        public void Load()
        {
            this.CurrentConfiguration = new LangFile();
            if (File.Exists(this.ConfigurationFile))
                this.CurrentConfiguration.CaricaFile(this.ConfigurationFile);
        }

        public bool Update()
        {
            Assembly ass = this.GetType().Assembly;

            XmlDocument doc = new XmlDocument();
            bool ret = false;
            try
            {
                // The manifest resource name is the namespace prefix plus the file name, here
                // Obterex.Langs.Langs.xml.
                doc.Load(ass.GetManifestResourceStream(String.Format("Obterex.Langs.{0}", CONFIG_FILE)));

                LangFile file = new LangFile();
                file.CaricaFile(doc);

                // All six checks run without short-circuiting, so every category is merged even
                // after an earlier one reports a change. The embedded header attributes are not
                // copied, and changes stay in memory until Save.
                if (this.CheckVersion(this.CurrentConfiguration.Langs, file.Langs))
                    ret = true;
                if (this.CheckVersion(this.CurrentConfiguration.PrintLangs, file.PrintLangs))
                    ret = true;
                if (this.CheckVersion(this.CurrentConfiguration.CalleRoLangs, file.CalleRoLangs))
                    ret = true;
                if (this.CheckVersion(this.CurrentConfiguration.PointsLangs, file.PointsLangs))
                    ret = true;
                if (this.CheckVersion(this.CurrentConfiguration.TsLangs, file.TsLangs))
                    ret = true;
                if (this.CheckVersion(this.CurrentConfiguration.TvLangs, file.TvLangs))
                    ret = true;

                return ret;

            }
            catch (Exception ex)
            {
                throw ex;
            }

        }

        public void Save()
        {
            // Nothing is written if Load was never called.
            if (this.CurrentConfiguration != null)
            {
                // On first start no pack file has been extracted yet, so the folder may be missing.
                Directory.CreateDirectory(this.ConfigurationFolder);
                this.CurrentConfiguration.SalvaFile(this.ConfigurationFile);
            }
        }
        #endregion

        #region Membri privati

        private const string CONFIG_FILE = "Langs.xml";        
        private const double VERSIONE    = 1.0;       // VersioneSchema utilizzata dal programma

        public static LangConfig Instance = new LangConfig();

        /// <summary>
        /// The private constructor makes Instance the only object, so all callers share one
        /// CurrentConfiguration.
        /// </summary>
        private LangConfig() { }

        private int CompareVersion(string oldversion, string newversion)
        {
            if (String.IsNullOrEmpty(oldversion) || String.IsNullOrEmpty(newversion)) return -1;

            string[] oldvers = oldversion.Split('.');
            string[] newvers = newversion.Split('.');
            if (oldvers.Length < 4 || newvers.Length < 4) return -1;

            try
            {
                for (int i = 0; i < 4; i++)
                {
                    int newver = Convert.ToInt32(newvers[i]);
                    int oldver = Convert.ToInt32(oldvers[i]);
                    if (newver > oldver) return 1;
                    if (newver < oldver) return -1;
                }                
            }
            catch { }
            return 0;
        }

        /// <summary>
        /// Matches entries by Code, taking the first match. Unknown codes are appended to oldDatas.
        /// Known ones take Version, Author, Desc and File only when CompareVersion returns 1. The
        /// result is true whenever newDatas is non-empty, changed or not.
        /// </summary>
        private bool CheckVersion(List<LangData> oldDatas, List<LangData> newDatas)
        {
            bool ret = false;
            foreach (LangData newdata in newDatas)
            {
                LangData currdata = null;
                foreach (LangData data in oldDatas)
                {
                    if (data.Code == newdata.Code)
                    {
                        currdata = data;
                        break;
                    }
                }
                
                bool save = false;
                if (currdata == null)
                {
                    oldDatas.Add(newdata);
                    save = true;                    
                }
                else
                {
                    if (this.CompareVersion(currdata.Version, newdata.Version) > 0)
                    {
                        currdata.Version = newdata.Version;
                        currdata.Author = newdata.Author;
                        currdata.Desc = newdata.Desc;
                        currdata.File = newdata.File;
                        save = true;
                    }                    
                }
                ret = true;

                // Files are extracted only for added or upgraded entries that name one, and keep
                // that name inside the configuration folder.
                if (save && !String.IsNullOrEmpty(newdata.File))
                {
                    if (!Directory.Exists(this.ConfigurationFolder))
                        Directory.CreateDirectory(this.ConfigurationFolder);

                    string path = Path.Combine(this.ConfigurationFolder, newdata.File);
                    Utils.Instance.SaveResourceFile(this.GetType().Assembly, String.Format("Obterex.Langs.{0}", newdata.File), path);
                }

            }
            return ret;
        }
        #endregion
    }
}

/*
 * Checks for newer program versions and refreshes two data files from an update server, all
 * through asynchronous WebClient downloads into temporary files. StartCheck first reads the local
 * Setup.xml through LoadSetupXml to get the installed version, edition and server base. It then
 * starts the version-list download, whose completion handler compares versions and reports the
 * result to UpdateEvent subscribers. The two data-file downloads run only once five days have
 * passed since the stored BLUpdate date, and their handlers copy the files into the engine's data
 * folder. The singleton's fields carry state from StartCheck to those handlers, while StatUpdate
 * separately sends an encrypted usage record.
 */
using Obterex.Engine.Enums;
using Evnovo.Security;
using System;
using System.ComponentModel;
using System.IO;
using System.Net;
using System.Windows.Forms;
using System.Xml;
using Evnovo;
using System.Web;

namespace Obterex.Engine.Helpers
{
    public class CheckUpdate
    {
        public static CheckUpdate Instance = new CheckUpdate();

        public delegate void UpdateHandler(TypeUpdate type, string version);
        public event UpdateHandler UpdateEvent;

        private string UpdateFile = "";
        private string BLUpdateFile = "";
        private string SIUpdateFile = "";
        private string Version = "";
        private string Type = "";

        //*****************************************
        // METODI PUBBLICI
        //*****************************************

        public void StartCheck()
        {
            // UpdateFile is kept in a field because XmlDownloadFileCompleted reads the downloaded
            // list from this path; LoadSetupXml must run before the download starts so that
            // Version and Type are already set when the handler runs.
            UpdateFile = Path.GetTempFileName();
            string source = LoadSetupXml();
            try
            {
                // A failure while starting the download is swallowed and raises no event; failures
                // during the transfer reach XmlDownloadFileCompleted as e.Error and are reported
                // as TypeUpdate.Error.
                DownloadFileUpdate(string.Format("{0}/Update.xml", source), UpdateFile);
            }
            catch
            {
            }
            
            // Example: if BLUpdate is four days old, adding five days gives a future moment, so
            // the method returns without refreshing either data file; only
            // XmlDownloadFileCompletedBL moves BLUpdate forward, after a successful copy.
            if (MyEngine.Instance.Opzioni.BLUpdate.AddDays(5) > DateTime.Now)
                return;

            try
            {
                BLUpdateFile = Path.GetTempFileName();
                DownloadFileUpdateBL(string.Format("{0}/BLUpdate.aspx", "http://www.updates.example"), BLUpdateFile);
            }
            catch
            {
            }

            try
            {
                SIUpdateFile = Path.GetTempFileName();
                DownloadFileUpdateSI(string.Format("{0}/SIUpdate.aspx", "http://www.updates.example"), SIUpdateFile);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Sends one semicolon-separated record holding type, license, activation, Windows build
        /// and version, update version, edition with an optional " (Demo)" suffix, and the enabled
        /// extras; every exception is swallowed.
        /// </summary>
        public void StatUpdate(int type, string data, string license, bool demo)
        {
            try
            {
                string extra= "";
                // Collects the names of the ExtraFunctionUL values whose integer value is in
                // Opzioni.Extra, comma-separated; e.g. enabled values A and C give "A,C", and none
                // leaves the last field empty.
                foreach (ExtraFunctionUL item in Enum.GetValues(typeof (ExtraFunctionUL)))
                {
                    if (MyEngine.Instance.Opzioni.Extra.Contains((int) item))
                        extra = string.Format("{0}{1}{2}", extra, string.IsNullOrEmpty(extra) ? "" : ",", item);
                }

                string text = string.Format("{0};{1};{2};{3};{4};{5};{6};{7}",
                    type,
                    license,
                    MyEngine.Instance.GetAttivazione(),
                    Utils.Instance.GetWindowsBuild(),
                    Utils.Instance.GetWindowsVersion(),
                    MyEngine.Instance.GetVersioneAggiornamento(),
                    string.Format("{0}{1}", MyEngine.Instance.TipoVersione, demo?" (Demo)":""),
                    extra);

                text = Crypt.Encrypt(text, "CRYPT_KEY_PLACEHOLDER");
                // URL-encoding comes after encryption because the encrypted text is what travels
                // in the st query parameter.
                text = HttpUtility.UrlEncode(text);

                WebClient webclient = new WebClient();
                // The request has no completion handler, so the reply and any network error are
                // never read.
                webclient.DownloadStringAsync(new Uri(string.Format("{0}/STUpdate.aspx?st={1}", "http://www.updates.example", text)));

            }
            catch
            {
            }
        }

        //*****************************************
        // METODI PRIVATI
        //*****************************************
        private CheckUpdate() { }

        private void DownloadFileUpdate(string source, string destination)
        {
            WebClient webclient = new WebClient();
            webclient.DownloadFileCompleted += XmlDownloadFileCompleted;
            webclient.DownloadFileAsync(new Uri(source), destination);
        }

        private void DownloadFileUpdateBL(string source, string destination)
        {
            WebClient webclient = new WebClient();
            webclient.DownloadFileCompleted += XmlDownloadFileCompletedBL;
            webclient.DownloadFileAsync(new Uri(source), destination);
        }

        private void DownloadFileUpdateSI(string source, string destination)
        {
            WebClient webclient = new WebClient();
            webclient.DownloadFileCompleted += XmlDownloadFileCompletedSI;
            webclient.DownloadFileAsync(new Uri(source), destination);
        }

        /// <summary>
        /// Returns the server base from setup/sito and, as side effects, sets Version and Type from
        /// setup/versione and setup/tipo; each keeps its default here when Setup.xml cannot be
        /// loaded or its node is missing.
        /// </summary>
        private string LoadSetupXml()
        {
            string result = "http://www.updates.example";
            Version = "0.0.0.0";
            Type = "Obterex";

            XmlDocument xmldoc = new XmlDocument();
            try
            {
                xmldoc.Load(Path.Combine(Application.StartupPath, "Setup.xml"));
            }
            catch
            {
                return result;
            }

            XmlNode node = xmldoc.SelectSingleNode("setup/versione");
            if (node != null)
                Version = node.InnerText;

            node = xmldoc.SelectSingleNode("setup/tipo");
            if (node != null)
                Type = node.InnerText;

            node = xmldoc.SelectSingleNode("setup/sito");
            if (node != null)
                result = node.InnerText;

            return result;
        }

        /// <summary>
        /// Turns the finished download into exactly one UpdateEvent: Error on a transfer error,
        /// otherwise CheckVersion's result with the version text it found.
        /// </summary>
        void XmlDownloadFileCompleted(object sender, AsyncCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                RaiseEvent(TypeUpdate.Error, "");
                return;
            }

            string versione;
            TypeUpdate type = CheckVersion(Version, Type, UpdateFile, out versione);
            RaiseEvent(type, versione);
        }

        /// <summary>
        /// Walks versions/version nodes in document order and stops at the first whose type starts
        /// with "obterex" and whose target is newer than verOld. The result is Minor when that type
        /// equals the installed edition, Major otherwise, None when no node qualifies, and Error
        /// when the file cannot be loaded as XML.
        /// </summary>
        private TypeUpdate CheckVersion(string verOld, string tipoAggiornamento, string path, out string versione)
        {
            versione = "";

            XmlDocument xmldoc = new XmlDocument();
            try
            {
                xmldoc.Load(path);
            }
            catch
            {
                return TypeUpdate.Error;
            }

            XmlNodeList nodelist = xmldoc.SelectNodes("versions/version");
            if (nodelist != null)
            {
                foreach (XmlNode node in nodelist)
                {
                    if (node.Attributes == null || node.Attributes["type"] == null)
                        continue;

                    string type = node.Attributes["type"].Value;
                    // StartsWith here is case-sensitive, so a type must begin with lowercase
                    // "obterex" to be considered.
                    if (string.IsNullOrEmpty(type) || !type.StartsWith("obterex"))
                        continue;

                    string ver;
                    if (!CompareVersion(verOld, node, out ver))
                        continue;

                    // An earlier qualifying node wins even if a later node names a higher version.
                    versione = ver;
                    if (type == tipoAggiornamento)
                        return TypeUpdate.Minor;

                    return TypeUpdate.Major;
                }
            }

            return TypeUpdate.None;
        }

        private bool CompareVersion(string oldversion, XmlNode node, out string versione)
        {
            if (MyEngine.Instance.Opzioni.ScaricaVersioniBeta && node.Attributes["beta"] != null)
            {
                versione = node.Attributes["beta"].Value;
                if (CompareVersion(oldversion, versione) > 0)
                {
                    versione = string.Format("{0} Beta", versione);
                    return true;
                }
            }

            if (node.Attributes["to"] == null)
            {
                versione = "";
                return false;
            }

            versione = node.Attributes["to"].Value;
            if (CompareVersion(oldversion, versione) <= 0)
                return false;

            return true;
        }

        private int CompareVersion(string oldversion, string newversion)
        {
            if (string.IsNullOrEmpty(oldversion) || string.IsNullOrEmpty(newversion))
                return -1;

            string[] arrayOld = oldversion.Split('.');
            string[] arrayNew = newversion.Split('.');

            if (arrayOld.Length < 4 || arrayNew.Length < 4)
                return -1;

            try
            {
                for (int i = 0; i < 4; i++)
                {
                    int New = Convert.ToInt32(arrayNew[i]);
                    int Old = Convert.ToInt32(arrayOld[i]);

                    if (New > Old) return 1;
                    if (New < Old) return -1;
                }
            }
            catch
            {
            }

            return 0;
        }

        private void RaiseEvent(TypeUpdate type, string version)
        {
            if (UpdateEvent != null)
                UpdateEvent(type, version);
        }

        /// <summary>
        /// BLUpdate is stamped only after the copy succeeds, so a failed download or copy leaves
        /// the five-day gate open and the next StartCheck retries both files.
        /// </summary>
        private void XmlDownloadFileCompletedBL(object sender, AsyncCompletedEventArgs e)
        {
            if (e.Error != null)
                return;

            try
            {
                File.Copy(BLUpdateFile, Path.Combine(MyEngine.Instance.CartellaDati, "Key330.asm"), true);
                MyEngine.Instance.Opzioni.BLUpdate = DateTime.Now;
            }
            catch
            {
            }
        }

        /// <summary>
        /// Overwrites sic330.asm in the data folder but does not touch BLUpdate, so when this file
        /// is fetched again depends only on the BL copy succeeding.
        /// </summary>
        private void XmlDownloadFileCompletedSI(object sender, AsyncCompletedEventArgs e)
        {
            if (e.Error != null)
                return;

            try
            {
                File.Copy(SIUpdateFile, Path.Combine(MyEngine.Instance.CartellaDati, "sic330.asm"), true);
            }
            catch
            {
            }
        }
    }
}

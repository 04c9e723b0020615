using SI_Comm;
using System;
using System.Text.RegularExpressions;

namespace RadioSender
{
    static partial class Stazioni
    {
        /// <summary>
        /// Opens the station on the port chosen in combo box numstazione ("COM3 - caption" or a
        /// device name; the port number is its first digits) and asks for its settings, which come
        /// back as event "83". Its events go to letturaDaStazione with its index; a station that
        /// can't be opened raises StationNotReady.
        /// </summary>
        internal static void collegaStazione(int numstazione, string porta)
        {
            SiComm sicomm = new SiComm();
            sicomm.ReceiveComplete += (ref string e) => letturaDaStazione(ref e, sicomm, numstazione);
            sicomm.Error += Sicomm_Error;
            Program.MainForm.SiCommList[numstazione] = sicomm;
            Match n = Regex.Match(porta, "\\d+");
            sicomm.CommPort = n.Success ? short.Parse(n.Value) : (short)0;
            SiCommError = false;
            sicomm.PortOpen = true;
            if (SiCommError || !sicomm.PortOpen)
                throw new StationNotReady();
            sicomm.GetMode();
        }

        /// <summary>Closes the station's port; it sends nothing more.</summary>
        internal static void scollegaStazione(int numstazione)
        {
            SiComm sicomm = Program.MainForm.SiCommList[numstazione];
            if (sicomm != null && sicomm.PortOpen)
                sicomm.PortOpen = false;
            Program.MainForm.SiCommList[numstazione] = null;
        }
    }
}

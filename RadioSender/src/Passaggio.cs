/*
 * Records punches reported by a source and fills serial-port combo boxes. HandlePassaggio
 * normalizes the point type and builds a Passaggio. It drops the punch if an equal one is already
 * in the main form's list. Otherwise it logs a line on the form through Invoke and, when web
 * sending is checked, starts a thread to send the punch. ComComboBoxesList lists serial port
 * names, adding WMI captions where one matches. Four parameterless exception types are also
 * declared.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace RadioSender
{
    public class Passaggio
    {
        /// <summary>
        /// Local clock time when the punch was handled; Equals ignores it, as it does pettorale and
        /// nome.
        /// </summary>
        public DateTime tempoPc;
        public string tempoStazione;
        public int numeroPunto;
        public int tipoPunto;
        public int chip;
        public int pettorale;
        public string nome;
        public bool inviato;
        public Passaggio(DateTime tpc, string tsi, int n, int t, int c)
        {
            tempoPc = tpc;
            tempoStazione = tsi;
            numeroPunto = n;
            tipoPunto = t;
            chip = c;
        }

        /// <summary>
        /// Runs the five-argument constructor first, then adds bib number and name.
        /// </summary>
        public Passaggio(DateTime tpc, string tsi, int n, int t, int c, int p, string nom) : this(tpc, tsi, n, t, c)
        {
            pettorale = p;
            nome = nom;
        }

        public override bool Equals(object obj)
        {
            if (obj == null)
            {
                return false;
            }
            Passaggio objAsPart = obj as Passaggio;
            if (objAsPart == null)
            {
                return false;
            }

            return Equals(objAsPart);
        }

        /// <summary>
        /// Two punches are equal when chip, station time string, point number and point type all
        /// match, so the same punch received again counts as a duplicate even with a different
        /// tempoPc.
        /// </summary>
        public bool Equals(Passaggio other)
        {
            if (other == null)
            {
                return false;
            }

            return (this.chip == other.chip) && (this.tempoStazione == other.tempoStazione) && (this.numeroPunto == other.numeroPunto) && (this.tipoPunto == other.tipoPunto);
        }

        /// <summary>
        /// When tipoPunto is 0 the type is derived from the point number through Stazioni. Each
        /// pair of accepted codes is collapsed to one value with a label, e.g. 0x33 becomes 3 with
        /// " (START)". Types 7 and 10 keep their value, and any other type passes through with an
        /// empty label.
        /// </summary>
        static public void HandlePassaggio(string sorgente, string tempo, int numeropunto, int tipoPunto, int callero)
        {
            string message = "";
            if (tipoPunto == 0)
                tipoPunto = Stazioni.ChooseOpModeFromNumber(numeropunto);
            if ((tipoPunto == 4) || (tipoPunto == 0x34))
            {
                tipoPunto = 4;
                message = " (FINISH)";
            }
            else if ((tipoPunto == 2) || (tipoPunto == 50))
            {
                tipoPunto = 2;
                message = " (CONTROL " + numeropunto + ")";
            }
            else if ((tipoPunto == 3) || (tipoPunto == 0x33))
            {
                tipoPunto = 3;
                message = " (START)";
            }
            else if (tipoPunto == 7)
            {
                message = " (CLEAR)";
            }
            else if (tipoPunto == 10)
            {
                message = " (CHECK)";
            }

            Passaggio passaggio = new Passaggio(DateTime.Now, tempo, numeropunto, tipoPunto, callero);

            // List.Contains uses the Equals override, so a duplicate punch is neither logged nor
            // sent.
            if (!Program.MainForm.passaggi.Contains(passaggio))
            {
                Program.MainForm.passaggi.Add(passaggio);
                // Invoke runs the delegate on the form's UI thread; its single argument is a
                // string array whose first item is "newLine" and whose second is the text to show.
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, new object[] { new string[] { "newLine", sorgente + " " + message + ": passaggio " + callero + " alle " + tempo} });
                if (Program.MainForm.send_to_obterex.Checked)
                {
                    // The server info is fetched on the UI thread too; only its first two items
                    // are passed on.
                    string[] webserverpath = (string[])Program.MainForm.Invoke(Program.MainForm.GetObterexServerInfoDelegate);
                    System.Threading.Thread thr_sendweb = new System.Threading.Thread(new System.Threading.ParameterizedThreadStart(Network.sendPunchToWebserver));
                    thr_sendweb.Name = "Invio " + callero;
                    // The thread receives one object array in this order: chip, station time, the
                    // two server values, point number, normalized type, 1.
                    thr_sendweb.Start(new object[] { callero, tempo, webserverpath[0], webserverpath[1], numeropunto, tipoPunto, 1 });
                    // The thread is kept in the main form's list after being started.
                    Program.MainForm.sendWebserverThreadsList.Add(thr_sendweb);
                }
            }
        }
    }

    class ComComboBoxesList
    {
        List<ComboBox> ComList;

        internal ComComboBoxesList(List<ComboBox> l)
        {
            this.ComList = l;
        }

        /// <summary>
        /// With "reset" every box is emptied to a single blank item. Otherwise only boxes whose
        /// selection is null or empty are emptied, and boxes with a selection keep their items.
        /// </summary>
        internal void PopolaElencoCOM(string comand)
        {
            /* if delegated by a comand or combotext is null or empty */
            foreach (System.Windows.Forms.ComboBox c in ComList)
            {
                if ((comand.Equals("reset")) ||
                     ((c.SelectedItem == null) ||
                     (c.SelectedItem.Equals(""))))
                {
                    c.Text = "";
                    c.Items.Clear();
                    c.Items.Add("");
                }
            }
            /* populate combobox */
            try
            {
                List<string> devicesNameCOM = new List<string>();
                using (System.Management.ManagementObjectSearcher searcher = new System.Management.ManagementObjectSearcher("SELECT * FROM WIN32_SerialPort"))
                {
                    List<string> portnames = System.IO.Ports.SerialPort.GetPortNames().ToList();
                    List<System.Management.ManagementBaseObject> ports;
                    // Where there is no WMI (Mono) no caption is found and the bare names are listed.
                    try
                    {
                        ports = searcher.Get().Cast<System.Management.ManagementBaseObject>().ToList();
                    }
                    catch (NotImplementedException)
                    {
                        ports = new List<System.Management.ManagementBaseObject>();
                    }

                    foreach (string portname in portnames)
                    {
                        bool flag = false;
                        foreach (var p in ports)
                        {
                            // A WMI entry whose DeviceID equals the port name adds its caption,
                            // e.g. "COM3 - " followed by the caption.
                            if (p["DeviceID"].ToString() == portname)
                            {
                                devicesNameCOM.Add(portname + " - " + p["Caption"]);
                                flag = true;
                                break;
                            }
                        }
                        if (!flag)
                            devicesNameCOM.Add(portname);
                    }
                }

                foreach (string portname in devicesNameCOM)
                {
                    // Only entries containing "COM" (on Linux, device paths) are offered, and a box
                    // never gets the same entry twice.
                    if (portname.IndexOf("COM") >= 0 || portname.StartsWith("/dev/"))
                    {
                        foreach (System.Windows.Forms.ComboBox c in ComList)
                        {
                            if (c.Items.IndexOf(portname) < 0)
                            {
                                // Only boxes still without a selection receive new entries,
                                // matching the clearing rule above.
                                if ((c.SelectedItem == null) || (c.SelectedItem.Equals("")))
                                {
                                    c.Items.Add(portname);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure is only written to the console, and the boxes keep whatever entries
                // were already added.
                Console.WriteLine(ex.Message);
            }
        }
    }

    /// <summary>
    /// These exceptions carry no message or data; only their type tells the cases apart.
    /// </summary>
    class MissingParametersException : System.Exception
    {
        public MissingParametersException(){}
    }
    class NotValidServerResponseException : System.Exception
    {
        public NotValidServerResponseException(){}
    }
    class CardNotValidException : Exception
    {
        public CardNotValidException(){}
    }
    class StationNotReady : Exception
    {
        public StationNotReady() {}
    }
}

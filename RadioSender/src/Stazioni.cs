/*
 * Interprets events from SiComm station connections. For event "83" it builds a status line with
 * the port, baud, station mode and battery state, sends it to MainForm, and drops stations whose
 * mode is not accepted. For "D3" it turns a punch into a Passaggio.HandlePassaggio call with port,
 * time, station number, mode and card. The mode comes from SiS_OpMode, or from
 * ChooseOpModeFromNumber when that is empty or equals 11. UI state (port combo boxes, connect
 * button, SiComm list) is shared through Program.MainForm.
 */
using SI_Comm;
using System;
using System.Windows.Forms;


namespace RadioSender
{
    static partial class Stazioni
    {
        static internal string FINISH = "FINISH";
        static internal readonly string INTERMEDIO = "PUNTO";
        static internal readonly string READSICARD = "READ CALLERO";

        /// <summary>
        /// Set by Sicomm_Error, whose error number and text are discarded.
        /// </summary>
        private static bool SiCommError = false;
        static private void Sicomm_Error(ref string No, ref string Description)
        {
            SiCommError = true;
        }

        static void letturaDaStazione(ref string e, SiComm sicomm, int numstazione)
        {
            if (e.Equals("F0")) return; //Eccezione generata da SiComm quando viene chiusa mentre viene eseguita la Read

            // int.Parse throws on a non-numeric station number.
            int numpunto = int.Parse(sicomm.SiS_No);
            int opmode;
            if (!string.IsNullOrEmpty(sicomm.SiS_OpMode))
                opmode = int.Parse(sicomm.SiS_OpMode);
            else
                opmode = ChooseOpModeFromNumber(numpunto);

            if (e.Equals("83"))
            {
                // Takes the second and third space-separated tokens of SiS_BattValue. For "x 25%
                // 3.1V", bpercent = 100 - 25 = 75 and bvalue = 3.1, so the battery counts as OK.
                // bpercent < 40 means the parsed figure is above 60.
                int bpercent = 100 - int.Parse(sicomm.SiS_BattValue.Split(' ')[1].Replace("%", ""));
                double bvalue = double.Parse(sicomm.SiS_BattValue.Split(' ')[2].Replace("V", ""));
                string bdate = sicomm.SiS_BattDate;

                string autosend = "";
                if (!sicomm.SiS_AutoSend) autosend += " - ATTENZIONE AUTOSEND DISATTIVATO!";

                string battery;
                if (bpercent < 40 || bvalue < 3) battery = "ATTENZIONE BATTERIA SCARICA (" + bvalue + "V - " + bpercent + "% - " + bdate + ")";
                else battery = "batteria OK";

                string modoOp;
                bool errore = false;
                // The text before the first comma of Settings, e.g. "38400" from "38400,N,8,1".
                string baud = sicomm.Settings.Split(new char[] { ',' })[0];
                // Modes 2, 3, 4 and 50–52 only label the line. Mode 11 also shows the numbering
                // that ChooseOpModeFromNumber expects. Any other mode marks the station as an
                // error.
                switch (opmode)
                {
                    case 2:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): CONTROL, " + battery + autosend;
                        break;
                    case 3:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): START, " + battery + autosend;
                        break;
                    case 4:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): FINISH, " + battery + autosend;
                        break;
                    case 50:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): BC CONTROL, " + battery + autosend;
                        break;
                    case 51:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): BC START, " + battery + autosend;
                        break;
                    case 52:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): BC FINISH, " + battery + autosend;
                        break;
                    case 11:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): DONGLE SRR (CHK: 11-15; CLR 1,16-20; STA: 21-25; FIN 2-10,26-30,999; CON: 31+)";
                        MessageBox.Show("Hai collegato un DONGLE SRR (COM" + sicomm.CommPort + "), le stazioni devono avere questa numerazione:\nFINISH: 2-10, 26-30, 999\nSTART: 21-25\nCLEAR: 1, 16-20\nCHECK: 11-15\nCONTROL: 31+ (no 999)\nUna numerazione sbagliata comporterà un errato riconoscimento della punzonatura.\nPorre un massimo di 8 stazioni entro 5 metri di raggio dal DONGLE SRR.", "Dongle SRR", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        break;
                    default:
                        modoOp = "COM" + sicomm.CommPort + " (" + baud + "): TIPO DI STAZIONE NON VALIDO";
                        MessageBox.Show(Program.MainForm, "La stazione COM" + sicomm.CommPort + " ha una funzione non valida (ad esempio lettura callero). Utilizzare un'altra funzione (ad esempio start, finish o control).", "Stazione non valida", MessageBoxButtons.OK, MessageBoxIcon.Error);                        
                        errore = true;
                        break;
                }

                // Invoke runs the delegate on the thread that owns the form.
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, new object[] { new string[] { "newLine", modoOp } });

                if (errore)
                {
                    // Counts ports with a non-empty selection before clearing this one. If fewer
                    // than two were selected, the connect button's click is performed. Otherwise
                    // only this station is disconnected.
                    int num = 0;
                    foreach (ComboBox combo in Program.MainForm.ComComboBoxesList) if (combo.SelectedItem != null && !combo.SelectedItem.Equals("")) num++;
                    Program.MainForm.ComComboBoxesList[numstazione].SelectedIndex = 0;
                    if (num < 2) Program.MainForm.connect_btn.PerformClick();
                    else scollegaStazione(numstazione);
                }

            }
            else if (numpunto != 0 && e.Equals("D3"))
            {
                // Punches without a card number are ignored.
                if (sicomm.SiC_No == null) return;

                int card = int.Parse(sicomm.SiC_No);
                // E.g. "10:15:30" becomes "10.15.30".
                string Time = sicomm.SiC_TriggerPunchTime.Replace(":", ".");
                // For mode 11 each punch takes its mode from the punching station's number.
                if (opmode == 11) opmode = ChooseOpModeFromNumber(numpunto);
                Passaggio.HandlePassaggio("COM" + sicomm.CommPort, Time, numpunto, opmode, card);
            }
        }

        internal static int ChooseOpModeFromNumber(int numpunto)
        {
            // 999 is tested here first, so it gives FINISH and never reaches the ">= 31" case. For
            // example, 27 gives 4 and 22 gives 3.
            if (numpunto == 999 || (numpunto >= 26 && numpunto <= 30) || (numpunto >= 2 && numpunto <= 10))
            {
                return 4;// FINISH
            }
            else if (numpunto >= 21 && numpunto <= 25)
            {
                return 3; //START
            }
            else if ((numpunto == 1) || (numpunto >= 16 && numpunto <= 20))
            {
                return 7; //CLEAR
            }
            else if (numpunto >= 11 && numpunto <= 15)
            {
                return 10; //CHECK
            }
            else if (numpunto >= 31)
            {
                return 2;
            }
            // Reached only for 0 and negative numbers.
            return 0;
        }

        internal static void Test()
        {
            // Requires at least one entry in SiCommList.
            Program.MainForm.SiCommList[0].GetMode();
        }
    }
}

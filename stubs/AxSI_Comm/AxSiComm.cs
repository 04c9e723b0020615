// Stand-in for AxSI_Comm.AxSiComm, the Windows Forms (AxHost) wrapper of the SportIdent SI_Comm
// control, which is not to be had here. A plain control with the wrapper's members: each is handed
// on to the stand-in station SI_Comm.SiComm, whose events it raises again with the wrapper's
// event arguments. It keeps no OcxState, so the forms' "SiComm.OcxState" resource may be absent.
using System.ComponentModel;
using System.Windows.Forms;
using SI_Comm;

namespace AxSI_Comm
{
    public delegate void __SiComm_ReceiveCompleteEventHandler(object sender, __SiComm_ReceiveCompleteEvent e);

    public delegate void __SiComm_ErrorEventHandler(object sender, __SiComm_ErrorEvent e);

    public class __SiComm_ReceiveCompleteEvent
    {
        public string command;

        public __SiComm_ReceiveCompleteEvent(string command)
        {
            this.command = command;
        }
    }

    public class __SiComm_ErrorEvent
    {
        public string no;
        public string description;

        public __SiComm_ErrorEvent(string no, string description)
        {
            this.no = no;
            this.description = description;
        }
    }

    public class AxSiComm : Control, ISupportInitialize
    {
        private readonly SiComm ocx = new SiComm();

        public event __SiComm_ReceiveCompleteEventHandler ReceiveComplete;
        public event __SiComm_ErrorEventHandler Error;

        public AxSiComm()
        {
            ocx.ReceiveComplete += (ref string command) => ReceiveComplete?.Invoke(this, new __SiComm_ReceiveCompleteEvent(command));
            ocx.Error += (ref string no, ref string description) => Error?.Invoke(this, new __SiComm_ErrorEvent(no, description));
        }

        public AxHost.State OcxState { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        /// <summary>The station stops with the form that holds it.</summary>
        protected override void Dispose(bool disposing)
        {
            ocx.PortOpen = false;
            base.Dispose(disposing);
        }

        public void Initialize(ref object port, ref object baud, ms_Type ms = ms_Type.ms_no, string text = "") => ocx.Initialize(ref port, ref baud, ms, text);

        public bool PortOpen { get => ocx.PortOpen; set => ocx.PortOpen = value; }

        public bool Use_BS3_6_Commands { get => ocx.Use_BS3_6_Commands; set => ocx.Use_BS3_6_Commands = value; }

        public void SetModeDirect() => ocx.SetModeDirect();

        public void SetModeRemote() => ocx.SetModeRemote();

        public void SetSiS_OFF() => ocx.SetSiS_OFF();

        public void BeepIfCardReady() => ocx.BeepIfCardReady();

        public void Read_SiC_5() => ocx.Read_SiC_5();

        public void Read_SiC_6(Card6Read_Type type) => ocx.Read_SiC_6(type);

        public void Read_SiC_CardX(CardXCardRead_Type type) => ocx.Read_SiC_CardX(type);

        public void Read_SIAC_Block3() => ocx.Read_SIAC_Block3();

        public void GetSiS_sdata_NewBoard() => ocx.GetSiS_sdata_NewBoard();

        public void GetSiS_No_NewBoard() => ocx.GetSiS_No_NewBoard();

        public void GetSiS_LastAdr_NewBoard() => ocx.GetSiS_LastAdr_NewBoard();

        public void GetSiS_BackUp_NewBoard(int address, byte size) => ocx.GetSiS_BackUp_NewBoard(address, size);

        public string SiC_No => ocx.SiC_No;

        public int SiC_PunchingCounter => ocx.SiC_PunchingCounter;

        public string SiC_StartTime => ocx.SiC_StartTime;

        public string SiC_FinishTime => ocx.SiC_FinishTime;

        public string SiC_CheckTime => ocx.SiC_CheckTime;

        public string SiC_BattDate => ocx.SiC_BattDate;

        public string SiC_Volt => ocx.SiC_Volt;

        public string SiC_PunchingCodeNumbers(int index) => ocx.SiC_PunchingCodeNumbers(index);

        public string SiC_PunchingTimes(int index) => ocx.SiC_PunchingTimes(index);

        public string SiS_No => ocx.SiS_No;

        public string SiS_OpMode => ocx.SiS_OpMode;

        public bool SiS_ExtendedProtocol => ocx.SiS_ExtendedProtocol;

        public int SiS_LastAdr => ocx.SiS_LastAdr;

        public byte[] SiS_BackUp => ocx.SiS_BackUp;
    }
}

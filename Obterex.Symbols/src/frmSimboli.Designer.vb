Partial Friend Class frmSimboli
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Si può modificare in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimboli))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.TabG1 = New System.Windows.Forms.TabPage
    Me.CartellaG1 = New System.Windows.Forms.GroupBox
    Me._ImgG1_32 = New System.Windows.Forms.PictureBox
    Me._ImgG1_31 = New System.Windows.Forms.PictureBox
    Me._ImgG1_30 = New System.Windows.Forms.PictureBox
    Me._ImgG1_29 = New System.Windows.Forms.PictureBox
    Me._ImgG1_28 = New System.Windows.Forms.PictureBox
    Me._ImgG1_27 = New System.Windows.Forms.PictureBox
    Me._ImgG1_26 = New System.Windows.Forms.PictureBox
    Me._ImgG1_25 = New System.Windows.Forms.PictureBox
    Me._ImgG1_24 = New System.Windows.Forms.PictureBox
    Me._ImgG1_23 = New System.Windows.Forms.PictureBox
    Me._ImgG1_22 = New System.Windows.Forms.PictureBox
    Me._ImgG1_21 = New System.Windows.Forms.PictureBox
    Me._ImgG1_20 = New System.Windows.Forms.PictureBox
    Me._ImgG1_19 = New System.Windows.Forms.PictureBox
    Me._ImgG1_18 = New System.Windows.Forms.PictureBox
    Me._ImgG1_17 = New System.Windows.Forms.PictureBox
    Me._ImgG1_16 = New System.Windows.Forms.PictureBox
    Me._ImgG1_15 = New System.Windows.Forms.PictureBox
    Me._ImgG1_14 = New System.Windows.Forms.PictureBox
    Me._ImgG1_13 = New System.Windows.Forms.PictureBox
    Me._ImgG1_12 = New System.Windows.Forms.PictureBox
    Me._ImgG1_11 = New System.Windows.Forms.PictureBox
    Me._ImgG1_10 = New System.Windows.Forms.PictureBox
    Me._ImgG1_9 = New System.Windows.Forms.PictureBox
    Me._ImgG1_8 = New System.Windows.Forms.PictureBox
    Me._ImgG1_4 = New System.Windows.Forms.PictureBox
    Me._ImgG1_3 = New System.Windows.Forms.PictureBox
    Me._ImgG1_0 = New System.Windows.Forms.PictureBox
    Me._ImgG1_7 = New System.Windows.Forms.PictureBox
    Me._ImgG1_5 = New System.Windows.Forms.PictureBox
    Me._ImgG1_6 = New System.Windows.Forms.PictureBox
    Me._ImgG1_1 = New System.Windows.Forms.PictureBox
    Me._ImgG1_2 = New System.Windows.Forms.PictureBox
    Me.TabG2 = New System.Windows.Forms.TabPage
    Me.CartellaG2 = New System.Windows.Forms.GroupBox
    Me._ImgG2_1 = New System.Windows.Forms.PictureBox
    Me._ImgG2_4 = New System.Windows.Forms.PictureBox
    Me._ImgG2_3 = New System.Windows.Forms.PictureBox
    Me._ImgG2_2 = New System.Windows.Forms.PictureBox
    Me._ImgG2_0 = New System.Windows.Forms.PictureBox
    Me._ImgG2_5 = New System.Windows.Forms.PictureBox
    Me._ImgG2_6 = New System.Windows.Forms.PictureBox
    Me._ImgG2_7 = New System.Windows.Forms.PictureBox
    Me._ImgG2_8 = New System.Windows.Forms.PictureBox
    Me._ImgG2_9 = New System.Windows.Forms.PictureBox
    Me._ImgG2_10 = New System.Windows.Forms.PictureBox
    Me._ImgG2_11 = New System.Windows.Forms.PictureBox
    Me._ImgG2_12 = New System.Windows.Forms.PictureBox
    Me._ImgG2_13 = New System.Windows.Forms.PictureBox
    Me._ImgG2_14 = New System.Windows.Forms.PictureBox
    Me._ImgG2_15 = New System.Windows.Forms.PictureBox
    Me._ImgG2_16 = New System.Windows.Forms.PictureBox
    Me._ImgG2_17 = New System.Windows.Forms.PictureBox
    Me._ImgG2_18 = New System.Windows.Forms.PictureBox
    Me._ImgG2_19 = New System.Windows.Forms.PictureBox
    Me._ImgG2_20 = New System.Windows.Forms.PictureBox
    Me._ImgG2_21 = New System.Windows.Forms.PictureBox
    Me._ImgG2_22 = New System.Windows.Forms.PictureBox
    Me._ImgG2_23 = New System.Windows.Forms.PictureBox
    Me._ImgG2_24 = New System.Windows.Forms.PictureBox
    Me._ImgG2_25 = New System.Windows.Forms.PictureBox
    Me._ImgG2_26 = New System.Windows.Forms.PictureBox
    Me._ImgG2_27 = New System.Windows.Forms.PictureBox
    Me._ImgG2_28 = New System.Windows.Forms.PictureBox
    Me._ImgG2_29 = New System.Windows.Forms.PictureBox
    Me._ImgG2_30 = New System.Windows.Forms.PictureBox
    Me._ImgG2_31 = New System.Windows.Forms.PictureBox
    Me._ImgG2_32 = New System.Windows.Forms.PictureBox
    Me._ImgG3_7 = New System.Windows.Forms.PictureBox
    Me._ImgG3_4 = New System.Windows.Forms.PictureBox
    Me._ImgG3_1 = New System.Windows.Forms.PictureBox
    Me._ImgG3_5 = New System.Windows.Forms.PictureBox
    Me._ImgG3_3 = New System.Windows.Forms.PictureBox
    Me._ImgG3_2 = New System.Windows.Forms.PictureBox
    Me._ImgG3_6 = New System.Windows.Forms.PictureBox
    Me._ImgD1_17 = New System.Windows.Forms.PictureBox
    Me._ImgD1_16 = New System.Windows.Forms.PictureBox
    Me._ImgD1_14 = New System.Windows.Forms.PictureBox
    Me._ImgD1_15 = New System.Windows.Forms.PictureBox
    Me._ImgD1_12 = New System.Windows.Forms.PictureBox
    Me._ImgD1_13 = New System.Windows.Forms.PictureBox
    Me._ImgD1_11 = New System.Windows.Forms.PictureBox
    Me._ImgD1_10 = New System.Windows.Forms.PictureBox
    Me._ImgD1_9 = New System.Windows.Forms.PictureBox
    Me._ImgD1_7 = New System.Windows.Forms.PictureBox
    Me._ImgD1_6 = New System.Windows.Forms.PictureBox
    Me._ImgD1_8 = New System.Windows.Forms.PictureBox
    Me._ImgD1_5 = New System.Windows.Forms.PictureBox
    Me._ImgD1_3 = New System.Windows.Forms.PictureBox
    Me._ImgD1_4 = New System.Windows.Forms.PictureBox
    Me._ImgD1_1 = New System.Windows.Forms.PictureBox
    Me._ImgD1_2 = New System.Windows.Forms.PictureBox
    Me._ImgD2_10 = New System.Windows.Forms.PictureBox
    Me._ImgD2_2 = New System.Windows.Forms.PictureBox
    Me._ImgD2_1 = New System.Windows.Forms.PictureBox
    Me._ImgD2_4 = New System.Windows.Forms.PictureBox
    Me._ImgD2_3 = New System.Windows.Forms.PictureBox
    Me._ImgD2_5 = New System.Windows.Forms.PictureBox
    Me._ImgD2_8 = New System.Windows.Forms.PictureBox
    Me._ImgD2_6 = New System.Windows.Forms.PictureBox
    Me._ImgD2_7 = New System.Windows.Forms.PictureBox
    Me._ImgD2_9 = New System.Windows.Forms.PictureBox
    Me._ImgD3_13 = New System.Windows.Forms.PictureBox
    Me._ImgD3_2 = New System.Windows.Forms.PictureBox
    Me._ImgD3_1 = New System.Windows.Forms.PictureBox
    Me._ImgD3_4 = New System.Windows.Forms.PictureBox
    Me._ImgD3_3 = New System.Windows.Forms.PictureBox
    Me._ImgD3_5 = New System.Windows.Forms.PictureBox
    Me._ImgD3_8 = New System.Windows.Forms.PictureBox
    Me._ImgD3_6 = New System.Windows.Forms.PictureBox
    Me._ImgD3_7 = New System.Windows.Forms.PictureBox
    Me._ImgD3_9 = New System.Windows.Forms.PictureBox
    Me._ImgD3_10 = New System.Windows.Forms.PictureBox
    Me._ImgD3_11 = New System.Windows.Forms.PictureBox
    Me._ImgD3_12 = New System.Windows.Forms.PictureBox
    Me._ImgD4_14 = New System.Windows.Forms.PictureBox
    Me._ImgD4_13 = New System.Windows.Forms.PictureBox
    Me._ImgD4_12 = New System.Windows.Forms.PictureBox
    Me._ImgD4_11 = New System.Windows.Forms.PictureBox
    Me._ImgD4_10 = New System.Windows.Forms.PictureBox
    Me._ImgD4_2 = New System.Windows.Forms.PictureBox
    Me._ImgD4_1 = New System.Windows.Forms.PictureBox
    Me._ImgD4_4 = New System.Windows.Forms.PictureBox
    Me._ImgD4_3 = New System.Windows.Forms.PictureBox
    Me._ImgD4_5 = New System.Windows.Forms.PictureBox
    Me._ImgD4_8 = New System.Windows.Forms.PictureBox
    Me._ImgD4_6 = New System.Windows.Forms.PictureBox
    Me._ImgD4_7 = New System.Windows.Forms.PictureBox
    Me._ImgD4_9 = New System.Windows.Forms.PictureBox
    Me._ImgD5_22 = New System.Windows.Forms.PictureBox
    Me._ImgD5_21 = New System.Windows.Forms.PictureBox
    Me._ImgD5_20 = New System.Windows.Forms.PictureBox
    Me._ImgD5_19 = New System.Windows.Forms.PictureBox
    Me._ImgD5_18 = New System.Windows.Forms.PictureBox
    Me._ImgD5_17 = New System.Windows.Forms.PictureBox
    Me._ImgD5_16 = New System.Windows.Forms.PictureBox
    Me._ImgD5_15 = New System.Windows.Forms.PictureBox
    Me._ImgD5_14 = New System.Windows.Forms.PictureBox
    Me._ImgD5_13 = New System.Windows.Forms.PictureBox
    Me._ImgD5_12 = New System.Windows.Forms.PictureBox
    Me._ImgD5_2 = New System.Windows.Forms.PictureBox
    Me._ImgD5_1 = New System.Windows.Forms.PictureBox
    Me._ImgD5_4 = New System.Windows.Forms.PictureBox
    Me._ImgD5_3 = New System.Windows.Forms.PictureBox
    Me._ImgD5_5 = New System.Windows.Forms.PictureBox
    Me._ImgD5_8 = New System.Windows.Forms.PictureBox
    Me._ImgD5_6 = New System.Windows.Forms.PictureBox
    Me._ImgD5_7 = New System.Windows.Forms.PictureBox
    Me._ImgD5_9 = New System.Windows.Forms.PictureBox
    Me._ImgD5_10 = New System.Windows.Forms.PictureBox
    Me._ImgD5_11 = New System.Windows.Forms.PictureBox
    Me._ImgD6_13 = New System.Windows.Forms.PictureBox
    Me._ImgD6_12 = New System.Windows.Forms.PictureBox
    Me._ImgD6_11 = New System.Windows.Forms.PictureBox
    Me._ImgD6_10 = New System.Windows.Forms.PictureBox
    Me._ImgD6_2 = New System.Windows.Forms.PictureBox
    Me._ImgD6_1 = New System.Windows.Forms.PictureBox
    Me._ImgD6_4 = New System.Windows.Forms.PictureBox
    Me._ImgD6_3 = New System.Windows.Forms.PictureBox
    Me._ImgD6_5 = New System.Windows.Forms.PictureBox
    Me._ImgD6_8 = New System.Windows.Forms.PictureBox
    Me._ImgD6_6 = New System.Windows.Forms.PictureBox
    Me._ImgD6_7 = New System.Windows.Forms.PictureBox
    Me._ImgD6_9 = New System.Windows.Forms.PictureBox
    Me._ImgH1_4 = New System.Windows.Forms.PictureBox
    Me._ImgH1_1 = New System.Windows.Forms.PictureBox
    Me._ImgH1_3 = New System.Windows.Forms.PictureBox
    Me._ImgH1_2 = New System.Windows.Forms.PictureBox
    Me._ImgC1_11 = New System.Windows.Forms.PictureBox
    Me._ImgC1_10 = New System.Windows.Forms.PictureBox
    Me._ImgC1_9 = New System.Windows.Forms.PictureBox
    Me._ImgC1_7 = New System.Windows.Forms.PictureBox
    Me._ImgC1_6 = New System.Windows.Forms.PictureBox
    Me._ImgC1_8 = New System.Windows.Forms.PictureBox
    Me._ImgC1_5 = New System.Windows.Forms.PictureBox
    Me._ImgC1_3 = New System.Windows.Forms.PictureBox
    Me._ImgC1_4 = New System.Windows.Forms.PictureBox
    Me._ImgC1_1 = New System.Windows.Forms.PictureBox
    Me._ImgC1_2 = New System.Windows.Forms.PictureBox
    Me._ImgF1_1 = New System.Windows.Forms.PictureBox
    Me._ImgF1_2 = New System.Windows.Forms.PictureBox
    Me._ImgE1_15 = New System.Windows.Forms.PictureBox
    Me._ImgE1_14 = New System.Windows.Forms.PictureBox
    Me._ImgE1_13 = New System.Windows.Forms.PictureBox
    Me._ImgE1_12 = New System.Windows.Forms.PictureBox
    Me._ImgE1_11 = New System.Windows.Forms.PictureBox
    Me._ImgE1_9 = New System.Windows.Forms.PictureBox
    Me._ImgE1_8 = New System.Windows.Forms.PictureBox
    Me._ImgE1_10 = New System.Windows.Forms.PictureBox
    Me._ImgE1_7 = New System.Windows.Forms.PictureBox
    Me._ImgE1_5 = New System.Windows.Forms.PictureBox
    Me._ImgE1_6 = New System.Windows.Forms.PictureBox
    Me._ImgE1_1 = New System.Windows.Forms.PictureBox
    Me._ImgE1_2 = New System.Windows.Forms.PictureBox
    Me._ImgF1_3 = New System.Windows.Forms.PictureBox
    Me._ImgD5_23 = New System.Windows.Forms.PictureBox
    Me._ImgD2_11 = New System.Windows.Forms.PictureBox
    Me.CartellaF2 = New System.Windows.Forms.GroupBox
    Me.OptF11 = New System.Windows.Forms.RadioButton
    Me.OptF10 = New System.Windows.Forms.RadioButton
    Me.OptF9 = New System.Windows.Forms.RadioButton
    Me.OptF8 = New System.Windows.Forms.RadioButton
    Me.TxtF11B = New System.Windows.Forms.TextBox
    Me.TxtF11A = New System.Windows.Forms.TextBox
    Me.TxtF10B = New System.Windows.Forms.TextBox
    Me.TxtF10A = New System.Windows.Forms.TextBox
    Me.TxtF9B = New System.Windows.Forms.TextBox
    Me.TxtF9A = New System.Windows.Forms.TextBox
    Me.TxtF8 = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.Label10 = New System.Windows.Forms.Label
    Me.Label11 = New System.Windows.Forms.Label
    Me.ImgF9 = New System.Windows.Forms.PictureBox
    Me.ImgF10 = New System.Windows.Forms.PictureBox
    Me.ImgF11 = New System.Windows.Forms.PictureBox
    Me.ImgF8 = New System.Windows.Forms.PictureBox
    Me.CartellaE = New System.Windows.Forms.TabControl
    Me.TabPage1 = New System.Windows.Forms.TabPage
    Me.CartellaE1 = New System.Windows.Forms.GroupBox
    Me.CmdAltri = New System.Windows.Forms.Button
    Me._ImgE1_4 = New System.Windows.Forms.PictureBox
    Me._ImgE1_3 = New System.Windows.Forms.PictureBox
    Me._ImgE1_0 = New System.Windows.Forms.PictureBox
    Me.CartellaF = New System.Windows.Forms.TabControl
    Me.TabPage2 = New System.Windows.Forms.TabPage
    Me.CartellaF1 = New System.Windows.Forms.GroupBox
    Me._ImgF1_0 = New System.Windows.Forms.PictureBox
    Me.CartellaC = New System.Windows.Forms.TabControl
    Me.TabPage3 = New System.Windows.Forms.TabPage
    Me.CartellaC1 = New System.Windows.Forms.GroupBox
    Me._ImgC1_0 = New System.Windows.Forms.PictureBox
    Me.CartellaH = New System.Windows.Forms.TabControl
    Me.TabPage4 = New System.Windows.Forms.TabPage
    Me.CartellaH1 = New System.Windows.Forms.GroupBox
    Me._ImgH1_0 = New System.Windows.Forms.PictureBox
    Me.CartellaD = New System.Windows.Forms.TabControl
    Me.TabD1 = New System.Windows.Forms.TabPage
    Me.CartellaD1 = New System.Windows.Forms.GroupBox
    Me._ImgD1_0 = New System.Windows.Forms.PictureBox
    Me.TabD2 = New System.Windows.Forms.TabPage
    Me.CartellaD2 = New System.Windows.Forms.GroupBox
    Me._ImgD2_0 = New System.Windows.Forms.PictureBox
    Me.TabD3 = New System.Windows.Forms.TabPage
    Me.CartellaD3 = New System.Windows.Forms.GroupBox
    Me._ImgD3_0 = New System.Windows.Forms.PictureBox
    Me.TabD4 = New System.Windows.Forms.TabPage
    Me.CartellaD4 = New System.Windows.Forms.GroupBox
    Me._ImgD4_0 = New System.Windows.Forms.PictureBox
    Me.TabD5 = New System.Windows.Forms.TabPage
    Me.CartellaD5 = New System.Windows.Forms.GroupBox
    Me._ImgD5_0 = New System.Windows.Forms.PictureBox
    Me._ImgD5_24 = New System.Windows.Forms.PictureBox
    Me.TabD6 = New System.Windows.Forms.TabPage
    Me.CartellaD6 = New System.Windows.Forms.GroupBox
    Me._ImgD6_0 = New System.Windows.Forms.PictureBox
    Me.CartellaG = New System.Windows.Forms.TabControl
    Me.TabG3 = New System.Windows.Forms.TabPage
    Me.CartellaG3 = New System.Windows.Forms.GroupBox
    Me._ImgG3_0 = New System.Windows.Forms.PictureBox
    Me.TabG1.SuspendLayout()
    Me.CartellaG1.SuspendLayout()
    CType(Me._ImgG1_32, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_31, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_30, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_29, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_28, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_27, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_26, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_25, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_24, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_23, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_22, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_21, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_20, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_18, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_0, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG1_2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabG2.SuspendLayout()
    Me.CartellaG2.SuspendLayout()
    CType(Me._ImgG2_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_0, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_18, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_20, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_21, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_22, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_23, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_24, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_25, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_26, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_27, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_28, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_29, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_30, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_31, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG2_32, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG3_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG3_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG3_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG3_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG3_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG3_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgG3_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD1_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD3_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD4_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_22, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_21, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_20, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_18, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD6_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgH1_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgH1_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgH1_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgH1_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgC1_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgF1_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgF1_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgF1_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_23, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD2_11, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CartellaF2.SuspendLayout()
    CType(Me.ImgF9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImgF10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImgF11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImgF8, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CartellaE.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.CartellaE1.SuspendLayout()
    CType(Me._ImgE1_4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgE1_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CartellaF.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.CartellaF1.SuspendLayout()
    CType(Me._ImgF1_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CartellaC.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.CartellaC1.SuspendLayout()
    CType(Me._ImgC1_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CartellaH.SuspendLayout()
    Me.TabPage4.SuspendLayout()
    Me.CartellaH1.SuspendLayout()
    CType(Me._ImgH1_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CartellaD.SuspendLayout()
    Me.TabD1.SuspendLayout()
    Me.CartellaD1.SuspendLayout()
    CType(Me._ImgD1_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabD2.SuspendLayout()
    Me.CartellaD2.SuspendLayout()
    CType(Me._ImgD2_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabD3.SuspendLayout()
    Me.CartellaD3.SuspendLayout()
    CType(Me._ImgD3_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabD4.SuspendLayout()
    Me.CartellaD4.SuspendLayout()
    CType(Me._ImgD4_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabD5.SuspendLayout()
    Me.CartellaD5.SuspendLayout()
    CType(Me._ImgD5_0, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me._ImgD5_24, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabD6.SuspendLayout()
    Me.CartellaD6.SuspendLayout()
    CType(Me._ImgD6_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CartellaG.SuspendLayout()
    Me.TabG3.SuspendLayout()
    Me.CartellaG3.SuspendLayout()
    CType(Me._ImgG3_0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'TabG1
    '
    Me.TabG1.Controls.Add(Me.CartellaG1)
    Me.TabG1.Location = New System.Drawing.Point(4, 22)
    Me.TabG1.Name = "TabG1"
    Me.TabG1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabG1.Size = New System.Drawing.Size(289, 167)
    Me.TabG1.TabIndex = 0
    Me.TabG1.Text = "Lato-Bordo-Angolo"
    Me.ToolTip1.SetToolTip(Me.TabG1, "Lato-Bordo-Angolo")
    Me.TabG1.ToolTipText = "Lato-Bordo-Angolo"
    Me.TabG1.UseVisualStyleBackColor = True
    '
    'CartellaG1
    '
    Me.CartellaG1.BackColor = System.Drawing.SystemColors.Control
    Me.CartellaG1.Controls.Add(Me._ImgG1_32)
    Me.CartellaG1.Controls.Add(Me._ImgG1_31)
    Me.CartellaG1.Controls.Add(Me._ImgG1_30)
    Me.CartellaG1.Controls.Add(Me._ImgG1_29)
    Me.CartellaG1.Controls.Add(Me._ImgG1_28)
    Me.CartellaG1.Controls.Add(Me._ImgG1_27)
    Me.CartellaG1.Controls.Add(Me._ImgG1_26)
    Me.CartellaG1.Controls.Add(Me._ImgG1_25)
    Me.CartellaG1.Controls.Add(Me._ImgG1_24)
    Me.CartellaG1.Controls.Add(Me._ImgG1_23)
    Me.CartellaG1.Controls.Add(Me._ImgG1_22)
    Me.CartellaG1.Controls.Add(Me._ImgG1_21)
    Me.CartellaG1.Controls.Add(Me._ImgG1_20)
    Me.CartellaG1.Controls.Add(Me._ImgG1_19)
    Me.CartellaG1.Controls.Add(Me._ImgG1_18)
    Me.CartellaG1.Controls.Add(Me._ImgG1_17)
    Me.CartellaG1.Controls.Add(Me._ImgG1_16)
    Me.CartellaG1.Controls.Add(Me._ImgG1_15)
    Me.CartellaG1.Controls.Add(Me._ImgG1_14)
    Me.CartellaG1.Controls.Add(Me._ImgG1_13)
    Me.CartellaG1.Controls.Add(Me._ImgG1_12)
    Me.CartellaG1.Controls.Add(Me._ImgG1_11)
    Me.CartellaG1.Controls.Add(Me._ImgG1_10)
    Me.CartellaG1.Controls.Add(Me._ImgG1_9)
    Me.CartellaG1.Controls.Add(Me._ImgG1_8)
    Me.CartellaG1.Controls.Add(Me._ImgG1_4)
    Me.CartellaG1.Controls.Add(Me._ImgG1_3)
    Me.CartellaG1.Controls.Add(Me._ImgG1_0)
    Me.CartellaG1.Controls.Add(Me._ImgG1_7)
    Me.CartellaG1.Controls.Add(Me._ImgG1_5)
    Me.CartellaG1.Controls.Add(Me._ImgG1_6)
    Me.CartellaG1.Controls.Add(Me._ImgG1_1)
    Me.CartellaG1.Controls.Add(Me._ImgG1_2)
    Me.CartellaG1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CartellaG1.Location = New System.Drawing.Point(4, 3)
    Me.CartellaG1.Name = "CartellaG1"
    Me.CartellaG1.Padding = New System.Windows.Forms.Padding(0)
    Me.CartellaG1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CartellaG1.Size = New System.Drawing.Size(281, 161)
    Me.CartellaG1.TabIndex = 4
    Me.CartellaG1.TabStop = False
    '
    '_ImgG1_32
    '
    Me._ImgG1_32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_32.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_32.Image = CType(resources.GetObject("_ImgG1_32.Image"), System.Drawing.Image)
    Me._ImgG1_32.Location = New System.Drawing.Point(240, 120)
    Me._ImgG1_32.Name = "_ImgG1_32"
    Me._ImgG1_32.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_32.TabIndex = 0
    Me._ImgG1_32.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_32, "Angolo Nord-Ovest")
    '
    '_ImgG1_31
    '
    Me._ImgG1_31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_31.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_31.Image = CType(resources.GetObject("_ImgG1_31.Image"), System.Drawing.Image)
    Me._ImgG1_31.Location = New System.Drawing.Point(208, 120)
    Me._ImgG1_31.Name = "_ImgG1_31"
    Me._ImgG1_31.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_31.TabIndex = 1
    Me._ImgG1_31.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_31, "Angolo Sud-Ovest")
    '
    '_ImgG1_30
    '
    Me._ImgG1_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_30.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_30.Image = CType(resources.GetObject("_ImgG1_30.Image"), System.Drawing.Image)
    Me._ImgG1_30.Location = New System.Drawing.Point(176, 120)
    Me._ImgG1_30.Name = "_ImgG1_30"
    Me._ImgG1_30.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_30.TabIndex = 2
    Me._ImgG1_30.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_30, "Angolo Sud-Est")
    '
    '_ImgG1_29
    '
    Me._ImgG1_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_29.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_29.Image = CType(resources.GetObject("_ImgG1_29.Image"), System.Drawing.Image)
    Me._ImgG1_29.Location = New System.Drawing.Point(144, 120)
    Me._ImgG1_29.Name = "_ImgG1_29"
    Me._ImgG1_29.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_29.TabIndex = 3
    Me._ImgG1_29.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_29, "Angolo Nord-Est")
    '
    '_ImgG1_28
    '
    Me._ImgG1_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_28.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_28.Image = CType(resources.GetObject("_ImgG1_28.Image"), System.Drawing.Image)
    Me._ImgG1_28.Location = New System.Drawing.Point(112, 120)
    Me._ImgG1_28.Name = "_ImgG1_28"
    Me._ImgG1_28.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_28.TabIndex = 4
    Me._ImgG1_28.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_28, "Angolo Ovest")
    '
    '_ImgG1_27
    '
    Me._ImgG1_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_27.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_27.Image = CType(resources.GetObject("_ImgG1_27.Image"), System.Drawing.Image)
    Me._ImgG1_27.Location = New System.Drawing.Point(80, 120)
    Me._ImgG1_27.Name = "_ImgG1_27"
    Me._ImgG1_27.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_27.TabIndex = 5
    Me._ImgG1_27.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_27, "Angolo Sud")
    '
    '_ImgG1_26
    '
    Me._ImgG1_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_26.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_26.Image = CType(resources.GetObject("_ImgG1_26.Image"), System.Drawing.Image)
    Me._ImgG1_26.Location = New System.Drawing.Point(48, 120)
    Me._ImgG1_26.Name = "_ImgG1_26"
    Me._ImgG1_26.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_26.TabIndex = 6
    Me._ImgG1_26.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_26, "Angolo Est")
    '
    '_ImgG1_25
    '
    Me._ImgG1_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_25.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_25.Image = CType(resources.GetObject("_ImgG1_25.Image"), System.Drawing.Image)
    Me._ImgG1_25.Location = New System.Drawing.Point(16, 120)
    Me._ImgG1_25.Name = "_ImgG1_25"
    Me._ImgG1_25.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_25.TabIndex = 7
    Me._ImgG1_25.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_25, "Angolo Nord")
    '
    '_ImgG1_24
    '
    Me._ImgG1_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_24.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_24.Image = CType(resources.GetObject("_ImgG1_24.Image"), System.Drawing.Image)
    Me._ImgG1_24.Location = New System.Drawing.Point(240, 88)
    Me._ImgG1_24.Name = "_ImgG1_24"
    Me._ImgG1_24.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_24.TabIndex = 8
    Me._ImgG1_24.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_24, "Angolo Nord-Ovest (interno)")
    '
    '_ImgG1_23
    '
    Me._ImgG1_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_23.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_23.Image = CType(resources.GetObject("_ImgG1_23.Image"), System.Drawing.Image)
    Me._ImgG1_23.Location = New System.Drawing.Point(208, 88)
    Me._ImgG1_23.Name = "_ImgG1_23"
    Me._ImgG1_23.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_23.TabIndex = 9
    Me._ImgG1_23.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_23, "Angolo Sud-Ovest (interno)")
    '
    '_ImgG1_22
    '
    Me._ImgG1_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_22.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_22.Image = CType(resources.GetObject("_ImgG1_22.Image"), System.Drawing.Image)
    Me._ImgG1_22.Location = New System.Drawing.Point(176, 88)
    Me._ImgG1_22.Name = "_ImgG1_22"
    Me._ImgG1_22.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_22.TabIndex = 10
    Me._ImgG1_22.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_22, "Angolo Sud-Est (interno)")
    '
    '_ImgG1_21
    '
    Me._ImgG1_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_21.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_21.Image = CType(resources.GetObject("_ImgG1_21.Image"), System.Drawing.Image)
    Me._ImgG1_21.Location = New System.Drawing.Point(144, 88)
    Me._ImgG1_21.Name = "_ImgG1_21"
    Me._ImgG1_21.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_21.TabIndex = 11
    Me._ImgG1_21.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_21, "Angolo Nord-Est (interno)")
    '
    '_ImgG1_20
    '
    Me._ImgG1_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_20.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_20.Image = CType(resources.GetObject("_ImgG1_20.Image"), System.Drawing.Image)
    Me._ImgG1_20.Location = New System.Drawing.Point(112, 88)
    Me._ImgG1_20.Name = "_ImgG1_20"
    Me._ImgG1_20.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_20.TabIndex = 12
    Me._ImgG1_20.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_20, "Angolo Ovest (interno)")
    '
    '_ImgG1_19
    '
    Me._ImgG1_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_19.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_19.Image = CType(resources.GetObject("_ImgG1_19.Image"), System.Drawing.Image)
    Me._ImgG1_19.Location = New System.Drawing.Point(80, 88)
    Me._ImgG1_19.Name = "_ImgG1_19"
    Me._ImgG1_19.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_19.TabIndex = 13
    Me._ImgG1_19.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_19, "Angolo Sud (interno)")
    '
    '_ImgG1_18
    '
    Me._ImgG1_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_18.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_18.Image = CType(resources.GetObject("_ImgG1_18.Image"), System.Drawing.Image)
    Me._ImgG1_18.Location = New System.Drawing.Point(48, 88)
    Me._ImgG1_18.Name = "_ImgG1_18"
    Me._ImgG1_18.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_18.TabIndex = 14
    Me._ImgG1_18.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_18, "Angolo Est (interno)")
    '
    '_ImgG1_17
    '
    Me._ImgG1_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_17.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_17.Image = CType(resources.GetObject("_ImgG1_17.Image"), System.Drawing.Image)
    Me._ImgG1_17.Location = New System.Drawing.Point(16, 88)
    Me._ImgG1_17.Name = "_ImgG1_17"
    Me._ImgG1_17.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_17.TabIndex = 15
    Me._ImgG1_17.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_17, "Angolo Nord (interno)")
    '
    '_ImgG1_16
    '
    Me._ImgG1_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_16.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_16.Image = CType(resources.GetObject("_ImgG1_16.Image"), System.Drawing.Image)
    Me._ImgG1_16.Location = New System.Drawing.Point(240, 56)
    Me._ImgG1_16.Name = "_ImgG1_16"
    Me._ImgG1_16.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_16.TabIndex = 16
    Me._ImgG1_16.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_16, "Bordo Nord-Ovest")
    '
    '_ImgG1_15
    '
    Me._ImgG1_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_15.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_15.Image = CType(resources.GetObject("_ImgG1_15.Image"), System.Drawing.Image)
    Me._ImgG1_15.Location = New System.Drawing.Point(208, 56)
    Me._ImgG1_15.Name = "_ImgG1_15"
    Me._ImgG1_15.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_15.TabIndex = 17
    Me._ImgG1_15.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_15, "Bordo Sud-Ovest")
    '
    '_ImgG1_14
    '
    Me._ImgG1_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_14.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_14.Image = CType(resources.GetObject("_ImgG1_14.Image"), System.Drawing.Image)
    Me._ImgG1_14.Location = New System.Drawing.Point(176, 56)
    Me._ImgG1_14.Name = "_ImgG1_14"
    Me._ImgG1_14.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_14.TabIndex = 18
    Me._ImgG1_14.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_14, "Bordo Sud-Est")
    '
    '_ImgG1_13
    '
    Me._ImgG1_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_13.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_13.Image = CType(resources.GetObject("_ImgG1_13.Image"), System.Drawing.Image)
    Me._ImgG1_13.Location = New System.Drawing.Point(144, 56)
    Me._ImgG1_13.Name = "_ImgG1_13"
    Me._ImgG1_13.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_13.TabIndex = 19
    Me._ImgG1_13.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_13, "Bordo Nord-Est")
    '
    '_ImgG1_12
    '
    Me._ImgG1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_12.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_12.Image = CType(resources.GetObject("_ImgG1_12.Image"), System.Drawing.Image)
    Me._ImgG1_12.Location = New System.Drawing.Point(112, 56)
    Me._ImgG1_12.Name = "_ImgG1_12"
    Me._ImgG1_12.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_12.TabIndex = 20
    Me._ImgG1_12.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_12, "Bordo Ovest")
    '
    '_ImgG1_11
    '
    Me._ImgG1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_11.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_11.Image = CType(resources.GetObject("_ImgG1_11.Image"), System.Drawing.Image)
    Me._ImgG1_11.Location = New System.Drawing.Point(80, 56)
    Me._ImgG1_11.Name = "_ImgG1_11"
    Me._ImgG1_11.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_11.TabIndex = 21
    Me._ImgG1_11.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_11, "Bordo Sud")
    '
    '_ImgG1_10
    '
    Me._ImgG1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_10.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_10.Image = CType(resources.GetObject("_ImgG1_10.Image"), System.Drawing.Image)
    Me._ImgG1_10.Location = New System.Drawing.Point(48, 56)
    Me._ImgG1_10.Name = "_ImgG1_10"
    Me._ImgG1_10.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_10.TabIndex = 22
    Me._ImgG1_10.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_10, "Bordo Est")
    '
    '_ImgG1_9
    '
    Me._ImgG1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_9.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_9.Image = CType(resources.GetObject("_ImgG1_9.Image"), System.Drawing.Image)
    Me._ImgG1_9.Location = New System.Drawing.Point(16, 56)
    Me._ImgG1_9.Name = "_ImgG1_9"
    Me._ImgG1_9.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_9.TabIndex = 23
    Me._ImgG1_9.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_9, "Bordo Nord")
    '
    '_ImgG1_8
    '
    Me._ImgG1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_8.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_8.Image = CType(resources.GetObject("_ImgG1_8.Image"), System.Drawing.Image)
    Me._ImgG1_8.Location = New System.Drawing.Point(240, 24)
    Me._ImgG1_8.Name = "_ImgG1_8"
    Me._ImgG1_8.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_8.TabIndex = 24
    Me._ImgG1_8.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_8, "Lato Nord-Ovest")
    '
    '_ImgG1_4
    '
    Me._ImgG1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_4.Image = CType(resources.GetObject("_ImgG1_4.Image"), System.Drawing.Image)
    Me._ImgG1_4.Location = New System.Drawing.Point(112, 24)
    Me._ImgG1_4.Name = "_ImgG1_4"
    Me._ImgG1_4.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_4.TabIndex = 25
    Me._ImgG1_4.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_4, "Lato Ovest")
    '
    '_ImgG1_3
    '
    Me._ImgG1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_3.Image = CType(resources.GetObject("_ImgG1_3.Image"), System.Drawing.Image)
    Me._ImgG1_3.Location = New System.Drawing.Point(80, 24)
    Me._ImgG1_3.Name = "_ImgG1_3"
    Me._ImgG1_3.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_3.TabIndex = 26
    Me._ImgG1_3.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_3, "Lato Sud")
    '
    '_ImgG1_0
    '
    Me._ImgG1_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_0.Location = New System.Drawing.Point(272, 8)
    Me._ImgG1_0.Name = "_ImgG1_0"
    Me._ImgG1_0.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_0.TabIndex = 27
    Me._ImgG1_0.TabStop = False
    Me._ImgG1_0.Visible = False
    '
    '_ImgG1_7
    '
    Me._ImgG1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._ImgG1_7.Cursor = System.Windows.Forms.Cursors.Default
    Me._ImgG1_7.Image = CType(resources.GetObject("_ImgG1_7.Image"), System.Drawing.Image)
    Me._ImgG1_7.Location = New System.Drawing.Point(208, 24)
    Me._ImgG1_7.Name = "_ImgG1_7"
    Me._ImgG1_7.Size = New System.Drawing.Size(25, 25)
    Me._ImgG1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me._ImgG1_7.TabIndex = 28
    Me._ImgG1_7.TabStop = False
    Me.ToolTip1.SetToolTip(Me._ImgG1_7, "Lato Sud-Ovest")
    InitializeComponentPart2()
    InitializeComponentPart3()
    InitializeComponentPart4()
    InitializeComponentPart5()
  End Sub

End Class

Partial Friend Class frmTempoArrivo
	Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
	''' <summary>
	''' Each box is declared WithEvents so a Handles clause can attach to its events. Removing
	''' WithEvents makes any such clause fail to compile. Assigning a new instance to one of these
	''' fields moves the attached handlers to the new box.
	''' </summary>
	Public WithEvents CL_59 As LanternaCheckBox
	''' <summary>
	''' Each field holds Nothing until a box is assigned to it, and a Handles clause that names it
	''' gets no events before then. Reading a member through a field that still holds Nothing throws
	''' a NullReferenceException.
	''' </summary>
	Public WithEvents CL_58 As LanternaCheckBox
	Public WithEvents CL_57 As LanternaCheckBox
	Public WithEvents CL_56 As LanternaCheckBox
	Public WithEvents CL_55 As LanternaCheckBox
	Public WithEvents CL_54 As LanternaCheckBox
	Public WithEvents CL_53 As LanternaCheckBox
	Public WithEvents CL_52 As LanternaCheckBox
	Public WithEvents CL_51 As LanternaCheckBox
    ''' <summary>
    ''' Assigning Nothing to any of these fields detaches the handlers attached through WithEvents,
    ''' and events stop reaching them until another box is assigned.
    ''' </summary>
    Public WithEvents CL_50 As LanternaCheckBox
    Public WithEvents CL_49 As LanternaCheckBox
	Public WithEvents CL_48 As LanternaCheckBox
	Public WithEvents CL_47 As LanternaCheckBox
	Public WithEvents CL_46 As LanternaCheckBox
	Public WithEvents CL_45 As LanternaCheckBox
	Public WithEvents CL_44 As LanternaCheckBox
	Public WithEvents CL_43 As LanternaCheckBox
	Public WithEvents CL_42 As LanternaCheckBox
	Public WithEvents CL_41 As LanternaCheckBox
	Public WithEvents CL_40 As LanternaCheckBox
	Public WithEvents CL_39 As LanternaCheckBox
	Public WithEvents CL_38 As LanternaCheckBox
	Public WithEvents CL_37 As LanternaCheckBox
	Public WithEvents CL_36 As LanternaCheckBox
	Public WithEvents CL_35 As LanternaCheckBox
	Public WithEvents CL_34 As LanternaCheckBox
	''' <summary>
	''' The suffixes run without gaps from 59 down to 16, 44 fields in all, and all of them are
	''' typed as LanternaCheckBox.
	''' </summary>
	Public WithEvents CL_33 As LanternaCheckBox
	Public WithEvents CL_32 As LanternaCheckBox
	Public WithEvents CL_31 As LanternaCheckBox
	Public WithEvents CL_30 As LanternaCheckBox
	Public WithEvents CL_29 As LanternaCheckBox
	Public WithEvents CL_28 As LanternaCheckBox
	Public WithEvents CL_27 As LanternaCheckBox
	Public WithEvents CL_26 As LanternaCheckBox
	Public WithEvents CL_25 As LanternaCheckBox
	Public WithEvents CL_24 As LanternaCheckBox
	Public WithEvents CL_23 As LanternaCheckBox
	Public WithEvents CL_22 As LanternaCheckBox
	Public WithEvents CL_21 As LanternaCheckBox
	Public WithEvents CL_20 As LanternaCheckBox
	Public WithEvents CL_19 As LanternaCheckBox
	Public WithEvents CL_18 As LanternaCheckBox
	Public WithEvents CL_17 As LanternaCheckBox
	''' <summary>
	''' Because the fields are Public, any code that holds a reference to the form can read or
	''' replace a box, not only the form itself.
	''' </summary>
	Public WithEvents CL_16 As LanternaCheckBox
#End Region
	
End Class

''' <summary>
''' CSI entries, through the program's Excel entry sheet, as in FrmImportaIscrizioni.
''' </summary>
Public Class FrmIscrizioniCSI
    Inherits FrmImportaIscrizioni
End Class

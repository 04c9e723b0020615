''' <summary>
''' ISF entries. The school teams are the clubs entered, so the entries come in through the
''' program's Excel entry sheet, as in FrmImportaIscrizioni.
''' </summary>
Public Class frmImportaIscrizioniISF
    Inherits FrmImportaIscrizioni
End Class

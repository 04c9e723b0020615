''' <summary>
''' ArgeAlp entries. The cup's teams are the clubs entered (FrmClassificaArgeAlp picks them from
''' the race), so the entries come in through the program's Excel entry sheet, as in
''' FrmImportaIscrizioni.
''' </summary>
Public Class FrmImportaArgeAlp
    Inherits FrmImportaIscrizioni
End Class

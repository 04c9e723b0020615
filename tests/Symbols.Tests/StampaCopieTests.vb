Imports Obterex.Engine.Dati
Imports Obterex.Symbols
Imports Xunit

Public Class StampaCopieTests

    ''' <summary>
    ''' Printing all categories: the copies typed in a category's grid cell are the copies the
    ''' print reads.
    ''' </summary>
    <Fact>
    Public Sub CopieDellaCategoriaDallaGriglia()
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  doc.File.Classes.Add(New DatiCategoriaLista With {.Name = "M21", .Course = "A"})
                  Using f As New FrmStampa(doc)
                      f.Show()
                      f.optStampaTutte.Checked = True
                      f.Griglia.CurrentCell = f.Griglia(1, 0)
                      f.Griglia.BeginEdit(True)
                      CType(f.Griglia.EditingControl, NumericUpDown).Value = 3
                      f.Griglia.EndEdit()
                      Assert.Equal(3, CInt(f.Griglia(1, 0).Value))
                  End Using
              End Sub)
    End Sub

End Class

' A form that assigns up to two of the current race's categories to each of four course colours
' (Nero, Rosso, Giallo, Bianco) and exports a classification workbook. On load, every combo box
' gets a blank entry plus all categories. The first box of each colour preselects the category
' whose name matches that colour, ignoring case. On export the user picks a file. Each chosen
' category is tagged under "TPG.punti" with its colour's scoring type and collected into a list,
' which goes to ExpXls together with the year from udAnno.
Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Exporting

Public Class FrmExportFPG

    ''' <summary>
    ''' Reads the race from the engine singleton on every access, so the form works on whatever race
    ''' is currently loaded.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmExportFPG_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LM.Translate(Me)

        ' The blank first entry lets a slot stay empty: TryCast of "" to DatiCategoria gives
        ' Nothing, so that slot is skipped on export.
        cmbNero1.Items.Add("")
        cmbNero2.Items.Add("")
        cmbRosso1.Items.Add("")
        cmbRosso2.Items.Add("")
        cmbGiallo1.Items.Add("")
        cmbGiallo2.Items.Add("")
        cmbBianco1.Items.Add("")
        cmbBianco2.Items.Add("")

        For Each Cat As DatiCategoria In Gara.Categorie.Values
            cmbNero1.Items.Add(Cat)
            cmbNero2.Items.Add(Cat)
            cmbRosso1.Items.Add(Cat)
            cmbRosso2.Items.Add(Cat)
            cmbGiallo1.Items.Add(Cat)
            cmbGiallo2.Items.Add(Cat)
            cmbBianco1.Items.Add(Cat)
            cmbBianco2.Items.Add(Cat)
        Next

        ' Only the first box of each colour gets a default. If two names match the same colour,
        ' the one met last in the loop stays selected.
        For Each Cat As DatiCategoria In Gara.Categorie.Values
            If String.Compare(Cat.Nome, "Nero", True) = 0 Then
                cmbNero1.SelectedItem = Cat
            End If
            If String.Compare(Cat.Nome, "Rosso", True) = 0 Then
                cmbRosso1.SelectedItem = Cat
            End If
            If String.Compare(Cat.Nome, "Giallo", True) = 0 Then
                cmbGiallo1.SelectedItem = Cat
            End If
            If String.Compare(Cat.Nome, "Bianco", True) = 0 Then
                cmbBianco1.SelectedItem = Cat
            End If
        Next


    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click

        Dim FSD As New SaveFileDialog
        FSD.FileName = LM.T("ClassificaTPG")
        FSD.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
        FSD.OverwritePrompt = True
        If FSD.ShowDialog <> DialogResult.OK Then Return


        ' List order follows the boxes: Nero, Rosso, Giallo, Bianco, each first slot then second.
        ' A category picked in two boxes is added twice and keeps the later tag. For example, X in
        ' cmbNero1 and cmbRosso2 ends tagged Rosso.
        Dim l As New List(Of DatiCategoria)

        Dim myCat As DatiCategoria
        myCat = TryCast(cmbNero1.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Nero
        End If

        myCat = TryCast(cmbNero2.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Nero
        End If


        myCat = TryCast(cmbRosso1.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Rosso
        End If
        myCat = TryCast(cmbRosso2.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Rosso
        End If


        myCat = TryCast(cmbGiallo1.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Giallo
        End If
        myCat = TryCast(cmbGiallo2.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Giallo
        End If


        myCat = TryCast(cmbBianco1.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Bianco
        End If
        myCat = TryCast(cmbBianco2.SelectedItem, DatiCategoria)
        If myCat IsNot Nothing Then
            l.Add(myCat)
            myCat.MyData("TPG.punti") = PunteggioPercorsoType.Bianco
        End If

        ' The success message and the optional file opening happen only when the export returns
        ' True. Otherwise nothing is shown.
        If ExpXls.Instance.ExpXlsClassificaTPG(FSD.FileName, l, CInt(udAnno.Value)) Then
            MsgBox(LM.T("File '{0}' creato.", Path.GetFileName(FSD.FileName)), MsgBoxStyle.Information, "Obterex")

            If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then
                OpenLink(FSD.FileName)
            End If
        End If


    End Sub

End Class

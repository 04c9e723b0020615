' Builds the symbol picker window, in which clicking a picture box copies a bitmap and a matching
' numeric code onto the Punti object. On load, the form translates itself and stacks the Cartella
' containers at one spot. It then fills each picture box list in suffix order and wires every box
' in a list to one shared click handler. That handler turns the sender's list position into a
' symbol choice. Closing only hides the form unless ForceClose is set, and F1 opens the help topic
' for whichever container is visible.
Imports Obterex.Symbols.Support
Imports Obterex.Symbols.Support.RM

Partial Friend Class frmSimboli
    Inherits System.Windows.Forms.Form

#Region "Picture Boxes"

    ''' <summary>
    ''' Handles every box in ImgG3. The list position picks both the bitmap shown in Punti.ImgG and
    ''' the code stored in Punti.SelectG, and the code matches the resource name's number. For
    ''' example, clicking _ImgG3_2 gives index 2, which sets bmp8076 and 8076.
    ''' </summary>
    Private Sub ImgG3_Click(eventSender As Object, eventArgs As EventArgs)
        ' IndexOf works only because CaricaIndexG3 added the boxes in suffix order. If the sender
        ' is not in the list, it returns -1, no case matches, and nothing changes. If the sender
        ' is not a PictureBox, DirectCast throws.
        Dim index As Short = ImgG3.IndexOf(DirectCast(eventSender, PictureBox))
        Select Case index
            Case 0
                ' Index 0 in this list and in ImgH1 both use bmp1000 with code 1000.
                Punti.ImgG.Image = My.Resources.bmp1000
                Punti.SelectG = 1000
            Case 1
                Punti.ImgG.Image = My.Resources.bmp8072
                Punti.SelectG = 8072
            Case 2
                Punti.ImgG.Image = My.Resources.bmp8076
                Punti.SelectG = 8076
            Case 3
                Punti.ImgG.Image = My.Resources.bmp808
                Punti.SelectG = 808
            Case 4
                Punti.ImgG.Image = My.Resources.bmp809
                Punti.SelectG = 809
            Case 5
                Punti.ImgG.Image = My.Resources.bmp811
                Punti.SelectG = 811
            Case 6
                Punti.ImgG.Image = My.Resources.bmp812
                Punti.SelectG = 812
            Case 7
                Punti.ImgG.Image = My.Resources.bmp813
                Punti.SelectG = 813
        End Select
    End Sub

    ''' <summary>
    ''' Works like ImgG3_Click but writes to Punti.ImgH and Punti.SelectH over five entries. For
    ''' example, clicking _ImgH1_4 gives index 4, which sets bmp904 and 904.
    ''' </summary>
    Private Sub ImgH1_Click(eventSender As Object, eventArgs As EventArgs)
        ' The position comes from the list that CaricaIndexH builds. A sender that is not in that
        ' list leaves the H selection as it was.
        Dim index As Short = ImgH1.IndexOf(DirectCast(eventSender, PictureBox))
        Select Case index
            Case 0
                Punti.ImgH.Image = My.Resources.bmp1000
                Punti.SelectH = 1000
            Case 1
                Punti.ImgH.Image = My.Resources.bmp901
                Punti.SelectH = 901
            Case 2
                Punti.ImgH.Image = My.Resources.bmp902
                Punti.SelectH = 902
            Case 3
                Punti.ImgH.Image = My.Resources.bmp903
                Punti.SelectH = 903
            Case 4
                Punti.ImgH.Image = My.Resources.bmp904
                Punti.SelectH = 904
        End Select
    End Sub

#End Region

#Region "Form"

    ''' <summary>
    ''' Cancelling the close keeps this form instance and its controls alive, so it can be shown
    ''' again without being rebuilt. Only ForceClose lets a real close go through.
    ''' </summary>
    Private Sub frmSimboli_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ForceClose Then Return

        ' Nasconde invece di chiudere
        e.Cancel = True
        ' Hide runs after Cancel is set, so the window disappears while the object stays usable.
        Hide()
    End Sub

    ''' <summary>
    ''' Runs once before the form is first shown. The click handlers depend on the lists built here,
    ''' so a box clicked before Load would not be found by IndexOf.
    ''' </summary>
    Private Sub frmSimboli_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Traduce la form
        MyEngine.Instance.LMD.Translate(Me, ToolTip1)
        ' Translation runs through two separate translators. The first also receives ToolTip1, so
        ' tooltip texts are handled there.
        Module1.LM.Translate(Me)

        ' Every Cartella container gets the same position (4, 5), so they overlap. Which one the
        ' user sees depends only on their Visible flags, which the help handler also reads.
        CartellaC.Left = 4
        CartellaC.Top = 5
        CartellaD.Left = 4
        CartellaD.Top = 5
        CartellaE.Left = 4
        CartellaE.Top = 5
        CartellaF.Left = 4
        CartellaF.Top = 5
        CartellaG.Left = 4
        CartellaG.Top = 5
        CartellaH.Left = 4
        CartellaH.Top = 5

        ' Each CaricaIndex method fills one list and attaches its click handler. They are
        ' independent, so their order here does not matter.
        CaricaIndexC()
        CaricaIndexD1()
        CaricaIndexD2()
        CaricaIndexD3()
        CaricaIndexD4()
        CaricaIndexD5()
        CaricaIndexD6()
        CaricaIndexE()
        CaricaIndexF()
        CaricaIndexG1()
        CaricaIndexG2()
        CaricaIndexG3()
        CaricaIndexH()

    End Sub

    ' Metodo per caricare gli array
    Private Sub CaricaIndexC()
        ' Clearing first makes the list start empty, so each box's index equals its name suffix.
        ' For example, _ImgC1_7 lands at index 7, which is what IndexOf in the click handler
        ' returns.
        ImgC1.Clear()
        ImgC1.Add(_ImgC1_0)
        ImgC1.Add(_ImgC1_1)
        ImgC1.Add(_ImgC1_2)
        ImgC1.Add(_ImgC1_3)
        ImgC1.Add(_ImgC1_4)
        ImgC1.Add(_ImgC1_5)
        ImgC1.Add(_ImgC1_6)
        ImgC1.Add(_ImgC1_7)
        ImgC1.Add(_ImgC1_8)
        ImgC1.Add(_ImgC1_9)
        ImgC1.Add(_ImgC1_10)
        ImgC1.Add(_ImgC1_11)
        ' Every box in this list shares ImgC1_Click, which tells the boxes apart only by their
        ' list position.
        For Each pb In ImgC1
            AddHandler pb.Click, AddressOf ImgC1_Click
        Next
    End Sub

    Private Sub CaricaIndexD1()
        ' The D lists have different lengths: 18, 12, 14, 15, 25 and 14 boxes for D1 to D6.
        ImgD1.Clear()
        ImgD1.Add(_ImgD1_0)
        ImgD1.Add(_ImgD1_1)
        ImgD1.Add(_ImgD1_2)
        ImgD1.Add(_ImgD1_3)
        ImgD1.Add(_ImgD1_4)
        ImgD1.Add(_ImgD1_5)
        ImgD1.Add(_ImgD1_6)
        ImgD1.Add(_ImgD1_7)
        ImgD1.Add(_ImgD1_8)
        ImgD1.Add(_ImgD1_9)
        ImgD1.Add(_ImgD1_10)
        ImgD1.Add(_ImgD1_11)
        ImgD1.Add(_ImgD1_12)
        ImgD1.Add(_ImgD1_13)
        ImgD1.Add(_ImgD1_14)
        ImgD1.Add(_ImgD1_15)
        ImgD1.Add(_ImgD1_16)
        ImgD1.Add(_ImgD1_17)
        For Each pb In ImgD1
            AddHandler pb.Click, AddressOf ImgD1_Click
        Next
    End Sub

    Private Sub CaricaIndexD2()
        ImgD2.Clear()
        ' Twelve boxes, indexes 0 to 11, all wired to ImgD2_Click.
        ImgD2.Add(_ImgD2_0)
        ImgD2.Add(_ImgD2_1)
        ImgD2.Add(_ImgD2_2)
        ImgD2.Add(_ImgD2_3)
        ImgD2.Add(_ImgD2_4)
        ImgD2.Add(_ImgD2_5)
        ImgD2.Add(_ImgD2_6)
        ImgD2.Add(_ImgD2_7)
        ImgD2.Add(_ImgD2_8)
        ImgD2.Add(_ImgD2_9)
        ImgD2.Add(_ImgD2_10)
        ImgD2.Add(_ImgD2_11)
        For Each pb In ImgD2
            AddHandler pb.Click, AddressOf ImgD2_Click
        Next
    End Sub

    Private Sub CaricaIndexD3()
        ImgD3.Clear()
        ImgD3.Add(_ImgD3_0)
        ImgD3.Add(_ImgD3_1)
        ImgD3.Add(_ImgD3_2)
        ImgD3.Add(_ImgD3_3)
        ImgD3.Add(_ImgD3_4)
        ImgD3.Add(_ImgD3_5)
        ImgD3.Add(_ImgD3_6)
        ImgD3.Add(_ImgD3_7)
        ImgD3.Add(_ImgD3_8)
        ImgD3.Add(_ImgD3_9)
        ImgD3.Add(_ImgD3_10)
        ImgD3.Add(_ImgD3_11)
        ImgD3.Add(_ImgD3_12)
        ImgD3.Add(_ImgD3_13)
        For Each pb In ImgD3
            AddHandler pb.Click, AddressOf ImgD3_Click
        Next
    End Sub

    Private Sub CaricaIndexD4()
        ImgD4.Clear()
        ImgD4.Add(_ImgD4_0)
        ImgD4.Add(_ImgD4_1)
        ImgD4.Add(_ImgD4_2)
        ImgD4.Add(_ImgD4_3)
        ImgD4.Add(_ImgD4_4)
        ImgD4.Add(_ImgD4_5)
        ImgD4.Add(_ImgD4_6)
        ImgD4.Add(_ImgD4_7)
        ImgD4.Add(_ImgD4_8)
        ImgD4.Add(_ImgD4_9)
        ImgD4.Add(_ImgD4_10)
        ImgD4.Add(_ImgD4_11)
        ImgD4.Add(_ImgD4_12)
        ImgD4.Add(_ImgD4_13)
        ImgD4.Add(_ImgD4_14)
        For Each pb In ImgD4
            AddHandler pb.Click, AddressOf ImgD4_Click
        Next
    End Sub

    Private Sub CaricaIndexD5()
        ' With 25 boxes, ImgD5 is the largest of the D lists, spanning indexes 0 to 24.
        ImgD5.Clear()
        ImgD5.Add(_ImgD5_0)
        ImgD5.Add(_ImgD5_1)
        ImgD5.Add(_ImgD5_2)
        ImgD5.Add(_ImgD5_3)
        ImgD5.Add(_ImgD5_4)
        ImgD5.Add(_ImgD5_5)
        ImgD5.Add(_ImgD5_6)
        ImgD5.Add(_ImgD5_7)
        ImgD5.Add(_ImgD5_8)
        ImgD5.Add(_ImgD5_9)
        ImgD5.Add(_ImgD5_10)
        ImgD5.Add(_ImgD5_11)
        ImgD5.Add(_ImgD5_12)
        ImgD5.Add(_ImgD5_13)
        ImgD5.Add(_ImgD5_14)
        ImgD5.Add(_ImgD5_15)
        ImgD5.Add(_ImgD5_16)
        ImgD5.Add(_ImgD5_17)
        ImgD5.Add(_ImgD5_18)
        ImgD5.Add(_ImgD5_19)
        ImgD5.Add(_ImgD5_20)
        ImgD5.Add(_ImgD5_21)
        ImgD5.Add(_ImgD5_22)
        ImgD5.Add(_ImgD5_23)
        ImgD5.Add(_ImgD5_24)
        For Each pb In ImgD5
            AddHandler pb.Click, AddressOf ImgD5_Click
        Next
    End Sub

    Private Sub CaricaIndexD6()
        ImgD6.Clear()
        ImgD6.Add(_ImgD6_0)
        ImgD6.Add(_ImgD6_1)
        ImgD6.Add(_ImgD6_2)
        ImgD6.Add(_ImgD6_3)
        ImgD6.Add(_ImgD6_4)
        ImgD6.Add(_ImgD6_5)
        ImgD6.Add(_ImgD6_6)
        ImgD6.Add(_ImgD6_7)
        ImgD6.Add(_ImgD6_8)
        ImgD6.Add(_ImgD6_9)
        ImgD6.Add(_ImgD6_10)
        ImgD6.Add(_ImgD6_11)
        ImgD6.Add(_ImgD6_12)
        ImgD6.Add(_ImgD6_13)
        For Each pb In ImgD6
            AddHandler pb.Click, AddressOf ImgD6_Click
        Next
    End Sub

    Private Sub CaricaIndexE()
        ' Unlike the other CaricaIndex methods, the method name has no digit, but it fills ImgE1
        ' with indexes 0 to 15.
        ImgE1.Clear()
        ImgE1.Add(_ImgE1_0)
        ImgE1.Add(_ImgE1_1)
        ImgE1.Add(_ImgE1_2)
        ImgE1.Add(_ImgE1_3)
        ImgE1.Add(_ImgE1_4)
        ImgE1.Add(_ImgE1_5)
        ImgE1.Add(_ImgE1_6)
        ImgE1.Add(_ImgE1_7)
        ImgE1.Add(_ImgE1_8)
        ImgE1.Add(_ImgE1_9)
        ImgE1.Add(_ImgE1_10)
        ImgE1.Add(_ImgE1_11)
        ImgE1.Add(_ImgE1_12)
        ImgE1.Add(_ImgE1_13)
        ImgE1.Add(_ImgE1_14)
        ImgE1.Add(_ImgE1_15)
        For Each pb In ImgE1
            AddHandler pb.Click, AddressOf ImgE1_Click
        Next
    End Sub

    Private Sub CaricaIndexF()
        ' ImgF1 holds only four boxes, indexes 0 to 3.
        ImgF1.Clear()
        ImgF1.Add(_ImgF1_0)
        ImgF1.Add(_ImgF1_1)
        ImgF1.Add(_ImgF1_2)
        ImgF1.Add(_ImgF1_3)
        For Each pb In ImgF1
            AddHandler pb.Click, AddressOf ImgF1_Click
        Next
    End Sub

    Private Sub CaricaIndexG1()
        ' ImgG1 and ImgG2 each hold 33 boxes, indexes 0 to 32.
        ImgG1.Clear()
        ImgG1.Add(_ImgG1_0)
        ImgG1.Add(_ImgG1_1)
        ImgG1.Add(_ImgG1_2)
        ImgG1.Add(_ImgG1_3)
        ImgG1.Add(_ImgG1_4)
        ImgG1.Add(_ImgG1_5)
        ImgG1.Add(_ImgG1_6)
        ImgG1.Add(_ImgG1_7)
        ImgG1.Add(_ImgG1_8)
        ImgG1.Add(_ImgG1_9)
        ImgG1.Add(_ImgG1_10)
        ImgG1.Add(_ImgG1_11)
        ImgG1.Add(_ImgG1_12)
        ImgG1.Add(_ImgG1_13)
        ImgG1.Add(_ImgG1_14)
        ImgG1.Add(_ImgG1_15)
        ImgG1.Add(_ImgG1_16)
        ImgG1.Add(_ImgG1_17)
        ImgG1.Add(_ImgG1_18)
        ImgG1.Add(_ImgG1_19)
        ImgG1.Add(_ImgG1_20)
        ImgG1.Add(_ImgG1_21)
        ImgG1.Add(_ImgG1_22)
        ImgG1.Add(_ImgG1_23)
        ImgG1.Add(_ImgG1_24)
        ImgG1.Add(_ImgG1_25)
        ImgG1.Add(_ImgG1_26)
        ImgG1.Add(_ImgG1_27)
        ImgG1.Add(_ImgG1_28)
        ImgG1.Add(_ImgG1_29)
        ImgG1.Add(_ImgG1_30)
        ImgG1.Add(_ImgG1_31)
        ImgG1.Add(_ImgG1_32)
        For Each pb In ImgG1
            AddHandler pb.Click, AddressOf ImgG1_Click
        Next
    End Sub

    Private Sub CaricaIndexG2()
        ImgG2.Clear()
        ImgG2.Add(_ImgG2_0)
        ImgG2.Add(_ImgG2_1)
        ImgG2.Add(_ImgG2_2)
        ImgG2.Add(_ImgG2_3)
        ImgG2.Add(_ImgG2_4)
        ImgG2.Add(_ImgG2_5)
        ImgG2.Add(_ImgG2_6)
        ImgG2.Add(_ImgG2_7)
        ImgG2.Add(_ImgG2_8)
        ImgG2.Add(_ImgG2_9)
        ImgG2.Add(_ImgG2_10)
        ImgG2.Add(_ImgG2_11)
        ImgG2.Add(_ImgG2_12)
        ImgG2.Add(_ImgG2_13)
        ImgG2.Add(_ImgG2_14)
        ImgG2.Add(_ImgG2_15)
        ImgG2.Add(_ImgG2_16)
        ImgG2.Add(_ImgG2_17)
        ImgG2.Add(_ImgG2_18)
        ImgG2.Add(_ImgG2_19)
        ImgG2.Add(_ImgG2_20)
        ImgG2.Add(_ImgG2_21)
        ImgG2.Add(_ImgG2_22)
        ImgG2.Add(_ImgG2_23)
        ImgG2.Add(_ImgG2_24)
        ImgG2.Add(_ImgG2_25)
        ImgG2.Add(_ImgG2_26)
        ImgG2.Add(_ImgG2_27)
        ImgG2.Add(_ImgG2_28)
        ImgG2.Add(_ImgG2_29)
        ImgG2.Add(_ImgG2_30)
        ImgG2.Add(_ImgG2_31)
        ImgG2.Add(_ImgG2_32)
        For Each pb In ImgG2
            AddHandler pb.Click, AddressOf ImgG2_Click
        Next
    End Sub

    Private Sub CaricaIndexG3()
        ' These eight boxes line up with the eight cases in ImgG3_Click. A box added beyond index
        ' 7 would match no case and do nothing when clicked.
        ImgG3.Clear()
        ImgG3.Add(_ImgG3_0)
        ImgG3.Add(_ImgG3_1)
        ImgG3.Add(_ImgG3_2)
        ImgG3.Add(_ImgG3_3)
        ImgG3.Add(_ImgG3_4)
        ImgG3.Add(_ImgG3_5)
        ImgG3.Add(_ImgG3_6)
        ImgG3.Add(_ImgG3_7)
        For Each pb In ImgG3
            AddHandler pb.Click, AddressOf ImgG3_Click
        Next
    End Sub

    Private Sub CaricaIndexH()
        ' These five boxes line up with cases 0 to 4 in ImgH1_Click.
        ImgH1.Clear()
        ImgH1.Add(_ImgH1_0)
        ImgH1.Add(_ImgH1_1)
        ImgH1.Add(_ImgH1_2)
        ImgH1.Add(_ImgH1_3)
        ImgH1.Add(_ImgH1_4)
        ' Handlers are attached with AddHandler rather than Handles, so each box reaches its
        ' shared handler only after this loop has run.
        For Each pb In ImgH1
            AddHandler pb.Click, AddressOf ImgH1_Click
        Next
    End Sub

    ' Gestisce l'apertura del manuale sui simboli dei punteggi
    Private Sub FrmModificaGara_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

        ' Imposto la sezione predefinita
        Dim Area As String = "1146"

        ' Visualizzo la pagina della sezione corrente
        If CartellaC.Visible = True Then
            ' The checks run from C to H and the first visible container decides the topic. For
            ' example, if only CartellaE is visible, Area becomes "1150". If none is visible, the
            ' default "1146" stays.
            Area = "1148"
        ElseIf CartellaD.Visible = True Then
            Area = "1149"
        ElseIf CartellaE.Visible = True Then
            Area = "1150"
        ElseIf CartellaF.Visible = True Then
            Area = "1151"
        ElseIf CartellaG.Visible = True Then
            Area = "1152"
        ElseIf CartellaH.Visible = True Then
            ' CartellaH is checked last, so it decides the topic only when none of C to G is
            ' visible.
            Area = "1153"
        End If

        ' Area is passed as a topic ID to the help file, so each value must exist as a topic in
        ' Obterex.chm.
        Help.ShowHelp(Me, "Obterex.chm", HelpNavigator.TopicId, Area)

    End Sub

#End Region

End Class

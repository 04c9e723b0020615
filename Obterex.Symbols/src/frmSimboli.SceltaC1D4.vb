' Lets the user pick symbols by clicking thumbnails, and writes each pick back into the FrmPunti
' instance passed to the constructor. Each Img click handler works out which PictureBox in its
' group was clicked from its position in that group's collection. It then assigns a bitmap
' resource and a numeric code together on that form, so the picture and the code set here always
' match. Group C writes to ImgC and SelectC. Groups D1 to D4 write to ImgD and SelectD, or to ImgE
' and SelectE when punti.BlnColonnaE is True. CmdAltri_Click and ImgC1_Click switch which of the
' six Cartella panels is visible, and each leaves exactly one of them shown.
#Region "Option Statements"

Option Strict Off
Option Explicit On

#End Region

#Region "Structures"

#End Region

Partial Friend Class frmSimboli
    Inherits System.Windows.Forms.Form

#Region "Enumerations"

#End Region

#Region "Fields"

    ''' <summary>
    ''' These eight thumbnails are public and declared WithEvents, so other code can reach them and
    ''' their events can be bound with Handles clauses. None of the handlers here refer to them by
    ''' name.
    ''' </summary>
    Public WithEvents _ImgG3_3 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgG3_2 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgG3_0 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgG3_6 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgF1_3 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgD5_23 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgD2_11 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgD5_0 As System.Windows.Forms.PictureBox


#End Region

#Region "Properties"

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Takes the form that receives every selection made here. Because each Img handler stores its
    ''' result on formPunti, the caller must pass the live FrmPunti instance rather than a copy it
    ''' does not display.
    ''' </summary>
    Friend Sub New(formPunti As FrmPunti)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Kept for the handlers below. If Nothing is passed, a matching ImgC1 click, or any ImgD1
        ' to ImgD4 click (these read BlnColonnaE first), throws a NullReferenceException.
        punti = formPunti
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Shows only the D panel, so the user can switch from the C symbols to the D groups. This
    ''' handler does not touch punti, so a selection already made is kept.
    ''' </summary>
    Private Sub CmdAltri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAltri.Click
        ' All six panel flags are set on every call, not just the two that might change. This
        ' guarantees a single visible panel whatever state the form was in before the click.
        CartellaC.Visible = False
        CartellaD.Visible = True
        CartellaE.Visible = False
        CartellaF.Visible = False
        CartellaG.Visible = False
        CartellaH.Visible = False
    End Sub

    ''' <summary>
    ''' Maps a click on one of the twelve C thumbnails to a code in SelectC, and shows the matching
    ''' bitmap in punti.ImgC. It also brings the C panel back to the front.
    ''' </summary>
    Private Sub ImgC1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' IndexOf returns an Integer, and Option Strict Off lets it narrow implicitly to Short
        ' here, while the D handlers use CShort explicitly. A sender that is not in ImgC1 gives
        ' -1, which matches no Case, so only the panel visibility changes.
        Dim Index As Short = ImgC1.IndexOf(CType(eventSender, System.Windows.Forms.PictureBox))
        ' Visibility is reset before the Select Case, so the C panel is shown even when the index
        ' matches no entry.
        CartellaC.Visible = True
        CartellaD.Visible = False
        CartellaE.Visible = False
        CartellaF.Visible = False
        CartellaG.Visible = False
        CartellaH.Visible = False
        ' The order of the thumbnails is not the numeric order of the codes. For example, index 1
        ' gives 1012 and index 2 gives 1011, so a reorder in the designer must be mirrored here
        ' case by case. Indices above 11 are ignored.
        Select Case Index
            Case 0
                ' Index 0 yields code 1000 with bmp1000, the same first entry that every D group
                ' uses. The code number always equals the digits in the resource name.
                punti.ImgC.Image = My.Resources.Resources.bmp1000
                punti.SelectC = 1000
            Case 1
                punti.ImgC.Image = My.Resources.Resources.bmp1012
                punti.SelectC = 1012
            Case 2
                punti.ImgC.Image = My.Resources.Resources.bmp1011
                punti.SelectC = 1011
            Case 3
                punti.ImgC.Image = My.Resources.Resources.bmp1016
                punti.SelectC = 1016
            Case 4
                punti.ImgC.Image = My.Resources.Resources.bmp1015
                punti.SelectC = 1015
            Case 5
                punti.ImgC.Image = My.Resources.Resources.bmp1023
                punti.SelectC = 1023
            Case 6
                punti.ImgC.Image = My.Resources.Resources.bmp1027
                punti.SelectC = 1027
            ' Indices 7 and 8 are another non-sequential pair: index 7 gives 1028 and index 8
            ' gives 1024. Only the Case lines, not the numbers, say which thumbnail produces which
            ' code.
            Case 7
                punti.ImgC.Image = My.Resources.Resources.bmp1028
                punti.SelectC = 1028
            Case 8
                punti.ImgC.Image = My.Resources.Resources.bmp1024
                punti.SelectC = 1024
            Case 9
                punti.ImgC.Image = My.Resources.Resources.bmp1030
                punti.SelectC = 1030
            Case 10
                punti.ImgC.Image = My.Resources.Resources.bmp1040
                punti.SelectC = 1040
            Case 11
                punti.ImgC.Image = My.Resources.Resources.bmp1050
                punti.SelectC = 1050
        End Select
    End Sub


    ''' <summary>
    ''' Maps a click on one of the eighteen D1 thumbnails to a code. It writes to column D or column
    ''' E of punti depending on BlnColonnaE. Unlike ImgC1_Click, it leaves panel visibility alone.
    ''' </summary>
    Private Sub ImgD1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' A sender outside ImgD1 gives -1 and falls through both Select Case blocks, so neither
        ' column changes.
        Dim Index As Short = CShort(ImgD1.IndexOf(CType(eventSender, System.Windows.Forms.PictureBox)))
        ' BlnColonnaE is read at click time. Setting it on punti before the user clicks redirects
        ' the same thumbnails from column D to column E without any other change here.
        If punti.BlnColonnaE = False Then
            ' For indices 1 to 17 the code is 100 plus the index. For example, index 5 gives
            ' bmp105 and SelectD 105, and index 17 gives 117. Index 0 gives 1000, and index 18 or
            ' more leaves column D unchanged.
            Select Case Index
                Case 0
                    punti.ImgD.Image = My.Resources.Resources.bmp1000
                    punti.SelectD = 1000
                Case 1
                    punti.ImgD.Image = My.Resources.Resources.bmp101
                    punti.SelectD = 101
                Case 2
                    punti.ImgD.Image = My.Resources.Resources.bmp102
                    punti.SelectD = 102
                Case 3
                    punti.ImgD.Image = My.Resources.Resources.bmp103
                    punti.SelectD = 103
                Case 4
                    punti.ImgD.Image = My.Resources.Resources.bmp104
                    punti.SelectD = 104
                Case 5
                    punti.ImgD.Image = My.Resources.Resources.bmp105
                    punti.SelectD = 105
                Case 6
                    punti.ImgD.Image = My.Resources.Resources.bmp106
                    punti.SelectD = 106
                Case 7
                    punti.ImgD.Image = My.Resources.Resources.bmp107
                    punti.SelectD = 107
                Case 8
                    punti.ImgD.Image = My.Resources.Resources.bmp108
                    punti.SelectD = 108
                Case 9
                    punti.ImgD.Image = My.Resources.Resources.bmp109
                    punti.SelectD = 109
                Case 10
                    punti.ImgD.Image = My.Resources.Resources.bmp110
                    punti.SelectD = 110
                Case 11
                    punti.ImgD.Image = My.Resources.Resources.bmp111
                    punti.SelectD = 111
                Case 12
                    punti.ImgD.Image = My.Resources.Resources.bmp112
                    punti.SelectD = 112
                Case 13
                    punti.ImgD.Image = My.Resources.Resources.bmp113
                    punti.SelectD = 113
                Case 14
                    punti.ImgD.Image = My.Resources.Resources.bmp114
                    punti.SelectD = 114
                Case 15
                    punti.ImgD.Image = My.Resources.Resources.bmp115
                    punti.SelectD = 115
                Case 16
                    punti.ImgD.Image = My.Resources.Resources.bmp116
                    punti.SelectD = 116
                Case 17
                    punti.ImgD.Image = My.Resources.Resources.bmp117
                    punti.SelectD = 117
            End Select
        Else
            ' This block is the column E copy of the table above, with identical codes. Any edit
            ' to one branch must be repeated in the other, or D and E will disagree for the same
            ' thumbnail.
            Select Case Index
                Case 0
                    punti.ImgE.Image = My.Resources.Resources.bmp1000
                    punti.SelectE = 1000
                Case 1
                    punti.ImgE.Image = My.Resources.Resources.bmp101
                    punti.SelectE = 101
                Case 2
                    punti.ImgE.Image = My.Resources.Resources.bmp102
                    punti.SelectE = 102
                Case 3
                    punti.ImgE.Image = My.Resources.Resources.bmp103
                    punti.SelectE = 103
                Case 4
                    punti.ImgE.Image = My.Resources.Resources.bmp104
                    punti.SelectE = 104
                Case 5
                    punti.ImgE.Image = My.Resources.Resources.bmp105
                    punti.SelectE = 105
                Case 6
                    punti.ImgE.Image = My.Resources.Resources.bmp106
                    punti.SelectE = 106
                Case 7
                    punti.ImgE.Image = My.Resources.Resources.bmp107
                    punti.SelectE = 107
                Case 8
                    punti.ImgE.Image = My.Resources.Resources.bmp108
                    punti.SelectE = 108
                Case 9
                    punti.ImgE.Image = My.Resources.Resources.bmp109
                    punti.SelectE = 109
                Case 10
                    punti.ImgE.Image = My.Resources.Resources.bmp110
                    punti.SelectE = 110
                Case 11
                    punti.ImgE.Image = My.Resources.Resources.bmp111
                    punti.SelectE = 111
                Case 12
                    punti.ImgE.Image = My.Resources.Resources.bmp112
                    punti.SelectE = 112
                Case 13
                    punti.ImgE.Image = My.Resources.Resources.bmp113
                    punti.SelectE = 113
                Case 14
                    punti.ImgE.Image = My.Resources.Resources.bmp114
                    punti.SelectE = 114
                Case 15
                    punti.ImgE.Image = My.Resources.Resources.bmp115
                    punti.SelectE = 115
                Case 16
                    punti.ImgE.Image = My.Resources.Resources.bmp116
                    punti.SelectE = 116
                Case 17
                    punti.ImgE.Image = My.Resources.Resources.bmp117
                    punti.SelectE = 117
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Same scheme as ImgD1_Click for the twelve D2 thumbnails, with codes in the 200 range.
    ''' </summary>
    Private Sub ImgD2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' As in ImgD1_Click, an unknown sender yields -1 and no assignment is made.
        Dim Index As Short = CShort(ImgD2.IndexOf(CType(eventSender, System.Windows.Forms.PictureBox)))
        ' The flag picks the destination column. The mapping itself does not depend on it.
        If punti.BlnColonnaE = False Then
            ' For indices 1 to 11 the code is 200 plus the index. For example, index 4 gives
            ' bmp204 and SelectD 204, and index 0 gives 1000. Index 12 or more is ignored.
            Select Case Index
                Case 0
                    punti.ImgD.Image = My.Resources.Resources.bmp1000
                    punti.SelectD = 1000
                Case 1
                    punti.ImgD.Image = My.Resources.Resources.bmp201
                    punti.SelectD = 201
                Case 2
                    punti.ImgD.Image = My.Resources.Resources.bmp202
                    punti.SelectD = 202
                Case 3
                    punti.ImgD.Image = My.Resources.Resources.bmp203
                    punti.SelectD = 203
                Case 4
                    punti.ImgD.Image = My.Resources.Resources.bmp204
                    punti.SelectD = 204
                Case 5
                    punti.ImgD.Image = My.Resources.Resources.bmp205
                    punti.SelectD = 205
                Case 6
                    punti.ImgD.Image = My.Resources.Resources.bmp206
                    punti.SelectD = 206
                Case 7
                    punti.ImgD.Image = My.Resources.Resources.bmp207
                    punti.SelectD = 207
                Case 8
                    punti.ImgD.Image = My.Resources.Resources.bmp208
                    punti.SelectD = 208
                Case 9
                    punti.ImgD.Image = My.Resources.Resources.bmp209
                    punti.SelectD = 209
                Case 10
                    punti.ImgD.Image = My.Resources.Resources.bmp210
                    punti.SelectD = 210
                Case 11
                    punti.ImgD.Image = My.Resources.Resources.bmp211
                    punti.SelectD = 211
            End Select
        Else
            ' This branch mirrors the column D table for ImgE and SelectE. Index 11, for instance,
            ' gives 211 in both branches.
            Select Case Index
                Case 0
                    punti.ImgE.Image = My.Resources.Resources.bmp1000
                    punti.SelectE = 1000
                Case 1
                    punti.ImgE.Image = My.Resources.Resources.bmp201
                    punti.SelectE = 201
                Case 2
                    punti.ImgE.Image = My.Resources.Resources.bmp202
                    punti.SelectE = 202
                Case 3
                    punti.ImgE.Image = My.Resources.Resources.bmp203
                    punti.SelectE = 203
                Case 4
                    punti.ImgE.Image = My.Resources.Resources.bmp204
                    punti.SelectE = 204
                Case 5
                    punti.ImgE.Image = My.Resources.Resources.bmp205
                    punti.SelectE = 205
                Case 6
                    punti.ImgE.Image = My.Resources.Resources.bmp206
                    punti.SelectE = 206
                Case 7
                    punti.ImgE.Image = My.Resources.Resources.bmp207
                    punti.SelectE = 207
                Case 8
                    punti.ImgE.Image = My.Resources.Resources.bmp208
                    punti.SelectE = 208
                Case 9
                    punti.ImgE.Image = My.Resources.Resources.bmp209
                    punti.SelectE = 209
                Case 10
                    punti.ImgE.Image = My.Resources.Resources.bmp210
                    punti.SelectE = 210
                Case 11
                    punti.ImgE.Image = My.Resources.Resources.bmp211
                    punti.SelectE = 211
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Same scheme for the fourteen D3 thumbnails, with codes in the 300 range.
    ''' </summary>
    Private Sub ImgD3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = CShort(ImgD3.IndexOf(CType(eventSender, System.Windows.Forms.PictureBox)))
        ' When BlnColonnaE is False only column D is written. When it is True only column E is
        ' written, so a single click never updates both.
        If punti.BlnColonnaE = False Then
            ' For indices 1 to 13 the code is 300 plus the index. For example, index 13 gives
            ' bmp313 and SelectD 313, and index 0 gives 1000.
            Select Case Index
                Case 0
                    punti.ImgD.Image = My.Resources.Resources.bmp1000
                    punti.SelectD = 1000
                Case 1
                    punti.ImgD.Image = My.Resources.Resources.bmp301
                    punti.SelectD = 301
                Case 2
                    punti.ImgD.Image = My.Resources.Resources.bmp302
                    punti.SelectD = 302
                Case 3
                    punti.ImgD.Image = My.Resources.Resources.bmp303
                    punti.SelectD = 303
                Case 4
                    punti.ImgD.Image = My.Resources.Resources.bmp304
                    punti.SelectD = 304
                Case 5
                    punti.ImgD.Image = My.Resources.Resources.bmp305
                    punti.SelectD = 305
                Case 6
                    punti.ImgD.Image = My.Resources.Resources.bmp306
                    punti.SelectD = 306
                Case 7
                    punti.ImgD.Image = My.Resources.Resources.bmp307
                    punti.SelectD = 307
                Case 8
                    punti.ImgD.Image = My.Resources.Resources.bmp308
                    punti.SelectD = 308
                Case 9
                    punti.ImgD.Image = My.Resources.Resources.bmp309
                    punti.SelectD = 309
                Case 10
                    punti.ImgD.Image = My.Resources.Resources.bmp310
                    punti.SelectD = 310
                Case 11
                    punti.ImgD.Image = My.Resources.Resources.bmp311
                    punti.SelectD = 311
                Case 12
                    punti.ImgD.Image = My.Resources.Resources.bmp312
                    punti.SelectD = 312
                Case 13
                    punti.ImgD.Image = My.Resources.Resources.bmp313
                    punti.SelectD = 313
            End Select
        Else
            ' This branch is the column E copy of the D3 table, and the two must be kept in step
            ' when thumbnails are added or reordered.
            Select Case Index
                Case 0
                    punti.ImgE.Image = My.Resources.Resources.bmp1000
                    punti.SelectE = 1000
                Case 1
                    punti.ImgE.Image = My.Resources.Resources.bmp301
                    punti.SelectE = 301
                Case 2
                    punti.ImgE.Image = My.Resources.Resources.bmp302
                    punti.SelectE = 302
                Case 3
                    punti.ImgE.Image = My.Resources.Resources.bmp303
                    punti.SelectE = 303
                Case 4
                    punti.ImgE.Image = My.Resources.Resources.bmp304
                    punti.SelectE = 304
                Case 5
                    punti.ImgE.Image = My.Resources.Resources.bmp305
                    punti.SelectE = 305
                Case 6
                    punti.ImgE.Image = My.Resources.Resources.bmp306
                    punti.SelectE = 306
                Case 7
                    punti.ImgE.Image = My.Resources.Resources.bmp307
                    punti.SelectE = 307
                Case 8
                    punti.ImgE.Image = My.Resources.Resources.bmp308
                    punti.SelectE = 308
                Case 9
                    punti.ImgE.Image = My.Resources.Resources.bmp309
                    punti.SelectE = 309
                Case 10
                    punti.ImgE.Image = My.Resources.Resources.bmp310
                    punti.SelectE = 310
                Case 11
                    punti.ImgE.Image = My.Resources.Resources.bmp311
                    punti.SelectE = 311
                Case 12
                    punti.ImgE.Image = My.Resources.Resources.bmp312
                    punti.SelectE = 312
                Case 13
                    punti.ImgE.Image = My.Resources.Resources.bmp313
                    punti.SelectE = 313
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Same scheme for the fifteen D4 thumbnails, with codes in the 400 range. Across D1 to D4 a
    ''' nonzero index n in group k gives k times 100 plus n.
    ''' </summary>
    Private Sub ImgD4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' An unknown sender yields -1, so no Case matches and neither column changes.
        Dim Index As Short = CShort(ImgD4.IndexOf(CType(eventSender, System.Windows.Forms.PictureBox)))
        ' BlnColonnaE again decides whether ImgD and SelectD or ImgE and SelectE are written. The
        ' group's panel visibility is left as it was.
        If punti.BlnColonnaE = False Then
            ' For indices 1 to 14 the code is 400 plus the index. For example, index 9 gives
            ' bmp409 and SelectD 409, and index 0 gives 1000. Index 15 or more is ignored.
            Select Case Index
                Case 0
                    punti.ImgD.Image = My.Resources.Resources.bmp1000
                    punti.SelectD = 1000
                Case 1
                    punti.ImgD.Image = My.Resources.Resources.bmp401
                    punti.SelectD = 401
                Case 2
                    punti.ImgD.Image = My.Resources.Resources.bmp402
                    punti.SelectD = 402
                Case 3
                    punti.ImgD.Image = My.Resources.Resources.bmp403
                    punti.SelectD = 403
                Case 4
                    punti.ImgD.Image = My.Resources.Resources.bmp404
                    punti.SelectD = 404
                Case 5
                    punti.ImgD.Image = My.Resources.Resources.bmp405
                    punti.SelectD = 405
                Case 6
                    punti.ImgD.Image = My.Resources.Resources.bmp406
                    punti.SelectD = 406
                Case 7
                    punti.ImgD.Image = My.Resources.Resources.bmp407
                    punti.SelectD = 407
                Case 8
                    punti.ImgD.Image = My.Resources.Resources.bmp408
                    punti.SelectD = 408
                Case 9
                    punti.ImgD.Image = My.Resources.Resources.bmp409
                    punti.SelectD = 409
                Case 10
                    punti.ImgD.Image = My.Resources.Resources.bmp410
                    punti.SelectD = 410
                Case 11
                    punti.ImgD.Image = My.Resources.Resources.bmp411
                    punti.SelectD = 411
                Case 12
                    punti.ImgD.Image = My.Resources.Resources.bmp412
                    punti.SelectD = 412
                Case 13
                    punti.ImgD.Image = My.Resources.Resources.bmp413
                    punti.SelectD = 413
                Case 14
                    punti.ImgD.Image = My.Resources.Resources.bmp414
                    punti.SelectD = 414
            End Select
        Else
            ' This branch mirrors the column D table for ImgE and SelectE. Index 14, for instance,
            ' gives 414 in both branches.
            Select Case Index
                Case 0
                    punti.ImgE.Image = My.Resources.Resources.bmp1000
                    punti.SelectE = 1000
                Case 1
                    punti.ImgE.Image = My.Resources.Resources.bmp401
                    punti.SelectE = 401
                Case 2
                    punti.ImgE.Image = My.Resources.Resources.bmp402
                    punti.SelectE = 402
                Case 3
                    punti.ImgE.Image = My.Resources.Resources.bmp403
                    punti.SelectE = 403
                Case 4
                    punti.ImgE.Image = My.Resources.Resources.bmp404
                    punti.SelectE = 404
                Case 5
                    punti.ImgE.Image = My.Resources.Resources.bmp405
                    punti.SelectE = 405
                Case 6
                    punti.ImgE.Image = My.Resources.Resources.bmp406
                    punti.SelectE = 406
                Case 7
                    punti.ImgE.Image = My.Resources.Resources.bmp407
                    punti.SelectE = 407
                Case 8
                    punti.ImgE.Image = My.Resources.Resources.bmp408
                    punti.SelectE = 408
                Case 9
                    punti.ImgE.Image = My.Resources.Resources.bmp409
                    punti.SelectE = 409
                Case 10
                    punti.ImgE.Image = My.Resources.Resources.bmp410
                    punti.SelectE = 410
                Case 11
                    punti.ImgE.Image = My.Resources.Resources.bmp411
                    punti.SelectE = 411
                Case 12
                    punti.ImgE.Image = My.Resources.Resources.bmp412
                    punti.SelectE = 412
                Case 13
                    punti.ImgE.Image = My.Resources.Resources.bmp413
                    punti.SelectE = 413
                Case 14
                    punti.ImgE.Image = My.Resources.Resources.bmp414
                    punti.SelectE = 414
            End Select
        End If
    End Sub



#End Region

End Class

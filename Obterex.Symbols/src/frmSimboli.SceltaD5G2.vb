' Turns a click on one of several picture arrays into a symbol choice stored on Punti. Each
' handler finds the clicked picture's position in its own array, shows the matching bitmap
' resource in one of Punti's preview images (ImgD, ImgE, ImgF or ImgG) and records a numeric code
' in the paired Select field. Position 0 in every array clears the choice with bmp1000 and code
' 1000. The ImgD5 and ImgD6 handlers read Punti.BlnColonnaE first, so that flag must be set before
' the click to route the choice to column D or column E. Image and code are always written
' together, so code reading the Select fields sees the symbol that is on screen.
Partial Friend Class frmSimboli
    Inherits System.Windows.Forms.Form

    '-----ATTENZIONE----da usare il parametro blnColonnaE---------

    Private Sub ImgD5_Click(sender As Object, e As EventArgs)
        ' The position of the clicked picture within ImgD5 selects the case below; a position with
        ' no Case leaves both preview images and both codes as they were.
        Dim Indice As Short = ImgD5.IndexOf(sender)
        ' When BlnColonnaE is False the choice goes to column D (ImgD and SelectD); otherwise the
        ' same 25 entries are written to column E and column D is left untouched.
        If Not Punti.BlnColonnaE Then
            ' Positions 1 to 24 map straight to codes 501 to 524 and the resource with the same
            ' number; for example, position 7 gives bmp507 and SelectD = 507.
            Select Case Indice
                ' Unlike the other positions, the clear entry 1000 does not follow the 500 plus
                ' position rule.
                Case 0
                    Punti.ImgD.Image = My.Resources.bmp1000
                    Punti.SelectD = 1000
                Case 1
                    Punti.ImgD.Image = My.Resources.bmp501
                    Punti.SelectD = 501
                Case 2
                    Punti.ImgD.Image = My.Resources.bmp502
                    Punti.SelectD = 502
                Case 3
                    Punti.ImgD.Image = My.Resources.bmp503
                    Punti.SelectD = 503
                Case 4
                    Punti.ImgD.Image = My.Resources.bmp504
                    Punti.SelectD = 504
                Case 5
                    Punti.ImgD.Image = My.Resources.bmp505
                    Punti.SelectD = 505
                Case 6
                    Punti.ImgD.Image = My.Resources.bmp506
                    Punti.SelectD = 506
                Case 7
                    Punti.ImgD.Image = My.Resources.bmp507
                    Punti.SelectD = 507
                Case 8
                    Punti.ImgD.Image = My.Resources.bmp508
                    Punti.SelectD = 508
                Case 9
                    Punti.ImgD.Image = My.Resources.bmp509
                    Punti.SelectD = 509
                Case 10
                    Punti.ImgD.Image = My.Resources.bmp510
                    Punti.SelectD = 510
                Case 11
                    Punti.ImgD.Image = My.Resources.bmp511
                    Punti.SelectD = 511
                Case 12
                    Punti.ImgD.Image = My.Resources.bmp512
                    Punti.SelectD = 512
                Case 13
                    Punti.ImgD.Image = My.Resources.bmp513
                    Punti.SelectD = 513
                Case 14
                    Punti.ImgD.Image = My.Resources.bmp514
                    Punti.SelectD = 514
                Case 15
                    Punti.ImgD.Image = My.Resources.bmp515
                    Punti.SelectD = 515
                Case 16
                    Punti.ImgD.Image = My.Resources.bmp516
                    Punti.SelectD = 516
                Case 17
                    Punti.ImgD.Image = My.Resources.bmp517
                    Punti.SelectD = 517
                Case 18
                    Punti.ImgD.Image = My.Resources.bmp518
                    Punti.SelectD = 518
                Case 19
                    Punti.ImgD.Image = My.Resources.bmp519
                    Punti.SelectD = 519
                Case 20
                    Punti.ImgD.Image = My.Resources.bmp520
                    Punti.SelectD = 520
                Case 21
                    Punti.ImgD.Image = My.Resources.bmp521
                    Punti.SelectD = 521
                Case 22
                    Punti.ImgD.Image = My.Resources.bmp522
                    Punti.SelectD = 522
                Case 23
                    Punti.ImgD.Image = My.Resources.bmp523
                    Punti.SelectD = 523
                Case 24
                    Punti.ImgD.Image = My.Resources.bmp524
                    Punti.SelectD = 524
            End Select
        Else
            ' Mirror of the D branch, with an identical position-to-code table but ImgE and
            ' SelectE as targets, so the two tables must be changed together to stay in step.
            Select Case Indice
                Case 0
                    ' Position 0 clears column E here, the same way position 0 clears column D in
                    ' the branch above.
                    Punti.ImgE.Image = My.Resources.bmp1000
                    Punti.SelectE = 1000
                Case 1
                    Punti.ImgE.Image = My.Resources.bmp501
                    Punti.SelectE = 501
                Case 2
                    Punti.ImgE.Image = My.Resources.bmp502
                    Punti.SelectE = 502
                Case 3
                    Punti.ImgE.Image = My.Resources.bmp503
                    Punti.SelectE = 503
                Case 4
                    Punti.ImgE.Image = My.Resources.bmp504
                    Punti.SelectE = 504
                Case 5
                    Punti.ImgE.Image = My.Resources.bmp505
                    Punti.SelectE = 505
                Case 6
                    Punti.ImgE.Image = My.Resources.bmp506
                    Punti.SelectE = 506
                Case 7
                    Punti.ImgE.Image = My.Resources.bmp507
                    Punti.SelectE = 507
                Case 8
                    Punti.ImgE.Image = My.Resources.bmp508
                    Punti.SelectE = 508
                Case 9
                    Punti.ImgE.Image = My.Resources.bmp509
                    Punti.SelectE = 509
                Case 10
                    Punti.ImgE.Image = My.Resources.bmp510
                    Punti.SelectE = 510
                Case 11
                    Punti.ImgE.Image = My.Resources.bmp511
                    Punti.SelectE = 511
                Case 12
                    Punti.ImgE.Image = My.Resources.bmp512
                    Punti.SelectE = 512
                Case 13
                    Punti.ImgE.Image = My.Resources.bmp513
                    Punti.SelectE = 513
                Case 14
                    Punti.ImgE.Image = My.Resources.bmp514
                    Punti.SelectE = 514
                Case 15
                    Punti.ImgE.Image = My.Resources.bmp515
                    Punti.SelectE = 515
                Case 16
                    Punti.ImgE.Image = My.Resources.bmp516
                    Punti.SelectE = 516
                Case 17
                    Punti.ImgE.Image = My.Resources.bmp517
                    Punti.SelectE = 517
                Case 18
                    Punti.ImgE.Image = My.Resources.bmp518
                    Punti.SelectE = 518
                Case 19
                    Punti.ImgE.Image = My.Resources.bmp519
                    Punti.SelectE = 519
                Case 20
                    Punti.ImgE.Image = My.Resources.bmp520
                    Punti.SelectE = 520
                Case 21
                    Punti.ImgE.Image = My.Resources.bmp521
                    Punti.SelectE = 521
                Case 22
                    Punti.ImgE.Image = My.Resources.bmp522
                    Punti.SelectE = 522
                Case 23
                    Punti.ImgE.Image = My.Resources.bmp523
                    Punti.SelectE = 523
                Case 24
                    Punti.ImgE.Image = My.Resources.bmp524
                    Punti.SelectE = 524
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same routing as ImgD5_Click, for the 600 series; only positions 0 to 13 have a case, and
    ''' positions 1 to 13 give codes 601 to 613.
    ''' </summary>
    Private Sub ImgD6_Click(sender As Object, e As EventArgs)
        Dim Indice As Short = ImgD6.IndexOf(sender)
        ' The flag is read at click time, so changing BlnColonnaE afterwards does not move a
        ' choice that was already made to the other column.
        If Not Punti.BlnColonnaE Then
            Select Case Indice
                Case 0
                    Punti.ImgD.Image = My.Resources.bmp1000
                    Punti.SelectD = 1000
                Case 1
                    Punti.ImgD.Image = My.Resources.bmp601
                    Punti.SelectD = 601
                Case 2
                    Punti.ImgD.Image = My.Resources.bmp602
                    Punti.SelectD = 602
                Case 3
                    Punti.ImgD.Image = My.Resources.bmp603
                    Punti.SelectD = 603
                Case 4
                    Punti.ImgD.Image = My.Resources.bmp604
                    Punti.SelectD = 604
                ' Example: position 5 gives bmp605 and SelectD = 605, that is 600 plus the
                ' position.
                Case 5
                    Punti.ImgD.Image = My.Resources.bmp605
                    Punti.SelectD = 605
                Case 6
                    Punti.ImgD.Image = My.Resources.bmp606
                    Punti.SelectD = 606
                Case 7
                    Punti.ImgD.Image = My.Resources.bmp607
                    Punti.SelectD = 607
                Case 8
                    Punti.ImgD.Image = My.Resources.bmp608
                    Punti.SelectD = 608
                Case 9
                    Punti.ImgD.Image = My.Resources.bmp609
                    Punti.SelectD = 609
                Case 10
                    Punti.ImgD.Image = My.Resources.bmp610
                    Punti.SelectD = 610
                Case 11
                    Punti.ImgD.Image = My.Resources.bmp611
                    Punti.SelectD = 611
                Case 12
                    Punti.ImgD.Image = My.Resources.bmp612
                    Punti.SelectD = 612
                Case 13
                    Punti.ImgD.Image = My.Resources.bmp613
                    Punti.SelectD = 613
            End Select
        Else
            ' Column E copy of the table above; keep both in step when adding pictures to ImgD6.
            Select Case Indice
                Case 0
                    Punti.ImgE.Image = My.Resources.bmp1000
                    Punti.SelectE = 1000
                Case 1
                    Punti.ImgE.Image = My.Resources.bmp601
                    Punti.SelectE = 601
                Case 2
                    Punti.ImgE.Image = My.Resources.bmp602
                    Punti.SelectE = 602
                Case 3
                    Punti.ImgE.Image = My.Resources.bmp603
                    Punti.SelectE = 603
                Case 4
                    Punti.ImgE.Image = My.Resources.bmp604
                    Punti.SelectE = 604
                Case 5
                    Punti.ImgE.Image = My.Resources.bmp605
                    Punti.SelectE = 605
                Case 6
                    Punti.ImgE.Image = My.Resources.bmp606
                    Punti.SelectE = 606
                Case 7
                    Punti.ImgE.Image = My.Resources.bmp607
                    Punti.SelectE = 607
                Case 8
                    Punti.ImgE.Image = My.Resources.bmp608
                    Punti.SelectE = 608
                Case 9
                    Punti.ImgE.Image = My.Resources.bmp609
                    Punti.SelectE = 609
                Case 10
                    Punti.ImgE.Image = My.Resources.bmp610
                    Punti.SelectE = 610
                Case 11
                    Punti.ImgE.Image = My.Resources.bmp611
                    Punti.SelectE = 611
                Case 12
                    Punti.ImgE.Image = My.Resources.bmp612
                    Punti.SelectE = 612
                Case 13
                    Punti.ImgE.Image = My.Resources.bmp613
                    Punti.SelectE = 613
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes only to column E and ignores BlnColonnaE, so a click here replaces any column E
    ''' choice made through ImgD5 or ImgD6.
    ''' </summary>
    Private Sub ImgE1_Click(sender As Object, e As EventArgs)
        Dim Indice As Short = ImgE1.IndexOf(sender)
        ' Codes are 700 plus the position for positions 1, 2 and 5 to 15; positions 3 and 4 have
        ' no case, so clicking them changes neither ImgE nor SelectE.
        Select Case Indice
            Case 0
                ' Position 0 clears column E with the same bitmap and code used by every other
                ' array in this form.
                Punti.ImgE.Image = My.Resources.bmp1000
                Punti.SelectE = 1000
            Case 1
                Punti.ImgE.Image = My.Resources.bmp701
                Punti.SelectE = 701
            Case 2
                Punti.ImgE.Image = My.Resources.bmp702
                Punti.SelectE = 702
            Case 5
                Punti.ImgE.Image = My.Resources.bmp705
                Punti.SelectE = 705
            Case 6
                Punti.ImgE.Image = My.Resources.bmp706
                Punti.SelectE = 706
            Case 7
                Punti.ImgE.Image = My.Resources.bmp707
                Punti.SelectE = 707
            Case 8
                Punti.ImgE.Image = My.Resources.bmp708
                Punti.SelectE = 708
            Case 9
                Punti.ImgE.Image = My.Resources.bmp709
                Punti.SelectE = 709
            Case 10
                Punti.ImgE.Image = My.Resources.bmp710
                Punti.SelectE = 710
            Case 11
                Punti.ImgE.Image = My.Resources.bmp711
                Punti.SelectE = 711
            Case 12
                Punti.ImgE.Image = My.Resources.bmp712
                Punti.SelectE = 712
            Case 13
                Punti.ImgE.Image = My.Resources.bmp713
                Punti.SelectE = 713
            Case 14
                Punti.ImgE.Image = My.Resources.bmp714
                Punti.SelectE = 714
            Case 15
                Punti.ImgE.Image = My.Resources.bmp715
                Punti.SelectE = 715
        End Select
    End Sub

    ''' <summary>
    ''' Chooses the column F symbol from four entries and then resets the related height and
    ''' dimension controls on Punti.
    ''' </summary>
    Private Sub ImgF1_Click(sender As Object, e As EventArgs)
        Dim Indice As Short = ImgF1.IndexOf(sender)
        ' Only positions 0 to 3 have a case; any other position leaves ImgF and SelectF unchanged
        ' but still runs the reset block below.
        Select Case Indice
            Case 0
                Punti.ImgF.Image = My.Resources.bmp1000
                Punti.SelectF = 1000
            Case 1
                Punti.ImgF.Image = My.Resources.bmp701
                Punti.SelectF = 701
            Case 2
                Punti.ImgF.Image = My.Resources.bmp702
                Punti.SelectF = 702
            ' Positions 1 and 2 reuse the 701 and 702 bitmaps and codes from ImgE1, while position
            ' 3 maps to 716, a code no other array in this form sets.
            Case 3
                Punti.ImgF.Image = My.Resources.bmp716
                Punti.SelectF = 716
        End Select

        ' This block runs after the Select Case on every click, including the clear entry and
        ' positions with no case, so the height picture and the three dimension labels are hidden
        ' each time column F is chosen.
        With Punti
            .picAltezza.Visible = False
            .LblDimensioni1.Visible = False
            .LblDimensioni2a.Visible = False
            .LblDimensioni2b.Visible = False
            ' All four options are unchecked, leaving none of OptF8 to OptF11 selected until one
            ' is picked again.
            .OptF8.Checked = False
            .OptF9.Checked = False
            .OptF10.Checked = False
            .OptF11.Checked = False
        End With
    End Sub

    ''' <summary>
    ''' Picks the column G symbol from 33 positions; the codes do not rise with the position, so the
    ''' table must be read case by case rather than computed.
    ''' </summary>
    Private Sub ImgG1_Click(sender As Object, e As EventArgs)
        Dim Indice As Short = ImgG1.IndexOf(sender)
        ' A position above 32 or without a match falls through the Select Case and leaves ImgG and
        ' SelectG as they were.
        Select Case Indice
            Case 0
                Punti.ImgG.Image = My.Resources.bmp1000
                Punti.SelectG = 1000
            ' From position 1 the entries come in blocks of eight: block b = (position - 1) \ 8
            ' gives the prefix 801 + b, and offset (position - 1) Mod 8 picks the last digit from
            ' the order 2, 1, 6, 5, 3, 7, 8, 4. Example: position 11 gives block 1 and offset 2,
            ' so prefix 802 and digit 6, i.e. 8026.
            Case 1
                Punti.ImgG.Image = My.Resources.bmp8012
                Punti.SelectG = 8012
            Case 2
                Punti.ImgG.Image = My.Resources.bmp8011
                Punti.SelectG = 8011
            Case 3
                Punti.ImgG.Image = My.Resources.bmp8016
                Punti.SelectG = 8016
            Case 4
                Punti.ImgG.Image = My.Resources.bmp8015
                Punti.SelectG = 8015
            Case 5
                Punti.ImgG.Image = My.Resources.bmp8013
                Punti.SelectG = 8013
            Case 6
                Punti.ImgG.Image = My.Resources.bmp8017
                Punti.SelectG = 8017
            Case 7
                Punti.ImgG.Image = My.Resources.bmp8018
                Punti.SelectG = 8018
            Case 8
                Punti.ImgG.Image = My.Resources.bmp8014
                Punti.SelectG = 8014
            ' Position 9 opens the second block: offset 0 takes digit 2 and prefix 802, giving
            ' 8022.
            Case 9
                Punti.ImgG.Image = My.Resources.bmp8022
                Punti.SelectG = 8022
            Case 10
                Punti.ImgG.Image = My.Resources.bmp8021
                Punti.SelectG = 8021
            Case 11
                Punti.ImgG.Image = My.Resources.bmp8026
                Punti.SelectG = 8026
            Case 12
                Punti.ImgG.Image = My.Resources.bmp8025
                Punti.SelectG = 8025
            Case 13
                Punti.ImgG.Image = My.Resources.bmp8023
                Punti.SelectG = 8023
            Case 14
                Punti.ImgG.Image = My.Resources.bmp8027
                Punti.SelectG = 8027
            Case 15
                Punti.ImgG.Image = My.Resources.bmp8028
                Punti.SelectG = 8028
            Case 16
                Punti.ImgG.Image = My.Resources.bmp8024
                Punti.SelectG = 8024
            Case 17
                Punti.ImgG.Image = My.Resources.bmp8032
                Punti.SelectG = 8032
            Case 18
                Punti.ImgG.Image = My.Resources.bmp8031
                Punti.SelectG = 8031
            Case 19
                Punti.ImgG.Image = My.Resources.bmp8036
                Punti.SelectG = 8036
            Case 20
                Punti.ImgG.Image = My.Resources.bmp8035
                Punti.SelectG = 8035
            Case 21
                Punti.ImgG.Image = My.Resources.bmp8033
                Punti.SelectG = 8033
            Case 22
                Punti.ImgG.Image = My.Resources.bmp8037
                Punti.SelectG = 8037
            Case 23
                Punti.ImgG.Image = My.Resources.bmp8038
                Punti.SelectG = 8038
            Case 24
                Punti.ImgG.Image = My.Resources.bmp8034
                Punti.SelectG = 8034
            ' Last block, prefix 804; position 32 is offset 7, digit 4, giving 8044, the highest
            ' position this array handles.
            Case 25
                Punti.ImgG.Image = My.Resources.bmp8042
                Punti.SelectG = 8042
            Case 26
                Punti.ImgG.Image = My.Resources.bmp8041
                Punti.SelectG = 8041
            Case 27
                Punti.ImgG.Image = My.Resources.bmp8046
                Punti.SelectG = 8046
            Case 28
                Punti.ImgG.Image = My.Resources.bmp8045
                Punti.SelectG = 8045
            Case 29
                Punti.ImgG.Image = My.Resources.bmp8043
                Punti.SelectG = 8043
            Case 30
                Punti.ImgG.Image = My.Resources.bmp8047
                Punti.SelectG = 8047
            Case 31
                Punti.ImgG.Image = My.Resources.bmp8048
                Punti.SelectG = 8048
            Case 32
                Punti.ImgG.Image = My.Resources.bmp8044
                Punti.SelectG = 8044
        End Select
    End Sub

    ''' <summary>
    ''' Second set of column G symbols, writing to the same ImgG and SelectG as ImgG1, so the latest
    ''' click on either array replaces the earlier choice.
    ''' </summary>
    Private Sub ImgG2_Click(sender As Object, e As EventArgs)
        Dim Indice As Short = ImgG2.IndexOf(sender)
        ' Same blocks of eight and digit order 2, 1, 6, 5, 3, 7, 8, 4 as ImgG1, but the block
        ' prefixes are 805, 806, 809 and 810, so no position here produces an 807x or 808x code.
        Select Case Indice
            Case 0
                Punti.ImgG.Image = My.Resources.bmp1000
                Punti.SelectG = 1000
            Case 1
                Punti.ImgG.Image = My.Resources.bmp8052
                Punti.SelectG = 8052
            Case 2
                Punti.ImgG.Image = My.Resources.bmp8051
                Punti.SelectG = 8051
            Case 3
                Punti.ImgG.Image = My.Resources.bmp8056
                Punti.SelectG = 8056
            Case 4
                Punti.ImgG.Image = My.Resources.bmp8055
                Punti.SelectG = 8055
            Case 5
                Punti.ImgG.Image = My.Resources.bmp8053
                Punti.SelectG = 8053
            Case 6
                Punti.ImgG.Image = My.Resources.bmp8057
                Punti.SelectG = 8057
            Case 7
                Punti.ImgG.Image = My.Resources.bmp8058
                Punti.SelectG = 8058
            Case 8
                Punti.ImgG.Image = My.Resources.bmp8054
                Punti.SelectG = 8054
            ' Example: position 13 is block 1, offset 4, so prefix 806 and digit 3 give 8063.
            Case 9
                Punti.ImgG.Image = My.Resources.bmp8062
                Punti.SelectG = 8062
            Case 10
                Punti.ImgG.Image = My.Resources.bmp8061
                Punti.SelectG = 8061
            Case 11
                Punti.ImgG.Image = My.Resources.bmp8066
                Punti.SelectG = 8066
            Case 12
                Punti.ImgG.Image = My.Resources.bmp8065
                Punti.SelectG = 8065
            Case 13
                Punti.ImgG.Image = My.Resources.bmp8063
                Punti.SelectG = 8063
            Case 14
                Punti.ImgG.Image = My.Resources.bmp8067
                Punti.SelectG = 8067
            Case 15
                Punti.ImgG.Image = My.Resources.bmp8068
                Punti.SelectG = 8068
            Case 16
                Punti.ImgG.Image = My.Resources.bmp8064
                Punti.SelectG = 8064
            ' Position 17 starts block 2, whose prefix jumps from 806 to 809, giving 8092.
            Case 17
                Punti.ImgG.Image = My.Resources.bmp8092
                Punti.SelectG = 8092
            Case 18
                Punti.ImgG.Image = My.Resources.bmp8091
                Punti.SelectG = 8091
            Case 19
                Punti.ImgG.Image = My.Resources.bmp8096
                Punti.SelectG = 8096
            Case 20
                Punti.ImgG.Image = My.Resources.bmp8095
                Punti.SelectG = 8095
            Case 21
                Punti.ImgG.Image = My.Resources.bmp8093
                Punti.SelectG = 8093
            Case 22
                Punti.ImgG.Image = My.Resources.bmp8097
                Punti.SelectG = 8097
            Case 23
                Punti.ImgG.Image = My.Resources.bmp8098
                Punti.SelectG = 8098
            Case 24
                Punti.ImgG.Image = My.Resources.bmp8094
                Punti.SelectG = 8094
            ' Block 3 uses prefix 810, so position 25 gives 8102 and the last position, 32, gives
            ' 8104.
            Case 25
                Punti.ImgG.Image = My.Resources.bmp8102
                Punti.SelectG = 8102
            Case 26
                Punti.ImgG.Image = My.Resources.bmp8101
                Punti.SelectG = 8101
            Case 27
                Punti.ImgG.Image = My.Resources.bmp8106
                Punti.SelectG = 8106
            Case 28
                Punti.ImgG.Image = My.Resources.bmp8105
                Punti.SelectG = 8105
            Case 29
                Punti.ImgG.Image = My.Resources.bmp8103
                Punti.SelectG = 8103
            Case 30
                Punti.ImgG.Image = My.Resources.bmp8107
                Punti.SelectG = 8107
            Case 31
                Punti.ImgG.Image = My.Resources.bmp8108
                Punti.SelectG = 8108
            Case 32
                Punti.ImgG.Image = My.Resources.bmp8104
                Punti.SelectG = 8104
        End Select
    End Sub

End Class

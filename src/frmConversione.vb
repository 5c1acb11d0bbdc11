''' <summary>
''' A unit-conversion form with four modes, picked by the BtnGlicata, BtnEsami, BtnMisure and
''' BtnTemperature radio buttons: a fixed two-box formula, two-box per-exam factors, a six-box grid
''' of measure factors, and four temperature boxes. Load builds six label and text-box pairs plus
''' eight set-selector buttons, and the mode handlers then show or hide them and set
''' QualeConversioneNumero. For exams and measures, the mode handler forces the first selector's
''' CheckedChanged, which records the chosen set in QualeConversioneFare and, in measure mode, loads
''' the factor arrays. KeyPress stores the typed box's Tag in QualeTextCambia, and TextChanged
''' recomputes only for that box, dispatching by mode to ScriviConvDue, ScriviConvQuattro or
''' ScriviConvSei. The code's own writes go to boxes other than the typed one, or come after
''' QualeTextCambia is set to -1, so they do not start further conversions.
''' </summary>
Public Class frmConversione
    ''' <summary>
    ''' QualeTextCambia is the Tag of the box last typed in, or -1 to make TextChanged ignore writes
    ''' made by code. QualeConversioneNumero is the mode (0 two boxes, 1 temperature, 2 six boxes).
    ''' QualeConversioneFare is 0 for the fixed formula, otherwise the selector index plus 1.
    ''' </summary>
    Private QualeTextCambia, QualeConversioneFare, QualeConversioneNumero As Integer
    ''' <summary>
    ''' Row-crossing factors: elements 0, 1 and 2 turn the left box of rows 0, 1 and 2 (boxes 0, 2,
    ''' 4) into the right box (1, 3, 5), and the reverse direction divides by the same element.
    ''' </summary>
    Private sngFattoreConversione(2) As Double
    ''' <summary>
    ''' Left-column steps: box 2 is box 0 times element 0, and box 4 is box 2 times element 1.
    ''' </summary>
    Private sngFattoreConvSn(1) As Double
    ''' <summary>
    ''' Right-column steps: box 3 is box 1 times element 0, and box 5 is box 3 times element 1.
    ''' </summary>
    Private sngFattoreConvDx(1) As Double
    ''' <summary>
    ''' Tag equals array index (0 to 5), and the handlers use it as the box number.
    ''' </summary>
    Private MyConversTxt() As MyTextControls.SPTextBox
    ''' <summary>
    ''' Rebuilt on each switch to temperature mode and disposed when leaving it.
    ''' </summary>
    Private MyConversTemperaturaTxt() As MyTextControls.SPTextBox
    Private MyBtnConvers() As RadioButton
    Private MyConversLbl() As Label
    ''' <summary>
    ''' Up to eight decimals with trailing zeros dropped, so 1.0936132983 shows as 1.0936133 and 100
    ''' as 100.
    ''' </summary>
    Private StrFormattazione As String = "0.########"
    ''' <summary>
    ''' RiempiConversioneEsami runs before any control exists, and CreateControls must run before
    ''' any mode handler, since those handlers index MyConversTxt and MyConversLbl.
    ''' </summary>
    Private Sub frmLoad(sender As Object, e As EventArgs) Handles Me.Load
        QualeConversioneFare = 0
        basDati.RiempiConversioneEsami()
        CreateControls(250, 120)
        Createbuttons(5, 12)
    End Sub

    ''' <summary>
    ''' Eight toggle-style buttons in two rows of four; for example i = 5 gives x = 5 + 130 × 1 =
    ''' 135 and y = 12 + 30 × 1 = 42.
    ''' </summary>
    Private Sub Createbuttons(MyLocationX As Integer, MyLocationY As Integer)
        ReDim MyBtnConvers(7)
        Dim xLocation, yLocation As Integer
        For i = 0 To 7
            MyBtnConvers(i) = New RadioButton()
            MyBtnConvers(i).AutoSize = False
            MyBtnConvers(i).Size = New System.Drawing.Size(130, 30)
            xLocation = MyLocationX + 130 * (i - (i \ 4) * 4)
            yLocation = MyLocationY + 30 * (i \ 4)
            MyBtnConvers(i).Appearance = Appearance.Button
            MyBtnConvers(i).Location = New Point(xLocation, yLocation)
            MyBtnConvers(i).Tag = i
            AddHandler MyBtnConvers(i).CheckedChanged, AddressOf MyBtnConvers_CheckedChanged
            Me.Controls.Add(MyBtnConvers(i))
            ' A control has one parent, so this second Add moves the button into MyGroup and its
            ' location becomes relative to the group.
            MyGroup.Controls.Add(MyBtnConvers(i))
        Next
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking. QualeTextCambia is set to -1 before
    ''' the six boxes are zeroed so those writes are ignored by TextChanged.
    ''' </summary>
    Private Sub MyBtnConvers_CheckedChanged(sender As Object, e As EventArgs)
        Dim appSender As RadioButton = sender
        QualeTextCambia = -1
        For i = 0 To 5
            MyConversTxt(i).Text = "0"
        Next
        ' Plus one keeps 0 free for the fixed formula in ScriviConvDue; in exam mode, selector i
        ' reads arConversioneEsami entry i.
        QualeConversioneFare = CInt(appSender.Tag) + 1
        ' Only measure mode loads labels and factor arrays here; exam mode reads its factors from
        ' arConversioneEsami on every conversion.
        If QualeConversioneNumero = 2 Then
            For i = 0 To 5
                MyConversLbl(i).Text = NomiMisure(QualeConversioneFare - 1, i)
            Next
            ' The grid is consistent only if Conversione(0) × Dx(0) equals Sn(0) × Conversione(1),
            ' and likewise Conversione(1) × Dx(1) equals Sn(1) × Conversione(2). In set 1,
            ' 1.0936132983 × 3 and 100 × 0.03280839895 both give about 3.2808399.
            Select Case QualeConversioneFare
                Case 1
                    sngFattoreConversione(0) = 1.0936132983
                    sngFattoreConversione(1) = 0.03280839895
                    sngFattoreConversione(2) = 0.03937007874
                    sngFattoreConvDx(0) = 3 : sngFattoreConvDx(1) = 12
                    sngFattoreConvSn(0) = 100 : sngFattoreConvSn(1) = 10
                Case 2
                    sngFattoreConversione(0) = 0.5399568034557
                    sngFattoreConversione(1) = 0.6213881812
                    sngFattoreConversione(2) = 1.0936132983
                    sngFattoreConvDx(0) = 1.15081091157 : sngFattoreConvDx(1) = 1760
                    sngFattoreConvSn(0) = 1 : sngFattoreConvSn(1) = 1000
                Case 3
                    sngFattoreConversione(0) = 1.30795061931
                    sngFattoreConversione(1) = 0.03531472482
                    sngFattoreConversione(2) = 0.06102374409
                    sngFattoreConvDx(0) = 27 : sngFattoreConvDx(1) = 1728
                    sngFattoreConvSn(0) = 1000 : sngFattoreConvSn(1) = 1000
                Case 4
                    sngFattoreConversione(0) = 0.96985
                    sngFattoreConversione(1) = 0.83270639477
                    sngFattoreConversione(2) = 1.76056338028
                    sngFattoreConvDx(0) = 8 : sngFattoreConvDx(1) = 8
                    sngFattoreConvSn(0) = 9.30900301157 : sngFattoreConvSn(1) = 3.7854
                Case 5
                    sngFattoreConversione(0) = 0.15747386721
                    sngFattoreConversione(1) = 2.2046341409
                    sngFattoreConversione(2) = 0.03527461286
                    sngFattoreConvDx(0) = 14 : sngFattoreConvDx(1) = 16
                    sngFattoreConvSn(0) = 1 : sngFattoreConvSn(1) = 1000
                Case 6
                    sngFattoreConversione(0) = 2.679528403
                    sngFattoreConversione(1) = 0.03215072258
                    sngFattoreConversione(2) = 0.6430144517498
                    sngFattoreConvDx(0) = 12 : sngFattoreConvDx(1) = 20
                    sngFattoreConvSn(0) = 1000 : sngFattoreConvSn(1) = 1
                Case 7
                    sngFattoreConversione(0) = 0.38611529402
                    sngFattoreConversione(1) = 1.1959900463
                    sngFattoreConversione(2) = 0.001076565326
                    sngFattoreConvDx(0) = 3097600 : sngFattoreConvDx(1) = 9
                    sngFattoreConvSn(0) = 1000000 : sngFattoreConvSn(1) = 10000
                Case 8
                    sngFattoreConversione(0) = 0.00098692326671601
                    sngFattoreConversione(1) = 0.0075006168282261
                    sngFattoreConversione(2) = 0.0001
                    sngFattoreConvDx(0) = 760 : sngFattoreConvDx(1) = 0.0013595098138364
                    sngFattoreConvSn(0) = 100 : sngFattoreConvSn(1) = 0.1019716212977928
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Label and text box pairs; for example i = 3 gives x = 250 + 180 × 1 = 430 and y = 120 + 50 ×
    ''' 1 = 170, with the text box 20 pixels lower at 190.
    ''' </summary>
    Private Sub CreateControls(MyLocationX As Integer, MyLocationY As Integer)
        ReDim MyConversTxt(5)
        ReDim MyConversLbl(5)
        Dim xLocation, yLocation As Integer
        For i = 0 To 5
            '-- Alternating horizontal/vertical placement; there are two controls per row.  The row position is determined by i \ 2 (integer division)
            xLocation = MyLocationX + 180 * (i - (i \ 2) * 2)
            yLocation = MyLocationY + 50 * (i \ 2)
            MyConversLbl(i) = New Label()
            MyConversLbl(i).AutoSize = False
            MyConversLbl(i).Size = New System.Drawing.Size(130, 16)
            MyConversLbl(i).Location = New Point(xLocation, yLocation)
            MyConversTxt(i) = New MyTextControls.SPTextBox()
            MyConversTxt(i).Size = New System.Drawing.Size(130, 20)
            MyConversTxt(i).Location = New Point(xLocation, yLocation + 20)
            MyConversTxt(i).SpFormatNumber = "Decimale"
            ' The Tag is the box number that KeyPress records and TextChanged compares.
            MyConversTxt(i).Tag = i
            AddHandler MyConversTxt(i).KeyPress, AddressOf MyConversTxts_KeyPress
            AddHandler MyConversTxt(i).TextChanged, AddressOf MyConversTxts_TextChanged
            Me.Controls.Add(MyConversLbl(i))
            Me.Controls.Add(MyConversTxt(i))
        Next
    End Sub
    ''' <summary>
    ''' KeyPress comes only from the keyboard, so text set by code never changes which box counts as
    ''' the source.
    ''' </summary>
    Private Sub MyConversTxts_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim appsender As MyTextControls.SPTextBox = sender
        QualeTextCambia = CInt(appsender.Tag)
    End Sub
    Private Sub MyConversTxts_TextChanged(sender As Object, e As EventArgs)
        Dim appsender As MyTextControls.SPTextBox = sender
        ' Output boxes written by the conversion also raise TextChanged, and this tag test stops
        ' them from recomputing and looping.
        If CInt(appsender.Tag) <> QualeTextCambia Then Exit Sub
        Dim numero As Double
        ' An empty box and a lone minus sign, both possible while typing, count as 0.
        If String.IsNullOrEmpty(appsender.Text) Or appsender.Text = "-" Then
            numero = 0
        Else
            numero = CDbl(appsender.Text)
        End If
        ' Mode 1 passes the temperature array instead of MyConversTxt; the tags 0 to 3 of both
        ' arrays share QualeTextCambia.
        Select Case QualeConversioneNumero
            Case 0
                ScriviConvDue(MyConversTxt, CInt(appsender.Tag), numero)
            Case 1
                ScriviConvQuattro(MyConversTemperaturaTxt, CInt(appsender.Tag), numero)
            Case 2
                ScriviConvSei(MyConversTxt, CInt(appsender.Tag), numero)
        End Select
    End Sub
    ''' <summary>
    ''' Only boxes 0 and 1 are used, and any source other than 0 is treated as box 1. Results are
    ''' written with three decimals.
    ''' </summary>
    Public Sub ScriviConvDue(ByRef MyInternalControl() As MyTextControls.SPTextBox, ByVal CtrlPartenza As Integer, ByVal ValorePartenza As Double)
        Try
            Dim ValoreArrivo As Double
            Select Case QualeConversioneFare
                Case 0
                    If CtrlPartenza = 0 Then
                        ' Fixed formula: 48 in box 0 gives 48 × 0.09149968 + 2.15 ≈ 6.542. The
                        ' reverse line gives (6.542 − 2.15) × 10.929 ≈ 48, since 10.929 ≈ 1 /
                        ' 0.09149968.
                        ValoreArrivo = ValorePartenza * 0.09149968 + 2.15
                        ' The floor applies only in this direction; inputs below about −23.5 would
                        ' otherwise give a negative result.
                        If ValoreArrivo < 0 Then ValoreArrivo = 0
                        MyInternalControl(1).Text = Format(ValoreArrivo, "0.000")
                    Else
                        ValoreArrivo = (ValorePartenza - 2.15) * 10.929
                        MyInternalControl(0).Text = Format(ValoreArrivo, "0.000")
                    End If
                ' Fare values above the list length match no case, and nothing is written.
                Case 1 To arConversioneEsami.Length
                    If CtrlPartenza = 0 Then
                        ValoreArrivo = ValorePartenza * arConversioneEsami(QualeConversioneFare - 1).Valore
                        MyInternalControl(1).Text = Format(ValoreArrivo, "0.000")
                    Else
                        ValoreArrivo = ValorePartenza * arConversioneEsami(QualeConversioneFare - 1).Inverso
                        MyInternalControl(0).Text = Format(ValoreArrivo, "0.000")
                    End If
            End Select
        Catch ex As Exception
            ' Set to -1 before the resets so the two "0" writes do not trigger new conversions.
            QualeTextCambia = -1
            MyInternalControl(0).Text = "0"
            MyInternalControl(1).Text = "0"
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each branch rejects inputs at or below the value its box shows when box 3 is 0. For example,
    ''' 100 in box 0 gives 212, 80 and 373.15.
    ''' </summary>
    Public Sub ScriviConvQuattro(ByRef MyInternalControl() As MyTextControls.SPTextBox, ByVal CtrlPartenza As Integer, ByVal ValorePartenza As Double)
        Dim VGenerico As Boolean
        Try
            Select Case CtrlPartenza
                Case 0
                    If ValorePartenza <= -273.15 Then
                        VGenerico = True
                    Else
                        MyInternalControl(1).Text = Format(ValorePartenza * 1.8 + 32, StrFormattazione)
                        MyInternalControl(2).Text = Format(ValorePartenza * 0.8, StrFormattazione)
                        MyInternalControl(3).Text = Format(ValorePartenza + 273.15, StrFormattazione)
                    End If
                Case 1
                    If ValorePartenza <= -459.67 Then
                        VGenerico = True
                    Else
                        MyInternalControl(0).Text = Format((ValorePartenza - 32) / 1.8, StrFormattazione)
                        ' The 2.25 here combines the two steps: (F − 32) / 1.8 × 0.8 = (F − 32) /
                        ' 2.25, so 212 gives 80.
                        MyInternalControl(2).Text = Format((ValorePartenza - 32) / 2.25, StrFormattazione)
                        MyInternalControl(3).Text = Format((ValorePartenza + 459.67) / 1.8, StrFormattazione)
                    End If
                Case 2
                    If ValorePartenza <= -218.52 Then
                        VGenerico = True
                    Else
                        MyInternalControl(0).Text = Format(ValorePartenza * 1.25, StrFormattazione)
                        MyInternalControl(1).Text = Format(ValorePartenza * 2.25 + 32, StrFormattazione)
                        MyInternalControl(3).Text = Format(ValorePartenza * 1.25 + 273.15, StrFormattazione)
                    End If
                Case 3
                    If ValorePartenza <= 0 Then
                        VGenerico = True
                    Else
                        MyInternalControl(0).Text = Format(ValorePartenza - 273.15, StrFormattazione)
                        MyInternalControl(1).Text = Format(ValorePartenza * 1.8 - 459.67, StrFormattazione)
                        MyInternalControl(2).Text = Format(ValorePartenza * 0.8 - 218.52, StrFormattazione)
                    End If
            End Select
            ' The reset also overwrites the box being typed in, which is why QualeTextCambia is
            ' cleared first.
            If VGenerico Then
                QualeTextCambia = -1
                ' Formatted like the results, so the decimal separator follows the current culture.
                MyInternalControl(0).Text = Format(-273.15, StrFormattazione)
                MyInternalControl(1).Text = Format(-459.67, StrFormattazione)
                MyInternalControl(2).Text = Format(-218.52, StrFormattazione)
                MyInternalControl(3).Text = "0"
            End If

        Catch ex As Exception
            ' Zeroes all four boxes after clearing the source, so none of these writes recompute.
            QualeTextCambia = -1
            For i = 0 To 3
                MyInternalControl(i).Text = "0"
            Next
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Even boxes form the left column and odd boxes the right. Each case walks from the typed box
    ''' along ConvSn or ConvDx within a column and crosses rows with sngFattoreConversione. With set
    ''' 1, entering 1 in box 0 gives 1.0936133, 100, 3.2808399, 1000 and 39.37007874 in boxes 1 to
    ''' 5.
    ''' </summary>
    Public Sub ScriviConvSei(ByRef MyInternalControl() As MyTextControls.SPTextBox, ByVal CtrlPartenza As Integer, ByVal ValorePartenza As Double)
        ' A failure resets all six boxes to "0", with QualeTextCambia cleared first.
        Try
            Select Case CtrlPartenza
                Case 0
                    MyInternalControl(1).Text = Format(ValorePartenza * sngFattoreConversione(0), StrFormattazione)
                    MyInternalControl(2).Text = Format(ValorePartenza * sngFattoreConvSn(0), StrFormattazione)
                    MyInternalControl(3).Text = Format(ValorePartenza * sngFattoreConvSn(0) * sngFattoreConversione(1), StrFormattazione)
                    MyInternalControl(4).Text = Format(ValorePartenza * sngFattoreConvSn(0) * sngFattoreConvSn(1), StrFormattazione)
                    MyInternalControl(5).Text = Format(ValorePartenza * sngFattoreConvSn(0) * sngFattoreConvSn(1) * sngFattoreConversione(2), StrFormattazione)
                Case 1
                    MyInternalControl(0).Text = Format(ValorePartenza / sngFattoreConversione(0), StrFormattazione)
                    MyInternalControl(2).Text = Format(ValorePartenza * sngFattoreConvDx(0) / sngFattoreConversione(1), StrFormattazione)
                    MyInternalControl(3).Text = Format(ValorePartenza * sngFattoreConvDx(0), StrFormattazione)
                    MyInternalControl(4).Text = Format(ValorePartenza * sngFattoreConvDx(0) * sngFattoreConvDx(1) / sngFattoreConversione(2), StrFormattazione)
                    MyInternalControl(5).Text = Format(ValorePartenza * sngFattoreConvDx(0) * sngFattoreConvDx(1), StrFormattazione)
                Case 2
                    MyInternalControl(0).Text = Format(ValorePartenza / sngFattoreConvSn(0), StrFormattazione)
                    MyInternalControl(1).Text = Format(ValorePartenza / sngFattoreConvSn(0) * sngFattoreConversione(0), StrFormattazione)
                    MyInternalControl(3).Text = Format(ValorePartenza * sngFattoreConversione(1), StrFormattazione)
                    MyInternalControl(4).Text = Format(ValorePartenza * sngFattoreConvSn(1), StrFormattazione)
                    MyInternalControl(5).Text = Format(ValorePartenza * sngFattoreConvSn(1) * sngFattoreConversione(2), StrFormattazione)
                ' With set 1, entering 1 in box 3 gives box 1 = 1/3 ≈ 0.33333333, box 0 ≈ 0.3048,
                ' box 2 = 30.48, box 5 = 12 and box 4 = 12 / 0.03937007874 ≈ 304.8.
                Case 3
                    MyInternalControl(0).Text = Format(ValorePartenza / sngFattoreConvDx(0) / sngFattoreConversione(0), StrFormattazione)
                    MyInternalControl(1).Text = Format(ValorePartenza / sngFattoreConvDx(0), StrFormattazione)
                    MyInternalControl(2).Text = Format(ValorePartenza / sngFattoreConversione(1), StrFormattazione)
                    MyInternalControl(4).Text = Format(ValorePartenza * sngFattoreConvDx(1) / sngFattoreConversione(2), StrFormattazione)
                    MyInternalControl(5).Text = Format(ValorePartenza * sngFattoreConvDx(1), StrFormattazione)
                Case 4
                    MyInternalControl(0).Text = Format(ValorePartenza / sngFattoreConvSn(1) / sngFattoreConvSn(0), StrFormattazione)
                    MyInternalControl(1).Text = Format(ValorePartenza / sngFattoreConvSn(1) / sngFattoreConvSn(0) * sngFattoreConversione(0), StrFormattazione)
                    MyInternalControl(2).Text = Format(ValorePartenza / sngFattoreConvSn(1), StrFormattazione)
                    MyInternalControl(3).Text = Format(ValorePartenza / sngFattoreConvSn(1) * sngFattoreConversione(1), StrFormattazione)
                    MyInternalControl(5).Text = Format(ValorePartenza * sngFattoreConversione(2), StrFormattazione)
                Case 5
                    ' Box 5 is walked back through Dx(1) and then Dx(0) to reach box 1, and
                    ' crosses row 0 to reach box 0.
                    MyInternalControl(0).Text = Format(ValorePartenza / sngFattoreConvDx(0) / sngFattoreConvDx(1) / sngFattoreConversione(0), StrFormattazione)
                    MyInternalControl(1).Text = Format(ValorePartenza / sngFattoreConvDx(1) / sngFattoreConvDx(0), StrFormattazione)
                    MyInternalControl(2).Text = Format(ValorePartenza / sngFattoreConvDx(1) / sngFattoreConversione(1), StrFormattazione)
                    MyInternalControl(3).Text = Format(ValorePartenza / sngFattoreConvDx(1), StrFormattazione)
                    MyInternalControl(4).Text = Format(ValorePartenza / sngFattoreConversione(2), StrFormattazione)
            End Select
        Catch ex As Exception
            QualeTextCambia = -1
            For i = 0 To 5
                MyInternalControl(i).Text = "0"
            Next
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns early on uncheck because CheckedChanged fires for both states; Fare = 0 selects the
    ''' fixed formula in ScriviConvDue.
    ''' </summary>
    Private Sub BtnGlicata_CheckedChanged(sender As Object, e As EventArgs) Handles BtnGlicata.CheckedChanged
        If BtnGlicata.Checked = False Then Exit Sub
        QualeConversioneNumero = 0
        QualeConversioneFare = 0
        '---
        For i = 2 To 5
            MyConversLbl(i).Text = ""
            MyConversTxt(i).Visible = False
        Next
        MyGroup.Visible = False
        MyConversLbl(0).Text = "mmol/mol"
        MyConversLbl(1).Text = "HbA1c%"
        ' Cleared before the two "0" writes so they do not convert.
        QualeTextCambia = -1
        MyConversTxt(0).Text = "0"
        MyConversTxt(1).Text = "0"
    End Sub

    Private Sub BtnEsami_CheckedChanged(sender As Object, e As EventArgs) Handles BtnEsami.CheckedChanged
        If BtnEsami.Checked = False Then Exit Sub
        ' The mode is set before the selector toggle so that the selector handler skips the
        ' measure labels and factors.
        QualeConversioneNumero = 0
        '----
        For i = 2 To 5
            MyConversLbl(i).Text = ""
            MyConversTxt(i).Visible = False
        Next
        ' One selector per exam, so arConversioneEsami must hold at most eight entries.
        For i = 0 To arConversioneEsami.Length - 1
            MyBtnConvers(i).Text = arConversioneEsami(i).Esame
        Next
        MyGroup.Visible = True
        ' Unchecking and then checking forces CheckedChanged even if button 0 was already checked,
        ' so the set index and the box reset always run.
        MyBtnConvers(0).Checked = False
        MyBtnConvers(0).Checked = True
        MyConversLbl(0).Text = "mg/dl"
        MyConversLbl(1).Text = "mmol/L"
    End Sub

    Private Sub BtnMisure_CheckedChanged(sender As Object, e As EventArgs) Handles BtnMisure.CheckedChanged
        If BtnMisure.Checked = False Then Exit Sub
        ' Set before the toggle so that the selector handler loads the labels of all six boxes
        ' from NomiMisure and fills the factor arrays.
        QualeConversioneNumero = 2
        '------
        For i = 2 To 5
            MyConversTxt(i).Visible = True
        Next
        ' arConversioneMisure must hold at most eight entries, one per selector.
        For i = 0 To arConversioneMisure.Length - 1
            MyBtnConvers(i).Text = arConversioneMisure(i)
        Next
        MyGroup.Visible = True
        MyBtnConvers(0).Checked = False
        MyBtnConvers(0).Checked = True
    End Sub

    ''' <summary>
    ''' The check branch hides all six main boxes and builds the four temperature boxes in their
    ''' place. The uncheck branch disposes them, which removes them from the form, and relies on the
    ''' boxes made by the last check. It shows only boxes 0 and 1; the newly chosen mode's handler
    ''' decides the rest.
    ''' </summary>
    Private Sub BtnTemperature_CheckedChanged(sender As Object, e As EventArgs) Handles BtnTemperature.CheckedChanged
        If BtnTemperature.Checked = True Then
            QualeConversioneNumero = 1
            '---
            QualeTextCambia = -1
            For i = 0 To 5
                MyConversTxt(i).Visible = False
            Next
            MyGroup.Visible = False
            MyConversLbl(0).Text = "centigradi ( °C )"
            MyConversLbl(1).Text = "Fahrenheit ( °F )"
            MyConversLbl(2).Text = "Reamur (°r )"
            MyConversLbl(3).Text = "Kelvin ( °K )"
            MyConversLbl(4).Text = ""
            MyConversLbl(5).Text = ""
            CreateControlsNegative(250, 120)
        Else
            For i = 0 To 3
                MyConversTemperaturaTxt(i).Dispose()
            Next
            MyConversTxt(0).Visible = True
            MyConversTxt(1).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same grid as CreateControls, so temperature box i sits where hidden box i was. No
    ''' labels are made here; MyConversLbl 0 to 3 are reused.
    ''' </summary>
    Private Sub CreateControlsNegative(ByVal MyLocationX As Integer, ByVal MyLocationY As Integer)
        ReDim MyConversTemperaturaTxt(3)
        Dim xLocation, yLocation As Integer
        For i = 0 To 3
            '-- Alternating horizontal/vertical placement; there are two controls per row.  The row position is determined by i \ 2 (integer division)
            xLocation = MyLocationX + 180 * (i - (i \ 2) * 2)
            yLocation = MyLocationY + 50 * (i \ 2)
            MyConversTemperaturaTxt(i) = New MyTextControls.SPTextBox()
            MyConversTemperaturaTxt(i).Size = New System.Drawing.Size(130, 20)
            MyConversTemperaturaTxt(i).Location = New Point(xLocation, yLocation + 20)
            ' This setting differs from the six main boxes' "Decimale".
            MyConversTemperaturaTxt(i).SpFormatNumber = "Decimale_negativo"
            MyConversTemperaturaTxt(i).Tag = i
            ' Shares the main handlers, so tags 0 to 3 map to Celsius, Fahrenheit, Reamur and
            ' Kelvin in ScriviConvQuattro.
            AddHandler MyConversTemperaturaTxt(i).KeyPress, AddressOf MyConversTxts_KeyPress
            AddHandler MyConversTemperaturaTxt(i).TextChanged, AddressOf MyConversTxts_TextChanged
            Me.Controls.Add(MyConversTemperaturaTxt(i))
        Next
    End Sub
End Class

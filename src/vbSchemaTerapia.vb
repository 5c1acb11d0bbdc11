''' <summary>
''' Builds a form for choosing diabetes drug therapy: a fixed first drug, a row of drug-class
''' buttons for a second step, and radio buttons for a third class. Each chosen class fills a group
''' box with its drug labels. Load creates every dynamic control, and the three sets of condition
''' checkboxes fold their 2^i tags into two bitmasks. Those masks either replace the therapy view
''' with resource messages or set myIntPat. AdattaCreatinina and AdattaPatologie then walk every
''' group box child and recolour or restyle it according to its tag: drug labels carry negative
''' tags, class controls positive ones. Both must run again whenever the clearance slider, a class
''' choice or myIntPat changes.
''' </summary>
Public Class vbSchemaTerapia
    ''' <summary>
    ''' Bitmasks built by ModificaTasto from the tags of the checked condition buttons; intRischioCV
    ''' also receives bit 8 from the BtnAnziano buttons.
    ''' </summary>
    Dim intSintDiabete, intRischioCV As Integer
    ''' <summary>
    ''' Condition mask passed to AdattaPatologie; 128 is the value used while no BtnRischioCV or
    ''' BtnAnziano button is checked.
    ''' </summary>
    Dim myIntPat As Int32
    Dim btn2Farmaco() As Button
    Dim lbl2ndDrag() As Label
    Dim lbl3rdDrag() As Label
    Dim btn3rdDrag() As RadioButton
    Dim BtnRischioCV() As CheckBox
    Dim BtnSintDiabete() As CheckBox
    Dim BtnAnziano() As CheckBox
    Dim lblIntolleranza As Label
    Dim lblIntolleranza1 As Label
    ''' <summary>
    ''' Vertical red label beside the lower two third-level radio buttons, shown only while myIntPat
    ''' is 128.
    ''' </summary>
    Dim MylblADA As Label


    ''' <summary>
    ''' RiempiArrFarmaciDiabete must run first, because every later step reads arClassiDiabete,
    ''' arFarmaciDiabete and the association tables it fills.
    ''' </summary>
    Private Sub vbSchemaTerapia_Load(sender As Object, e As EventArgs) Handles Me.Load
        'recupero matrici dei farmaci e delle classi
        RiempiArrFarmaciDiabete()
        'genero le matrici per gestire la seconda terapia
        grpTipiFarmaco2.Text = "Se target non raggiunto"
        ' Five slots are reserved but creaLivello2TipoFarmaco fills only indexes 0 to 3.
        ReDim btn2Farmaco(4)
        creaLivello2TipoFarmaco(btn2Farmaco, grpTipiFarmaco2)
        ReDim lbl2ndDrag(5)
        RiempiMyDrug(lbl2ndDrag, grp2ndFarmaco)
        ReDim lbl3rdDrag(4)
        RiempiMyDrug(lbl3rdDrag, grp3rdFarmaco)
        ReDim btn3rdDrag(4)
        ' Radio buttons are created empty; thirdTherapyView gives them text and class tags once a
        ' second-level class is clicked.
        RiempiMyDrug1(btn3rdDrag, GroupThirdTherapy)
        ' Each array is sized from its name list, so the number of condition buttons follows those
        ' lists; the last CreateBtnPatologie argument is the top y of each column (15, 310, 470).
        ReDim BtnSintDiabete(NameBtnSintDiabete.Length - 1)
        CreateBtnPatologie(BtnSintDiabete, NameBtnSintDiabete, 1, 15)
        'creo pulsanti per rischio cv
        ReDim BtnRischioCV(NameBtnRischioCV.Length - 1)
        CreateBtnPatologie(BtnRischioCV, NameBtnRischioCV, 2, 310)
        ReDim BtnAnziano(NameBtnAnziano.Length - 1)
        CreateBtnPatologie(BtnAnziano, NameBtnAnziano, 3, 470)
        'non visualizzo il secondo farmaco
        secondTherapyView(False)
        'visualizzo le informazioni sul farmaco per via orale
        OkTherapy()
        'azzero il controllo
        lblIntolleranza = Nothing
        'carico il valore iniziale della creatinina
        TrackClearance.Value = 18
        'carico la clearance della creatinina sulla mappa
        AdattaCreatinina(TrackClearance.Value * 5)
        ' Set after the first AdattaCreatinina call, so the first AdattaPatologie pass happens
        ' only when the user picks a class.
        myIntPat = 128
    End Sub

    'messaggio iniziale
    Public Sub MostraMessaggi(booMostraTerapia As Boolean, myMsg As Integer)
        ' False hides every therapy group and shows two resource messages chosen by myMsg (1 to
        ' 5); any other myMsg leaves both new labels blank.
        If booMostraTerapia = False Then
            secondTherapyView(booMostraTerapia)
            GroupFirstTherapy.Visible = booMostraTerapia
            grpTipiFarmaco2.Visible = booMostraTerapia
            'chiudo eventuali messaggi precedentemente aperti
            If Not IsNothing(lblIntolleranza) Then
                lblIntolleranza.Dispose()
            End If
            If Not IsNothing(lblIntolleranza1) Then
                lblIntolleranza1.Dispose()
            End If
            'creo il messaggio
            lblIntolleranza = New Label
            lblIntolleranza.Location = New Point(200, 200)
            lblIntolleranza.Size = New Size(700, 300)
            lblIntolleranza.Font = New Font("", 9.75, FontStyle.Regular)
            lblIntolleranza.AutoSize = False
            Me.Controls.Add(lblIntolleranza)
            'creo una etichetta per segnalare che il messaggio è lo stesso delle LG
            lblIntolleranza1 = New Label
            lblIntolleranza1.Location = New Point(200, 150)
            lblIntolleranza1.Size = New Size(700, 90)
            lblIntolleranza1.Font = New Font("", 12, FontStyle.Regular)
            lblIntolleranza1.AutoSize = False
            lblIntolleranza1.ForeColor = Color.Red
            Me.Controls.Add(lblIntolleranza1)
            Select Case myMsg
                Case 1
                    lblIntolleranza.Text = My.Resources.b1
                    lblIntolleranza1.Text = My.Resources.a1
                Case 2
                    lblIntolleranza.Text = My.Resources.b2
                    lblIntolleranza1.Text = My.Resources.a2
                Case 3
                    lblIntolleranza.Text = My.Resources.b3
                    lblIntolleranza1.Text = My.Resources.a3
                Case 4
                    lblIntolleranza.Text = My.Resources.b4
                    lblIntolleranza1.Text = My.Resources.a4
                Case 5
                    lblIntolleranza.Text = My.Resources.b5
                    lblIntolleranza1.Text = My.Resources.a5
            End Select
        Else
            'chiudo eventuali messaggi precedentemente aperti
            If Not IsNothing(lblIntolleranza) Then
                lblIntolleranza.Dispose()
            End If
            If Not IsNothing(lblIntolleranza1) Then
                lblIntolleranza1.Dispose()
            End If
            GroupFirstTherapy.Visible = booMostraTerapia
            ' The class-button row comes back only if the chosen-second-therapy group is hidden,
            ' so restoring the view does not undo a second-level choice already made.
            grpTipiFarmaco2.Visible = Not grpTipiFarmaco2Scelto.Visible
        End If
    End Sub


    'creo tasti per il secondo livello della terapia, ovverosia il tipo di farmaco
    Public Sub creaLivello2TipoFarmaco(ByRef myBtn() As Button, myGroup As GroupBox)
        ' Makes four class buttons spaced 136 px apart (x = 11, 147, 283, 419), each taking its
        ' class index from arAssocia2Farmaco.
        Dim i As Integer
        For i = 0 To 3
            myBtn(i) = New Button
            myBtn(i).TextAlign = ContentAlignment.MiddleLeft
            myBtn(i).AutoSize = False
            myBtn(i).Size = New Size(130, 38)
            myBtn(i).Font = New Font("", 8.25)
            myBtn(i).ForeColor = Color.Black
            myBtn(i).Text = arClassiDiabete(arAssocia2Farmaco(i)).Classe
            ' The tag holds the class index, which myBtn2livello_Click and the right-click handler
            ' read back, and which AdattaPatologie treats as a positive class tag.
            myBtn(i).Tag = CStr(arAssocia2Farmaco(i))
            ' The name "a" makes AdattaPatologie add 64 to the mask it tests against F2Scelta for
            ' these buttons.
            myBtn(i).Name = "a"
            myBtn(i).Location = New Point(11 + 136 * i, 35)
            'gestione della modifica dei farmaci
            TTipDiabete.SetToolTip(myBtn(i), CalcolaEffettiCollaterali(arClassiDiabete(arAssocia2Farmaco(i)).EffCollaterali))
            Me.Controls.Add(myBtn(i))
            AddHandler myBtn(i).Click, AddressOf myBtn2livello_Click
            AddHandler myBtn(i).MouseDown, AddressOf myBtn2livello_MouseDown
            ' Adding the button to the group box moves it out of Me.Controls; it must end up
            ' inside a GroupBox, because AdattaCreatinina and AdattaPatologie only scan group box
            ' children.
            myGroup.Controls.Add(myBtn(i))
        Next
    End Sub

    ''' <summary>
    ''' The order matters: secondTherapyView clears the third-level state, thirdTherapyView fills
    ''' the labels, and only then can the colour and font passes style the new labels.
    ''' </summary>
    Public Sub myBtn2livello_Click(sender As Object, e As EventArgs)
        Dim btncorrente As Button = DirectCast(sender, Button)
        'ora che sono nel click sul tasto, mostro il secondo livello della terapia
        secondTherapyView(True)
        ' The button's tag, such as "2", becomes the class index used to pick labels, drugs and
        ' third-level options.
        thirdTherapyView(CInt(btncorrente.Tag))
        'carico la clearance della creatinina sulla mappa
        AdattaCreatinina(TrackClearance.Value * 5)
        'carico la patologia sulla stessa mappa
        AdattaPatologie(myIntPat)
        'carico la clearance della creatinina sulla mappa
        AdattaCreatinina(TrackClearance.Value * 5)
    End Sub

    ''' <summary>
    ''' A right-click shows a guideline message only for class tags 2 and 4; any other class shows
    ''' nothing.
    ''' </summary>
    Public Sub myBtn2livello_MouseDown(sender As Object, e As MouseEventArgs)
        Dim btncorrente As Button = DirectCast(sender, Button)
        If e.Button = MouseButtons.Right Then
            Select Case CInt(btncorrente.Tag)
                Case 2
                    MsgBox(My.Resources.Nice2, MsgBoxStyle.Information, "Linee guida NICE")
                Case 4
                    MsgBox(My.Resources.Nice4, MsgBoxStyle.Information, "Linee guida NICE")
            End Select
        End If
    End Sub

    'visualizzo il codice orale della terapia
    Public Sub OkTherapy()
        ' The first therapy is always the drug at index 0, and its tooltip uses the side effects
        ' of class 0.
        lblFirstTherapy.Text = arFarmaciDiabete(0).Farmaco
        lblFirstTherapy.Tag = arFarmaciDiabete(0).IdFarmaco
        'gestione della modifica delle classi dei farmaci
        TTipDiabete.SetToolTip(lblFirstTherapy, CalcolaEffettiCollaterali(arClassiDiabete(0).EffCollaterali))
    End Sub

    ''' <summary>
    ''' Switches between the class-button row (False) and the chosen second-therapy view (True);
    ''' grp3rdFarmaco is always hidden at the end until a radio button is clicked.
    ''' </summary>
    Public Sub secondTherapyView(ifVisible As Boolean)
        grpTipiFarmaco2Scelto.Visible = ifVisible
        grpTipiFarmaco2.Visible = Not (ifVisible)
        GroupThirdTherapy.Visible = ifVisible
        grp2ndFarmaco.Visible = ifVisible
        grp3rdFarmaco.Visible = ifVisible
        ' Showing the view starts the third level from scratch: labels emptied and every radio
        ' button unchecked and back to regular font.
        If ifVisible = True Then
            '---------------------------------------------------------------------------------------
            'visualizzo il farmaco e le classi del secondo livello
            '---------------------------------------------------------------------------------------
            'riempio il drag del terzo drug
            riempiMyDrugName(-1, lbl3rdDrag)
            grp3rdFarmaco.Text = ""
            For i As Integer = 0 To 4
                btn3rdDrag(i).Font = New Font("", 8.25, FontStyle.Regular)
                btn3rdDrag(i).Checked = False
            Next
        End If
        grp3rdFarmaco.Visible = False
    End Sub

    ''' <summary>
    ''' Sets the second-level caption and fills the five radio buttons from row drugChosen - 1 of
    ''' arAssocia3Farmaco, so rows are counted from class 1.
    ''' </summary>
    Public Sub thirdTherapyView(drugChosen As Integer)
        lblSecondTherapy.Text = "+" & vbNewLine & arClassiDiabete(drugChosen).Classe
        lblSecondTherapy.Tag = arClassiDiabete(drugChosen).IdClasse
        grp2ndFarmaco.Text = arClassiDiabete(drugChosen).Classe

        'visualizzo le classi del terzo farmaco
        Dim iTerzoFarmaco As Integer
        For i As Integer = 0 To 4
            iTerzoFarmaco = arAssocia3Farmaco(drugChosen - 1, i)
            ' A negative table entry marks an unused slot: its button gets empty text and a
            ' Nothing tag, which makes myBtn_Click hide the third drug group.
            If iTerzoFarmaco >= 0 Then
                btn3rdDrag(i).Text = arClassiDiabete(iTerzoFarmaco).Classe
                btn3rdDrag(i).Tag = CStr(iTerzoFarmaco)
                TTipDiabete.SetToolTip(btn3rdDrag(i), CalcolaEffettiCollaterali(arClassiDiabete(iTerzoFarmaco).EffCollaterali))
            Else
                btn3rdDrag(i).Text = ""
                btn3rdDrag(i).Tag = Nothing
                TTipDiabete.SetToolTip(btn3rdDrag(i), "")
            End If
        Next

        'visualizzo l'elenco dei farmaci
        riempiMyDrugName(drugChosen, lbl2ndDrag)
    End Sub


    ''' <summary>
    ''' Sets or clears the bit in the sender's tag within intPassato and bolds checked buttons.
    ''' Because it is only called from CheckedChanged, the bit is set when Xor runs. Example: mask 6
    ''' with the button tagged 2 unchecked gives 6 Xor 2 = 4.
    ''' </summary>
    Private Sub ModificaTasto(ByRef sender As CheckBox, ByRef intPassato As Integer)
        If sender.Checked = False Then
            sender.Font = New Font("", 8.25, FontStyle.Regular)
            intPassato = intPassato Xor CInt(sender.Tag)
        Else
            sender.Font = New Font("", 9, FontStyle.Bold)
            intPassato = intPassato Or CInt(sender.Tag)
        End If


    End Sub

    Private Sub btnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        secondTherapyView(False)
    End Sub

    'creo i tasti per il drag&drog dei farmaci nelle terapie di secondo e terzo livello
    'creo le label
    Public Sub RiempiMyDrug(ByRef myLbl() As Label, myGroup As GroupBox)
        ' Creates five empty labels, 25 px apart from y 30, to be filled by riempiMyDrugName; they
        ' too end up owned by the group box.
        For i = 0 To 4
            myLbl(i) = New Label
            myLbl(i).TextAlign = ContentAlignment.MiddleLeft
            myLbl(i).AutoSize = False
            myLbl(i).Size = New Size(188, 21)
            myLbl(i).Location = New Point(120, 30 + 25 * i)
            Me.Controls.Add(myLbl(i))
            myGroup.Controls.Add(myLbl(i))
        Next
    End Sub

    'creo i radio button per effettuare le scelte della terapia
    Public Sub RiempiMyDrug1(ByRef myBtn() As RadioButton, myGroup As GroupBox)
        ' Creates five button-style radio buttons in one group, so checking one unchecks the
        ' others.
        For i As Integer = 0 To 4
            myBtn(i) = New RadioButton
            myBtn(i).Appearance = Appearance.Button
            myBtn(i).Font = New Font("", 8.25, FontStyle.Regular)
            myBtn(i).TextAlign = ContentAlignment.MiddleCenter
            myBtn(i).AutoSize = False
            myBtn(i).Size = New Size(225, 45)

            Dim iTop As Integer = 30 + 50 * i
            ' Buttons 3 and 4 move down 15 px (tops 30, 80, 130, 195, 245), leaving the gap where
            ' GroupThirdTherapy_Paint draws its line at y 186.
            If i > 2 Then iTop = iTop + 15

            myBtn(i).Location = New Point(17, iTop)
            myBtn(i).FlatStyle = FlatStyle.Popup
            ' Tag "99" keeps the empty buttons out of the styling passes: AdattaCreatinina reads
            ' it as -99, which it skips, and AdattaPatologie only handles tags below 99.
            myBtn(i).Tag = ("99")
            AddHandler myBtn(i).Click, AddressOf myBtn_Click
            Me.Controls.Add(myBtn(i))
            myGroup.Controls.Add(myBtn(i))
        Next
        'lbl per segnalare che le linee guida italiane sono associate a quelle europee
        MylblADA = New Label
        MylblADA.Font = New Font("", 8.25, FontStyle.Regular)
        MylblADA.ForeColor = Color.Red
        MylblADA.Text = "L." & vbCr & "G." & vbCr & vbCr & "A" & vbCr & "D" & vbCr & "A"
        MylblADA.AutoSize = True
        MylblADA.Location = New Point(245, 202)
        MylblADA.Tag = ("99")
        myGroup.Controls.Add(MylblADA)
    End Sub

    'grafica
    Private Sub GroupThirdTherapy_Paint(sender As Object, e As PaintEventArgs) Handles GroupThirdTherapy.Paint
        Dim myPen As Pen
        myPen = New Pen(System.Drawing.Color.DarkGray, 2)
        ' Draws the separator across the gap between the third and fourth radio buttons.
        e.Graphics.DrawLine(myPen, 5, 186, 261, 186)
        myPen.Dispose()
    End Sub

    'gestione del click sul terzo farmaco
    Private Sub myBtn_Click(sender As Object, e As EventArgs)
        ' Reacts to a third-level choice by bolding only the clicked button, filling lbl3rdDrag
        ' with its class's drugs, then reapplying clearance colours and condition fonts.
        Dim myRadTest As RadioButton
        myRadTest = DirectCast(sender, RadioButton)
        Dim myDrug As Integer

        'sistemo la grafica di tutti i tasti
        For i As Integer = 0 To 4
            btn3rdDrag(i).Font = New Font("", 8.25, FontStyle.Regular)
        Next

        'e metto in risalto quello cliccato
        myRadTest.Font = New Font("", 9, FontStyle.Bold)

        ' Only buttons filled by thirdTherapyView have a tag; an empty slot passes -1, which just
        ' clears the labels.
        If Not (IsNothing(myRadTest.Tag)) Then
            myDrug = CInt(myRadTest.Tag)
            grp3rdFarmaco.Visible = True
            grp3rdFarmaco.Text = arClassiDiabete(myDrug).Classe
        Else
            myDrug = -1
            grp3rdFarmaco.Visible = False
            grp3rdFarmaco.Text = ""
        End If
        'visualizzo i farmaci
        riempiMyDrugName(myDrug, lbl3rdDrag)

        'carico la clearance della creatinina sulla mappa
        AdattaCreatinina(TrackClearance.Value * 5)
        'carico la patologia sulla stessa mappa
        AdattaPatologie(myIntPat)
    End Sub


    ''' <summary>
    ''' Clears all five labels, then writes every drug of class myDrug in array order, so the class
    ''' must have at most five drugs; -1 leaves them all empty.
    ''' </summary>
    Public Sub riempiMyDrugName(myDrug As Integer, MyLabel() As Label)
        'sistemo la grafica di tutte le label
        Dim i As Integer
        For i = 0 To 4
            MyLabel(i).Text = ""
            MyLabel(i).Tag = Nothing
        Next
        i = 0
        If myDrug >= 0 Then
            For Each myFarmaco As FarmaciDiabete In arFarmaciDiabete
                If myFarmaco.IdClasse = myDrug Then
                    MyLabel(i).Text = myFarmaco.Farmaco
                    ' The drug id is stored negated, which is how AdattaCreatinina and
                    ' AdattaPatologie tell drug labels apart from class controls.
                    MyLabel(i).Tag = -myFarmaco.IdFarmaco
                    TTipDiabete.SetToolTip(MyLabel(i), myFarmaco.Commerciale)
                    i = i + 1
                End If
            Next
        End If
    End Sub

    'adatto il colore dei farmaci alla creatinina
    Public Sub AdattaCreatinina(ByVal MyClearance As Integer)
        ' Colours each drug label by kidney clearance: red when ClProibita >= MyClearance,
        ' yellow-green when ClRidotta >= MyClearance, otherwise dark green. With the slider at 18,
        ' MyClearance is 90.
        Dim intNomeFarmaco As Integer

        For Each OgCtrl As Control In Me.Controls
            If TypeOf (OgCtrl) Is GroupBox Then
                Dim myGroup As GroupBox = DirectCast(OgCtrl, GroupBox)
                For Each OgCtk As Control In myGroup.Controls
                    If Not IsNothing(OgCtk.Tag) Then
                        ' Negating the tag turns a drug label's -id back into its index; class
                        ' tags such as 3 or 99 become negative and are skipped. The index into
                        ' arFarmaciDiabete is the drug id, so ids must match array positions.
                        intNomeFarmaco = -CInt(OgCtk.Tag)
                        If intNomeFarmaco >= 0 Then
                            'è il tasto di un farmaco 
                            If arFarmaciDiabete(intNomeFarmaco).ClProibita >= MyClearance Then
                                OgCtk.ForeColor = Color.Red
                            ElseIf arFarmaciDiabete(intNomeFarmaco).ClRidotta >= MyClearance Then
                                OgCtk.ForeColor = Color.YellowGreen
                            Else
                                OgCtk.ForeColor = Color.DarkGreen
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    'adatto il colore alle patologie
    Public Sub AdattaPatologie(ByVal numberPat As Int32)
        ' Restyles group box children by matching their bitmasks against numberPat. Drug labels
        ' get fonts from Patologie, F2Scelta and PatologieNO. Class controls get fonts and dark
        ' blue or black from arClassiDiabete. The first matching mask wins.
        Dim intNomeFarmaco As Integer
        Dim secPat As Integer

        For Each OgCtrl As Control In Me.Controls
            If TypeOf (OgCtrl) Is GroupBox Then
                Dim myGroup As GroupBox = DirectCast(OgCtrl, GroupBox)
                For Each OgCtk As Control In myGroup.Controls
                    ' An untagged control converts to 0, so it falls into the non-drug branch and
                    ' is skipped by the range check below.
                    intNomeFarmaco = CInt(OgCtk.Tag)
                    If intNomeFarmaco < 0 Then
                        'è il tasto dei farmaci
                        'controllo se è in evidenza
                        If (arFarmaciDiabete(-intNomeFarmaco).Patologie And numberPat) = numberPat Then
                            OgCtk.Font = New Font("", 12, FontStyle.Bold Or FontStyle.Underline)
                        ElseIf (arFarmaciDiabete(-intNomeFarmaco).F2Scelta And numberPat) = numberPat Then
                            OgCtk.Font = New Font("", 9, FontStyle.Bold Or FontStyle.Underline)
                        ElseIf (arFarmaciDiabete(-intNomeFarmaco).PatologieNO And numberPat) = numberPat Then
                            OgCtk.Font = New Font("", 9, FontStyle.Strikeout)
                        Else
                            OgCtk.Font = New Font("", 9, FontStyle.Regular)
                        End If
                        'se il farmaco è in evidenza in modo indipendente, visualizzo la sottolineatura
                        If arFarmaciDiabete(-intNomeFarmaco).Patologie = 128 Then
                            OgCtk.Font = New Font("", 9, OgCtk.Font.Style Or FontStyle.Underline)
                        End If
                        'se il farmaco è da evitare in modo indipendente, visualizzo la barratura
                        If arFarmaciDiabete(-intNomeFarmaco).PatologieNO = 128 Then
                            OgCtk.Font = New Font("", 9, FontStyle.Strikeout)
                        End If

                    Else
                        ' Tags of 99 or more belong to radio buttons not yet given a class and to
                        ' the ADA label; they keep their style. Tag 0 is Metformina's label (class 0
                        ' is on no button), which keeps the colour AdattaCreatinina gives it.
                        If intNomeFarmaco > 0 And intNomeFarmaco < 99 Then
                            If OgCtk.Name = "a" Then
                                secPat = 64
                            Else
                                secPat = 0
                            End If
                            If (arClassiDiabete(intNomeFarmaco).Patologie And numberPat) = numberPat Then
                                OgCtk.Font = New Font("", OgCtk.Font.Size, OgCtk.Font.Style Or FontStyle.Underline)
                                OgCtk.ForeColor = Color.DarkBlue
                            ElseIf (arClassiDiabete(intNomeFarmaco).F2Scelta And (numberPat + secPat)) = (numberPat + secPat) Then
                                OgCtk.Font = New Font("", OgCtk.Font.Size, OgCtk.Font.Style And Not FontStyle.Underline And Not FontStyle.Strikeout)
                                OgCtk.ForeColor = Color.DarkBlue
                            ElseIf (arClassiDiabete(intNomeFarmaco).PatologieNO And numberPat) = numberPat Then
                                OgCtk.Font = New Font("", OgCtk.Font.Size, OgCtk.Font.Style Or FontStyle.Strikeout)
                                OgCtk.ForeColor = Color.Black
                            Else
                                OgCtk.Font = New Font("", OgCtk.Font.Size, OgCtk.Font.Style And Not FontStyle.Underline And Not FontStyle.Strikeout)
                                OgCtk.ForeColor = Color.Black
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    'gestione modifica valore clearance
    Private Sub TrackClearance_ValueChanged(sender As Object, e As EventArgs) Handles TrackClearance.ValueChanged
        'carico la clearance della creatinina sulla mappa
        AdattaCreatinina(TrackClearance.Value * 5)
    End Sub

    'creo pulsanti per le patologie 
    Public Sub CreateBtnPatologie(ByRef myBtn() As CheckBox, ByRef myArray() As String, QualeGestione As Integer, DoveComincio As Integer)
        ' Creates one button-style checkbox per name, 45 px apart from DoveComincio. They are left
        ' in Me.Controls, outside any group box, so the styling passes never touch them.
        For i As Integer = 0 To myArray.Length - 1
            myBtn(i) = New CheckBox
            myBtn(i).Appearance = Appearance.Button
            myBtn(i).Font = New Font("", 8.25, FontStyle.Regular)
            myBtn(i).TextAlign = ContentAlignment.MiddleCenter
            myBtn(i).AutoSize = False
            myBtn(i).Size = New Size(152, 40)
            myBtn(i).Text = myArray(i)
            myBtn(i).Location = New Point(15, DoveComincio + 45 * i)
            myBtn(i).FlatStyle = FlatStyle.Popup
            ' Tags are powers of two: 1, 2, 4, 8, …. Any set of checked buttons then adds up to a
            ' distinct mask in ModificaTasto.
            myBtn(i).Tag = CStr(Math.Pow(2, i))

            ' 1 routes to the diabetes-symptom handler, 2 to the cardiovascular-risk handler, and
            ' any other value to the BtnAnziano handler.
            If QualeGestione = 1 Then
                AddHandler myBtn(i).CheckedChanged, AddressOf myChkSintDiabete_CheckedChanged
            ElseIf QualeGestione = 2 Then
                AddHandler myBtn(i).CheckedChanged, AddressOf myChkRischioCV_CheckedChanged
            Else
                AddHandler myBtn(i).CheckedChanged, AddressOf myChkAnziano_CheckedChanged
            End If
            Me.Controls.Add(myBtn(i))
        Next
    End Sub

    Public Sub myChkSintDiabete_CheckedChanged(sender As Object, e As EventArgs)
        Dim myChk As CheckBox
        myChk = DirectCast(sender, CheckBox)
        ModificaTasto(myChk, intSintDiabete)
        ' Maps the symptom mask to the view. Example: buttons tagged 1 and 2 give 3, which
        ' restores the therapy with the caption "Associare da subito". Button 1 alone gives 1 and
        ' shows message 1. Any mask of 4 or more shows messages 2 to 5, chosen by its highest bit.
        Select Case intSintDiabete
            Case 0
                MostraMessaggi(True, 1)
                grpTipiFarmaco2.Text = "Se target non raggiunto"
            Case 1
                MostraMessaggi(False, 1)
            Case 2, 3
                MostraMessaggi(True, 1)
                grpTipiFarmaco2.Text = "Associare da subito"
            Case 4 To 7
                MostraMessaggi(False, 2)
            Case 8 To 15
                MostraMessaggi(False, 3)
            Case 16 To 31
                MostraMessaggi(False, 4)
            Case Is > 31
                MostraMessaggi(False, 5)
        End Select
    End Sub

    Public Sub myChkRischioCV_CheckedChanged(sender As Object, e As EventArgs)
        Dim myChk As CheckBox
        myChk = DirectCast(sender, CheckBox)
        ModificaTasto(myChk, intRischioCV)
        'adatto il colore alle patologie
        MylblADA.Visible = False
        ' Only the highest of the first three bits counts. Example: buttons tagged 1 and 2 give 3,
        ' so myIntPat becomes 2, and any mask of 4 or more gives 4.
        Select Case intRischioCV
            Case 0
                myIntPat = 128
                MylblADA.Visible = True
            Case 1
                myIntPat = 1
            Case 2, 3
                myIntPat = 2
            Case Is >= 4
                myIntPat = 4
        End Select
        AdattaPatologie(myIntPat)
    End Sub

    Private Sub myChkAnziano_CheckedChanged(sender As Object, e As EventArgs)
        Dim myChk As CheckBox
        myChk = DirectCast(sender, CheckBox)
        ' Every BtnAnziano button is forced to tag 8, so all of them toggle the same bit of
        ' intRischioCV.
        myChk.Tag = 8
        ' Unchecking a checked risk button fires its own handler, which clears its bit, so
        ' intRischioCV keeps no risk bits. The risk buttons stay disabled while this button is
        ' checked.
        For Each mybtn As CheckBox In BtnRischioCV
            mybtn.Checked = False
            mybtn.Enabled = Not myChk.Checked
        Next
        ModificaTasto(myChk, intRischioCV)
        'adatto il colore alle patologie
        If intRischioCV = 8 Then
            myIntPat = 8
        Else
            myIntPat = 128
        End If
        MylblADA.Visible = (myIntPat = 128)

        AdattaPatologie(myIntPat)
    End Sub

    Private Sub GroupBox1_Paint(sender As Object, e As PaintEventArgs)
        Dim myPen As Pen
        myPen = New Pen(System.Drawing.Color.DarkGray, 2)
        e.Graphics.DrawLine(myPen, 5, 45, 100, 45)
        myPen.Dispose()
    End Sub

    ''' <summary>
    ''' Turns the side-effect bitmask into tooltip text: bit k adds EffettiCollaterali(k) on its own
    ''' line after "Rischio di: ". Example: 5 (bits 1 and 4) lists entries 0 and 2. A mask of 0
    ''' gives an empty string.
    ''' </summary>
    Private Function CalcolaEffettiCollaterali(MyEffetti As Integer) As String
        Dim intNumEffetti As Integer
        ' Six slots, so at most six side-effect bits may be set in one mask.
        Dim strEffetti(5) As String
        CalcolaEffettiCollaterali = ""
        If (MyEffetti And 1) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(0)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 2) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(1)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 4) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(2)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 8) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(3)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 16) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(4)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 32) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(5)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 64) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(6)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 128) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(7)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 256) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(8)
            intNumEffetti = intNumEffetti + 1
        End If
        If (MyEffetti And 512) Then
            strEffetti(intNumEffetti) = EffettiCollaterali(9)
            intNumEffetti = intNumEffetti + 1
        End If
        If Len(strEffetti(0)) > 0 Then
            CalcolaEffettiCollaterali = "Rischio di: "

            ' The first empty slot ends the list, since slots are filled in order from index 0.
            For Each StrEffetto As String In strEffetti
                If Len(StrEffetto) = 0 Then Exit For
                CalcolaEffettiCollaterali = CalcolaEffettiCollaterali & vbCr & "- " & StrEffetto
            Next StrEffetto
        End If


    End Function
    Private Sub lblFirstTherapy_MouseDown(sender As Object, e As MouseEventArgs) Handles lblFirstTherapy.MouseDown
        ' A right-click on the first therapy shows its guideline message, matching the right-click
        ' on the second-level class buttons.
        If e.Button = MouseButtons.Right Then
            MsgBox(My.Resources.Nice0, MsgBoxStyle.Information, "Linee guida NICE")
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles lblLg.Click

    End Sub

    Private Sub btnReference_Click(sender As Object, e As EventArgs) Handles btnReference.Click
        MsgBox(My.Resources.Nice99, MsgBoxStyle.Information, "Linee guida")
    End Sub
End Class

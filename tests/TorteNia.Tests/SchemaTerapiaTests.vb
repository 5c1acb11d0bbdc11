''' <summary>
''' Works the therapy-scheme window as a user would: choosing a second-level class and a third drug,
''' moving the eGFR slider, ticking conditions and right-clicking notes, then reading which groups
''' show and how labels and buttons are coloured and styled. Controls are found by type and position
''' within their containers, so every index in the helpers depends on the order of each Controls
''' collection. Message boxes are modal, so the base class closes them from a timer and returns
''' their titles.
''' </summary>
Public Class SchemaTerapiaTests
    Inherits ProvaForm

    ''' <summary>The four second-level class buttons: Gliptine, Glitazoni, SGLT2, GLP-1.</summary>
    Private Shared Function ClassiDi(finestra As vbSchemaTerapia) As List(Of Button)
        Return finestra.grpTipiFarmaco2.Controls.OfType(Of Button)().ToList()
    End Function

    Private Shared Function TerziDi(finestra As vbSchemaTerapia) As List(Of RadioButton)
        Return finestra.GroupThirdTherapy.Controls.OfType(Of RadioButton)().ToList()
    End Function

    Private Shared Function Farmaci(gruppo As GroupBox) As IEnumerable(Of String)
        ' Labels with empty text are skipped, so a group whose slots are all blank reads as empty.
        Return gruppo.Controls.OfType(Of Label)().Select(Function(etichetta) etichetta.Text).Where(Function(nome) nome <> "")
    End Function

    Private Shared Function Farmaco(gruppo As GroupBox, nome As String) As Label
        ' Single fails the test if the name is missing from the group or appears twice.
        Return gruppo.Controls.OfType(Of Label)().Single(Function(etichetta) etichetta.Text = nome)
    End Function

    ''' <summary>Six condition boxes, three cardiovascular risks, then Anziano.</summary>
    Private Shared Function CondizioniDi(finestra As vbSchemaTerapia) As List(Of CheckBox)
        ' Indexes 0 to 5 are the conditions, 6 to 8 the risks and 9 Anziano, only while the window
        ' adds them in that order.
        Return finestra.Controls.OfType(Of CheckBox)().ToList()
    End Function

    <Fact>
    Public Sub SiApreConMetforminaEQuattroClassiDiSecondoLivello()
        Dim finestra = Apri(Of vbSchemaTerapia)()

        Assert.Equal("Metformina", finestra.lblFirstTherapy.Text)
        ' The first therapy's tooltip lists its risks as dashed items and must not include
        ' ketoacidosis.
        Dim rischi = finestra.TTipDiabete.GetToolTip(finestra.lblFirstTherapy)
        Assert.StartsWith("Rischio di: ", rischi)
        Assert.Contains("- Disturbi gastrointestinali", rischi)
        Assert.Contains("- Acidosi lattica", rischi)
        Assert.DoesNotContain("Chetoacidosi", rischi)
        Assert.Equal(4, ClassiDi(finestra).Count)
        Assert.Equal("Glitazoni", ClassiDi(finestra)(1).Text)
        Assert.Equal("GLP-1 Receptor Agonists", ClassiDi(finestra)(3).Text)
        Assert.True(finestra.grpTipiFarmaco2.Visible)
        Assert.False(finestra.grpTipiFarmaco2Scelto.Visible)
    End Sub

    <Fact>
    Public Sub SceltaUnaClasseMostraSecondaTerapiaETerziFarmaciEAnnullaTornaIndietro()
        Dim finestra = Apri(Of vbSchemaTerapia)()
        ' Index 2 is the SGLT2 class: choosing it swaps the class buttons for the chosen-class
        ' group, lists its three drugs and offers the remaining classes as third choices, while
        ' the third drug list stays hidden.
        ClassiDi(finestra)(2).PerformClick()

        Assert.Contains("SGLT2 inibitori", finestra.lblSecondTherapy.Text)
        Assert.True(finestra.grpTipiFarmaco2Scelto.Visible)
        Assert.False(finestra.grpTipiFarmaco2.Visible)
        Assert.Equal({"Canaglifozin", "Dapaglifozin", "Empaglifozin"}, Farmaci(finestra.grp2ndFarmaco))
        Assert.Equal({"GLP-1 Receptor Agonists", "Dipeptidil-peptidasi IV" & vbNewLine & "inibitori - Gliptine", "Glitazoni",
                      "Sulfaniluree e Glinidi", "Inibitori della a-glucosidasi"}, TerziDi(finestra).Select(Function(bottone) bottone.Text))
        Assert.False(finestra.grp3rdFarmaco.Visible)

        finestra.btnReturn.PerformClick()
        Assert.True(finestra.grpTipiFarmaco2.Visible)
        Assert.False(finestra.grpTipiFarmaco2Scelto.Visible)
    End Sub

    <Fact>
    Public Sub UnTerzoFarmacoElencaISuoiFarmaciEUnPostoVuotoNascondeLElenco()
        Dim finestra = Apri(Of vbSchemaTerapia)()
        ClassiDi(finestra)(2).PerformClick()
        ' Third choice 3 here is 'Sulfaniluree e Glinidi', which fills and shows the third drug
        ' list.
        TerziDi(finestra)(3).PerformClick()
        Assert.True(finestra.grp3rdFarmaco.Visible)
        Assert.Equal({"Glibenclamide", "Gliclazide", "Glimepiride", "Repaglinide"}, Farmaci(finestra.grp3rdFarmaco))

        finestra.btnReturn.PerformClick()
        ClassiDi(finestra)(0).PerformClick()
        ' Under Gliptine the third slot is blank; clicking it hides the third list and leaves no
        ' named drug in it.
        Assert.Equal("", TerziDi(finestra)(2).Text)
        TerziDi(finestra)(2).PerformClick()
        Assert.False(finestra.grp3rdFarmaco.Visible)
        Assert.Empty(Farmaci(finestra.grp3rdFarmaco))
    End Sub

    <Fact>
    Public Sub IlCursoreEGFRRicoloraIFarmaciElencati()
        Dim finestra = Apri(Of vbSchemaTerapia)()
        ClassiDi(finestra)(2).PerformClick()

        ' At 12 the slider turns Canaglifozin and Metformina YellowGreen and Dapaglifozin Red; at
        ' 18 both SGLT2 drugs go back to DarkGreen.
        finestra.TrackClearance.Value = 12
        Assert.Equal(Color.YellowGreen, Farmaco(finestra.grp2ndFarmaco, "Canaglifozin").ForeColor)
        Assert.Equal(Color.Red, Farmaco(finestra.grp2ndFarmaco, "Dapaglifozin").ForeColor)
        Assert.Equal(Color.YellowGreen, finestra.lblFirstTherapy.ForeColor)

        finestra.TrackClearance.Value = 18
        Assert.Equal(Color.DarkGreen, Farmaco(finestra.grp2ndFarmaco, "Canaglifozin").ForeColor)
        Assert.Equal(Color.DarkGreen, Farmaco(finestra.grp2ndFarmaco, "Dapaglifozin").ForeColor)
    End Sub

    <Fact>
    Public Sub LeCondizioniSostituisconoLaTerapiaConIlMessaggioDelBitPiuAlto()
        Dim finestra = Apri(Of vbSchemaTerapia)()
        Dim condizioni = CondizioniDi(finestra)
        Dim messaggi = Function() finestra.Controls.OfType(Of Label)().Select(Function(etichetta) etichetta.Text).ToList()

        ' Condition 0 hides the first- and second-line groups and shows its messages a1 and b1.
        condizioni(0).Checked = True
        Assert.False(finestra.GroupFirstTherapy.Visible)
        Assert.False(finestra.grpTipiFarmaco2.Visible)
        Assert.Contains(Global.TorteNia.My.Resources.a1, messaggi())
        Assert.Contains(Global.TorteNia.My.Resources.b1, messaggi())

        ' With boxes 0 and 5 both ticked, only a5 shows, so the higher condition wins over the
        ' lower.
        condizioni(5).Checked = True
        Assert.Contains(Global.TorteNia.My.Resources.a5, messaggi())
        Assert.DoesNotContain(Global.TorteNia.My.Resources.a1, messaggi())

        ' Clearing both brings back the first therapy, leaves no b5 message and restores the
        ' caption 'Se target non raggiunto'.
        condizioni(0).Checked = False
        condizioni(5).Checked = False
        Assert.True(finestra.GroupFirstTherapy.Visible)
        Assert.DoesNotContain(Global.TorteNia.My.Resources.b5, messaggi())
        Assert.Equal("Se target non raggiunto", finestra.grpTipiFarmaco2.Text)

        ' Box 1 keeps both groups visible and only changes the caption to 'Associare da subito'.
        condizioni(1).Checked = True
        Assert.True(finestra.GroupFirstTherapy.Visible)
        Assert.True(finestra.grpTipiFarmaco2.Visible)
        Assert.Equal("Associare da subito", finestra.grpTipiFarmaco2.Text)
    End Sub

    <Fact>
    Public Sub UnRischioCardiovascolareEvidenziaFarmaciEClassiENascondeADA()
        Dim finestra = Apri(Of vbSchemaTerapia)()
        ClassiDi(finestra)(0).PerformClick()
        Dim ada = finestra.GroupThirdTherapy.Controls.OfType(Of Label)().Single()
        Assert.True(ada.Visible)

        ' Risk box 8 hides the single label, turns Metformina DarkGreen, strikes out Saxagliptin,
        ' underlines Sitagliptin, marks third choices and class buttons with underline, strikeout
        ' or DarkBlue, and leaves Gliptine Black.
        CondizioniDi(finestra)(8).Checked = True
        Assert.False(ada.Visible)
        Assert.Equal(Color.DarkGreen, finestra.lblFirstTherapy.ForeColor)
        Assert.True(Farmaco(finestra.grp2ndFarmaco, "Saxagliptin").Font.Strikeout)
        Assert.True(Farmaco(finestra.grp2ndFarmaco, "Sitagliptin").Font.Underline)
        Assert.Equal(FontStyle.Regular, Farmaco(finestra.grp2ndFarmaco, "Alogliptin").Font.Style)
        Dim terzi = TerziDi(finestra)
        Assert.True(terzi(0).Font.Underline)
        Assert.Equal(Color.DarkBlue, terzi(0).ForeColor)
        Assert.True(terzi(1).Font.Strikeout)
        Assert.Equal(Color.DarkBlue, terzi(3).ForeColor)
        Assert.Equal(Color.Black, ClassiDi(finestra)(0).ForeColor)
        Assert.Equal(Color.DarkBlue, ClassiDi(finestra)(3).ForeColor)

        CondizioniDi(finestra)(8).Checked = False
        Assert.True(ada.Visible)
    End Sub

    <Fact>
    Public Sub AnzianoDisattivaIRischiEApplicaIlBitOtto()
        Dim finestra = Apri(Of vbSchemaTerapia)()
        Dim condizioni = CondizioniDi(finestra)
        Dim gliptine = ClassiDi(finestra)(0)
        condizioni(7).Checked = True

        ' Anziano clears and disables risk box 7 and underlines Gliptine in DarkBlue; unticking it
        ' re-enables box 7 without ticking it again and returns the button to plain black.
        condizioni(9).Checked = True
        Assert.False(condizioni(7).Checked)
        Assert.False(condizioni(7).Enabled)
        Assert.True(gliptine.Font.Underline)
        Assert.Equal(Color.DarkBlue, gliptine.ForeColor)

        condizioni(9).Checked = False
        Assert.True(condizioni(7).Enabled)
        Assert.False(gliptine.Font.Underline)
        Assert.Equal(Color.Black, gliptine.ForeColor)
    End Sub

    <Fact>
    Public Sub LeNoteNICEERiferimentiApronoIlLoroMessaggio()
        Dim finestra = Apri(Of vbSchemaTerapia)()

        ' ClicDestro raises the right mouse press directly, because PerformClick raises only
        ' Click; the Gliptine button opens no box, so TitoloMessaggio returns Nothing.
        Assert.Equal("Linee guida NICE", TitoloMessaggio(Sub() ClicDestro(finestra.lblFirstTherapy)))
        Assert.Equal("Linee guida NICE", TitoloMessaggio(Sub() ClicDestro(ClassiDi(finestra)(1))))
        Assert.Equal("Linee guida NICE", TitoloMessaggio(Sub() ClicDestro(ClassiDi(finestra)(3))))
        Assert.Null(TitoloMessaggio(Sub() ClicDestro(ClassiDi(finestra)(0))))
        Assert.Equal("Linee guida", TitoloMessaggio(Sub() finestra.btnReference.PerformClick()))
    End Sub
End Class

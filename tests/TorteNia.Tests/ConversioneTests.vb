''' <summary>
''' Drives the conversion window through its four modes (glycated haemoglobin, blood tests, non-SI
''' measures and temperatures) by checking a mode button, picking a sub-choice and typing into a
''' box, then reads the other boxes. Typing goes through the base class, which raises the key press
''' and then sets the text. Results carry a comma because the base class pins the Italian culture.
''' The box list is read again after each mode change, since the temperature boxes only exist once
''' that mode is chosen.
''' </summary>
Public Class ConversioneTests
    Inherits ProvaForm

    ''' <summary>The six boxes of the form, then the four temperature boxes once made.</summary>
    Private Shared Function CaselleDi(finestra As frmConversione) As List(Of MyTextControls.SPTextBox)
        Return finestra.Controls.OfType(Of MyTextControls.SPTextBox)().ToList()
    End Function

    Private Shared Function Testi(caselle As IEnumerable(Of Control)) As IEnumerable(Of String)
        Return caselle.Select(Function(casella) casella.Text)
    End Function

    Private Shared Function Etichette(finestra As frmConversione) As IEnumerable(Of String)
        Return Testi(finestra.Controls.OfType(Of Label)())
    End Function

    Private Shared Function Sottoscelta(finestra As frmConversione, indice As Integer) As RadioButton
        ' Sub-choices are found by position among MyGroup's radio buttons, so index 0 is lengths,
        ' 5 Glicemia and 7 pressures only while the group keeps that order.
        Return finestra.MyGroup.Controls.OfType(Of RadioButton)()(indice)
    End Function

    <Fact>
    Public Sub GlicataConverteMmolMolInPercentualeEViceversa()
        Dim finestra = Apri(Of frmConversione)()
        finestra.BtnGlicata.Checked = True
        Dim caselle = CaselleDi(finestra)
        Assert.Equal({"mmol/mol", "HbA1c%"}, Etichette(finestra).Take(2))

        Scrivi(caselle(0), "48")
        Assert.Equal("6,542", caselle(1).Text)
        Scrivi(caselle(1), "7")
        ' The converted value goes only into the other box: typing 7 in the percentage box writes
        ' 53,006 into the first, while a typed box keeps its own text.
        Assert.Equal("53,006", caselle(0).Text)
    End Sub

    <Fact>
    Public Sub EsamiEmaticiConverteConValoreEInverso()
        Dim finestra = Apri(Of frmConversione)()
        finestra.BtnEsami.Checked = True
        Sottoscelta(finestra, 5).Checked = True
        Dim caselle = CaselleDi(finestra)
        Assert.Equal("Glicemia", Sottoscelta(finestra, 5).Text)
        Assert.Equal({"mg/dl", "mmol/L"}, Etichette(finestra).Take(2))

        Scrivi(caselle(0), "100")
        Assert.Equal("5,551", caselle(1).Text)
        Scrivi(caselle(1), "5")
        Assert.Equal("90,075", caselle(0).Text)
    End Sub

    <Fact>
    Public Sub MisureNonSIConvertonoLeSeiCaselleDellaCategoria()
        Dim finestra = Apri(Of frmConversione)()
        finestra.BtnMisure.Checked = True
        Dim caselle = CaselleDi(finestra)
        Assert.Equal("Lunghezze (metri)", Sottoscelta(finestra, 0).Text)
        Scrivi(caselle(0), "1")
        Assert.Equal({"1,0936133", "100", "3,2808399", "1000", "39,37007874"}, Testi(caselle.Skip(1)))

        Sottoscelta(finestra, 2).Checked = True
        Scrivi(caselle(0), "1")
        Assert.Equal({"1,30795062", "1000", "35,31472482", "1000000", "61023,74409"}, Testi(caselle.Skip(1)))

        Sottoscelta(finestra, 7).Checked = True
        Assert.Equal({"Millibar (mbar)", "Atmosfera (atm)", "Pascal (Pa) = 1 Nw/m2", "torr (mmHg)", "mm Acqua", "Atmosfera tecnica (ata)"},
                     Etichette(finestra))
        Scrivi(caselle(0), "1")
        ' With Millibar first, 1 mbar gives 0,00098692 atm, 100 Pa and 0,75006168 torr in the next
        ' three boxes.
        Assert.Equal({"0,00098692", "100", "0,75006168"}, Testi(caselle.Skip(1).Take(3)))
    End Sub

    <Fact>
    Public Sub TemperatureConvertonoEFermanoLoZeroAssoluto()
        Dim finestra = Apri(Of frmConversione)()
        finestra.BtnTemperature.Checked = True
        Dim temperature = CaselleDi(finestra).Skip(6).ToList()
        Assert.Equal(4, temperature.Count)

        Scrivi(temperature(0), "100")
        Assert.Equal({"100", "212", "80", "373,15"}, Testi(temperature))
        ' A value below the floor is clamped: -300 becomes -273,15, and the other three boxes show
        ' the same floor in their scales, the last reading 0.
        Scrivi(temperature(0), "-300")
        Assert.Equal({"-273,15", "-459,67", "-218,52", "0"}, Testi(temperature))
    End Sub

    <Fact>
    Public Sub CasellaVuotaOSoloMenoValeZeroEIlTestoScrittoNonRiconverte()
        Dim finestra = Apri(Of frmConversione)()
        finestra.BtnGlicata.Checked = True
        Dim caselle = CaselleDi(finestra)
        Scrivi(caselle(0), "48")
        Assert.Equal("48", caselle(0).Text)
        Scrivi(caselle(0), "")
        ' An emptied box counts as zero, so the paired box shows 2,150 instead of keeping the
        ' value for 48.
        Assert.Equal("2,150", caselle(1).Text)

        finestra.BtnTemperature.Checked = True
        Dim temperature = CaselleDi(finestra).Skip(6).ToList()
        Scrivi(temperature(0), "-")
        ' A lone minus is also read as zero, and the typed box is not rewritten, so the minus
        ' stays there.
        Assert.Equal({"-", "32", "0", "273,15"}, Testi(temperature))
    End Sub

    <Fact>
    Public Sub CambiareModoOCategoriaAzzeraLeCaselle()
        Dim finestra = Apri(Of frmConversione)()
        finestra.BtnMisure.Checked = True
        Dim caselle = CaselleDi(finestra)
        Scrivi(caselle(0), "1")
        Sottoscelta(finestra, 1).Checked = True
        ' A new sub-choice zeroes all six boxes; a new mode zeroes at least the two boxes it uses.
        Assert.Equal({"0", "0", "0", "0", "0", "0"}, Testi(caselle))

        Scrivi(caselle(0), "1")
        finestra.BtnEsami.Checked = True
        Assert.Equal({"0", "0"}, Testi(caselle.Take(2)))

        Scrivi(caselle(0), "1")
        finestra.BtnGlicata.Checked = True
        Assert.Equal({"0", "0"}, Testi(caselle.Take(2)))
    End Sub
End Class

''' <summary>
''' Opens the drugs-by-clearance window and checks its fixed list of twenty drugs and how the eGFR
''' slider recolours them. Drug labels are picked by their empty Name, which keeps named labels such
''' as LbLCre out of the list.
''' </summary>
Public Class ClFarmaciTests
    Inherits ProvaForm

    Private Shared Function Farmaci(finestra As vbClFarmaci) As List(Of Label)
        Return finestra.Controls.OfType(Of Label)().Where(Function(etichetta) etichetta.Name = "").ToList()
    End Function

    <Fact>
    Public Sub ElencaIVentiFarmaciERientraQuelliDellaStessaClasse()
        Dim nomi = Farmaci(Apri(Of vbClFarmaci)()).Select(Function(etichetta) etichetta.Text).ToList()

        ' The list also holds labels with empty text, so only non-empty names are counted; a
        ' four-space indent marks a drug shown under the one above it.
        Assert.Equal(20, nomi.Where(Function(nome) nome <> "").Count())
        Assert.Equal({"Metformina", "Alogliptin", "    Linagliptin"}, nomi.Take(3))
        Assert.Equal({"Pioglitazone", "Canaglifozin", "    Dapaglifozin"}, nomi.Skip(6).Take(3))
        Assert.Equal("    Repaglinide", nomi(19))
    End Sub

    <Fact>
    Public Sub IlCursoreEGFRColoraIFarmaciSecondoLeSoglie()
        Dim finestra = Apri(Of vbClFarmaci)()
        Dim metformina = Farmaci(finestra)(0)
        ' The slider starts where the label reads 90 and Metformina is DarkGreen; at 12 it reads
        ' 60 and turns YellowGreen, and at 6 it turns Red.
        Assert.Equal("90", finestra.LbLCre.Text)
        Assert.Equal(Color.DarkGreen, metformina.ForeColor)

        finestra.TrackClearance.Value = 12
        Assert.Equal("60", finestra.LbLCre.Text)
        Assert.Equal(Color.YellowGreen, metformina.ForeColor)

        finestra.TrackClearance.Value = 6
        Assert.Equal(Color.Red, metformina.ForeColor)
    End Sub
End Class

''' <summary>
''' Menu handlers that each create and show a new modeless form instance, keeping no reference to
''' it, so every click opens another independent copy.
''' </summary>
Public Class frmMain

    Private Sub GestioneTerapiaOraleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GestioneTerapiaOraleToolStripMenuItem.Click
        Dim schema As New vbSchemaTerapia
        schema.Show()
        ' Setting the variable to Nothing only drops this local reference, and the shown form
        ' stays open until the user closes it.
        schema = Nothing
    End Sub


    Private Sub FarmaciclearanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FarmaciclearanceToolStripMenuItem.Click
        Dim schema As New vbClFarmaci
        schema.Show()
        schema = Nothing
    End Sub


    Private Sub ConversioneValoriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConversioneValoriToolStripMenuItem.Click
        Dim Conversione As New frmConversione
        Conversione.Show()
        Conversione = Nothing
    End Sub

    Private Sub StatusSP_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusSP.ItemClicked

    End Sub
End Class

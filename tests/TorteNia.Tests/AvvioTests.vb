''' <summary>
''' Starts the program the way the application framework does, then checks the main window's menus
''' and credit line and that three menu items each open their own window. Every test runs on the
''' base class, which pins the Italian culture and disposes every window left open.
''' </summary>
Public Class AvvioTests
    Inherits ProvaForm

    <Fact>
    Public Sub LAvvioApreFrmMainConIlMenuEIlRigoDiStato()
        Dim applicazione = Global.TorteNia.My.MyProject.Application
        Dim tipo As Type = applicazione.GetType()
        ' Calling the framework's protected OnCreateMainForm through reflection builds the
        ' start-up form the project declares, so this fails if the program starts with another
        ' form; MainForm is read back the same way, as it is not public either.
        tipo.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(applicazione, Nothing)
        Dim principale As frmMain = tipo.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(applicazione)
        principale.Show()

        Assert.Equal({"Diabete", "Conversione valori"},
                     principale.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(voce) voce.Text).Where(Function(testo) testo <> ""))
        Assert.Equal({"Gestione terapia orale", "Gestione insulina", "Farmaci/clearance"},
                     principale.ToolStripMenuItem1.DropDownItems.Cast(Of ToolStripItem)().Select(Function(voce) voce.Text))
        Assert.StartsWith("Prodotto da dott.Mario Bianchi", principale.LblCopyright.Text)
    End Sub

    <Fact>
    Public Sub OgniVoceConGestoreApreLaSuaFinestra()
        Dim principale = Apri(Of frmMain)()
        principale.GestioneTerapiaOraleToolStripMenuItem.PerformClick()
        principale.FarmaciclearanceToolStripMenuItem.PerformClick()
        principale.ConversioneValoriToolStripMenuItem.PerformClick()

        ' OpenForms keeps opening order, so the names must follow the clicks, and any click that
        ' opened a second window would break the match.
        Assert.Equal({"frmMain", "vbSchemaTerapia", "vbClFarmaci", "frmConversione"},
                     Application.OpenForms.Cast(Of Form)().Select(Function(finestra) finestra.GetType().Name))
    End Sub
End Class

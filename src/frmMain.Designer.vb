<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestioneTerapiaOraleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestioneInsulinaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FarmaciclearanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversioneValoriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusSP = New System.Windows.Forms.StatusStrip()
        Me.LblCopyright = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusSP.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ConversioneValoriToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(969, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestioneTerapiaOraleToolStripMenuItem, Me.GestioneInsulinaToolStripMenuItem, Me.FarmaciclearanceToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(59, 20)
        Me.ToolStripMenuItem1.Text = "Diabete"
        '
        'GestioneTerapiaOraleToolStripMenuItem
        '
        Me.GestioneTerapiaOraleToolStripMenuItem.Name = "GestioneTerapiaOraleToolStripMenuItem"
        Me.GestioneTerapiaOraleToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.GestioneTerapiaOraleToolStripMenuItem.Text = "Gestione terapia orale"
        '
        'GestioneInsulinaToolStripMenuItem
        '
        Me.GestioneInsulinaToolStripMenuItem.Name = "GestioneInsulinaToolStripMenuItem"
        Me.GestioneInsulinaToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.GestioneInsulinaToolStripMenuItem.Text = "Gestione insulina"
        '
        'FarmaciclearanceToolStripMenuItem
        '
        Me.FarmaciclearanceToolStripMenuItem.Name = "FarmaciclearanceToolStripMenuItem"
        Me.FarmaciclearanceToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.FarmaciclearanceToolStripMenuItem.Text = "Farmaci/clearance"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(12, 20)
        '
        'ConversioneValoriToolStripMenuItem
        '
        Me.ConversioneValoriToolStripMenuItem.Name = "ConversioneValoriToolStripMenuItem"
        Me.ConversioneValoriToolStripMenuItem.Size = New System.Drawing.Size(117, 20)
        Me.ConversioneValoriToolStripMenuItem.Text = "Conversione valori"
        '
        'StatusSP
        '
        Me.StatusSP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblCopyright})
        Me.StatusSP.Location = New System.Drawing.Point(0, 457)
        Me.StatusSP.Name = "StatusSP"
        Me.StatusSP.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusSP.Size = New System.Drawing.Size(969, 22)
        Me.StatusSP.TabIndex = 1
        Me.StatusSP.Text = "StatusStrip1"
        '
        'LblCopyright
        '
        Me.LblCopyright.Name = "LblCopyright"
        Me.LblCopyright.Size = New System.Drawing.Size(604, 17)
        Me.LblCopyright.Text = "Prodotto da dott.Mario Bianchi - Questo programma non sostituisce in alcun modo l" &
    "a consultazione di un medico "
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(969, 479)
        Me.Controls.Add(Me.StatusSP)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorteNia"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusSP.ResumeLayout(False)
        Me.StatusSP.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents GestioneTerapiaOraleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GestioneInsulinaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FarmaciclearanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ConversioneValoriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusSP As StatusStrip
    Friend WithEvents LblCopyright As ToolStripStatusLabel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vbClFarmaci
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TrackClearance = New System.Windows.Forms.TrackBar()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.LbLCre = New System.Windows.Forms.Label()
        Me.LblTrack = New System.Windows.Forms.Label()
        CType(Me.TrackClearance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackClearance
        '
        Me.TrackClearance.Cursor = System.Windows.Forms.Cursors.NoMoveHoriz
        Me.TrackClearance.LargeChange = 1
        Me.TrackClearance.Location = New System.Drawing.Point(133, 288)
        Me.TrackClearance.Maximum = 20
        Me.TrackClearance.Name = "TrackClearance"
        Me.TrackClearance.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackClearance.RightToLeftLayout = True
        Me.TrackClearance.Size = New System.Drawing.Size(274, 45)
        Me.TrackClearance.TabIndex = 2
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.Location = New System.Drawing.Point(463, 320)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(111, 13)
        Me.Lbl1.TabIndex = 4
        Me.Lbl1.Text = "eGFR ml/min*1.73 m2"
        '
        'LbLCre
        '
        Me.LbLCre.AutoSize = True
        Me.LbLCre.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLCre.Location = New System.Drawing.Point(503, 288)
        Me.LbLCre.Name = "LbLCre"
        Me.LbLCre.Size = New System.Drawing.Size(0, 25)
        Me.LbLCre.TabIndex = 5
        '
        'LblTrack
        '
        Me.LblTrack.AutoSize = True
        Me.LblTrack.Location = New System.Drawing.Point(135, 320)
        Me.LblTrack.Name = "LblTrack"
        Me.LblTrack.Size = New System.Drawing.Size(283, 13)
        Me.LblTrack.TabIndex = 15
        Me.LblTrack.Text = "100   90    80    70     60    50    40    30     20    10    Dialisi"
        '
        'vbClFarmaci
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 390)
        Me.Controls.Add(Me.LblTrack)
        Me.Controls.Add(Me.LbLCre)
        Me.Controls.Add(Me.Lbl1)
        Me.Controls.Add(Me.TrackClearance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "vbClFarmaci"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.TrackClearance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrackClearance As TrackBar
    Friend WithEvents Lbl1 As Label
    Friend WithEvents LbLCre As Label
    Friend WithEvents LblTrack As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vbSchemaTerapia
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
        Me.components = New System.ComponentModel.Container()
        Me.TrackClearance = New System.Windows.Forms.TrackBar()
        Me.LblUnMisura = New System.Windows.Forms.Label()
        Me.LblTrack = New System.Windows.Forms.Label()
        Me.grpTipiFarmaco2 = New System.Windows.Forms.GroupBox()
        Me.grpTipiFarmaco2Scelto = New System.Windows.Forms.GroupBox()
        Me.lblSecondTherapy = New System.Windows.Forms.Label()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.GroupThirdTherapy = New System.Windows.Forms.GroupBox()
        Me.grp3rdFarmaco = New System.Windows.Forms.GroupBox()
        Me.GroupFirstTherapy = New System.Windows.Forms.GroupBox()
        Me.lblFirstTherapy = New System.Windows.Forms.Label()
        Me.grp2ndFarmaco = New System.Windows.Forms.GroupBox()
        Me.TTipDiabete = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblLg = New System.Windows.Forms.Label()
        Me.lblOtherLg = New System.Windows.Forms.Label()
        Me.btnReference = New System.Windows.Forms.Button()
        CType(Me.TrackClearance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipiFarmaco2Scelto.SuspendLayout()
        Me.GroupFirstTherapy.SuspendLayout()
        Me.SuspendLayout()
        '
        'TrackClearance
        '
        Me.TrackClearance.Cursor = System.Windows.Forms.Cursors.NoMoveHoriz
        Me.TrackClearance.LargeChange = 1
        Me.TrackClearance.Location = New System.Drawing.Point(728, 12)
        Me.TrackClearance.Maximum = 20
        Me.TrackClearance.Name = "TrackClearance"
        Me.TrackClearance.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackClearance.RightToLeftLayout = True
        Me.TrackClearance.Size = New System.Drawing.Size(268, 45)
        Me.TrackClearance.TabIndex = 13
        '
        'LblUnMisura
        '
        Me.LblUnMisura.AutoSize = True
        Me.LblUnMisura.Location = New System.Drawing.Point(813, 60)
        Me.LblUnMisura.Name = "LblUnMisura"
        Me.LblUnMisura.Size = New System.Drawing.Size(111, 13)
        Me.LblUnMisura.TabIndex = 15
        Me.LblUnMisura.Text = "eGFR ml/min*1.73 m2"
        '
        'LblTrack
        '
        Me.LblTrack.AutoSize = True
        Me.LblTrack.Location = New System.Drawing.Point(728, 44)
        Me.LblTrack.Name = "LblTrack"
        Me.LblTrack.Size = New System.Drawing.Size(277, 13)
        Me.LblTrack.TabIndex = 14
        Me.LblTrack.Text = "100    90    80    70    60    50   40    30    20    10    Dialisi"
        '
        'grpTipiFarmaco2
        '
        Me.grpTipiFarmaco2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTipiFarmaco2.ForeColor = System.Drawing.Color.Red
        Me.grpTipiFarmaco2.Location = New System.Drawing.Point(183, 119)
        Me.grpTipiFarmaco2.Name = "grpTipiFarmaco2"
        Me.grpTipiFarmaco2.Size = New System.Drawing.Size(559, 76)
        Me.grpTipiFarmaco2.TabIndex = 16
        Me.grpTipiFarmaco2.TabStop = False
        '
        'grpTipiFarmaco2Scelto
        '
        Me.grpTipiFarmaco2Scelto.Controls.Add(Me.lblSecondTherapy)
        Me.grpTipiFarmaco2Scelto.Controls.Add(Me.btnReturn)
        Me.grpTipiFarmaco2Scelto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpTipiFarmaco2Scelto.Location = New System.Drawing.Point(183, 106)
        Me.grpTipiFarmaco2Scelto.Name = "grpTipiFarmaco2Scelto"
        Me.grpTipiFarmaco2Scelto.Size = New System.Drawing.Size(425, 89)
        Me.grpTipiFarmaco2Scelto.TabIndex = 17
        Me.grpTipiFarmaco2Scelto.TabStop = False
        '
        'lblSecondTherapy
        '
        Me.lblSecondTherapy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecondTherapy.Location = New System.Drawing.Point(125, 15)
        Me.lblSecondTherapy.Name = "lblSecondTherapy"
        Me.lblSecondTherapy.Size = New System.Drawing.Size(292, 70)
        Me.lblSecondTherapy.TabIndex = 19
        Me.lblSecondTherapy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReturn
        '
        Me.btnReturn.Location = New System.Drawing.Point(28, 43)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(78, 30)
        Me.btnReturn.TabIndex = 18
        Me.btnReturn.Text = "Annulla"
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'GroupThirdTherapy
        '
        Me.GroupThirdTherapy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupThirdTherapy.Location = New System.Drawing.Point(342, 201)
        Me.GroupThirdTherapy.Name = "GroupThirdTherapy"
        Me.GroupThirdTherapy.Size = New System.Drawing.Size(266, 306)
        Me.GroupThirdTherapy.TabIndex = 18
        Me.GroupThirdTherapy.TabStop = False
        Me.GroupThirdTherapy.Text = "3° farmaco - se non a target"
        '
        'grp3rdFarmaco
        '
        Me.grp3rdFarmaco.Location = New System.Drawing.Point(614, 290)
        Me.grp3rdFarmaco.Name = "grp3rdFarmaco"
        Me.grp3rdFarmaco.Size = New System.Drawing.Size(319, 166)
        Me.grp3rdFarmaco.TabIndex = 20
        Me.grp3rdFarmaco.TabStop = False
        '
        'GroupFirstTherapy
        '
        Me.GroupFirstTherapy.Controls.Add(Me.lblFirstTherapy)
        Me.GroupFirstTherapy.Location = New System.Drawing.Point(342, 45)
        Me.GroupFirstTherapy.Name = "GroupFirstTherapy"
        Me.GroupFirstTherapy.Size = New System.Drawing.Size(260, 50)
        Me.GroupFirstTherapy.TabIndex = 22
        Me.GroupFirstTherapy.TabStop = False
        '
        'lblFirstTherapy
        '
        Me.lblFirstTherapy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstTherapy.Location = New System.Drawing.Point(10, 15)
        Me.lblFirstTherapy.Name = "lblFirstTherapy"
        Me.lblFirstTherapy.Size = New System.Drawing.Size(237, 33)
        Me.lblFirstTherapy.TabIndex = 13
        Me.lblFirstTherapy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp2ndFarmaco
        '
        Me.grp2ndFarmaco.Location = New System.Drawing.Point(614, 106)
        Me.grp2ndFarmaco.Name = "grp2ndFarmaco"
        Me.grp2ndFarmaco.Size = New System.Drawing.Size(319, 167)
        Me.grp2ndFarmaco.TabIndex = 23
        Me.grp2ndFarmaco.TabStop = False
        '
        'lblLg
        '
        Me.lblLg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLg.ForeColor = System.Drawing.Color.Red
        Me.lblLg.Location = New System.Drawing.Point(292, 12)
        Me.lblLg.Name = "lblLg"
        Me.lblLg.Size = New System.Drawing.Size(360, 32)
        Me.lblLg.TabIndex = 24
        Me.lblLg.Text = "Algoritmo basato su linee guida ADA e AMD/SID"
        Me.lblLg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOtherLg
        '
        Me.lblOtherLg.ForeColor = System.Drawing.Color.Red
        Me.lblOtherLg.Location = New System.Drawing.Point(10, 537)
        Me.lblOtherLg.Name = "lblOtherLg"
        Me.lblOtherLg.Size = New System.Drawing.Size(992, 25)
        Me.lblOtherLg.TabIndex = 25
        Me.lblOtherLg.Text = "Le linee guida Diabetes Australia e Nice al secondo livello alla metformina associ" &
    "ano le sulfaniluree. Lo stesso vale per ADA se il problema è il costo."
        Me.lblOtherLg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReference
        '
        Me.btnReference.Location = New System.Drawing.Point(927, 540)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(69, 19)
        Me.btnReference.TabIndex = 26
        Me.btnReference.Text = "Riferimenti"
        Me.btnReference.UseVisualStyleBackColor = True
        '
        'vbSchemaTerapia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 564)
        Me.Controls.Add(Me.btnReference)
        Me.Controls.Add(Me.lblOtherLg)
        Me.Controls.Add(Me.lblLg)
        Me.Controls.Add(Me.grp2ndFarmaco)
        Me.Controls.Add(Me.GroupFirstTherapy)
        Me.Controls.Add(Me.grp3rdFarmaco)
        Me.Controls.Add(Me.GroupThirdTherapy)
        Me.Controls.Add(Me.grpTipiFarmaco2Scelto)
        Me.Controls.Add(Me.LblUnMisura)
        Me.Controls.Add(Me.LblTrack)
        Me.Controls.Add(Me.TrackClearance)
        Me.Controls.Add(Me.grpTipiFarmaco2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "vbSchemaTerapia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Terapia orale del diabete"
        CType(Me.TrackClearance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTipiFarmaco2Scelto.ResumeLayout(False)
        Me.GroupFirstTherapy.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrackClearance As TrackBar
    Friend WithEvents LblUnMisura As Label
    Friend WithEvents LblTrack As Label
    Friend WithEvents grpTipiFarmaco2 As GroupBox
    Friend WithEvents grpTipiFarmaco2Scelto As GroupBox
    Friend WithEvents lblSecondTherapy As Label
    Friend WithEvents btnReturn As Button
    Friend WithEvents GroupThirdTherapy As GroupBox
    Friend WithEvents grp3rdFarmaco As System.Windows.Forms.GroupBox
    Friend WithEvents GroupFirstTherapy As System.Windows.Forms.GroupBox
    Friend WithEvents lblFirstTherapy As System.Windows.Forms.Label
    Friend WithEvents grp2ndFarmaco As System.Windows.Forms.GroupBox
    Friend WithEvents TTipDiabete As ToolTip
    Friend WithEvents lblLg As Label
    Friend WithEvents lblOtherLg As Label
    Friend WithEvents btnReference As Button
End Class

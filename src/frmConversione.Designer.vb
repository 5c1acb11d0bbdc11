<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversione
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnGlicata = New System.Windows.Forms.RadioButton()
        Me.BtnEsami = New System.Windows.Forms.RadioButton()
        Me.BtnMisure = New System.Windows.Forms.RadioButton()
        Me.BtnTemperature = New System.Windows.Forms.RadioButton()
        Me.MyGroup = New System.Windows.Forms.GroupBox()
        Me.SuspendLayout()
        '
        'BtnGlicata
        '
        Me.BtnGlicata.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnGlicata.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGlicata.Location = New System.Drawing.Point(12, 31)
        Me.BtnGlicata.Name = "BtnGlicata"
        Me.BtnGlicata.Size = New System.Drawing.Size(113, 41)
        Me.BtnGlicata.TabIndex = 0
        Me.BtnGlicata.TabStop = True
        Me.BtnGlicata.Text = "Glicata"
        Me.BtnGlicata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnGlicata.UseVisualStyleBackColor = True
        '
        'BtnEsami
        '
        Me.BtnEsami.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnEsami.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEsami.Location = New System.Drawing.Point(12, 78)
        Me.BtnEsami.Name = "BtnEsami"
        Me.BtnEsami.Size = New System.Drawing.Size(113, 41)
        Me.BtnEsami.TabIndex = 1
        Me.BtnEsami.TabStop = True
        Me.BtnEsami.Text = "Esami ematici"
        Me.BtnEsami.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnEsami.UseVisualStyleBackColor = True
        '
        'BtnMisure
        '
        Me.BtnMisure.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnMisure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMisure.Location = New System.Drawing.Point(12, 125)
        Me.BtnMisure.Name = "BtnMisure"
        Me.BtnMisure.Size = New System.Drawing.Size(113, 41)
        Me.BtnMisure.TabIndex = 3
        Me.BtnMisure.TabStop = True
        Me.BtnMisure.Text = "Misure non SI"
        Me.BtnMisure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnMisure.UseVisualStyleBackColor = True
        '
        'BtnTemperature
        '
        Me.BtnTemperature.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTemperature.Location = New System.Drawing.Point(12, 172)
        Me.BtnTemperature.Name = "BtnTemperature"
        Me.BtnTemperature.Size = New System.Drawing.Size(113, 41)
        Me.BtnTemperature.TabIndex = 4
        Me.BtnTemperature.TabStop = True
        Me.BtnTemperature.Text = "Temperature"
        Me.BtnTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTemperature.UseVisualStyleBackColor = True
        '
        'MyGroup
        '
        Me.MyGroup.Location = New System.Drawing.Point(149, 23)
        Me.MyGroup.Name = "MyGroup"
        Me.MyGroup.Size = New System.Drawing.Size(529, 78)
        Me.MyGroup.TabIndex = 5
        Me.MyGroup.TabStop = False
        '
        'frmConversione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 410)
        Me.Controls.Add(Me.MyGroup)
        Me.Controls.Add(Me.BtnTemperature)
        Me.Controls.Add(Me.BtnMisure)
        Me.Controls.Add(Me.BtnEsami)
        Me.Controls.Add(Me.BtnGlicata)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConversione"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnGlicata As System.Windows.Forms.RadioButton
    Friend WithEvents BtnEsami As System.Windows.Forms.RadioButton
    Friend WithEvents BtnMisure As System.Windows.Forms.RadioButton
    Friend WithEvents BtnTemperature As System.Windows.Forms.RadioButton
    Friend WithEvents MyGroup As GroupBox
End Class

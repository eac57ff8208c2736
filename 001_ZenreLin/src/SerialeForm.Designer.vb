<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SerialeForm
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
        Me.txtSeriale = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.buttonGeneraSeriale = New System.Windows.Forms.Button()
        Me.ButtonControlla = New System.Windows.Forms.Button()
        Me.ButtonGeneraCodControllo = New System.Windows.Forms.Button()
        Me.txtCodiceControllo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPartenza = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtIndice = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtSeriale
        '
        Me.txtSeriale.Location = New System.Drawing.Point(136, 76)
        Me.txtSeriale.Name = "txtSeriale"
        Me.txtSeriale.Size = New System.Drawing.Size(272, 20)
        Me.txtSeriale.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Seriale:"
        '
        'buttonGeneraSeriale
        '
        Me.buttonGeneraSeriale.Location = New System.Drawing.Point(295, 45)
        Me.buttonGeneraSeriale.Name = "buttonGeneraSeriale"
        Me.buttonGeneraSeriale.Size = New System.Drawing.Size(113, 23)
        Me.buttonGeneraSeriale.TabIndex = 6
        Me.buttonGeneraSeriale.Text = "Genera Seriale"
        Me.buttonGeneraSeriale.UseVisualStyleBackColor = True
        '
        'ButtonControlla
        '
        Me.ButtonControlla.Location = New System.Drawing.Point(24, 140)
        Me.ButtonControlla.Name = "ButtonControlla"
        Me.ButtonControlla.Size = New System.Drawing.Size(113, 23)
        Me.ButtonControlla.TabIndex = 11
        Me.ButtonControlla.Text = "Controlla"
        Me.ButtonControlla.UseVisualStyleBackColor = True
        '
        'ButtonGeneraCodControllo
        '
        Me.ButtonGeneraCodControllo.Location = New System.Drawing.Point(255, 140)
        Me.ButtonGeneraCodControllo.Name = "ButtonGeneraCodControllo"
        Me.ButtonGeneraCodControllo.Size = New System.Drawing.Size(153, 23)
        Me.ButtonGeneraCodControllo.TabIndex = 12
        Me.ButtonGeneraCodControllo.Text = "Genera Codice Attivazione"
        Me.ButtonGeneraCodControllo.UseVisualStyleBackColor = True
        '
        'txtCodiceControllo
        '
        Me.txtCodiceControllo.Location = New System.Drawing.Point(136, 178)
        Me.txtCodiceControllo.Name = "txtCodiceControllo"
        Me.txtCodiceControllo.Size = New System.Drawing.Size(272, 20)
        Me.txtCodiceControllo.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Codice di Controllo"
        '
        'txtPartenza
        '
        Me.txtPartenza.Location = New System.Drawing.Point(136, 19)
        Me.txtPartenza.Name = "txtPartenza"
        Me.txtPartenza.Size = New System.Drawing.Size(272, 20)
        Me.txtPartenza.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Stringa di Partenza:"
        '
        'txtIndice
        '
        Me.txtIndice.Location = New System.Drawing.Point(347, 102)
        Me.txtIndice.Name = "txtIndice"
        Me.txtIndice.Size = New System.Drawing.Size(61, 20)
        Me.txtIndice.TabIndex = 17
        Me.txtIndice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Indice del Modulo:"
        '
        'SerialeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 218)
        Me.Controls.Add(Me.txtIndice)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPartenza)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCodiceControllo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ButtonGeneraCodControllo)
        Me.Controls.Add(Me.ButtonControlla)
        Me.Controls.Add(Me.buttonGeneraSeriale)
        Me.Controls.Add(Me.txtSeriale)
        Me.Controls.Add(Me.Label3)
        Me.Name = "SerialeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validazione Seriale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSeriale As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents buttonGeneraSeriale As System.Windows.Forms.Button
    Friend WithEvents ButtonControlla As System.Windows.Forms.Button
    Friend WithEvents ButtonGeneraCodControllo As System.Windows.Forms.Button
    Friend WithEvents txtCodiceControllo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPartenza As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIndice As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopiaAziendaForm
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
        Me.ButtonCercaAzienda = New System.Windows.Forms.Button
        Me.txtCodice = New Tormeza.TextBoxOnlyNumeric
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAzRagSoc = New Tormeza.TextBoxAlfaNum
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonCercaAzienda
        '
        Me.ButtonCercaAzienda.Image = My.Resources.Resources.cerca
        Me.ButtonCercaAzienda.Location = New System.Drawing.Point(190, 9)
        Me.ButtonCercaAzienda.Name = "ButtonCercaAzienda"
        Me.ButtonCercaAzienda.Size = New System.Drawing.Size(22, 25)
        Me.ButtonCercaAzienda.TabIndex = 5
        Me.ButtonCercaAzienda.TabStop = False
        Me.ButtonCercaAzienda.UseVisualStyleBackColor = True
        '
        'txtCodice
        '
        Me.txtCodice.BackColor = System.Drawing.Color.White
        Me.txtCodice.Location = New System.Drawing.Point(114, 12)
        Me.txtCodice.MaxLength = 10
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(70, 20)
        Me.txtCodice.TabIndex = 4
        Me.txtCodice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Codice Azienda:"
        '
        'txtAzRagSoc
        '
        Me.txtAzRagSoc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAzRagSoc.Enabled = False
        Me.txtAzRagSoc.HandleApostrophe = True
        Me.txtAzRagSoc.Location = New System.Drawing.Point(114, 40)
        Me.txtAzRagSoc.MaxLength = 255
        Me.txtAzRagSoc.Name = "txtAzRagSoc"
        Me.txtAzRagSoc.Size = New System.Drawing.Size(467, 20)
        Me.txtAzRagSoc.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Ragione Sociale:"
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(551, 77)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 10
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(515, 77)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 9
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'CopiaAziendaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 121)
        Me.Controls.Add(Me.ButtonConferma)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAzRagSoc)
        Me.Controls.Add(Me.ButtonCercaAzienda)
        Me.Controls.Add(Me.txtCodice)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "CopiaAziendaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copia Azienda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCercaAzienda As System.Windows.Forms.Button
    Friend WithEvents txtCodice As Tormeza.TextBoxOnlyNumeric
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAzRagSoc As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
End Class

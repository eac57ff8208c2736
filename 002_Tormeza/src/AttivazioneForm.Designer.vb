<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttivazioneForm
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBoxAcquirente = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonRichiestaFile = New System.Windows.Forms.Button
        Me.ButtonRichiestaStampa = New System.Windows.Forms.Button
        Me.PanelRichiesta = New System.Windows.Forms.Panel
        Me.ButtonAttivazioneFile = New System.Windows.Forms.Button
        Me.ButtonAttivazioneManuale = New System.Windows.Forms.Button
        Me.PanelAttivazione = New System.Windows.Forms.Panel
        Me.GroupBoxAttivazione = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.ButtonAttiva = New System.Windows.Forms.Button
        Me.cmbModulo = New System.Windows.Forms.ComboBox
        Me.txtLicenza = New Tormeza.TextBoxAlfaNum
        Me.txtMail = New Tormeza.TextBoxAlfaNum
        Me.txtFax = New Tormeza.TextBoxAlfaNum
        Me.txtTel2 = New Tormeza.TextBoxAlfaNum
        Me.txtTel1 = New Tormeza.TextBoxAlfaNum
        Me.txtPIVA = New Tormeza.TextBoxOnlyNumeric
        Me.txtCF = New Tormeza.TextBoxAlfaNum
        Me.txtNome = New Tormeza.TextBoxAlfaNum
        Me.GroupBoxAcquirente.SuspendLayout()
        Me.PanelRichiesta.SuspendLayout()
        Me.PanelAttivazione.SuspendLayout()
        Me.GroupBoxAttivazione.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(17, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Intestazione acquirente (obbligatorio)"
        '
        'GroupBoxAcquirente
        '
        Me.GroupBoxAcquirente.Controls.Add(Me.txtMail)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label9)
        Me.GroupBoxAcquirente.Controls.Add(Me.txtFax)
        Me.GroupBoxAcquirente.Controls.Add(Me.txtTel2)
        Me.GroupBoxAcquirente.Controls.Add(Me.txtTel1)
        Me.GroupBoxAcquirente.Controls.Add(Me.txtPIVA)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label8)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label7)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label6)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label5)
        Me.GroupBoxAcquirente.Controls.Add(Me.txtCF)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label4)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label3)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label1)
        Me.GroupBoxAcquirente.Controls.Add(Me.Label2)
        Me.GroupBoxAcquirente.Controls.Add(Me.txtNome)
        Me.GroupBoxAcquirente.Location = New System.Drawing.Point(12, 7)
        Me.GroupBoxAcquirente.Name = "GroupBoxAcquirente"
        Me.GroupBoxAcquirente.Size = New System.Drawing.Size(433, 272)
        Me.GroupBoxAcquirente.TabIndex = 3
        Me.GroupBoxAcquirente.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 217)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "E-Mail"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(291, 159)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Fax"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(155, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Telefono 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Telefono 1"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(20, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(397, 2)
        Me.Label5.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Partita IVA"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Codice Fiscale"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(397, 2)
        Me.Label2.TabIndex = 2
        '
        'ButtonRichiestaFile
        '
        Me.ButtonRichiestaFile.Location = New System.Drawing.Point(10, 12)
        Me.ButtonRichiestaFile.Name = "ButtonRichiestaFile"
        Me.ButtonRichiestaFile.Size = New System.Drawing.Size(213, 43)
        Me.ButtonRichiestaFile.TabIndex = 4
        Me.ButtonRichiestaFile.Text = "Genera documento di richiesta"
        Me.ButtonRichiestaFile.UseVisualStyleBackColor = True
        '
        'ButtonRichiestaStampa
        '
        Me.ButtonRichiestaStampa.Location = New System.Drawing.Point(230, 12)
        Me.ButtonRichiestaStampa.Name = "ButtonRichiestaStampa"
        Me.ButtonRichiestaStampa.Size = New System.Drawing.Size(213, 43)
        Me.ButtonRichiestaStampa.TabIndex = 5
        Me.ButtonRichiestaStampa.Text = "Stampa la richiesta"
        Me.ButtonRichiestaStampa.UseVisualStyleBackColor = True
        '
        'PanelRichiesta
        '
        Me.PanelRichiesta.Controls.Add(Me.ButtonRichiestaFile)
        Me.PanelRichiesta.Controls.Add(Me.ButtonRichiestaStampa)
        Me.PanelRichiesta.Location = New System.Drawing.Point(3, 289)
        Me.PanelRichiesta.Name = "PanelRichiesta"
        Me.PanelRichiesta.Size = New System.Drawing.Size(455, 67)
        Me.PanelRichiesta.TabIndex = 6
        '
        'ButtonAttivazioneFile
        '
        Me.ButtonAttivazioneFile.Location = New System.Drawing.Point(10, 12)
        Me.ButtonAttivazioneFile.Name = "ButtonAttivazioneFile"
        Me.ButtonAttivazioneFile.Size = New System.Drawing.Size(213, 43)
        Me.ButtonAttivazioneFile.TabIndex = 7
        Me.ButtonAttivazioneFile.Text = "Importa la chiave di attivazione da file"
        Me.ButtonAttivazioneFile.UseVisualStyleBackColor = True
        '
        'ButtonAttivazioneManuale
        '
        Me.ButtonAttivazioneManuale.Location = New System.Drawing.Point(230, 12)
        Me.ButtonAttivazioneManuale.Name = "ButtonAttivazioneManuale"
        Me.ButtonAttivazioneManuale.Size = New System.Drawing.Size(213, 43)
        Me.ButtonAttivazioneManuale.TabIndex = 8
        Me.ButtonAttivazioneManuale.Text = "Inserisci manualmente la chiave di attivazione"
        Me.ButtonAttivazioneManuale.UseVisualStyleBackColor = True
        '
        'PanelAttivazione
        '
        Me.PanelAttivazione.Controls.Add(Me.ButtonAttivazioneFile)
        Me.PanelAttivazione.Controls.Add(Me.ButtonAttivazioneManuale)
        Me.PanelAttivazione.Location = New System.Drawing.Point(3, 289)
        Me.PanelAttivazione.Name = "PanelAttivazione"
        Me.PanelAttivazione.Size = New System.Drawing.Size(455, 67)
        Me.PanelAttivazione.TabIndex = 9
        '
        'GroupBoxAttivazione
        '
        Me.GroupBoxAttivazione.Controls.Add(Me.cmbModulo)
        Me.GroupBoxAttivazione.Controls.Add(Me.ButtonAttiva)
        Me.GroupBoxAttivazione.Controls.Add(Me.Label17)
        Me.GroupBoxAttivazione.Controls.Add(Me.txtLicenza)
        Me.GroupBoxAttivazione.Controls.Add(Me.Label16)
        Me.GroupBoxAttivazione.Controls.Add(Me.Label18)
        Me.GroupBoxAttivazione.Location = New System.Drawing.Point(12, 7)
        Me.GroupBoxAttivazione.Name = "GroupBoxAttivazione"
        Me.GroupBoxAttivazione.Size = New System.Drawing.Size(433, 272)
        Me.GroupBoxAttivazione.TabIndex = 10
        Me.GroupBoxAttivazione.TabStop = False
        Me.GroupBoxAttivazione.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(20, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Licenza:"
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(20, 77)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(397, 2)
        Me.Label18.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(20, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Modulo da attivare:"
        '
        'ButtonAttiva
        '
        Me.ButtonAttiva.Location = New System.Drawing.Point(301, 143)
        Me.ButtonAttiva.Name = "ButtonAttiva"
        Me.ButtonAttiva.Size = New System.Drawing.Size(116, 23)
        Me.ButtonAttiva.TabIndex = 18
        Me.ButtonAttiva.Text = "Attiva Modulo"
        Me.ButtonAttiva.UseVisualStyleBackColor = True
        '
        'cmbModulo
        '
        Me.cmbModulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbModulo.FormattingEnabled = True
        Me.cmbModulo.Location = New System.Drawing.Point(20, 44)
        Me.cmbModulo.Name = "cmbModulo"
        Me.cmbModulo.Size = New System.Drawing.Size(397, 21)
        Me.cmbModulo.TabIndex = 19
        '
        'txtLicenza
        '
        Me.txtLicenza.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLicenza.HandleApostrophe = True
        Me.txtLicenza.Location = New System.Drawing.Point(20, 111)
        Me.txtLicenza.MaxLength = 255
        Me.txtLicenza.Name = "txtLicenza"
        Me.txtLicenza.Size = New System.Drawing.Size(397, 20)
        Me.txtLicenza.TabIndex = 5
        '
        'txtMail
        '
        Me.txtMail.HandleApostrophe = True
        Me.txtMail.Location = New System.Drawing.Point(20, 237)
        Me.txtMail.MaxLength = 255
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(397, 20)
        Me.txtMail.TabIndex = 16
        '
        'txtFax
        '
        Me.txtFax.HandleApostrophe = True
        Me.txtFax.Location = New System.Drawing.Point(294, 184)
        Me.txtFax.MaxLength = 50
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(123, 20)
        Me.txtFax.TabIndex = 14
        '
        'txtTel2
        '
        Me.txtTel2.HandleApostrophe = True
        Me.txtTel2.Location = New System.Drawing.Point(158, 184)
        Me.txtTel2.MaxLength = 50
        Me.txtTel2.Name = "txtTel2"
        Me.txtTel2.Size = New System.Drawing.Size(123, 20)
        Me.txtTel2.TabIndex = 13
        '
        'txtTel1
        '
        Me.txtTel1.HandleApostrophe = True
        Me.txtTel1.Location = New System.Drawing.Point(20, 184)
        Me.txtTel1.MaxLength = 50
        Me.txtTel1.Name = "txtTel1"
        Me.txtTel1.Size = New System.Drawing.Size(123, 20)
        Me.txtTel1.TabIndex = 12
        '
        'txtPIVA
        '
        Me.txtPIVA.Location = New System.Drawing.Point(243, 111)
        Me.txtPIVA.Name = "txtPIVA"
        Me.txtPIVA.Size = New System.Drawing.Size(174, 20)
        Me.txtPIVA.TabIndex = 11
        '
        'txtCF
        '
        Me.txtCF.HandleApostrophe = True
        Me.txtCF.Location = New System.Drawing.Point(20, 111)
        Me.txtCF.MaxLength = 16
        Me.txtCF.Name = "txtCF"
        Me.txtCF.Size = New System.Drawing.Size(174, 20)
        Me.txtCF.TabIndex = 5
        '
        'txtNome
        '
        Me.txtNome.HandleApostrophe = True
        Me.txtNome.Location = New System.Drawing.Point(20, 45)
        Me.txtNome.MaxLength = 255
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(397, 20)
        Me.txtNome.TabIndex = 1
        '
        'AttivazioneForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 365)
        Me.Controls.Add(Me.GroupBoxAttivazione)
        Me.Controls.Add(Me.PanelAttivazione)
        Me.Controls.Add(Me.PanelRichiesta)
        Me.Controls.Add(Me.GroupBoxAcquirente)
        Me.MaximizeBox = False
        Me.Name = "AttivazioneForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AttivazioneForm"
        Me.GroupBoxAcquirente.ResumeLayout(False)
        Me.GroupBoxAcquirente.PerformLayout()
        Me.PanelRichiesta.ResumeLayout(False)
        Me.PanelAttivazione.ResumeLayout(False)
        Me.GroupBoxAttivazione.ResumeLayout(False)
        Me.GroupBoxAttivazione.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As Tormeza.TextBoxAlfaNum
    Friend WithEvents GroupBoxAcquirente As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCF As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMail As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFax As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtTel2 As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtTel1 As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtPIVA As Tormeza.TextBoxOnlyNumeric
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonRichiestaFile As System.Windows.Forms.Button
    Friend WithEvents ButtonRichiestaStampa As System.Windows.Forms.Button
    Friend WithEvents PanelRichiesta As System.Windows.Forms.Panel
    Friend WithEvents ButtonAttivazioneFile As System.Windows.Forms.Button
    Friend WithEvents ButtonAttivazioneManuale As System.Windows.Forms.Button
    Friend WithEvents PanelAttivazione As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxAttivazione As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtLicenza As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbModulo As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonAttiva As System.Windows.Forms.Button
End Class

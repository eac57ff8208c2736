<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentiForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentiForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.buttonCerca = New System.Windows.Forms.Button()
        Me.buttonSalva = New System.Windows.Forms.Button()
        Me.buttonElimina = New System.Windows.Forms.Button()
        Me.buttonAnnulla = New System.Windows.Forms.Button()
        Me.buttonModifica = New System.Windows.Forms.Button()
        Me.buttonNuovo = New System.Windows.Forms.Button()
        Me.PanelloPrincipale = New System.Windows.Forms.Panel()
        Me.TabControl1 = New Dotnetrix.Controls.TabControlEX()
        Me.TabPage1 = New Dotnetrix.Controls.TabPageEX()
        Me.chkNote = New System.Windows.Forms.CheckBox()
        Me.chkUbicaz = New System.Windows.Forms.CheckBox()
        Me.chkDuplicati = New System.Windows.Forms.CheckBox()
        Me.chkScadenza = New System.Windows.Forms.CheckBox()
        Me.cmbSottoGruppo = New System.Windows.Forms.ComboBox()
        Me.cmbGruppo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescrizione = New Tormeza.TextBoxAlfaNum()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodice = New Tormeza.TextBoxAlfaNum()
        Me.TabPage2 = New Dotnetrix.Controls.TabPageEX()
        Me.txtNote = New Tormeza.TextBoxAlfaNum()
        Me.dgvDocumenti = New Tormeza.DataGridViewColored()
        Me.PanelloPrincipale.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttonCerca
        '
        Me.buttonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonCerca.Image = CType(resources.GetObject("buttonCerca.Image"), System.Drawing.Image)
        Me.buttonCerca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonCerca.Location = New System.Drawing.Point(667, 538)
        Me.buttonCerca.Name = "buttonCerca"
        Me.buttonCerca.Size = New System.Drawing.Size(103, 30)
        Me.buttonCerca.TabIndex = 8
        Me.buttonCerca.Text = "&Cerca"
        Me.ToolTip.SetToolTip(Me.buttonCerca, "Cerca Documenti")
        Me.buttonCerca.UseVisualStyleBackColor = True
        '
        'buttonSalva
        '
        Me.buttonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSalva.Enabled = False
        Me.buttonSalva.Image = CType(resources.GetObject("buttonSalva.Image"), System.Drawing.Image)
        Me.buttonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonSalva.Location = New System.Drawing.Point(667, 430)
        Me.buttonSalva.Name = "buttonSalva"
        Me.buttonSalva.Size = New System.Drawing.Size(103, 30)
        Me.buttonSalva.TabIndex = 5
        Me.buttonSalva.Text = "&Salva"
        Me.ToolTip.SetToolTip(Me.buttonSalva, "Salva i dati")
        Me.buttonSalva.UseVisualStyleBackColor = True
        '
        'buttonElimina
        '
        Me.buttonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonElimina.Image = CType(resources.GetObject("buttonElimina.Image"), System.Drawing.Image)
        Me.buttonElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonElimina.Location = New System.Drawing.Point(667, 502)
        Me.buttonElimina.Name = "buttonElimina"
        Me.buttonElimina.Size = New System.Drawing.Size(103, 30)
        Me.buttonElimina.TabIndex = 7
        Me.buttonElimina.Text = "&Elimina"
        Me.ToolTip.SetToolTip(Me.buttonElimina, "Elimina la causale selezionata")
        Me.buttonElimina.UseVisualStyleBackColor = True
        '
        'buttonAnnulla
        '
        Me.buttonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAnnulla.Enabled = False
        Me.buttonAnnulla.Image = CType(resources.GetObject("buttonAnnulla.Image"), System.Drawing.Image)
        Me.buttonAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAnnulla.Location = New System.Drawing.Point(667, 466)
        Me.buttonAnnulla.Name = "buttonAnnulla"
        Me.buttonAnnulla.Size = New System.Drawing.Size(103, 30)
        Me.buttonAnnulla.TabIndex = 6
        Me.buttonAnnulla.Text = "&Annulla"
        Me.ToolTip.SetToolTip(Me.buttonAnnulla, "Annulla l'operazione")
        Me.buttonAnnulla.UseVisualStyleBackColor = True
        '
        'buttonModifica
        '
        Me.buttonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonModifica.Image = CType(resources.GetObject("buttonModifica.Image"), System.Drawing.Image)
        Me.buttonModifica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonModifica.Location = New System.Drawing.Point(667, 394)
        Me.buttonModifica.Name = "buttonModifica"
        Me.buttonModifica.Size = New System.Drawing.Size(103, 30)
        Me.buttonModifica.TabIndex = 4
        Me.buttonModifica.Text = "&Modifica"
        Me.ToolTip.SetToolTip(Me.buttonModifica, "Modifica i dati della causale selezionata")
        Me.buttonModifica.UseVisualStyleBackColor = True
        '
        'buttonNuovo
        '
        Me.buttonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonNuovo.Image = CType(resources.GetObject("buttonNuovo.Image"), System.Drawing.Image)
        Me.buttonNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonNuovo.Location = New System.Drawing.Point(667, 360)
        Me.buttonNuovo.Name = "buttonNuovo"
        Me.buttonNuovo.Size = New System.Drawing.Size(103, 30)
        Me.buttonNuovo.TabIndex = 3
        Me.buttonNuovo.Text = "&Nuovo"
        Me.ToolTip.SetToolTip(Me.buttonNuovo, "Inserisci una nuova causale")
        Me.buttonNuovo.UseVisualStyleBackColor = True
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.buttonCerca)
        Me.PanelloPrincipale.Controls.Add(Me.TabControl1)
        Me.PanelloPrincipale.Controls.Add(Me.buttonSalva)
        Me.PanelloPrincipale.Controls.Add(Me.buttonElimina)
        Me.PanelloPrincipale.Controls.Add(Me.buttonAnnulla)
        Me.PanelloPrincipale.Controls.Add(Me.buttonModifica)
        Me.PanelloPrincipale.Controls.Add(Me.buttonNuovo)
        Me.PanelloPrincipale.Controls.Add(Me.dgvDocumenti)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(785, 592)
        Me.PanelloPrincipale.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.TabControl1.BackColor = System.Drawing.Color.Transparent
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(13, 360)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(633, 208)
        Me.TabControl1.TabColor = System.Drawing.Color.Transparent
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.UseVisualStyles = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.chkNote)
        Me.TabPage1.Controls.Add(Me.chkUbicaz)
        Me.TabPage1.Controls.Add(Me.chkDuplicati)
        Me.TabPage1.Controls.Add(Me.chkScadenza)
        Me.TabPage1.Controls.Add(Me.cmbSottoGruppo)
        Me.TabPage1.Controls.Add(Me.cmbGruppo)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtDescrizione)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtCodice)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(625, 179)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati Identificativi"
        '
        'chkNote
        '
        Me.chkNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNote.AutoSize = True
        Me.chkNote.Enabled = False
        Me.chkNote.Location = New System.Drawing.Point(328, 147)
        Me.chkNote.Name = "chkNote"
        Me.chkNote.Size = New System.Drawing.Size(90, 17)
        Me.chkNote.TabIndex = 22
        Me.chkNote.Text = "Richiedi Note"
        Me.chkNote.UseVisualStyleBackColor = True
        '
        'chkUbicaz
        '
        Me.chkUbicaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUbicaz.AutoSize = True
        Me.chkUbicaz.Enabled = False
        Me.chkUbicaz.Location = New System.Drawing.Point(15, 148)
        Me.chkUbicaz.Name = "chkUbicaz"
        Me.chkUbicaz.Size = New System.Drawing.Size(178, 17)
        Me.chkUbicaz.TabIndex = 20
        Me.chkUbicaz.Text = "Richiedi Ubicazione Documento"
        Me.chkUbicaz.UseVisualStyleBackColor = True
        '
        'chkDuplicati
        '
        Me.chkDuplicati.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDuplicati.AutoSize = True
        Me.chkDuplicati.Enabled = False
        Me.chkDuplicati.Location = New System.Drawing.Point(15, 125)
        Me.chkDuplicati.Name = "chkDuplicati"
        Me.chkDuplicati.Size = New System.Drawing.Size(146, 17)
        Me.chkDuplicati.TabIndex = 11
        Me.chkDuplicati.Text = "Consenti Versioni Multiple"
        Me.chkDuplicati.UseVisualStyleBackColor = True
        '
        'chkScadenza
        '
        Me.chkScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkScadenza.AutoSize = True
        Me.chkScadenza.Enabled = False
        Me.chkScadenza.Location = New System.Drawing.Point(328, 125)
        Me.chkScadenza.Name = "chkScadenza"
        Me.chkScadenza.Size = New System.Drawing.Size(148, 17)
        Me.chkScadenza.TabIndex = 14
        Me.chkScadenza.Text = "Richiedi data di scadenza"
        Me.chkScadenza.UseVisualStyleBackColor = True
        '
        'cmbSottoGruppo
        '
        Me.cmbSottoGruppo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSottoGruppo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSottoGruppo.Enabled = False
        Me.cmbSottoGruppo.FormattingEnabled = True
        Me.cmbSottoGruppo.Location = New System.Drawing.Point(102, 90)
        Me.cmbSottoGruppo.Name = "cmbSottoGruppo"
        Me.cmbSottoGruppo.Size = New System.Drawing.Size(339, 21)
        Me.cmbSottoGruppo.Sorted = True
        Me.cmbSottoGruppo.TabIndex = 4
        '
        'cmbGruppo
        '
        Me.cmbGruppo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbGruppo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbGruppo.Enabled = False
        Me.cmbGruppo.FormattingEnabled = True
        Me.cmbGruppo.Location = New System.Drawing.Point(102, 62)
        Me.cmbGruppo.Name = "cmbGruppo"
        Me.cmbGruppo.Size = New System.Drawing.Size(339, 21)
        Me.cmbGruppo.Sorted = True
        Me.cmbGruppo.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "SottoGruppo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Gruppo:"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizione.Enabled = False
        Me.txtDescrizione.HandleApostrophe = True
        Me.txtDescrizione.Location = New System.Drawing.Point(102, 35)
        Me.txtDescrizione.MaxLength = 255
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(478, 20)
        Me.txtDescrizione.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Codice:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descrizione:"
        '
        'txtCodice
        '
        Me.txtCodice.BackColor = System.Drawing.Color.LightBlue
        Me.txtCodice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodice.Enabled = False
        Me.txtCodice.HandleApostrophe = True
        Me.txtCodice.Location = New System.Drawing.Point(102, 10)
        Me.txtCodice.MaxLength = 10
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(117, 20)
        Me.txtCodice.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtNote)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(625, 179)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Note"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.White
        Me.txtNote.Enabled = False
        Me.txtNote.HandleApostrophe = True
        Me.txtNote.Location = New System.Drawing.Point(17, 16)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(592, 178)
        Me.txtNote.TabIndex = 0
        '
        'dgvDocumenti
        '
        Me.dgvDocumenti.AllowUserToAddRows = False
        Me.dgvDocumenti.AllowUserToDeleteRows = False
        Me.dgvDocumenti.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvDocumenti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDocumenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDocumenti.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvDocumenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocumenti.Location = New System.Drawing.Point(13, 16)
        Me.dgvDocumenti.MultiSelect = False
        Me.dgvDocumenti.Name = "dgvDocumenti"
        Me.dgvDocumenti.ReadOnly = True
        Me.dgvDocumenti.RowHeadersVisible = False
        Me.dgvDocumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumenti.Size = New System.Drawing.Size(757, 325)
        Me.dgvDocumenti.StandardTab = True
        Me.dgvDocumenti.TabIndex = 0
        Me.dgvDocumenti.TabStop = False
        '
        'DocumentiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 592)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "DocumentiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documenti"
        Me.PanelloPrincipale.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDocumenti As Tormeza.DataGridViewColored
    Friend WithEvents txtDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodice As Tormeza.TextBoxAlfaNum
    Friend WithEvents buttonNuovo As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents buttonSalva As System.Windows.Forms.Button
    Friend WithEvents buttonElimina As System.Windows.Forms.Button
    Friend WithEvents buttonAnnulla As System.Windows.Forms.Button
    Friend WithEvents buttonModifica As System.Windows.Forms.Button
    Friend WithEvents PanelloPrincipale As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSottoGruppo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGruppo As System.Windows.Forms.ComboBox
    Friend WithEvents chkScadenza As System.Windows.Forms.CheckBox
    Friend WithEvents txtNote As Tormeza.TextBoxAlfaNum
    Friend WithEvents TabControl1 As Dotnetrix.Controls.TabControlEX
    Friend WithEvents TabPage1 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents TabPage2 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents buttonCerca As System.Windows.Forms.Button
    Friend WithEvents chkDuplicati As System.Windows.Forms.CheckBox
    Friend WithEvents chkUbicaz As System.Windows.Forms.CheckBox
    Friend WithEvents chkNote As System.Windows.Forms.CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SediOperativeForm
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label61 = New System.Windows.Forms.Label
        Me.ButtonSedeCercaCom = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ButtonSalvaDoc = New System.Windows.Forms.Button
        Me.ButtonModDoc = New System.Windows.Forms.Button
        Me.buttonAcquisisciDoc = New System.Windows.Forms.Button
        Me.buttonEliminaDoc = New System.Windows.Forms.Button
        Me.ButtonElimina = New System.Windows.Forms.Button
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonSalva = New System.Windows.Forms.Button
        Me.ButtonModifica = New System.Windows.Forms.Button
        Me.ButtonNuovo = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonCopia = New System.Windows.Forms.Button
        Me.txtSedeFraz = New Tormeza.TextBoxAlfaNum
        Me.txtSedeProv = New Tormeza.TextBoxAlfaNum
        Me.txtSedeCittà = New Tormeza.TextBoxAlfaNum
        Me.txtSedeCap = New Tormeza.TextBoxOnlyNumeric
        Me.txtSedeCom = New Tormeza.TextBoxAlfaNum
        Me.txtSedeInd = New Tormeza.TextBoxAlfaNum
        Me.dgvDocumenti = New Tormeza.DataGridViewColored
        Me.DocId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocDescr = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocScad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocUbicaz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocNote = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocFile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvSedi = New Tormeza.DataGridViewColored
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSedi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 238)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(802, 260)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.txtSedeFraz)
        Me.TabPage1.Controls.Add(Me.txtSedeProv)
        Me.TabPage1.Controls.Add(Me.txtSedeCittà)
        Me.TabPage1.Controls.Add(Me.txtSedeCap)
        Me.TabPage1.Controls.Add(Me.ButtonSedeCercaCom)
        Me.TabPage1.Controls.Add(Me.txtSedeCom)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtSedeInd)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(794, 234)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati Anagrafici"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(17, 51)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(50, 13)
        Me.Label61.TabIndex = 25
        Me.Label61.Text = "Frazione:"
        '
        'ButtonSedeCercaCom
        '
        Me.ButtonSedeCercaCom.Enabled = False
        Me.ButtonSedeCercaCom.Image = My.Resources.Resources.cerca
        Me.ButtonSedeCercaCom.Location = New System.Drawing.Point(202, 74)
        Me.ButtonSedeCercaCom.Name = "ButtonSedeCercaCom"
        Me.ButtonSedeCercaCom.Size = New System.Drawing.Size(22, 25)
        Me.ButtonSedeCercaCom.TabIndex = 4
        Me.ButtonSedeCercaCom.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSedeCercaCom, "Cerca il comune")
        Me.ButtonSedeCercaCom.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Comune-Cap-Città-Prov.:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Indirizzo:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.ButtonSalvaDoc)
        Me.TabPage2.Controls.Add(Me.ButtonModDoc)
        Me.TabPage2.Controls.Add(Me.buttonAcquisisciDoc)
        Me.TabPage2.Controls.Add(Me.buttonEliminaDoc)
        Me.TabPage2.Controls.Add(Me.dgvDocumenti)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(794, 234)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Documenti"
        '
        'ButtonSalvaDoc
        '
        Me.ButtonSalvaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvaDoc.Enabled = False
        Me.ButtonSalvaDoc.Image = My.Resources.Resources.salva
        Me.ButtonSalvaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalvaDoc.Location = New System.Drawing.Point(127, 192)
        Me.ButtonSalvaDoc.Name = "ButtonSalvaDoc"
        Me.ButtonSalvaDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonSalvaDoc.TabIndex = 44
        Me.ButtonSalvaDoc.Text = "&Salva"
        Me.ButtonSalvaDoc.UseVisualStyleBackColor = True
        '
        'ButtonModDoc
        '
        Me.ButtonModDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonModDoc.Enabled = False
        Me.ButtonModDoc.Image = My.Resources.Resources.modifica
        Me.ButtonModDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModDoc.Location = New System.Drawing.Point(18, 192)
        Me.ButtonModDoc.Name = "ButtonModDoc"
        Me.ButtonModDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonModDoc.TabIndex = 43
        Me.ButtonModDoc.Text = "M&odifica"
        Me.ButtonModDoc.UseVisualStyleBackColor = True
        '
        'buttonAcquisisciDoc
        '
        Me.buttonAcquisisciDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAcquisisciDoc.Image = My.Resources.Resources.scanner16
        Me.buttonAcquisisciDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAcquisisciDoc.Location = New System.Drawing.Point(563, 192)
        Me.buttonAcquisisciDoc.Name = "buttonAcquisisciDoc"
        Me.buttonAcquisisciDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonAcquisisciDoc.TabIndex = 42
        Me.buttonAcquisisciDoc.Text = "Ac&quisisci"
        Me.buttonAcquisisciDoc.UseVisualStyleBackColor = True
        '
        'buttonEliminaDoc
        '
        Me.buttonEliminaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonEliminaDoc.Enabled = False
        Me.buttonEliminaDoc.Image = My.Resources.Resources.elimina
        Me.buttonEliminaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonEliminaDoc.Location = New System.Drawing.Point(672, 192)
        Me.buttonEliminaDoc.Name = "buttonEliminaDoc"
        Me.buttonEliminaDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonEliminaDoc.TabIndex = 41
        Me.buttonEliminaDoc.Text = "&Elimina"
        Me.buttonEliminaDoc.UseVisualStyleBackColor = True
        '
        'ButtonElimina
        '
        Me.ButtonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonElimina.Enabled = False
        Me.ButtonElimina.Image = My.Resources.Resources.elimina
        Me.ButtonElimina.Location = New System.Drawing.Point(830, 452)
        Me.ButtonElimina.Name = "ButtonElimina"
        Me.ButtonElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonElimina.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.ButtonElimina, "Elimina")
        Me.ButtonElimina.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Enabled = False
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(830, 416)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Enabled = False
        Me.ButtonSalva.Image = My.Resources.Resources.salva
        Me.ButtonSalva.Location = New System.Drawing.Point(830, 380)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonSalva.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.ButtonSalva, "Salva")
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'ButtonModifica
        '
        Me.ButtonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonModifica.Enabled = False
        Me.ButtonModifica.Image = My.Resources.Resources.modifica
        Me.ButtonModifica.Location = New System.Drawing.Point(830, 344)
        Me.ButtonModifica.Name = "ButtonModifica"
        Me.ButtonModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonModifica.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.ButtonModifica, "Modifica")
        Me.ButtonModifica.UseVisualStyleBackColor = True
        '
        'ButtonNuovo
        '
        Me.ButtonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonNuovo.Location = New System.Drawing.Point(830, 272)
        Me.ButtonNuovo.Name = "ButtonNuovo"
        Me.ButtonNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonNuovo.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ButtonNuovo, "Nuovo")
        Me.ButtonNuovo.UseVisualStyleBackColor = True
        '
        'ButtonCopia
        '
        Me.ButtonCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCopia.Enabled = False
        Me.ButtonCopia.Image = My.Resources.Resources.copia
        Me.ButtonCopia.Location = New System.Drawing.Point(830, 308)
        Me.ButtonCopia.Name = "ButtonCopia"
        Me.ButtonCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCopia.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.ButtonCopia, "Duplica")
        Me.ButtonCopia.UseVisualStyleBackColor = True
        '
        'txtSedeFraz
        '
        Me.txtSedeFraz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeFraz.Enabled = False
        Me.txtSedeFraz.HandleApostrophe = True
        Me.txtSedeFraz.Location = New System.Drawing.Point(153, 48)
        Me.txtSedeFraz.MaxLength = 255
        Me.txtSedeFraz.Name = "txtSedeFraz"
        Me.txtSedeFraz.Size = New System.Drawing.Size(623, 20)
        Me.txtSedeFraz.TabIndex = 2
        '
        'txtSedeProv
        '
        Me.txtSedeProv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeProv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSedeProv.Enabled = False
        Me.txtSedeProv.HandleApostrophe = True
        Me.txtSedeProv.Location = New System.Drawing.Point(744, 77)
        Me.txtSedeProv.MaxLength = 2
        Me.txtSedeProv.Name = "txtSedeProv"
        Me.txtSedeProv.Size = New System.Drawing.Size(32, 20)
        Me.txtSedeProv.TabIndex = 7
        '
        'txtSedeCittà
        '
        Me.txtSedeCittà.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeCittà.Enabled = False
        Me.txtSedeCittà.HandleApostrophe = True
        Me.txtSedeCittà.Location = New System.Drawing.Point(285, 77)
        Me.txtSedeCittà.Name = "txtSedeCittà"
        Me.txtSedeCittà.Size = New System.Drawing.Size(453, 20)
        Me.txtSedeCittà.TabIndex = 6
        '
        'txtSedeCap
        '
        Me.txtSedeCap.Enabled = False
        Me.txtSedeCap.Location = New System.Drawing.Point(230, 77)
        Me.txtSedeCap.MaxLength = 5
        Me.txtSedeCap.Name = "txtSedeCap"
        Me.txtSedeCap.Size = New System.Drawing.Size(49, 20)
        Me.txtSedeCap.TabIndex = 5
        '
        'txtSedeCom
        '
        Me.txtSedeCom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSedeCom.Enabled = False
        Me.txtSedeCom.HandleApostrophe = True
        Me.txtSedeCom.Location = New System.Drawing.Point(153, 77)
        Me.txtSedeCom.MaxLength = 4
        Me.txtSedeCom.Name = "txtSedeCom"
        Me.txtSedeCom.Size = New System.Drawing.Size(44, 20)
        Me.txtSedeCom.TabIndex = 3
        '
        'txtSedeInd
        '
        Me.txtSedeInd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeInd.BackColor = System.Drawing.Color.LightBlue
        Me.txtSedeInd.Enabled = False
        Me.txtSedeInd.HandleApostrophe = True
        Me.txtSedeInd.Location = New System.Drawing.Point(153, 22)
        Me.txtSedeInd.Name = "txtSedeInd"
        Me.txtSedeInd.Size = New System.Drawing.Size(623, 20)
        Me.txtSedeInd.TabIndex = 1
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
        Me.dgvDocumenti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DocId, Me.DocDescr, Me.DocScad, Me.DocUbicaz, Me.DocNote, Me.DocFile})
        Me.dgvDocumenti.Location = New System.Drawing.Point(18, 15)
        Me.dgvDocumenti.MultiSelect = False
        Me.dgvDocumenti.Name = "dgvDocumenti"
        Me.dgvDocumenti.ReadOnly = True
        Me.dgvDocumenti.RowHeadersVisible = False
        Me.dgvDocumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumenti.Size = New System.Drawing.Size(757, 165)
        Me.dgvDocumenti.StandardTab = True
        Me.dgvDocumenti.TabIndex = 40
        Me.dgvDocumenti.TabStop = False
        '
        'DocId
        '
        Me.DocId.HeaderText = "Id"
        Me.DocId.Name = "DocId"
        Me.DocId.ReadOnly = True
        Me.DocId.Visible = False
        '
        'DocDescr
        '
        Me.DocDescr.HeaderText = "Descrizione Documento"
        Me.DocDescr.Name = "DocDescr"
        Me.DocDescr.ReadOnly = True
        Me.DocDescr.Width = 250
        '
        'DocScad
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "d"
        Me.DocScad.DefaultCellStyle = DataGridViewCellStyle2
        Me.DocScad.HeaderText = "Scadenza"
        Me.DocScad.Name = "DocScad"
        Me.DocScad.ReadOnly = True
        '
        'DocUbicaz
        '
        Me.DocUbicaz.HeaderText = "Ubicazione"
        Me.DocUbicaz.Name = "DocUbicaz"
        Me.DocUbicaz.ReadOnly = True
        Me.DocUbicaz.Width = 200
        '
        'DocNote
        '
        Me.DocNote.HeaderText = "Note"
        Me.DocNote.Name = "DocNote"
        Me.DocNote.ReadOnly = True
        Me.DocNote.Width = 300
        '
        'DocFile
        '
        Me.DocFile.HeaderText = "File"
        Me.DocFile.Name = "DocFile"
        Me.DocFile.ReadOnly = True
        Me.DocFile.Visible = False
        '
        'dgvSedi
        '
        Me.dgvSedi.AllowUserToAddRows = False
        Me.dgvSedi.AllowUserToDeleteRows = False
        Me.dgvSedi.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightBlue
        Me.dgvSedi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSedi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSedi.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvSedi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSedi.Location = New System.Drawing.Point(12, 12)
        Me.dgvSedi.MultiSelect = False
        Me.dgvSedi.Name = "dgvSedi"
        Me.dgvSedi.ReadOnly = True
        Me.dgvSedi.RowHeadersVisible = False
        Me.dgvSedi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSedi.Size = New System.Drawing.Size(848, 210)
        Me.dgvSedi.StandardTab = True
        Me.dgvSedi.TabIndex = 0
        Me.dgvSedi.TabStop = False
        '
        'SediOperativeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 514)
        Me.Controls.Add(Me.ButtonCopia)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dgvSedi)
        Me.Controls.Add(Me.ButtonNuovo)
        Me.Controls.Add(Me.ButtonModifica)
        Me.Controls.Add(Me.ButtonSalva)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonElimina)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "SediOperativeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sedi Operative"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSedi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSedi As Tormeza.DataGridViewColored
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonModifica As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtSedeCittà As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtSedeCap As Tormeza.TextBoxOnlyNumeric
    Friend WithEvents ButtonSedeCercaCom As System.Windows.Forms.Button
    Friend WithEvents txtSedeCom As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSedeInd As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSedeProv As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtSedeFraz As Tormeza.TextBoxAlfaNum
    Friend WithEvents ButtonSalvaDoc As System.Windows.Forms.Button
    Friend WithEvents ButtonModDoc As System.Windows.Forms.Button
    Friend WithEvents buttonAcquisisciDoc As System.Windows.Forms.Button
    Friend WithEvents buttonEliminaDoc As System.Windows.Forms.Button
    Friend WithEvents dgvDocumenti As Tormeza.DataGridViewColored
    Friend WithEvents DocId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocScad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocUbicaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonCopia As System.Windows.Forms.Button
End Class

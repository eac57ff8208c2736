<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MedicoForm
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TabControl1 = New Dotnetrix.Controls.TabControlEX
        Me.TabPage1 = New Dotnetrix.Controls.TabPageEX
        Me.txtMail = New Tormeza.TextBoxAlfaNum
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCell = New Tormeza.TextBoxOnlyNumeric
        Me.txtTel = New Tormeza.TextBoxOnlyNumeric
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDataFineIncarico = New Tormeza.TextDate
        Me.txtDataDesignazione = New Tormeza.TextDate
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDataNascita = New Tormeza.TextDate
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLuogoNascita = New Tormeza.TextBoxAlfaNum
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAnag = New Tormeza.TextBoxAlfaNum
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPageDocumenti = New Dotnetrix.Controls.TabPageEX
        Me.ButtonSalva = New System.Windows.Forms.Button
        Me.ButtonModDoc = New System.Windows.Forms.Button
        Me.buttonAcquisisci = New System.Windows.Forms.Button
        Me.buttonEliminaDoc = New System.Windows.Forms.Button
        Me.dgvDocumenti = New Tormeza.DataGridViewColored
        Me.DocId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocDescr = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocScad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocUbicaz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocNote = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocFile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPageDocumenti.SuspendLayout()
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPageDocumenti)
        Me.TabControl1.FlatBorderColor = System.Drawing.SystemColors.Control
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(702, 263)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        Me.TabControl1.UseVisualStyles = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.txtMail)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtCell)
        Me.TabPage1.Controls.Add(Me.txtTel)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtDataFineIncarico)
        Me.TabPage1.Controls.Add(Me.txtDataDesignazione)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtDataNascita)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtLuogoNascita)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtAnag)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(694, 234)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati Anagrafici"
        '
        'txtMail
        '
        Me.txtMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMail.HandleApostrophe = True
        Me.txtMail.Location = New System.Drawing.Point(115, 133)
        Me.txtMail.MaxLength = 255
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(559, 20)
        Me.txtMail.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "E-Mail:"
        '
        'txtCell
        '
        Me.txtCell.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCell.Location = New System.Drawing.Point(494, 104)
        Me.txtCell.MaxLength = 100
        Me.txtCell.Name = "txtCell"
        Me.txtCell.Size = New System.Drawing.Size(180, 20)
        Me.txtCell.TabIndex = 9
        '
        'txtTel
        '
        Me.txtTel.Location = New System.Drawing.Point(115, 104)
        Me.txtTel.MaxLength = 100
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(180, 20)
        Me.txtTel.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(412, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Cellulare:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Telefono:"
        '
        'txtDataFineIncarico
        '
        Me.txtDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataFineIncarico.Location = New System.Drawing.Point(586, 162)
        Me.txtDataFineIncarico.Name = "txtDataFineIncarico"
        Me.txtDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtDataFineIncarico.TabIndex = 12
        Me.txtDataFineIncarico.Value = New Date(0)
        '
        'txtDataDesignazione
        '
        Me.txtDataDesignazione.Location = New System.Drawing.Point(115, 162)
        Me.txtDataDesignazione.Name = "txtDataDesignazione"
        Me.txtDataDesignazione.Size = New System.Drawing.Size(88, 20)
        Me.txtDataDesignazione.TabIndex = 11
        Me.txtDataDesignazione.Value = New Date(0)
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(483, 165)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Data fine incarico:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Data nomina:"
        '
        'txtDataNascita
        '
        Me.txtDataNascita.Location = New System.Drawing.Point(115, 76)
        Me.txtDataNascita.Name = "txtDataNascita"
        Me.txtDataNascita.Size = New System.Drawing.Size(88, 20)
        Me.txtDataNascita.TabIndex = 7
        Me.txtDataNascita.Value = New Date(0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Data di nascita:"
        '
        'txtLuogoNascita
        '
        Me.txtLuogoNascita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLuogoNascita.HandleApostrophe = True
        Me.txtLuogoNascita.Location = New System.Drawing.Point(115, 48)
        Me.txtLuogoNascita.MaxLength = 255
        Me.txtLuogoNascita.Name = "txtLuogoNascita"
        Me.txtLuogoNascita.Size = New System.Drawing.Size(559, 20)
        Me.txtLuogoNascita.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Luogo di nascita:"
        '
        'txtAnag
        '
        Me.txtAnag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnag.BackColor = System.Drawing.Color.LightBlue
        Me.txtAnag.HandleApostrophe = True
        Me.txtAnag.Location = New System.Drawing.Point(115, 18)
        Me.txtAnag.MaxLength = 255
        Me.txtAnag.Name = "txtAnag"
        Me.txtAnag.Size = New System.Drawing.Size(559, 20)
        Me.txtAnag.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nominativo:"
        '
        'TabPageDocumenti
        '
        Me.TabPageDocumenti.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDocumenti.Controls.Add(Me.ButtonSalva)
        Me.TabPageDocumenti.Controls.Add(Me.ButtonModDoc)
        Me.TabPageDocumenti.Controls.Add(Me.buttonAcquisisci)
        Me.TabPageDocumenti.Controls.Add(Me.buttonEliminaDoc)
        Me.TabPageDocumenti.Controls.Add(Me.dgvDocumenti)
        Me.TabPageDocumenti.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDocumenti.Name = "TabPageDocumenti"
        Me.TabPageDocumenti.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDocumenti.Size = New System.Drawing.Size(694, 234)
        Me.TabPageDocumenti.TabIndex = 1
        Me.TabPageDocumenti.Text = "Documenti"
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Enabled = False
        Me.ButtonSalva.Image = Global.Tormeza.My.Resources.Resources.salva
        Me.ButtonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalva.Location = New System.Drawing.Point(125, 190)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(103, 30)
        Me.ButtonSalva.TabIndex = 44
        Me.ButtonSalva.Text = "&Salva"
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'ButtonModDoc
        '
        Me.ButtonModDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonModDoc.Enabled = False
        Me.ButtonModDoc.Image = Global.Tormeza.My.Resources.Resources.modifica
        Me.ButtonModDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModDoc.Location = New System.Drawing.Point(16, 190)
        Me.ButtonModDoc.Name = "ButtonModDoc"
        Me.ButtonModDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonModDoc.TabIndex = 43
        Me.ButtonModDoc.Text = "M&odifica"
        Me.ButtonModDoc.UseVisualStyleBackColor = True
        '
        'buttonAcquisisci
        '
        Me.buttonAcquisisci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAcquisisci.Image = Global.Tormeza.My.Resources.Resources.scanner16
        Me.buttonAcquisisci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAcquisisci.Location = New System.Drawing.Point(467, 190)
        Me.buttonAcquisisci.Name = "buttonAcquisisci"
        Me.buttonAcquisisci.Size = New System.Drawing.Size(103, 30)
        Me.buttonAcquisisci.TabIndex = 42
        Me.buttonAcquisisci.Text = "Ac&quisisci"
        Me.buttonAcquisisci.UseVisualStyleBackColor = True
        '
        'buttonEliminaDoc
        '
        Me.buttonEliminaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonEliminaDoc.Enabled = False
        Me.buttonEliminaDoc.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.buttonEliminaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonEliminaDoc.Location = New System.Drawing.Point(576, 190)
        Me.buttonEliminaDoc.Name = "buttonEliminaDoc"
        Me.buttonEliminaDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonEliminaDoc.TabIndex = 41
        Me.buttonEliminaDoc.Text = "&Elimina"
        Me.buttonEliminaDoc.UseVisualStyleBackColor = True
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
        Me.dgvDocumenti.Location = New System.Drawing.Point(16, 14)
        Me.dgvDocumenti.MultiSelect = False
        Me.dgvDocumenti.Name = "dgvDocumenti"
        Me.dgvDocumenti.ReadOnly = True
        Me.dgvDocumenti.RowHeadersVisible = False
        Me.dgvDocumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumenti.Size = New System.Drawing.Size(663, 161)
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
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = Global.Tormeza.My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(684, 284)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = Global.Tormeza.My.Resources.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(648, 284)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ButtonConferma, "Conferma")
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'MedicoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 322)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "MedicoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Medico Competente"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPageDocumenti.ResumeLayout(False)
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As Dotnetrix.Controls.TabControlEX
    Friend WithEvents TabPage1 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPageDocumenti As Dotnetrix.Controls.TabPageEX
    Friend WithEvents txtAnag As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtDataNascita As Tormeza.TextDate
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLuogoNascita As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDataFineIncarico As Tormeza.TextDate
    Friend WithEvents txtDataDesignazione As Tormeza.TextDate
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents txtMail As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCell As Tormeza.TextBoxOnlyNumeric
    Friend WithEvents txtTel As Tormeza.TextBoxOnlyNumeric
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonModDoc As System.Windows.Forms.Button
    Friend WithEvents buttonAcquisisci As System.Windows.Forms.Button
    Friend WithEvents buttonEliminaDoc As System.Windows.Forms.Button
    Friend WithEvents dgvDocumenti As Tormeza.DataGridViewColored
    Friend WithEvents DocId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocScad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocUbicaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocFile As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LavoratoriForm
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New Dotnetrix.Controls.TabControlEX()
        Me.TabPage1 = New Dotnetrix.Controls.TabPageEX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDataScadenza = New Tormeza.TextDate()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDataEmissione = New Tormeza.TextDate()
        Me.txtEmittente = New Tormeza.TextBoxAlfaNum()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDataFineIncarico = New Tormeza.TextDate()
        Me.txtDataDesignazione = New Tormeza.TextDate()
        Me.txtDataNascita = New Tormeza.TextDate()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLuogoNascita = New Tormeza.TextBoxAlfaNum()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNominativo = New Tormeza.TextBoxAlfaNum()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageDocumenti = New Dotnetrix.Controls.TabPageEX()
        Me.ButtonSalvaDoc = New System.Windows.Forms.Button()
        Me.ButtonModDoc = New System.Windows.Forms.Button()
        Me.buttonAcquisisciDoc = New System.Windows.Forms.Button()
        Me.buttonEliminaDoc = New System.Windows.Forms.Button()
        Me.dgvDocumenti = New Tormeza.DataGridViewColored()
        Me.DocId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocScad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocUbicaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonElimina = New System.Windows.Forms.Button()
        Me.ButtonAnnulla = New System.Windows.Forms.Button()
        Me.ButtonSalva = New System.Windows.Forms.Button()
        Me.ButtonModifica = New System.Windows.Forms.Button()
        Me.ButtonNuovo = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonCopia = New System.Windows.Forms.Button()
        Me.dgvLavoratori = New Tormeza.DataGridViewColored()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageDocumenti.SuspendLayout()
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLavoratori, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPageDocumenti)
        Me.TabControl1.FlatBorderColor = System.Drawing.SystemColors.Control
        Me.TabControl1.Location = New System.Drawing.Point(12, 189)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(655, 260)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabStop = False
        Me.TabControl1.UseVisualStyles = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.txtDataFineIncarico)
        Me.TabPage1.Controls.Add(Me.txtDataDesignazione)
        Me.TabPage1.Controls.Add(Me.txtDataNascita)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtLuogoNascita)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtNominativo)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(647, 231)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati Anagrafici"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtDataScadenza)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtDataEmissione)
        Me.GroupBox1.Controls.Add(Me.txtEmittente)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(609, 85)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Attestato corso di formazione"
        '
        'txtDataScadenza
        '
        Me.txtDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataScadenza.Enabled = False
        Me.txtDataScadenza.Location = New System.Drawing.Point(499, 22)
        Me.txtDataScadenza.Name = "txtDataScadenza"
        Me.txtDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtDataScadenza.TabIndex = 5
        Me.txtDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Data emissione:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Ente Emittente:"
        '
        'txtDataEmissione
        '
        Me.txtDataEmissione.Enabled = False
        Me.txtDataEmissione.Location = New System.Drawing.Point(133, 22)
        Me.txtDataEmissione.Name = "txtDataEmissione"
        Me.txtDataEmissione.Size = New System.Drawing.Size(88, 20)
        Me.txtDataEmissione.TabIndex = 4
        Me.txtDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtEmittente
        '
        Me.txtEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmittente.Enabled = False
        Me.txtEmittente.HandleApostrophe = True
        Me.txtEmittente.Location = New System.Drawing.Point(133, 48)
        Me.txtEmittente.MaxLength = 255
        Me.txtEmittente.Name = "txtEmittente"
        Me.txtEmittente.Size = New System.Drawing.Size(454, 20)
        Me.txtEmittente.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(400, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Data Scadenza:"
        '
        'txtDataFineIncarico
        '
        Me.txtDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataFineIncarico.Enabled = False
        Me.txtDataFineIncarico.Location = New System.Drawing.Point(539, 198)
        Me.txtDataFineIncarico.Name = "txtDataFineIncarico"
        Me.txtDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtDataFineIncarico.TabIndex = 8
        Me.txtDataFineIncarico.Value = New Date(CType(0, Long))
        '
        'txtDataDesignazione
        '
        Me.txtDataDesignazione.Enabled = False
        Me.txtDataDesignazione.Location = New System.Drawing.Point(129, 198)
        Me.txtDataDesignazione.Name = "txtDataDesignazione"
        Me.txtDataDesignazione.Size = New System.Drawing.Size(88, 20)
        Me.txtDataDesignazione.TabIndex = 7
        Me.txtDataDesignazione.Value = New Date(CType(0, Long))
        '
        'txtDataNascita
        '
        Me.txtDataNascita.Enabled = False
        Me.txtDataNascita.Location = New System.Drawing.Point(129, 71)
        Me.txtDataNascita.Name = "txtDataNascita"
        Me.txtDataNascita.Size = New System.Drawing.Size(88, 20)
        Me.txtDataNascita.TabIndex = 3
        Me.txtDataNascita.Value = New Date(CType(0, Long))
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(436, 201)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Data fine incarico:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 203)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Data designazione:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Data di nascita:"
        '
        'txtLuogoNascita
        '
        Me.txtLuogoNascita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLuogoNascita.Enabled = False
        Me.txtLuogoNascita.HandleApostrophe = True
        Me.txtLuogoNascita.Location = New System.Drawing.Point(129, 45)
        Me.txtLuogoNascita.MaxLength = 255
        Me.txtLuogoNascita.Name = "txtLuogoNascita"
        Me.txtLuogoNascita.Size = New System.Drawing.Size(498, 20)
        Me.txtLuogoNascita.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Luogo di nascita:"
        '
        'txtNominativo
        '
        Me.txtNominativo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNominativo.BackColor = System.Drawing.Color.LightBlue
        Me.txtNominativo.Enabled = False
        Me.txtNominativo.HandleApostrophe = True
        Me.txtNominativo.Location = New System.Drawing.Point(129, 19)
        Me.txtNominativo.MaxLength = 255
        Me.txtNominativo.Name = "txtNominativo"
        Me.txtNominativo.Size = New System.Drawing.Size(498, 20)
        Me.txtNominativo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nominativo:"
        '
        'TabPageDocumenti
        '
        Me.TabPageDocumenti.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDocumenti.Controls.Add(Me.ButtonSalvaDoc)
        Me.TabPageDocumenti.Controls.Add(Me.ButtonModDoc)
        Me.TabPageDocumenti.Controls.Add(Me.buttonAcquisisciDoc)
        Me.TabPageDocumenti.Controls.Add(Me.buttonEliminaDoc)
        Me.TabPageDocumenti.Controls.Add(Me.dgvDocumenti)
        Me.TabPageDocumenti.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDocumenti.Name = "TabPageDocumenti"
        Me.TabPageDocumenti.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDocumenti.Size = New System.Drawing.Size(647, 231)
        Me.TabPageDocumenti.TabIndex = 1
        Me.TabPageDocumenti.Text = "Documenti"
        '
        'ButtonSalvaDoc
        '
        Me.ButtonSalvaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvaDoc.Enabled = False
        Me.ButtonSalvaDoc.Image = Global.Tormeza.My.Resources.Resources.salva
        Me.ButtonSalvaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalvaDoc.Location = New System.Drawing.Point(125, 191)
        Me.ButtonSalvaDoc.Name = "ButtonSalvaDoc"
        Me.ButtonSalvaDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonSalvaDoc.TabIndex = 39
        Me.ButtonSalvaDoc.Text = "&Salva"
        Me.ButtonSalvaDoc.UseVisualStyleBackColor = True
        '
        'ButtonModDoc
        '
        Me.ButtonModDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonModDoc.Enabled = False
        Me.ButtonModDoc.Image = Global.Tormeza.My.Resources.Resources.modifica
        Me.ButtonModDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModDoc.Location = New System.Drawing.Point(16, 191)
        Me.ButtonModDoc.Name = "ButtonModDoc"
        Me.ButtonModDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonModDoc.TabIndex = 38
        Me.ButtonModDoc.Text = "M&odifica"
        Me.ButtonModDoc.UseVisualStyleBackColor = True
        '
        'buttonAcquisisciDoc
        '
        Me.buttonAcquisisciDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAcquisisciDoc.Image = Global.Tormeza.My.Resources.Resources.scanner16
        Me.buttonAcquisisciDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAcquisisciDoc.Location = New System.Drawing.Point(418, 191)
        Me.buttonAcquisisciDoc.Name = "buttonAcquisisciDoc"
        Me.buttonAcquisisciDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonAcquisisciDoc.TabIndex = 37
        Me.buttonAcquisisciDoc.Text = "Ac&quisisci"
        Me.buttonAcquisisciDoc.UseVisualStyleBackColor = True
        '
        'buttonEliminaDoc
        '
        Me.buttonEliminaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonEliminaDoc.Enabled = False
        Me.buttonEliminaDoc.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.buttonEliminaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonEliminaDoc.Location = New System.Drawing.Point(527, 191)
        Me.buttonEliminaDoc.Name = "buttonEliminaDoc"
        Me.buttonEliminaDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonEliminaDoc.TabIndex = 36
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
        Me.dgvDocumenti.Size = New System.Drawing.Size(614, 165)
        Me.dgvDocumenti.StandardTab = True
        Me.dgvDocumenti.TabIndex = 1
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "d"
        Me.DocScad.DefaultCellStyle = DataGridViewCellStyle7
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
        'ButtonElimina
        '
        Me.ButtonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonElimina.Enabled = False
        Me.ButtonElimina.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.ButtonElimina.Location = New System.Drawing.Point(679, 419)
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
        Me.ButtonAnnulla.Image = Global.Tormeza.My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(679, 383)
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
        Me.ButtonSalva.Image = Global.Tormeza.My.Resources.Resources.salva
        Me.ButtonSalva.Location = New System.Drawing.Point(679, 347)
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
        Me.ButtonModifica.Image = Global.Tormeza.My.Resources.Resources.modifica
        Me.ButtonModifica.Location = New System.Drawing.Point(679, 311)
        Me.ButtonModifica.Name = "ButtonModifica"
        Me.ButtonModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonModifica.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.ButtonModifica, "Modifica")
        Me.ButtonModifica.UseVisualStyleBackColor = True
        '
        'ButtonNuovo
        '
        Me.ButtonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNuovo.Image = Global.Tormeza.My.Resources.Resources.nuovo
        Me.ButtonNuovo.Location = New System.Drawing.Point(679, 238)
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
        Me.ButtonCopia.Image = Global.Tormeza.My.Resources.Resources.copia
        Me.ButtonCopia.Location = New System.Drawing.Point(679, 274)
        Me.ButtonCopia.Name = "ButtonCopia"
        Me.ButtonCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCopia.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.ButtonCopia, "Duplica")
        Me.ButtonCopia.UseVisualStyleBackColor = True
        '
        'dgvLavoratori
        '
        Me.dgvLavoratori.AllowUserToAddRows = False
        Me.dgvLavoratori.AllowUserToDeleteRows = False
        Me.dgvLavoratori.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightBlue
        Me.dgvLavoratori.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLavoratori.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLavoratori.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvLavoratori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLavoratori.Location = New System.Drawing.Point(12, 12)
        Me.dgvLavoratori.MultiSelect = False
        Me.dgvLavoratori.Name = "dgvLavoratori"
        Me.dgvLavoratori.ReadOnly = True
        Me.dgvLavoratori.RowHeadersVisible = False
        Me.dgvLavoratori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLavoratori.Size = New System.Drawing.Size(697, 161)
        Me.dgvLavoratori.StandardTab = True
        Me.dgvLavoratori.TabIndex = 0
        Me.dgvLavoratori.TabStop = False
        '
        'LavoratoriForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 466)
        Me.Controls.Add(Me.ButtonCopia)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dgvLavoratori)
        Me.Controls.Add(Me.ButtonNuovo)
        Me.Controls.Add(Me.ButtonModifica)
        Me.Controls.Add(Me.ButtonElimina)
        Me.Controls.Add(Me.ButtonSalva)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "LavoratoriForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageDocumenti.ResumeLayout(False)
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLavoratori, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvLavoratori As Tormeza.DataGridViewColored
    Friend WithEvents TabControl1 As Dotnetrix.Controls.TabControlEX
    Friend WithEvents TabPage1 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents TabPageDocumenti As Dotnetrix.Controls.TabPageEX
    Friend WithEvents txtNominativo As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLuogoNascita As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmittente As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonModifica As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtDataNascita As Tormeza.TextDate
    Friend WithEvents txtDataScadenza As Tormeza.TextDate
    Friend WithEvents txtDataEmissione As Tormeza.TextDate
    Friend WithEvents txtDataFineIncarico As Tormeza.TextDate
    Friend WithEvents txtDataDesignazione As Tormeza.TextDate
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDocumenti As Tormeza.DataGridViewColored
    Friend WithEvents DocId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocScad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocUbicaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents buttonAcquisisciDoc As System.Windows.Forms.Button
    Friend WithEvents buttonEliminaDoc As System.Windows.Forms.Button
    Friend WithEvents ButtonSalvaDoc As System.Windows.Forms.Button
    Friend WithEvents ButtonModDoc As System.Windows.Forms.Button
    Friend WithEvents ButtonCopia As System.Windows.Forms.Button
End Class

Partial Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonFaseAddMateriaPrima.Location = New System.Drawing.Point(794, 119)
        Me.ButtonFaseAddMateriaPrima.Name = "ButtonFaseAddMateriaPrima"
        Me.ButtonFaseAddMateriaPrima.Size = New System.Drawing.Size(20, 20)
        Me.ButtonFaseAddMateriaPrima.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonFaseAddMateriaPrima, "Aggiungi una materia prima")
        Me.ButtonFaseAddMateriaPrima.UseVisualStyleBackColor = True
        '
        'ButtonFaseAddAttrezzatura
        '
        Me.ButtonFaseAddAttrezzatura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseAddAttrezzatura.Enabled = False
        Me.ButtonFaseAddAttrezzatura.FlatAppearance.BorderSize = 0
        Me.ButtonFaseAddAttrezzatura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFaseAddAttrezzatura.Image = My.Resources.Resources.aggiungi
        Me.ButtonFaseAddAttrezzatura.Location = New System.Drawing.Point(794, 93)
        Me.ButtonFaseAddAttrezzatura.Name = "ButtonFaseAddAttrezzatura"
        Me.ButtonFaseAddAttrezzatura.Size = New System.Drawing.Size(20, 20)
        Me.ButtonFaseAddAttrezzatura.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonFaseAddAttrezzatura, "Aggiungi un'attrezzatura")
        Me.ButtonFaseAddAttrezzatura.UseVisualStyleBackColor = True
        '
        'ButtonFaseAddArea
        '
        Me.ButtonFaseAddArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseAddArea.Enabled = False
        Me.ButtonFaseAddArea.FlatAppearance.BorderSize = 0
        Me.ButtonFaseAddArea.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFaseAddArea.Image = My.Resources.Resources.aggiungi
        Me.ButtonFaseAddArea.Location = New System.Drawing.Point(794, 67)
        Me.ButtonFaseAddArea.Name = "ButtonFaseAddArea"
        Me.ButtonFaseAddArea.Size = New System.Drawing.Size(20, 20)
        Me.ButtonFaseAddArea.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonFaseAddArea, "Aggiungi un'area")
        Me.ButtonFaseAddArea.UseVisualStyleBackColor = True
        '
        'txtFaseMansione
        '
        Me.txtFaseMansione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaseMansione.Enabled = False
        Me.txtFaseMansione.HandleApostrophe = True
        Me.txtFaseMansione.Location = New System.Drawing.Point(135, 147)
        Me.txtFaseMansione.Name = "txtFaseMansione"
        Me.txtFaseMansione.Size = New System.Drawing.Size(653, 20)
        Me.txtFaseMansione.TabIndex = 11
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(15, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Fase:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(15, 150)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(105, 13)
        Me.Label48.TabIndex = 10
        Me.Label48.Text = "Mansioni/Postazioni:"
        '
        'txtFase
        '
        Me.txtFase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFase.BackColor = System.Drawing.Color.LightBlue
        Me.txtFase.Enabled = False
        Me.txtFase.HandleApostrophe = True
        Me.txtFase.Location = New System.Drawing.Point(135, 12)
        Me.txtFase.MaxLength = 255
        Me.txtFase.Name = "txtFase"
        Me.txtFase.Size = New System.Drawing.Size(679, 20)
        Me.txtFase.TabIndex = 1
        '
        'txtFaseMateriaPrima
        '
        Me.txtFaseMateriaPrima.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaseMateriaPrima.Enabled = False
        Me.txtFaseMateriaPrima.HandleApostrophe = True
        Me.txtFaseMateriaPrima.Location = New System.Drawing.Point(135, 120)
        Me.txtFaseMateriaPrima.Name = "txtFaseMateriaPrima"
        Me.txtFaseMateriaPrima.Size = New System.Drawing.Size(653, 20)
        Me.txtFaseMateriaPrima.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 42)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Descrizione:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(15, 123)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(105, 13)
        Me.Label37.TabIndex = 8
        Me.Label37.Text = "Materiali e Sostanze:"
        '
        'txtFaseDescrizione
        '
        Me.txtFaseDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaseDescrizione.Enabled = False
        Me.txtFaseDescrizione.HandleApostrophe = True
        Me.txtFaseDescrizione.Location = New System.Drawing.Point(135, 39)
        Me.txtFaseDescrizione.MaxLength = 255
        Me.txtFaseDescrizione.Name = "txtFaseDescrizione"
        Me.txtFaseDescrizione.Size = New System.Drawing.Size(679, 20)
        Me.txtFaseDescrizione.TabIndex = 3
        '
        'txtFaseAttrezzatura
        '
        Me.txtFaseAttrezzatura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaseAttrezzatura.Enabled = False
        Me.txtFaseAttrezzatura.HandleApostrophe = True
        Me.txtFaseAttrezzatura.Location = New System.Drawing.Point(135, 94)
        Me.txtFaseAttrezzatura.Name = "txtFaseAttrezzatura"
        Me.txtFaseAttrezzatura.Size = New System.Drawing.Size(653, 20)
        Me.txtFaseAttrezzatura.TabIndex = 7
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Ambienti di Lavoro:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(15, 97)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Attrezzature di Lavoro:"
        '
        'txtFaseArea
        '
        Me.txtFaseArea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaseArea.Enabled = False
        Me.txtFaseArea.HandleApostrophe = True
        Me.txtFaseArea.Location = New System.Drawing.Point(135, 68)
        Me.txtFaseArea.Name = "txtFaseArea"
        Me.txtFaseArea.Size = New System.Drawing.Size(653, 20)
        Me.txtFaseArea.TabIndex = 5
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.txtFaseNote)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(830, 179)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Note"
        '
        'txtFaseNote
        '
        Me.txtFaseNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaseNote.BackColor = System.Drawing.Color.White
        Me.txtFaseNote.Enabled = False
        Me.txtFaseNote.HandleApostrophe = True
        Me.txtFaseNote.Location = New System.Drawing.Point(13, 13)
        Me.txtFaseNote.Multiline = True
        Me.txtFaseNote.Name = "txtFaseNote"
        Me.txtFaseNote.Size = New System.Drawing.Size(805, 154)
        Me.txtFaseNote.TabIndex = 4
        '
        'ButtonFaseElimina
        '
        Me.ButtonFaseElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseElimina.Enabled = False
        Me.ButtonFaseElimina.Image = My.Resources.Resources.elimina
        Me.ButtonFaseElimina.Location = New System.Drawing.Point(869, 359)
        Me.ButtonFaseElimina.Name = "ButtonFaseElimina"
        Me.ButtonFaseElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonFaseElimina.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.ButtonFaseElimina, "Elimina")
        Me.ButtonFaseElimina.UseVisualStyleBackColor = True
        '
        'ButtonFaseAnnulla
        '
        Me.ButtonFaseAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseAnnulla.Enabled = False
        Me.ButtonFaseAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonFaseAnnulla.Location = New System.Drawing.Point(869, 324)
        Me.ButtonFaseAnnulla.Name = "ButtonFaseAnnulla"
        Me.ButtonFaseAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonFaseAnnulla.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ButtonFaseAnnulla, "Annulla")
        Me.ButtonFaseAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonFaseSalva
        '
        Me.ButtonFaseSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseSalva.Enabled = False
        Me.ButtonFaseSalva.Image = My.Resources.Resources.salva
        Me.ButtonFaseSalva.Location = New System.Drawing.Point(869, 288)
        Me.ButtonFaseSalva.Name = "ButtonFaseSalva"
        Me.ButtonFaseSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonFaseSalva.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonFaseSalva, "Salva")
        Me.ButtonFaseSalva.UseVisualStyleBackColor = True
        '
        'ButtonFaseModifica
        '
        Me.ButtonFaseModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseModifica.Enabled = False
        Me.ButtonFaseModifica.Image = My.Resources.Resources.modifica
        Me.ButtonFaseModifica.Location = New System.Drawing.Point(869, 252)
        Me.ButtonFaseModifica.Name = "ButtonFaseModifica"
        Me.ButtonFaseModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonFaseModifica.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonFaseModifica, "Modifica")
        Me.ButtonFaseModifica.UseVisualStyleBackColor = True
        '
        'ButtonFaseNuovo
        '
        Me.ButtonFaseNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonFaseNuovo.Location = New System.Drawing.Point(869, 181)
        Me.ButtonFaseNuovo.Name = "ButtonFaseNuovo"
        Me.ButtonFaseNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonFaseNuovo.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ButtonFaseNuovo, "Nuovo")
        Me.ButtonFaseNuovo.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.dgvFasi)
        Me.GroupBox6.Location = New System.Drawing.Point(276, 9)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(623, 160)
        Me.GroupBox6.TabIndex = 34
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Fasi"
        '
        'dgvFasi
        '
        Me.dgvFasi.AllowUserToAddRows = False
        Me.dgvFasi.AllowUserToDeleteRows = False
        Me.dgvFasi.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.LightBlue
        Me.dgvFasi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvFasi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFasi.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvFasi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFasi.Location = New System.Drawing.Point(19, 24)
        Me.dgvFasi.MultiSelect = False
        Me.dgvFasi.Name = "dgvFasi"
        Me.dgvFasi.ReadOnly = True
        Me.dgvFasi.RowHeadersVisible = False
        Me.dgvFasi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFasi.Size = New System.Drawing.Size(587, 116)
        Me.dgvFasi.StandardTab = True
        Me.dgvFasi.TabIndex = 32
        Me.dgvFasi.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.dgvAttivitàFasi)
        Me.GroupBox5.Location = New System.Drawing.Point(14, 9)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(249, 160)
        Me.GroupBox5.TabIndex = 33
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ciclo Lavorativo/Attività"
        '
        'dgvAttivitàFasi
        '
        Me.dgvAttivitàFasi.AllowUserToAddRows = False
        Me.dgvAttivitàFasi.AllowUserToDeleteRows = False
        Me.dgvAttivitàFasi.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.LightBlue
        Me.dgvAttivitàFasi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvAttivitàFasi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttivitàFasi.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvAttivitàFasi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttivitàFasi.Location = New System.Drawing.Point(17, 24)
        Me.dgvAttivitàFasi.MultiSelect = False
        Me.dgvAttivitàFasi.Name = "dgvAttivitàFasi"
        Me.dgvAttivitàFasi.ReadOnly = True
        Me.dgvAttivitàFasi.RowHeadersVisible = False
        Me.dgvAttivitàFasi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAttivitàFasi.Size = New System.Drawing.Size(210, 116)
        Me.dgvAttivitàFasi.StandardTab = True
        Me.dgvAttivitàFasi.TabIndex = 31
        Me.dgvAttivitàFasi.TabStop = False
        '
        'PanelAttività
        '
        Me.PanelAttività.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelAttività.Controls.Add(Me.ButtonAttivitàCopia)
        Me.PanelAttività.Controls.Add(Me.ButtonAttivitàElimina)
        Me.PanelAttività.Controls.Add(Me.ButtonAttivitàAnnulla)
        Me.PanelAttività.Controls.Add(Me.ButtonAttivitàSalva)
        Me.PanelAttività.Controls.Add(Me.ButtonAttivitàModifica)
        Me.PanelAttività.Controls.Add(Me.ButtonAttivitàNuovo)
        Me.PanelAttività.Controls.Add(Me.GroupBoxAree)
        Me.PanelAttività.Controls.Add(Me.dgvAttività)
        Me.PanelAttività.Location = New System.Drawing.Point(0, 57)
        Me.PanelAttività.Name = "PanelAttività"
        Me.PanelAttività.Size = New System.Drawing.Size(914, 401)
        Me.PanelAttività.TabIndex = 10
        '
        'ButtonAttivitàCopia
        '
        Me.ButtonAttivitàCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttivitàCopia.Image = My.Resources.Resources.copia
        Me.ButtonAttivitàCopia.Location = New System.Drawing.Point(869, 216)
        Me.ButtonAttivitàCopia.Name = "ButtonAttivitàCopia"
        Me.ButtonAttivitàCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttivitàCopia.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonAttivitàCopia, "Duplica")
        Me.ButtonAttivitàCopia.UseVisualStyleBackColor = True
        '
        'ButtonAttivitàElimina
        '
        Me.ButtonAttivitàElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttivitàElimina.Enabled = False
        Me.ButtonAttivitàElimina.Image = My.Resources.Resources.elimina
        Me.ButtonAttivitàElimina.Location = New System.Drawing.Point(869, 359)
        Me.ButtonAttivitàElimina.Name = "ButtonAttivitàElimina"
        Me.ButtonAttivitàElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttivitàElimina.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.ButtonAttivitàElimina, "Elimina")
        Me.ButtonAttivitàElimina.UseVisualStyleBackColor = True
        '
        'ButtonAttivitàAnnulla
        '
        Me.ButtonAttivitàAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttivitàAnnulla.Enabled = False
        Me.ButtonAttivitàAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAttivitàAnnulla.Location = New System.Drawing.Point(869, 324)
        Me.ButtonAttivitàAnnulla.Name = "ButtonAttivitàAnnulla"
        Me.ButtonAttivitàAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttivitàAnnulla.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ButtonAttivitàAnnulla, "Annulla")
        Me.ButtonAttivitàAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonAttivitàSalva
        '
        Me.ButtonAttivitàSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttivitàSalva.Enabled = False
        Me.ButtonAttivitàSalva.Image = My.Resources.Resources.salva
        Me.ButtonAttivitàSalva.Location = New System.Drawing.Point(869, 288)
        Me.ButtonAttivitàSalva.Name = "ButtonAttivitàSalva"
        Me.ButtonAttivitàSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttivitàSalva.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonAttivitàSalva, "Salva")
        Me.ButtonAttivitàSalva.UseVisualStyleBackColor = True
        '
        'ButtonAttivitàModifica
        '
        Me.ButtonAttivitàModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttivitàModifica.Enabled = False
        Me.ButtonAttivitàModifica.Image = My.Resources.Resources.modifica
        Me.ButtonAttivitàModifica.Location = New System.Drawing.Point(869, 252)
        Me.ButtonAttivitàModifica.Name = "ButtonAttivitàModifica"
        Me.ButtonAttivitàModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttivitàModifica.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonAttivitàModifica, "Modifica")
        Me.ButtonAttivitàModifica.UseVisualStyleBackColor = True
        '
        'ButtonAttivitàNuovo
        '
        Me.ButtonAttivitàNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttivitàNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonAttivitàNuovo.Location = New System.Drawing.Point(869, 181)
        Me.ButtonAttivitàNuovo.Name = "ButtonAttivitàNuovo"
        Me.ButtonAttivitàNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttivitàNuovo.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonAttivitàNuovo, "Nuovo")
        Me.ButtonAttivitàNuovo.UseVisualStyleBackColor = True
        '
        'GroupBoxAree
        '
        Me.GroupBoxAree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAree.Controls.Add(Me.txtAttivitàNome)
        Me.GroupBoxAree.Controls.Add(Me.Label66)
        Me.GroupBoxAree.Controls.Add(Me.txtAttivitàDescrizione)
        Me.GroupBoxAree.Controls.Add(Me.Label21)
        Me.GroupBoxAree.Location = New System.Drawing.Point(14, 255)
        Me.GroupBoxAree.Name = "GroupBoxAree"
        Me.GroupBoxAree.Size = New System.Drawing.Size(838, 136)
        Me.GroupBoxAree.TabIndex = 1
        Me.GroupBoxAree.TabStop = False
        '
        'txtAttivitàNome
        '
        Me.txtAttivitàNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttivitàNome.Enabled = False
        Me.txtAttivitàNome.HandleApostrophe = True
        Me.txtAttivitàNome.Location = New System.Drawing.Point(147, 25)
        Me.txtAttivitàNome.Name = "txtAttivitàNome"
        Me.txtAttivitàNome.Size = New System.Drawing.Size(665, 20)
        Me.txtAttivitàNome.TabIndex = 1
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(13, 28)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(129, 13)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "Ciclo Lavorativo / Attività:"
        '
        'txtAttivitàDescrizione
        '
        Me.txtAttivitàDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttivitàDescrizione.Enabled = False
        Me.txtAttivitàDescrizione.HandleApostrophe = True
        Me.txtAttivitàDescrizione.Location = New System.Drawing.Point(147, 53)
        Me.txtAttivitàDescrizione.Multiline = True
        Me.txtAttivitàDescrizione.Name = "txtAttivitàDescrizione"
        Me.txtAttivitàDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAttivitàDescrizione.Size = New System.Drawing.Size(665, 67)
        Me.txtAttivitàDescrizione.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(13, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Descrizione:"
        '
        'dgvAttività
        '
        Me.dgvAttività.AllowUserToAddRows = False
        Me.dgvAttività.AllowUserToDeleteRows = False
        Me.dgvAttività.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.LightBlue
        Me.dgvAttività.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvAttività.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttività.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvAttività.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttività.Location = New System.Drawing.Point(14, 12)
        Me.dgvAttività.MultiSelect = False
        Me.dgvAttività.Name = "dgvAttività"
        Me.dgvAttività.ReadOnly = True
        Me.dgvAttività.RowHeadersVisible = False
        Me.dgvAttività.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAttività.Size = New System.Drawing.Size(885, 157)
        Me.dgvAttività.StandardTab = True
        Me.dgvAttività.TabIndex = 30
        Me.dgvAttività.TabStop = False
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(17, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(885, 2)
        Me.Label20.TabIndex = 9
        '
        'RadioButtonFasi
        '
        Me.RadioButtonFasi.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonFasi.Location = New System.Drawing.Point(181, 12)
        Me.RadioButtonFasi.Name = "RadioButtonFasi"
        Me.RadioButtonFasi.Size = New System.Drawing.Size(103, 30)
        Me.RadioButtonFasi.TabIndex = 8
        Me.RadioButtonFasi.Text = "&Fasi"
        Me.RadioButtonFasi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButtonFasi.UseVisualStyleBackColor = True
        '
        'RadioButtonPericoli
        '
        Me.RadioButtonPericoli.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPericoli.Location = New System.Drawing.Point(294, 12)
        Me.RadioButtonPericoli.Name = "RadioButtonPericoli"
        Me.RadioButtonPericoli.Size = New System.Drawing.Size(103, 30)
        Me.RadioButtonPericoli.TabIndex = 7
        Me.RadioButtonPericoli.Text = "&Valutazione"
        Me.RadioButtonPericoli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButtonPericoli.UseVisualStyleBackColor = True
        '
        'RadioButtonAttività
        '
        Me.RadioButtonAttività.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonAttività.Checked = True
        Me.RadioButtonAttività.Location = New System.Drawing.Point(17, 12)
        Me.RadioButtonAttività.Name = "RadioButtonAttività"
        Me.RadioButtonAttività.Size = New System.Drawing.Size(155, 30)
        Me.RadioButtonAttività.TabIndex = 5
        Me.RadioButtonAttività.TabStop = True
        Me.RadioButtonAttività.Text = "&Ciclo Lavorativo / Attività"
        Me.RadioButtonAttività.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButtonAttività.UseVisualStyleBackColor = True
        '
        'TabPageAree
        '
        Me.TabPageAree.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAree.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAree.Name = "TabPageAree"
        Me.TabPageAree.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAree.Size = New System.Drawing.Size(920, 458)
        Me.TabPageAree.TabIndex = 2
        Me.TabPageAree.Text = "Ambienti di lavoro"
        '
        'TabPageAttrezzature
        '
        Me.TabPageAttrezzature.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAttrezzature.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAttrezzature.Name = "TabPageAttrezzature"
        Me.TabPageAttrezzature.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAttrezzature.Size = New System.Drawing.Size(920, 458)
        Me.TabPageAttrezzature.TabIndex = 3
        Me.TabPageAttrezzature.Text = "Attrezzature di Lavoro"
        '
        'TabPageMaterie
        '
        Me.TabPageMaterie.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageMaterie.Location = New System.Drawing.Point(4, 25)
        Me.TabPageMaterie.Name = "TabPageMaterie"
        Me.TabPageMaterie.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMaterie.Size = New System.Drawing.Size(920, 458)
        Me.TabPageMaterie.TabIndex = 4
        Me.TabPageMaterie.Text = "Materiali e Sostanze"
        '
        'TabPageMansioni
        '
        Me.TabPageMansioni.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageMansioni.Location = New System.Drawing.Point(4, 25)
        Me.TabPageMansioni.Name = "TabPageMansioni"
        Me.TabPageMansioni.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMansioni.Size = New System.Drawing.Size(920, 458)
        Me.TabPageMansioni.TabIndex = 6
        Me.TabPageMansioni.Text = "Mansioni/Postazioni"
        '
        'TabPageDipendenti
        '
        Me.TabPageDipendenti.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDipendenti.Controls.Add(Me.LabelNumLavo)
        Me.TabPageDipendenti.Controls.Add(Me.ButtonLavoratoreCopia)
        Me.TabPageDipendenti.Controls.Add(Me.ButtonLavoratoreElimina)
        Me.TabPageDipendenti.Controls.Add(Me.ButtonLavoratoreAnnulla)
        Me.TabPageDipendenti.Controls.Add(Me.ButtonLavoratoreSalva)
        Me.TabPageDipendenti.Controls.Add(Me.ButtonLavoratoreModifica)
        Me.TabPageDipendenti.Controls.Add(Me.ButtonLavoratoreNuovo)
        Me.TabPageDipendenti.Controls.Add(Me.TabControl2)
        Me.TabPageDipendenti.Controls.Add(Me.dgvLavoratori)
        Me.TabPageDipendenti.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDipendenti.Name = "TabPageDipendenti"
        Me.TabPageDipendenti.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDipendenti.Size = New System.Drawing.Size(920, 458)
        Me.TabPageDipendenti.TabIndex = 5
        Me.TabPageDipendenti.Text = "Lavoratori"
        '
        'LabelNumLavo
        '
        Me.LabelNumLavo.Location = New System.Drawing.Point(645, 203)
        Me.LabelNumLavo.Name = "LabelNumLavo"
        Me.LabelNumLavo.Size = New System.Drawing.Size(255, 23)
        Me.LabelNumLavo.TabIndex = 32
        Me.LabelNumLavo.Text = "Totale: 0"
        Me.LabelNumLavo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonLavoratoreCopia
        '
        Me.ButtonLavoratoreCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLavoratoreCopia.Enabled = False
        Me.ButtonLavoratoreCopia.Image = My.Resources.Resources.copia
        Me.ButtonLavoratoreCopia.Location = New System.Drawing.Point(870, 274)
        Me.ButtonLavoratoreCopia.Name = "ButtonLavoratoreCopia"
        Me.ButtonLavoratoreCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonLavoratoreCopia.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.ButtonLavoratoreCopia, "Duplica")
        Me.ButtonLavoratoreCopia.UseVisualStyleBackColor = True
        '
        'ButtonLavoratoreElimina
        '
        Me.ButtonLavoratoreElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLavoratoreElimina.Enabled = False
        Me.ButtonLavoratoreElimina.Image = My.Resources.Resources.elimina
        Me.ButtonLavoratoreElimina.Location = New System.Drawing.Point(870, 417)
        Me.ButtonLavoratoreElimina.Name = "ButtonLavoratoreElimina"
        Me.ButtonLavoratoreElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonLavoratoreElimina.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.ButtonLavoratoreElimina, "Elimina")
        Me.ButtonLavoratoreElimina.UseVisualStyleBackColor = True
        '
        'ButtonLavoratoreAnnulla
        '
        Me.ButtonLavoratoreAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLavoratoreAnnulla.Enabled = False
        Me.ButtonLavoratoreAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonLavoratoreAnnulla.Location = New System.Drawing.Point(870, 381)
        Me.ButtonLavoratoreAnnulla.Name = "ButtonLavoratoreAnnulla"
        Me.ButtonLavoratoreAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonLavoratoreAnnulla.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ButtonLavoratoreAnnulla, "Annulla")
        Me.ButtonLavoratoreAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonLavoratoreSalva
        '
        Me.ButtonLavoratoreSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLavoratoreSalva.Enabled = False
        Me.ButtonLavoratoreSalva.Image = My.Resources.Resources.salva
        Me.ButtonLavoratoreSalva.Location = New System.Drawing.Point(870, 345)
        Me.ButtonLavoratoreSalva.Name = "ButtonLavoratoreSalva"
        Me.ButtonLavoratoreSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonLavoratoreSalva.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.ButtonLavoratoreSalva, "Salva")
        Me.ButtonLavoratoreSalva.UseVisualStyleBackColor = True
        '
        'ButtonLavoratoreModifica
        '
        Me.ButtonLavoratoreModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLavoratoreModifica.Enabled = False
        Me.ButtonLavoratoreModifica.Image = My.Resources.Resources.modifica
        Me.ButtonLavoratoreModifica.Location = New System.Drawing.Point(870, 309)
        Me.ButtonLavoratoreModifica.Name = "ButtonLavoratoreModifica"
        Me.ButtonLavoratoreModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonLavoratoreModifica.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.ButtonLavoratoreModifica, "Modifica")
        Me.ButtonLavoratoreModifica.UseVisualStyleBackColor = True
        '
        'ButtonLavoratoreNuovo
        '
        Me.ButtonLavoratoreNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLavoratoreNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonLavoratoreNuovo.Location = New System.Drawing.Point(870, 238)
        Me.ButtonLavoratoreNuovo.Name = "ButtonLavoratoreNuovo"
        Me.ButtonLavoratoreNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonLavoratoreNuovo.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ButtonLavoratoreNuovo, "Nuovo")
        Me.ButtonLavoratoreNuovo.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(15, 213)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(836, 234)
        Me.TabControl2.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.labelDatore)
        Me.TabPage1.Controls.Add(Me.txtLavoratoreMansioniCod)
        Me.TabPage1.Controls.Add(Me.txtLavoratoreMansioni)
        Me.TabPage1.Controls.Add(Me.ButtonAggiungiMansioni)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.cmbLavoratoreContratto)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.cmbLavoratoreCittadinanza)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.chkLavoratoreGravidanza)
        Me.TabPage1.Controls.Add(Me.cmbLavoratoreSesso)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtLavoratoreDataNascita)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtLavoratoreLuogoNascita)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtLavoratoreAnag)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(828, 208)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati Anagrafici"
        '
        'labelDatore
        '
        Me.labelDatore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelDatore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelDatore.Location = New System.Drawing.Point(701, 17)
        Me.labelDatore.Name = "labelDatore"
        Me.labelDatore.Size = New System.Drawing.Size(109, 20)
        Me.labelDatore.TabIndex = 27
        Me.labelDatore.Text = "Datore di Lavoro"
        Me.labelDatore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLavoratoreMansioniCod
        '
        Me.txtLavoratoreMansioniCod.Location = New System.Drawing.Point(66, 46)
        Me.txtLavoratoreMansioniCod.Name = "txtLavoratoreMansioniCod"
        Me.txtLavoratoreMansioniCod.Size = New System.Drawing.Size(42, 20)
        Me.txtLavoratoreMansioniCod.TabIndex = 26
        Me.txtLavoratoreMansioniCod.Visible = False
        '
        'txtLavoratoreMansioni
        '
        Me.txtLavoratoreMansioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreMansioni.Enabled = False
        Me.txtLavoratoreMansioni.HandleApostrophe = True
        Me.txtLavoratoreMansioni.Location = New System.Drawing.Point(114, 46)
        Me.txtLavoratoreMansioni.MaxLength = 255
        Me.txtLavoratoreMansioni.Name = "txtLavoratoreMansioni"
        Me.txtLavoratoreMansioni.Size = New System.Drawing.Size(670, 20)
        Me.txtLavoratoreMansioni.TabIndex = 25
        '
        'ButtonAggiungiMansioni
        '
        Me.ButtonAggiungiMansioni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAggiungiMansioni.Enabled = False
        Me.ButtonAggiungiMansioni.FlatAppearance.BorderSize = 0
        Me.ButtonAggiungiMansioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAggiungiMansioni.Image = My.Resources.Resources.aggiungi
        Me.ButtonAggiungiMansioni.Location = New System.Drawing.Point(790, 45)
        Me.ButtonAggiungiMansioni.Name = "ButtonAggiungiMansioni"
        Me.ButtonAggiungiMansioni.Size = New System.Drawing.Size(20, 20)
        Me.ButtonAggiungiMansioni.TabIndex = 3
        Me.ButtonAggiungiMansioni.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonAggiungiMansioni, "Aggiungi una mansione")
        Me.ButtonAggiungiMansioni.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmbLavoratoreItalianoParl, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbLavoratoreItalianoScri, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 3, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(13, 137)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(800, 26)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'cmbLavoratoreItalianoParl
        '
        Me.cmbLavoratoreItalianoParl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbLavoratoreItalianoParl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLavoratoreItalianoParl.Enabled = False
        Me.cmbLavoratoreItalianoParl.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbLavoratoreItalianoParl.FormattingEnabled = True
        Me.cmbLavoratoreItalianoParl.Items.AddRange(New Object() {"", "Nessuna", "Scarsa", "Mediocre", "Sufficiente", "Buona", "Madrelingua"})
        Me.cmbLavoratoreItalianoParl.Location = New System.Drawing.Point(203, 3)
        Me.cmbLavoratoreItalianoParl.Name = "cmbLavoratoreItalianoParl"
        Me.cmbLavoratoreItalianoParl.Size = New System.Drawing.Size(169, 21)
        Me.cmbLavoratoreItalianoParl.TabIndex = 10
        '
        'cmbLavoratoreItalianoScri
        '
        Me.cmbLavoratoreItalianoScri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbLavoratoreItalianoScri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLavoratoreItalianoScri.Enabled = False
        Me.cmbLavoratoreItalianoScri.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbLavoratoreItalianoScri.FormattingEnabled = True
        Me.cmbLavoratoreItalianoScri.Items.AddRange(New Object() {"", "Nessuna", "Scarsa", "Mediocre", "Sufficiente", "Buona", "Madrelingua"})
        Me.cmbLavoratoreItalianoScri.Location = New System.Drawing.Point(628, 3)
        Me.cmbLavoratoreItalianoScri.Name = "cmbLavoratoreItalianoScri"
        Me.cmbLavoratoreItalianoScri.Size = New System.Drawing.Size(169, 21)
        Me.cmbLavoratoreItalianoScri.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(194, 20)
        Me.Panel1.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(0, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(180, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Comprensione lingua Italiana parlata:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(428, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(194, 20)
        Me.Panel2.TabIndex = 25
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(0, 3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(176, 13)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "Comprensione lingua Italiana scritta:"
        '
        'cmbLavoratoreContratto
        '
        Me.cmbLavoratoreContratto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLavoratoreContratto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLavoratoreContratto.Enabled = False
        Me.cmbLavoratoreContratto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbLavoratoreContratto.FormattingEnabled = True
        Me.cmbLavoratoreContratto.Location = New System.Drawing.Point(216, 169)
        Me.cmbLavoratoreContratto.Name = "cmbLavoratoreContratto"
        Me.cmbLavoratoreContratto.Size = New System.Drawing.Size(594, 21)
        Me.cmbLavoratoreContratto.TabIndex = 12
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(15, 172)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 13)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "Tipologia contrattuale:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(16, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Mansione:"
        '
        'cmbLavoratoreCittadinanza
        '
        Me.cmbLavoratoreCittadinanza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLavoratoreCittadinanza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbLavoratoreCittadinanza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLavoratoreCittadinanza.Enabled = False
        Me.cmbLavoratoreCittadinanza.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbLavoratoreCittadinanza.FormattingEnabled = True
        Me.cmbLavoratoreCittadinanza.Location = New System.Drawing.Point(441, 104)
        Me.cmbLavoratoreCittadinanza.Name = "cmbLavoratoreCittadinanza"
        Me.cmbLavoratoreCittadinanza.Size = New System.Drawing.Size(369, 21)
        Me.cmbLavoratoreCittadinanza.TabIndex = 8
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(360, 107)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(68, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "Cittadinanza:"
        '
        'chkLavoratoreGravidanza
        '
        Me.chkLavoratoreGravidanza.AutoSize = True
        Me.chkLavoratoreGravidanza.Enabled = False
        Me.chkLavoratoreGravidanza.Location = New System.Drawing.Point(216, 106)
        Me.chkLavoratoreGravidanza.Name = "chkLavoratoreGravidanza"
        Me.chkLavoratoreGravidanza.Size = New System.Drawing.Size(117, 17)
        Me.chkLavoratoreGravidanza.TabIndex = 7
        Me.chkLavoratoreGravidanza.Text = "Stato di gravidanza"
        Me.chkLavoratoreGravidanza.UseVisualStyleBackColor = True
        '
        'cmbLavoratoreSesso
        '
        Me.cmbLavoratoreSesso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLavoratoreSesso.Enabled = False
        Me.cmbLavoratoreSesso.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbLavoratoreSesso.FormattingEnabled = True
        Me.cmbLavoratoreSesso.Items.AddRange(New Object() {"", "Uomo", "Donna"})
        Me.cmbLavoratoreSesso.Location = New System.Drawing.Point(114, 104)
        Me.cmbLavoratoreSesso.Name = "cmbLavoratoreSesso"
        Me.cmbLavoratoreSesso.Size = New System.Drawing.Size(79, 21)
        Me.cmbLavoratoreSesso.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(15, 107)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 13)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "Genere:"
        '
        'txtLavoratoreDataNascita
        '
        Me.txtLavoratoreDataNascita.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreDataNascita.Enabled = False
        Me.txtLavoratoreDataNascita.Location = New System.Drawing.Point(722, 75)
        Me.txtLavoratoreDataNascita.Name = "txtLavoratoreDataNascita"
        Me.txtLavoratoreDataNascita.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreDataNascita.TabIndex = 5
        Me.txtLavoratoreDataNascita.Value = New Date(CType(0, Long))
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(623, 78)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Data di nascita:"
        '
        'txtLavoratoreLuogoNascita
        '
        Me.txtLavoratoreLuogoNascita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreLuogoNascita.Enabled = False
        Me.txtLavoratoreLuogoNascita.HandleApostrophe = True
        Me.txtLavoratoreLuogoNascita.Location = New System.Drawing.Point(114, 75)
        Me.txtLavoratoreLuogoNascita.MaxLength = 255
        Me.txtLavoratoreLuogoNascita.Name = "txtLavoratoreLuogoNascita"
        Me.txtLavoratoreLuogoNascita.Size = New System.Drawing.Size(490, 20)
        Me.txtLavoratoreLuogoNascita.TabIndex = 4
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 78)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 13)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Luogo di nascita:"
        '
        'txtLavoratoreAnag
        '
        Me.txtLavoratoreAnag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreAnag.BackColor = System.Drawing.Color.LightBlue
        Me.txtLavoratoreAnag.Enabled = False
        Me.txtLavoratoreAnag.HandleApostrophe = True
        Me.txtLavoratoreAnag.Location = New System.Drawing.Point(114, 17)
        Me.txtLavoratoreAnag.MaxLength = 255
        Me.txtLavoratoreAnag.Name = "txtLavoratoreAnag"
        Me.txtLavoratoreAnag.Size = New System.Drawing.Size(581, 20)
        Me.txtLavoratoreAnag.TabIndex = 1
    End Sub

End Class

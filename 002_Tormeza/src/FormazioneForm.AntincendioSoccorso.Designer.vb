Partial Class FormazioneForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(900, 516)
        Me.TableLayoutPanel6.TabIndex = 3
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.txtAIDataFine)
        Me.Panel11.Controls.Add(Me.txtAIDataInizio)
        Me.Panel11.Controls.Add(Me.Label89)
        Me.Panel11.Controls.Add(Me.Label90)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(436, 39)
        Me.Panel11.TabIndex = 1
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(221, 12)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(56, 13)
        Me.Label89.TabIndex = 4
        Me.Label89.Text = "Data Fine:"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(14, 13)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(60, 13)
        Me.Label90.TabIndex = 3
        Me.Label90.Text = "Data Inizio:"
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.txtRespCittaAI)
        Me.GroupBox52.Controls.Add(Me.txtRespIndAI)
        Me.GroupBox52.Controls.Add(Me.Label91)
        Me.GroupBox52.Controls.Add(Me.Label92)
        Me.GroupBox52.Controls.Add(Me.txtRespDescrAI)
        Me.GroupBox52.Controls.Add(Me.Label93)
        Me.GroupBox52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox52.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox52.TabIndex = 3
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "Responsabile progetto formativo"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(14, 70)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(31, 13)
        Me.Label91.TabIndex = 3
        Me.Label91.Text = "Città:"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(14, 45)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(48, 13)
        Me.Label92.TabIndex = 2
        Me.Label92.Text = "Indirizzo:"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(14, 21)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(65, 13)
        Me.Label93.TabIndex = 0
        Me.Label93.Text = "Descrizione:"
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.txtDoc1CittàAI)
        Me.GroupBox53.Controls.Add(Me.txtDoc1IndAI)
        Me.GroupBox53.Controls.Add(Me.Label94)
        Me.GroupBox53.Controls.Add(Me.Label95)
        Me.GroupBox53.Controls.Add(Me.txtDoc1DescrAI)
        Me.GroupBox53.Controls.Add(Me.Label96)
        Me.GroupBox53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox53.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox53.TabIndex = 5
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "Docente 1"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(14, 70)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(31, 13)
        Me.Label94.TabIndex = 3
        Me.Label94.Text = "Città:"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(14, 45)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(48, 13)
        Me.Label95.TabIndex = 2
        Me.Label95.Text = "Indirizzo:"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(14, 21)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(65, 13)
        Me.Label96.TabIndex = 0
        Me.Label96.Text = "Descrizione:"
        '
        'GroupBox57
        '
        Me.GroupBox57.Controls.Add(Me.txtDoc2CittàAI)
        Me.GroupBox57.Controls.Add(Me.txtDoc2IndAI)
        Me.GroupBox57.Controls.Add(Me.Label100)
        Me.GroupBox57.Controls.Add(Me.Label101)
        Me.GroupBox57.Controls.Add(Me.txtDoc2DescrAI)
        Me.GroupBox57.Controls.Add(Me.Label102)
        Me.GroupBox57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox57.Location = New System.Drawing.Point(460, 150)
        Me.GroupBox57.Name = "GroupBox57"
        Me.GroupBox57.Size = New System.Drawing.Size(437, 96)
        Me.GroupBox57.TabIndex = 6
        Me.GroupBox57.TabStop = False
        Me.GroupBox57.Text = "Docente 2"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(14, 70)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(31, 13)
        Me.Label100.TabIndex = 3
        Me.Label100.Text = "Città:"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(14, 45)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(48, 13)
        Me.Label101.TabIndex = 2
        Me.Label101.Text = "Indirizzo:"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(14, 21)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(65, 13)
        Me.Label102.TabIndex = 0
        Me.Label102.Text = "Descrizione:"
        '
        'GroupBox58
        '
        Me.GroupBox58.Controls.Add(Me.chkSelTuttiAI)
        Me.GroupBox58.Controls.Add(Me.chkListAI)
        Me.GroupBox58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox58.Location = New System.Drawing.Point(460, 252)
        Me.GroupBox58.Name = "GroupBox58"
        Me.GroupBox58.Padding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.GroupBox58.Size = New System.Drawing.Size(437, 261)
        Me.GroupBox58.TabIndex = 9
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = "Addetti al servizio antincendio e evacuazione"
        '
        'chkSelTuttiAI
        '
        Me.chkSelTuttiAI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelTuttiAI.AutoSize = True
        Me.chkSelTuttiAI.Location = New System.Drawing.Point(17, 231)
        Me.chkSelTuttiAI.Name = "chkSelTuttiAI"
        Me.chkSelTuttiAI.Size = New System.Drawing.Size(92, 17)
        Me.chkSelTuttiAI.TabIndex = 1
        Me.chkSelTuttiAI.Text = "Seleziona tutti"
        Me.chkSelTuttiAI.UseVisualStyleBackColor = True
        '
        'chkListAI
        '
        Me.chkListAI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkListAI.CheckOnClick = True
        Me.chkListAI.FormattingEnabled = True
        Me.chkListAI.Location = New System.Drawing.Point(17, 21)
        Me.chkListAI.Name = "chkListAI"
        Me.chkListAI.Size = New System.Drawing.Size(404, 199)
        Me.chkListAI.TabIndex = 0
        Me.chkListAI.TabStop = False
        '
        'GroupBox59
        '
        Me.GroupBox59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox59.Controls.Add(Me.radioBassoAI)
        Me.GroupBox59.Controls.Add(Me.radioMedioAI)
        Me.GroupBox59.Controls.Add(Me.radioAltoAI)
        Me.GroupBox59.Location = New System.Drawing.Point(3, 252)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(436, 70)
        Me.GroupBox59.TabIndex = 7
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "Livello di rischio"
        '
        'radioBassoAI
        '
        Me.radioBassoAI.AutoSize = True
        Me.radioBassoAI.Checked = True
        Me.radioBassoAI.Location = New System.Drawing.Point(183, 32)
        Me.radioBassoAI.Name = "radioBassoAI"
        Me.radioBassoAI.Size = New System.Drawing.Size(54, 17)
        Me.radioBassoAI.TabIndex = 2
        Me.radioBassoAI.TabStop = True
        Me.radioBassoAI.Text = "Basso"
        Me.radioBassoAI.UseVisualStyleBackColor = True
        '
        'radioMedioAI
        '
        Me.radioMedioAI.AutoSize = True
        Me.radioMedioAI.Location = New System.Drawing.Point(95, 32)
        Me.radioMedioAI.Name = "radioMedioAI"
        Me.radioMedioAI.Size = New System.Drawing.Size(54, 17)
        Me.radioMedioAI.TabIndex = 1
        Me.radioMedioAI.Text = "Medio"
        Me.radioMedioAI.UseVisualStyleBackColor = True
        '
        'radioAltoAI
        '
        Me.radioAltoAI.AutoSize = True
        Me.radioAltoAI.Location = New System.Drawing.Point(17, 32)
        Me.radioAltoAI.Name = "radioAltoAI"
        Me.radioAltoAI.Size = New System.Drawing.Size(43, 17)
        Me.radioAltoAI.TabIndex = 0
        Me.radioAltoAI.Text = "Alto"
        Me.radioAltoAI.UseVisualStyleBackColor = True
        '
        'TabPageProntoSoccorso
        '
        Me.TabPageProntoSoccorso.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageProntoSoccorso.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPageProntoSoccorso.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProntoSoccorso.Name = "TabPageProntoSoccorso"
        Me.TabPageProntoSoccorso.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageProntoSoccorso.Size = New System.Drawing.Size(920, 534)
        Me.TabPageProntoSoccorso.TabIndex = 6
        Me.TabPageProntoSoccorso.Text = "Addetti al servizio di primo soccorso"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox60, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel12, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox51, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox54, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox55, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupBox56, 2, 3)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(900, 516)
        Me.TableLayoutPanel7.TabIndex = 4
        '
        'GroupBox60
        '
        Me.GroupBox60.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox60.Controls.Add(Me.radioGruCPS)
        Me.GroupBox60.Controls.Add(Me.radioGruBPS)
        Me.GroupBox60.Controls.Add(Me.radioGruAPS)
        Me.GroupBox60.Location = New System.Drawing.Point(3, 252)
        Me.GroupBox60.Name = "GroupBox60"
        Me.GroupBox60.Size = New System.Drawing.Size(436, 70)
        Me.GroupBox60.TabIndex = 7
        Me.GroupBox60.TabStop = False
        Me.GroupBox60.Text = "Gruppo Aziende"
        '
        'radioGruCPS
        '
        Me.radioGruCPS.AutoSize = True
        Me.radioGruCPS.Location = New System.Drawing.Point(194, 32)
        Me.radioGruCPS.Name = "radioGruCPS"
        Me.radioGruCPS.Size = New System.Drawing.Size(70, 17)
        Me.radioGruCPS.TabIndex = 2
        Me.radioGruCPS.Text = "Gruppo C"
        Me.radioGruCPS.UseVisualStyleBackColor = True
        '
        'radioGruBPS
        '
        Me.radioGruBPS.AutoSize = True
        Me.radioGruBPS.Checked = True
        Me.radioGruBPS.Location = New System.Drawing.Point(108, 32)
        Me.radioGruBPS.Name = "radioGruBPS"
        Me.radioGruBPS.Size = New System.Drawing.Size(70, 17)
        Me.radioGruBPS.TabIndex = 1
        Me.radioGruBPS.TabStop = True
        Me.radioGruBPS.Text = "Gruppo B"
        Me.radioGruBPS.UseVisualStyleBackColor = True
        '
        'radioGruAPS
        '
        Me.radioGruAPS.AutoSize = True
        Me.radioGruAPS.Location = New System.Drawing.Point(17, 32)
        Me.radioGruAPS.Name = "radioGruAPS"
        Me.radioGruAPS.Size = New System.Drawing.Size(70, 17)
        Me.radioGruAPS.TabIndex = 0
        Me.radioGruAPS.Text = "Gruppo A"
        Me.radioGruAPS.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.txtPSDataFine)
        Me.Panel12.Controls.Add(Me.txtPSDataInizio)
        Me.Panel12.Controls.Add(Me.Label86)
        Me.Panel12.Controls.Add(Me.Label87)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(436, 39)
        Me.Panel12.TabIndex = 1
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(221, 12)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(56, 13)
        Me.Label86.TabIndex = 4
        Me.Label86.Text = "Data Fine:"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(14, 13)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(60, 13)
        Me.Label87.TabIndex = 3
        Me.Label87.Text = "Data Inizio:"
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.txtRespCittaPS)
        Me.GroupBox51.Controls.Add(Me.txtRespIndPS)
        Me.GroupBox51.Controls.Add(Me.Label88)
        Me.GroupBox51.Controls.Add(Me.Label97)
        Me.GroupBox51.Controls.Add(Me.txtRespDescrPS)
        Me.GroupBox51.Controls.Add(Me.Label98)
        Me.GroupBox51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox51.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox51.TabIndex = 3
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "Responsabile progetto formativo"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(14, 70)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(31, 13)
        Me.Label88.TabIndex = 3
        Me.Label88.Text = "Città:"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(14, 45)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(48, 13)
        Me.Label97.TabIndex = 2
        Me.Label97.Text = "Indirizzo:"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(14, 21)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(65, 13)
        Me.Label98.TabIndex = 0
        Me.Label98.Text = "Descrizione:"
        '
        'GroupBox54
        '
        Me.GroupBox54.Controls.Add(Me.txtDoc1CittàPS)
        Me.GroupBox54.Controls.Add(Me.txtDoc1IndPS)
        Me.GroupBox54.Controls.Add(Me.Label99)
        Me.GroupBox54.Controls.Add(Me.Label103)
        Me.GroupBox54.Controls.Add(Me.txtDoc1DescrPS)
        Me.GroupBox54.Controls.Add(Me.Label104)
        Me.GroupBox54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox54.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox54.TabIndex = 5
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "Docente 1"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(14, 70)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(31, 13)
        Me.Label99.TabIndex = 3
        Me.Label99.Text = "Città:"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(14, 45)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(48, 13)
        Me.Label103.TabIndex = 2
        Me.Label103.Text = "Indirizzo:"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(14, 21)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(65, 13)
        Me.Label104.TabIndex = 0
        Me.Label104.Text = "Descrizione:"
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.txtDoc2CittàPS)
        Me.GroupBox55.Controls.Add(Me.txtDoc2IndPS)
        Me.GroupBox55.Controls.Add(Me.Label105)
        Me.GroupBox55.Controls.Add(Me.Label106)
        Me.GroupBox55.Controls.Add(Me.txtDoc2DescrPS)
        Me.GroupBox55.Controls.Add(Me.Label107)
        Me.GroupBox55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox55.Location = New System.Drawing.Point(460, 150)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(437, 96)
        Me.GroupBox55.TabIndex = 6
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Docente 2"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(14, 70)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(31, 13)
        Me.Label105.TabIndex = 3
        Me.Label105.Text = "Città:"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(14, 45)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(48, 13)
        Me.Label106.TabIndex = 2
        Me.Label106.Text = "Indirizzo:"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(14, 21)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(65, 13)
        Me.Label107.TabIndex = 0
        Me.Label107.Text = "Descrizione:"
        '
        'GroupBox56
        '
        Me.GroupBox56.Controls.Add(Me.chkSelTuttiPS)
        Me.GroupBox56.Controls.Add(Me.chkListPS)
        Me.GroupBox56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox56.Location = New System.Drawing.Point(460, 252)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Padding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.GroupBox56.Size = New System.Drawing.Size(437, 261)
        Me.GroupBox56.TabIndex = 9
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "Addetti al servizio di primo soccorso"
        '
        'chkSelTuttiPS
        '
        Me.chkSelTuttiPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelTuttiPS.AutoSize = True
        Me.chkSelTuttiPS.Location = New System.Drawing.Point(17, 231)
        Me.chkSelTuttiPS.Name = "chkSelTuttiPS"
        Me.chkSelTuttiPS.Size = New System.Drawing.Size(92, 17)
        Me.chkSelTuttiPS.TabIndex = 1
        Me.chkSelTuttiPS.Text = "Seleziona tutti"
        Me.chkSelTuttiPS.UseVisualStyleBackColor = True
        '
        'chkListPS
        '
        Me.chkListPS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkListPS.CheckOnClick = True
        Me.chkListPS.FormattingEnabled = True
        Me.chkListPS.Location = New System.Drawing.Point(17, 21)
        Me.chkListPS.Name = "chkListPS"
        Me.chkListPS.Size = New System.Drawing.Size(404, 199)
        Me.chkListPS.TabIndex = 0
        Me.chkListPS.TabStop = False
        '
        'ButtonCompila
        '
        Me.ButtonCompila.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCompila.Image = My.Resources.Resources.genera
        Me.ButtonCompila.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonCompila.Location = New System.Drawing.Point(12, 581)
        Me.ButtonCompila.Name = "ButtonCompila"
        Me.ButtonCompila.Size = New System.Drawing.Size(103, 30)
        Me.ButtonCompila.TabIndex = 10
        Me.ButtonCompila.Text = "&Compila"
        Me.ButtonCompila.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'txtOrgParCittaDir
        '
        Me.txtOrgParCittaDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParCittaDir.HandleApostrophe = True
        Me.txtOrgParCittaDir.Location = New System.Drawing.Point(95, 67)
        Me.txtOrgParCittaDir.MaxLength = 255
        Me.txtOrgParCittaDir.Name = "txtOrgParCittaDir"
        Me.txtOrgParCittaDir.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParCittaDir.TabIndex = 6
        '
        'txtOrgParIndDir
        '
        Me.txtOrgParIndDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParIndDir.HandleApostrophe = True
        Me.txtOrgParIndDir.Location = New System.Drawing.Point(95, 42)
        Me.txtOrgParIndDir.MaxLength = 255
        Me.txtOrgParIndDir.Name = "txtOrgParIndDir"
        Me.txtOrgParIndDir.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParIndDir.TabIndex = 5
        '
        'txtOrgParDescrDir
        '
        Me.txtOrgParDescrDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParDescrDir.HandleApostrophe = True
        Me.txtOrgParDescrDir.Location = New System.Drawing.Point(95, 18)
        Me.txtOrgParDescrDir.MaxLength = 255
        Me.txtOrgParDescrDir.Name = "txtOrgParDescrDir"
        Me.txtOrgParDescrDir.Size = New System.Drawing.Size(270, 20)
        Me.txtOrgParDescrDir.TabIndex = 3
        '
        'txtDirDataFine
        '
        Me.txtDirDataFine.Location = New System.Drawing.Point(302, 9)
        Me.txtDirDataFine.Name = "txtDirDataFine"
        Me.txtDirDataFine.Size = New System.Drawing.Size(88, 20)
        Me.txtDirDataFine.TabIndex = 2
        Me.txtDirDataFine.Value = New Date(0)
        '
        'txtDirDataInizio
        '
        Me.txtDirDataInizio.Location = New System.Drawing.Point(95, 9)
        Me.txtDirDataInizio.Name = "txtDirDataInizio"
        Me.txtDirDataInizio.Size = New System.Drawing.Size(88, 20)
        Me.txtDirDataInizio.TabIndex = 1
        Me.txtDirDataInizio.Value = New Date(0)
        '
        'txtRespCittaDir
        '
        Me.txtRespCittaDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespCittaDir.HandleApostrophe = True
        Me.txtRespCittaDir.Location = New System.Drawing.Point(95, 67)
        Me.txtRespCittaDir.MaxLength = 255
        Me.txtRespCittaDir.Name = "txtRespCittaDir"
        Me.txtRespCittaDir.Size = New System.Drawing.Size(328, 20)
        Me.txtRespCittaDir.TabIndex = 9
        '
        'txtRespIndDir
        '
        Me.txtRespIndDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespIndDir.HandleApostrophe = True
        Me.txtRespIndDir.Location = New System.Drawing.Point(95, 42)
        Me.txtRespIndDir.MaxLength = 255
        Me.txtRespIndDir.Name = "txtRespIndDir"
        Me.txtRespIndDir.Size = New System.Drawing.Size(328, 20)
        Me.txtRespIndDir.TabIndex = 8
        '
        'txtRespDescrDir
        '
        Me.txtRespDescrDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespDescrDir.HandleApostrophe = True
        Me.txtRespDescrDir.Location = New System.Drawing.Point(95, 18)
        Me.txtRespDescrDir.MaxLength = 255
        Me.txtRespDescrDir.Name = "txtRespDescrDir"
        Me.txtRespDescrDir.Size = New System.Drawing.Size(328, 20)
        Me.txtRespDescrDir.TabIndex = 7
        '
        'txtDoc1CittàDir
        '
        Me.txtDoc1CittàDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1CittàDir.HandleApostrophe = True
        Me.txtDoc1CittàDir.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc1CittàDir.MaxLength = 255
        Me.txtDoc1CittàDir.Name = "txtDoc1CittàDir"
        Me.txtDoc1CittàDir.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1CittàDir.TabIndex = 17
        '
        'txtDoc1IndDir
        '
        Me.txtDoc1IndDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1IndDir.HandleApostrophe = True
        Me.txtDoc1IndDir.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc1IndDir.MaxLength = 255
        Me.txtDoc1IndDir.Name = "txtDoc1IndDir"
        Me.txtDoc1IndDir.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1IndDir.TabIndex = 16
        '
        'txtDoc1DescrDir
        '
        Me.txtDoc1DescrDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1DescrDir.HandleApostrophe = True
        Me.txtDoc1DescrDir.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc1DescrDir.MaxLength = 255
        Me.txtDoc1DescrDir.Name = "txtDoc1DescrDir"
        Me.txtDoc1DescrDir.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1DescrDir.TabIndex = 15
        '
        'txtSoggOrgCittaDir
        '
        Me.txtSoggOrgCittaDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgCittaDir.HandleApostrophe = True
        Me.txtSoggOrgCittaDir.Location = New System.Drawing.Point(95, 67)
        Me.txtSoggOrgCittaDir.MaxLength = 255
        Me.txtSoggOrgCittaDir.Name = "txtSoggOrgCittaDir"
        Me.txtSoggOrgCittaDir.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgCittaDir.TabIndex = 12
        '
        'txtSoggOrgIndDir
        '
        Me.txtSoggOrgIndDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgIndDir.HandleApostrophe = True
        Me.txtSoggOrgIndDir.Location = New System.Drawing.Point(95, 42)
        Me.txtSoggOrgIndDir.MaxLength = 255
        Me.txtSoggOrgIndDir.Name = "txtSoggOrgIndDir"
        Me.txtSoggOrgIndDir.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgIndDir.TabIndex = 11
        '
        'txtSoggOrgDescrDir
        '
        Me.txtSoggOrgDescrDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgDescrDir.HandleApostrophe = True
        Me.txtSoggOrgDescrDir.Location = New System.Drawing.Point(95, 18)
        Me.txtSoggOrgDescrDir.MaxLength = 255
        Me.txtSoggOrgDescrDir.Name = "txtSoggOrgDescrDir"
        Me.txtSoggOrgDescrDir.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgDescrDir.TabIndex = 10
        '
        'txtDoc2CittàDir
        '
        Me.txtDoc2CittàDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2CittàDir.HandleApostrophe = True
        Me.txtDoc2CittàDir.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc2CittàDir.MaxLength = 255
        Me.txtDoc2CittàDir.Name = "txtDoc2CittàDir"
        Me.txtDoc2CittàDir.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2CittàDir.TabIndex = 20
        '
        'txtDoc2IndDir
        '
        Me.txtDoc2IndDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2IndDir.HandleApostrophe = True
        Me.txtDoc2IndDir.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc2IndDir.MaxLength = 255
        Me.txtDoc2IndDir.Name = "txtDoc2IndDir"
        Me.txtDoc2IndDir.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2IndDir.TabIndex = 19
        '
        'txtDoc2DescrDir
        '
        Me.txtDoc2DescrDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2DescrDir.HandleApostrophe = True
        Me.txtDoc2DescrDir.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc2DescrDir.MaxLength = 255
        Me.txtDoc2DescrDir.Name = "txtDoc2DescrDir"
        Me.txtDoc2DescrDir.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2DescrDir.TabIndex = 18
        '
        'txtPressoDir
        '
        Me.txtPressoDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPressoDir.HandleApostrophe = True
        Me.txtPressoDir.Location = New System.Drawing.Point(199, 41)
        Me.txtPressoDir.MaxLength = 255
        Me.txtPressoDir.Name = "txtPressoDir"
        Me.txtPressoDir.Size = New System.Drawing.Size(223, 20)
        Me.txtPressoDir.TabIndex = 6
        '
        'txtOrgParCittaPrep
        '
        Me.txtOrgParCittaPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParCittaPrep.HandleApostrophe = True
        Me.txtOrgParCittaPrep.Location = New System.Drawing.Point(95, 67)
        Me.txtOrgParCittaPrep.MaxLength = 255
        Me.txtOrgParCittaPrep.Name = "txtOrgParCittaPrep"
        Me.txtOrgParCittaPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParCittaPrep.TabIndex = 5
        '
        'txtOrgParIndPrep
        '
        Me.txtOrgParIndPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParIndPrep.HandleApostrophe = True
        Me.txtOrgParIndPrep.Location = New System.Drawing.Point(95, 42)
        Me.txtOrgParIndPrep.MaxLength = 255
        Me.txtOrgParIndPrep.Name = "txtOrgParIndPrep"
        Me.txtOrgParIndPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParIndPrep.TabIndex = 4
        '
        'txtOrgParDescrPrep
        '
        Me.txtOrgParDescrPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParDescrPrep.HandleApostrophe = True
        Me.txtOrgParDescrPrep.Location = New System.Drawing.Point(95, 18)
        Me.txtOrgParDescrPrep.MaxLength = 255
        Me.txtOrgParDescrPrep.Name = "txtOrgParDescrPrep"
        Me.txtOrgParDescrPrep.Size = New System.Drawing.Size(270, 20)
        Me.txtOrgParDescrPrep.TabIndex = 1
        '
        'txtPrepDataFine
        '
        Me.txtPrepDataFine.Location = New System.Drawing.Point(302, 9)
        Me.txtPrepDataFine.Name = "txtPrepDataFine"
        Me.txtPrepDataFine.Size = New System.Drawing.Size(88, 20)
        Me.txtPrepDataFine.TabIndex = 2
        Me.txtPrepDataFine.Value = New Date(0)
        '
        'txtPrepDataInizio
        '
        Me.txtPrepDataInizio.Location = New System.Drawing.Point(95, 9)
        Me.txtPrepDataInizio.Name = "txtPrepDataInizio"
        Me.txtPrepDataInizio.Size = New System.Drawing.Size(88, 20)
        Me.txtPrepDataInizio.TabIndex = 1
        Me.txtPrepDataInizio.Value = New Date(0)
        '
        'txtRespCittaPrep
        '
        Me.txtRespCittaPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespCittaPrep.HandleApostrophe = True
        Me.txtRespCittaPrep.Location = New System.Drawing.Point(95, 67)
        Me.txtRespCittaPrep.MaxLength = 255
        Me.txtRespCittaPrep.Name = "txtRespCittaPrep"
        Me.txtRespCittaPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtRespCittaPrep.TabIndex = 5
        '
        'txtRespIndPrep
        '
        Me.txtRespIndPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespIndPrep.HandleApostrophe = True
        Me.txtRespIndPrep.Location = New System.Drawing.Point(95, 42)
        Me.txtRespIndPrep.MaxLength = 255
        Me.txtRespIndPrep.Name = "txtRespIndPrep"
        Me.txtRespIndPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtRespIndPrep.TabIndex = 4
        '
        'txtRespDescrPrep
        '
        Me.txtRespDescrPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespDescrPrep.HandleApostrophe = True
        Me.txtRespDescrPrep.Location = New System.Drawing.Point(95, 18)
        Me.txtRespDescrPrep.MaxLength = 255
        Me.txtRespDescrPrep.Name = "txtRespDescrPrep"
        Me.txtRespDescrPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtRespDescrPrep.TabIndex = 1
        '
        'txtDoc1CittàPrep
        '
        Me.txtDoc1CittàPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1CittàPrep.HandleApostrophe = True
        Me.txtDoc1CittàPrep.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc1CittàPrep.MaxLength = 255
        Me.txtDoc1CittàPrep.Name = "txtDoc1CittàPrep"
        Me.txtDoc1CittàPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1CittàPrep.TabIndex = 5
        '
        'txtDoc1IndPrep
        '
        Me.txtDoc1IndPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1IndPrep.HandleApostrophe = True
        Me.txtDoc1IndPrep.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc1IndPrep.MaxLength = 255
        Me.txtDoc1IndPrep.Name = "txtDoc1IndPrep"
        Me.txtDoc1IndPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1IndPrep.TabIndex = 4
        '
        'txtDoc1DescrPrep
        '
        Me.txtDoc1DescrPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1DescrPrep.HandleApostrophe = True
        Me.txtDoc1DescrPrep.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc1DescrPrep.MaxLength = 255
        Me.txtDoc1DescrPrep.Name = "txtDoc1DescrPrep"
        Me.txtDoc1DescrPrep.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1DescrPrep.TabIndex = 1
        '
        'txtSoggOrgCittaPrep
        '
        Me.txtSoggOrgCittaPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgCittaPrep.HandleApostrophe = True
        Me.txtSoggOrgCittaPrep.Location = New System.Drawing.Point(95, 67)
        Me.txtSoggOrgCittaPrep.MaxLength = 255
        Me.txtSoggOrgCittaPrep.Name = "txtSoggOrgCittaPrep"
        Me.txtSoggOrgCittaPrep.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgCittaPrep.TabIndex = 5
        '
        'txtSoggOrgIndPrep
        '
        Me.txtSoggOrgIndPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgIndPrep.HandleApostrophe = True
        Me.txtSoggOrgIndPrep.Location = New System.Drawing.Point(95, 42)
        Me.txtSoggOrgIndPrep.MaxLength = 255
        Me.txtSoggOrgIndPrep.Name = "txtSoggOrgIndPrep"
        Me.txtSoggOrgIndPrep.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgIndPrep.TabIndex = 4
        '
        'txtSoggOrgDescrPrep
        '
        Me.txtSoggOrgDescrPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgDescrPrep.HandleApostrophe = True
        Me.txtSoggOrgDescrPrep.Location = New System.Drawing.Point(95, 18)
        Me.txtSoggOrgDescrPrep.MaxLength = 255
        Me.txtSoggOrgDescrPrep.Name = "txtSoggOrgDescrPrep"
        Me.txtSoggOrgDescrPrep.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgDescrPrep.TabIndex = 1
        '
        'txtDoc2CittàPrep
        '
        Me.txtDoc2CittàPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2CittàPrep.HandleApostrophe = True
        Me.txtDoc2CittàPrep.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc2CittàPrep.MaxLength = 255
        Me.txtDoc2CittàPrep.Name = "txtDoc2CittàPrep"
        Me.txtDoc2CittàPrep.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2CittàPrep.TabIndex = 5
        '
        'txtDoc2IndPrep
        '
        Me.txtDoc2IndPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2IndPrep.HandleApostrophe = True
        Me.txtDoc2IndPrep.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc2IndPrep.MaxLength = 255
        Me.txtDoc2IndPrep.Name = "txtDoc2IndPrep"
        Me.txtDoc2IndPrep.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2IndPrep.TabIndex = 4
        '
        'txtDoc2DescrPrep
        '
        Me.txtDoc2DescrPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2DescrPrep.HandleApostrophe = True
        Me.txtDoc2DescrPrep.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc2DescrPrep.MaxLength = 255
        Me.txtDoc2DescrPrep.Name = "txtDoc2DescrPrep"
        Me.txtDoc2DescrPrep.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2DescrPrep.TabIndex = 1
        '
        'txtPressoPrep
        '
        Me.txtPressoPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPressoPrep.HandleApostrophe = True
        Me.txtPressoPrep.Location = New System.Drawing.Point(199, 41)
        Me.txtPressoPrep.MaxLength = 255
        Me.txtPressoPrep.Name = "txtPressoPrep"
        Me.txtPressoPrep.Size = New System.Drawing.Size(223, 20)
        Me.txtPressoPrep.TabIndex = 6
        '
        'txtOrgParCittaLavA
        '
        Me.txtOrgParCittaLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParCittaLavA.HandleApostrophe = True
        Me.txtOrgParCittaLavA.Location = New System.Drawing.Point(95, 67)
        Me.txtOrgParCittaLavA.MaxLength = 255
        Me.txtOrgParCittaLavA.Name = "txtOrgParCittaLavA"
        Me.txtOrgParCittaLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParCittaLavA.TabIndex = 5
        '
        'txtOrgParIndLavA
        '
        Me.txtOrgParIndLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParIndLavA.HandleApostrophe = True
        Me.txtOrgParIndLavA.Location = New System.Drawing.Point(95, 42)
        Me.txtOrgParIndLavA.MaxLength = 255
        Me.txtOrgParIndLavA.Name = "txtOrgParIndLavA"
        Me.txtOrgParIndLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParIndLavA.TabIndex = 4
        '
        'txtOrgParDescrLavA
        '
        Me.txtOrgParDescrLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParDescrLavA.HandleApostrophe = True
        Me.txtOrgParDescrLavA.Location = New System.Drawing.Point(95, 18)
        Me.txtOrgParDescrLavA.MaxLength = 255
        Me.txtOrgParDescrLavA.Name = "txtOrgParDescrLavA"
        Me.txtOrgParDescrLavA.Size = New System.Drawing.Size(270, 20)
        Me.txtOrgParDescrLavA.TabIndex = 1
        '
        'txtLavADataFine
        '
        Me.txtLavADataFine.Location = New System.Drawing.Point(302, 9)
        Me.txtLavADataFine.Name = "txtLavADataFine"
        Me.txtLavADataFine.Size = New System.Drawing.Size(88, 20)
        Me.txtLavADataFine.TabIndex = 6
        Me.txtLavADataFine.Value = New Date(0)
        '
        'txtLavADataInizio
        '
        Me.txtLavADataInizio.Location = New System.Drawing.Point(95, 9)
        Me.txtLavADataInizio.Name = "txtLavADataInizio"
        Me.txtLavADataInizio.Size = New System.Drawing.Size(88, 20)
        Me.txtLavADataInizio.TabIndex = 5
        Me.txtLavADataInizio.Value = New Date(0)
        '
        'txtRespCittaLavA
        '
        Me.txtRespCittaLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespCittaLavA.HandleApostrophe = True
        Me.txtRespCittaLavA.Location = New System.Drawing.Point(95, 67)
        Me.txtRespCittaLavA.MaxLength = 255
        Me.txtRespCittaLavA.Name = "txtRespCittaLavA"
        Me.txtRespCittaLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtRespCittaLavA.TabIndex = 5
        '
        'txtRespIndLavA
        '
        Me.txtRespIndLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespIndLavA.HandleApostrophe = True
        Me.txtRespIndLavA.Location = New System.Drawing.Point(95, 42)
        Me.txtRespIndLavA.MaxLength = 255
        Me.txtRespIndLavA.Name = "txtRespIndLavA"
        Me.txtRespIndLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtRespIndLavA.TabIndex = 4
        '
        'txtRespDescrLavA
        '
        Me.txtRespDescrLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespDescrLavA.HandleApostrophe = True
        Me.txtRespDescrLavA.Location = New System.Drawing.Point(95, 18)
        Me.txtRespDescrLavA.MaxLength = 255
        Me.txtRespDescrLavA.Name = "txtRespDescrLavA"
        Me.txtRespDescrLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtRespDescrLavA.TabIndex = 1
        '
        'txtDoc1CittàLavA
        '
        Me.txtDoc1CittàLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1CittàLavA.HandleApostrophe = True
        Me.txtDoc1CittàLavA.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc1CittàLavA.MaxLength = 255
        Me.txtDoc1CittàLavA.Name = "txtDoc1CittàLavA"
        Me.txtDoc1CittàLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1CittàLavA.TabIndex = 5
        '
        'txtDoc1IndLavA
        '
        Me.txtDoc1IndLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1IndLavA.HandleApostrophe = True
        Me.txtDoc1IndLavA.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc1IndLavA.MaxLength = 255
        Me.txtDoc1IndLavA.Name = "txtDoc1IndLavA"
        Me.txtDoc1IndLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1IndLavA.TabIndex = 4
        '
        'txtDoc1DescrLavA
        '
        Me.txtDoc1DescrLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1DescrLavA.HandleApostrophe = True
        Me.txtDoc1DescrLavA.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc1DescrLavA.MaxLength = 255
        Me.txtDoc1DescrLavA.Name = "txtDoc1DescrLavA"
        Me.txtDoc1DescrLavA.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1DescrLavA.TabIndex = 1
        '
        'txtSoggOrgCittaLavA
        '
        Me.txtSoggOrgCittaLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgCittaLavA.HandleApostrophe = True
        Me.txtSoggOrgCittaLavA.Location = New System.Drawing.Point(95, 67)
        Me.txtSoggOrgCittaLavA.MaxLength = 255
        Me.txtSoggOrgCittaLavA.Name = "txtSoggOrgCittaLavA"
        Me.txtSoggOrgCittaLavA.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgCittaLavA.TabIndex = 5
        '
        'txtSoggOrgIndLavA
        '
        Me.txtSoggOrgIndLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgIndLavA.HandleApostrophe = True
        Me.txtSoggOrgIndLavA.Location = New System.Drawing.Point(95, 42)
        Me.txtSoggOrgIndLavA.MaxLength = 255
        Me.txtSoggOrgIndLavA.Name = "txtSoggOrgIndLavA"
        Me.txtSoggOrgIndLavA.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgIndLavA.TabIndex = 4
        '
        'txtSoggOrgDescrLavA
        '
        Me.txtSoggOrgDescrLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgDescrLavA.HandleApostrophe = True
        Me.txtSoggOrgDescrLavA.Location = New System.Drawing.Point(95, 18)
        Me.txtSoggOrgDescrLavA.MaxLength = 255
        Me.txtSoggOrgDescrLavA.Name = "txtSoggOrgDescrLavA"
        Me.txtSoggOrgDescrLavA.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgDescrLavA.TabIndex = 1
        '
        'txtDoc2CittàLavA
        '
        Me.txtDoc2CittàLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2CittàLavA.HandleApostrophe = True
        Me.txtDoc2CittàLavA.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc2CittàLavA.MaxLength = 255
        Me.txtDoc2CittàLavA.Name = "txtDoc2CittàLavA"
        Me.txtDoc2CittàLavA.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2CittàLavA.TabIndex = 5
        '
        'txtDoc2IndLavA
        '
        Me.txtDoc2IndLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2IndLavA.HandleApostrophe = True
        Me.txtDoc2IndLavA.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc2IndLavA.MaxLength = 255
        Me.txtDoc2IndLavA.Name = "txtDoc2IndLavA"
        Me.txtDoc2IndLavA.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2IndLavA.TabIndex = 4
        '
        'txtDoc2DescrLavA
        '
        Me.txtDoc2DescrLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2DescrLavA.HandleApostrophe = True
        Me.txtDoc2DescrLavA.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc2DescrLavA.MaxLength = 255
        Me.txtDoc2DescrLavA.Name = "txtDoc2DescrLavA"
        Me.txtDoc2DescrLavA.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2DescrLavA.TabIndex = 1
        '
        'txtPressoLavA
        '
        Me.txtPressoLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPressoLavA.HandleApostrophe = True
    End Sub

End Class

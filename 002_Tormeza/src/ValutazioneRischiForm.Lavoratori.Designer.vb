Partial Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(15, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Nominativo:"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.TableLayoutPanelLavoratoreSPP)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(828, 208)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Pronto Soccorso e Antincendio"
        '
        'TableLayoutPanelLavoratoreSPP
        '
        Me.TableLayoutPanelLavoratoreSPP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelLavoratoreSPP.ColumnCount = 3
        Me.TableLayoutPanelLavoratoreSPP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLavoratoreSPP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanelLavoratoreSPP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLavoratoreSPP.Controls.Add(Me.chkLavoratoreProntoSoccorso, 0, 0)
        Me.TableLayoutPanelLavoratoreSPP.Controls.Add(Me.GroupBoxLavoratoreProntoSoccorso, 0, 1)
        Me.TableLayoutPanelLavoratoreSPP.Controls.Add(Me.chkLavoratoreAntincendio, 2, 0)
        Me.TableLayoutPanelLavoratoreSPP.Controls.Add(Me.GroupBoxLavoratoreAntincendio, 2, 1)
        Me.TableLayoutPanelLavoratoreSPP.Enabled = False
        Me.TableLayoutPanelLavoratoreSPP.Location = New System.Drawing.Point(5, 10)
        Me.TableLayoutPanelLavoratoreSPP.Name = "TableLayoutPanelLavoratoreSPP"
        Me.TableLayoutPanelLavoratoreSPP.RowCount = 2
        Me.TableLayoutPanelLavoratoreSPP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanelLavoratoreSPP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLavoratoreSPP.Size = New System.Drawing.Size(818, 146)
        Me.TableLayoutPanelLavoratoreSPP.TabIndex = 0
        '
        'chkLavoratoreProntoSoccorso
        '
        Me.chkLavoratoreProntoSoccorso.AutoSize = True
        Me.chkLavoratoreProntoSoccorso.Location = New System.Drawing.Point(3, 3)
        Me.chkLavoratoreProntoSoccorso.Name = "chkLavoratoreProntoSoccorso"
        Me.chkLavoratoreProntoSoccorso.Size = New System.Drawing.Size(202, 17)
        Me.chkLavoratoreProntoSoccorso.TabIndex = 0
        Me.chkLavoratoreProntoSoccorso.Text = "Addetto al servizio di pronto soccorso"
        Me.chkLavoratoreProntoSoccorso.UseVisualStyleBackColor = True
        '
        'GroupBoxLavoratoreProntoSoccorso
        '
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.txtLavoratoreProntoSoccDataFineIncarico)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.Label42)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.txtLavoratoreProntoSoccDataDesignazione)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.Label41)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.txtLavoratoreProntoSoccDataScadenza)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.Label38)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.Label39)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.txtLavoratoreProntoSoccDataEmissione)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.txtLavoratoreProntoSoccEmittente)
        Me.GroupBoxLavoratoreProntoSoccorso.Controls.Add(Me.Label40)
        Me.GroupBoxLavoratoreProntoSoccorso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxLavoratoreProntoSoccorso.Enabled = False
        Me.GroupBoxLavoratoreProntoSoccorso.Location = New System.Drawing.Point(3, 26)
        Me.GroupBoxLavoratoreProntoSoccorso.Name = "GroupBoxLavoratoreProntoSoccorso"
        Me.GroupBoxLavoratoreProntoSoccorso.Size = New System.Drawing.Size(395, 117)
        Me.GroupBoxLavoratoreProntoSoccorso.TabIndex = 1
        Me.GroupBoxLavoratoreProntoSoccorso.TabStop = False
        Me.GroupBoxLavoratoreProntoSoccorso.Text = "Attestato corso di formazione"
        '
        'txtLavoratoreProntoSoccDataFineIncarico
        '
        Me.txtLavoratoreProntoSoccDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreProntoSoccDataFineIncarico.Location = New System.Drawing.Point(292, 73)
        Me.txtLavoratoreProntoSoccDataFineIncarico.Name = "txtLavoratoreProntoSoccDataFineIncarico"
        Me.txtLavoratoreProntoSoccDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreProntoSoccDataFineIncarico.TabIndex = 4
        Me.txtLavoratoreProntoSoccDataFineIncarico.Value = New Date(CType(0, Long))
        '
        'Label42
        '
        Me.Label42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(213, 77)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.TabIndex = 17
        Me.Label42.Text = "Fine incarico:"
        '
        'txtLavoratoreProntoSoccDataDesignazione
        '
        Me.txtLavoratoreProntoSoccDataDesignazione.Location = New System.Drawing.Point(99, 73)
        Me.txtLavoratoreProntoSoccDataDesignazione.Name = "txtLavoratoreProntoSoccDataDesignazione"
        Me.txtLavoratoreProntoSoccDataDesignazione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreProntoSoccDataDesignazione.TabIndex = 3
        Me.txtLavoratoreProntoSoccDataDesignazione.Value = New Date(CType(0, Long))
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(12, 77)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(74, 13)
        Me.Label41.TabIndex = 15
        Me.Label41.Text = "Designazione:"
        '
        'txtLavoratoreProntoSoccDataScadenza
        '
        Me.txtLavoratoreProntoSoccDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreProntoSoccDataScadenza.Location = New System.Drawing.Point(292, 21)
        Me.txtLavoratoreProntoSoccDataScadenza.Name = "txtLavoratoreProntoSoccDataScadenza"
        Me.txtLavoratoreProntoSoccDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreProntoSoccDataScadenza.TabIndex = 1
        Me.txtLavoratoreProntoSoccDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "Emissione:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 50)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(79, 13)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "Ente formatore:"
        '
        'txtLavoratoreProntoSoccDataEmissione
        '
        Me.txtLavoratoreProntoSoccDataEmissione.Location = New System.Drawing.Point(99, 21)
        Me.txtLavoratoreProntoSoccDataEmissione.Name = "txtLavoratoreProntoSoccDataEmissione"
        Me.txtLavoratoreProntoSoccDataEmissione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreProntoSoccDataEmissione.TabIndex = 0
        Me.txtLavoratoreProntoSoccDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtLavoratoreProntoSoccEmittente
        '
        Me.txtLavoratoreProntoSoccEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreProntoSoccEmittente.HandleApostrophe = True
        Me.txtLavoratoreProntoSoccEmittente.Location = New System.Drawing.Point(99, 47)
        Me.txtLavoratoreProntoSoccEmittente.MaxLength = 255
        Me.txtLavoratoreProntoSoccEmittente.Name = "txtLavoratoreProntoSoccEmittente"
        Me.txtLavoratoreProntoSoccEmittente.Size = New System.Drawing.Size(281, 20)
        Me.txtLavoratoreProntoSoccEmittente.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(213, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 13)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Scadenza:"
        '
        'chkLavoratoreAntincendio
        '
        Me.chkLavoratoreAntincendio.AutoSize = True
        Me.chkLavoratoreAntincendio.Location = New System.Drawing.Point(419, 3)
        Me.chkLavoratoreAntincendio.Name = "chkLavoratoreAntincendio"
        Me.chkLavoratoreAntincendio.Size = New System.Drawing.Size(243, 17)
        Me.chkLavoratoreAntincendio.TabIndex = 2
        Me.chkLavoratoreAntincendio.Text = "Addetto al servizio antincendio e evacuazione"
        Me.chkLavoratoreAntincendio.UseVisualStyleBackColor = True
        '
        'GroupBoxLavoratoreAntincendio
        '
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.txtLavoratoreAntincDataFineIncarico)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.Label43)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.txtLavoratoreAntincDataDesignazione)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.Label44)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.txtLavoratoreAntincDataScadenza)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.Label45)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.Label46)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.txtLavoratoreAntincDataEmissione)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.txtLavoratoreAntincEmittente)
        Me.GroupBoxLavoratoreAntincendio.Controls.Add(Me.Label47)
        Me.GroupBoxLavoratoreAntincendio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxLavoratoreAntincendio.Enabled = False
        Me.GroupBoxLavoratoreAntincendio.Location = New System.Drawing.Point(419, 26)
        Me.GroupBoxLavoratoreAntincendio.Name = "GroupBoxLavoratoreAntincendio"
        Me.GroupBoxLavoratoreAntincendio.Size = New System.Drawing.Size(396, 117)
        Me.GroupBoxLavoratoreAntincendio.TabIndex = 3
        Me.GroupBoxLavoratoreAntincendio.TabStop = False
        Me.GroupBoxLavoratoreAntincendio.Text = "Attestato corso di formazione"
        '
        'txtLavoratoreAntincDataFineIncarico
        '
        Me.txtLavoratoreAntincDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreAntincDataFineIncarico.Location = New System.Drawing.Point(292, 73)
        Me.txtLavoratoreAntincDataFineIncarico.Name = "txtLavoratoreAntincDataFineIncarico"
        Me.txtLavoratoreAntincDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreAntincDataFineIncarico.TabIndex = 4
        Me.txtLavoratoreAntincDataFineIncarico.Value = New Date(CType(0, Long))
        '
        'Label43
        '
        Me.Label43.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(213, 77)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 13)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "Fine incarico:"
        '
        'txtLavoratoreAntincDataDesignazione
        '
        Me.txtLavoratoreAntincDataDesignazione.Location = New System.Drawing.Point(99, 73)
        Me.txtLavoratoreAntincDataDesignazione.Name = "txtLavoratoreAntincDataDesignazione"
        Me.txtLavoratoreAntincDataDesignazione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreAntincDataDesignazione.TabIndex = 3
        Me.txtLavoratoreAntincDataDesignazione.Value = New Date(CType(0, Long))
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 77)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(74, 13)
        Me.Label44.TabIndex = 15
        Me.Label44.Text = "Designazione:"
        '
        'txtLavoratoreAntincDataScadenza
        '
        Me.txtLavoratoreAntincDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreAntincDataScadenza.Location = New System.Drawing.Point(292, 21)
        Me.txtLavoratoreAntincDataScadenza.Name = "txtLavoratoreAntincDataScadenza"
        Me.txtLavoratoreAntincDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreAntincDataScadenza.TabIndex = 1
        Me.txtLavoratoreAntincDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 23)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(57, 13)
        Me.Label45.TabIndex = 11
        Me.Label45.Text = "Emissione:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(12, 50)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(79, 13)
        Me.Label46.TabIndex = 13
        Me.Label46.Text = "Ente formatore:"
        '
        'txtLavoratoreAntincDataEmissione
        '
        Me.txtLavoratoreAntincDataEmissione.Location = New System.Drawing.Point(99, 21)
        Me.txtLavoratoreAntincDataEmissione.Name = "txtLavoratoreAntincDataEmissione"
        Me.txtLavoratoreAntincDataEmissione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreAntincDataEmissione.TabIndex = 0
        Me.txtLavoratoreAntincDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtLavoratoreAntincEmittente
        '
        Me.txtLavoratoreAntincEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreAntincEmittente.HandleApostrophe = True
        Me.txtLavoratoreAntincEmittente.Location = New System.Drawing.Point(99, 47)
        Me.txtLavoratoreAntincEmittente.MaxLength = 255
        Me.txtLavoratoreAntincEmittente.Name = "txtLavoratoreAntincEmittente"
        Me.txtLavoratoreAntincEmittente.Size = New System.Drawing.Size(281, 20)
        Me.txtLavoratoreAntincEmittente.TabIndex = 2
        '
        'Label47
        '
        Me.Label47.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(213, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 13)
        Me.Label47.TabIndex = 14
        Me.Label47.Text = "Scadenza:"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.TableLayoutPanelLavoratoreIncarichi)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(828, 208)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Dirigente e Preposto"
        '
        'TableLayoutPanelLavoratoreIncarichi
        '
        Me.TableLayoutPanelLavoratoreIncarichi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelLavoratoreIncarichi.ColumnCount = 3
        Me.TableLayoutPanelLavoratoreIncarichi.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLavoratoreIncarichi.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanelLavoratoreIncarichi.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLavoratoreIncarichi.Controls.Add(Me.chkLavoratoreDirigente, 0, 0)
        Me.TableLayoutPanelLavoratoreIncarichi.Controls.Add(Me.GroupBoxDirigente, 0, 1)
        Me.TableLayoutPanelLavoratoreIncarichi.Controls.Add(Me.chkLavoratorePreposto, 2, 0)
        Me.TableLayoutPanelLavoratoreIncarichi.Controls.Add(Me.GroupBoxPreposto, 2, 1)
        Me.TableLayoutPanelLavoratoreIncarichi.Enabled = False
        Me.TableLayoutPanelLavoratoreIncarichi.Location = New System.Drawing.Point(5, 10)
        Me.TableLayoutPanelLavoratoreIncarichi.Name = "TableLayoutPanelLavoratoreIncarichi"
        Me.TableLayoutPanelLavoratoreIncarichi.RowCount = 2
        Me.TableLayoutPanelLavoratoreIncarichi.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanelLavoratoreIncarichi.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLavoratoreIncarichi.Size = New System.Drawing.Size(818, 146)
        Me.TableLayoutPanelLavoratoreIncarichi.TabIndex = 0
        '
        'chkLavoratoreDirigente
        '
        Me.chkLavoratoreDirigente.AutoSize = True
        Me.chkLavoratoreDirigente.Location = New System.Drawing.Point(3, 3)
        Me.chkLavoratoreDirigente.Name = "chkLavoratoreDirigente"
        Me.chkLavoratoreDirigente.Size = New System.Drawing.Size(68, 17)
        Me.chkLavoratoreDirigente.TabIndex = 0
        Me.chkLavoratoreDirigente.Text = "Dirigente"
        Me.chkLavoratoreDirigente.UseVisualStyleBackColor = True
        '
        'GroupBoxDirigente
        '
        Me.GroupBoxDirigente.Controls.Add(Me.txtLavoratoreDirigenteDataFineIncarico)
        Me.GroupBoxDirigente.Controls.Add(Me.Label49)
        Me.GroupBoxDirigente.Controls.Add(Me.txtLavoratoreDirigenteDataDesignazione)
        Me.GroupBoxDirigente.Controls.Add(Me.Label50)
        Me.GroupBoxDirigente.Controls.Add(Me.txtLavoratoreDirigenteDataScadenza)
        Me.GroupBoxDirigente.Controls.Add(Me.Label51)
        Me.GroupBoxDirigente.Controls.Add(Me.Label52)
        Me.GroupBoxDirigente.Controls.Add(Me.txtLavoratoreDirigenteDataEmissione)
        Me.GroupBoxDirigente.Controls.Add(Me.txtLavoratoreDirigenteEmittente)
        Me.GroupBoxDirigente.Controls.Add(Me.Label53)
        Me.GroupBoxDirigente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxDirigente.Enabled = False
        Me.GroupBoxDirigente.Location = New System.Drawing.Point(3, 26)
        Me.GroupBoxDirigente.Name = "GroupBoxDirigente"
        Me.GroupBoxDirigente.Size = New System.Drawing.Size(395, 117)
        Me.GroupBoxDirigente.TabIndex = 1
        Me.GroupBoxDirigente.TabStop = False
        Me.GroupBoxDirigente.Text = "Attestato corso di formazione"
        '
        'txtLavoratoreDirigenteDataFineIncarico
        '
        Me.txtLavoratoreDirigenteDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreDirigenteDataFineIncarico.Location = New System.Drawing.Point(292, 73)
        Me.txtLavoratoreDirigenteDataFineIncarico.Name = "txtLavoratoreDirigenteDataFineIncarico"
        Me.txtLavoratoreDirigenteDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreDirigenteDataFineIncarico.TabIndex = 4
        Me.txtLavoratoreDirigenteDataFineIncarico.Value = New Date(CType(0, Long))
        '
        'Label49
        '
        Me.Label49.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(213, 77)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(70, 13)
        Me.Label49.TabIndex = 17
        Me.Label49.Text = "Fine incarico:"
        '
        'txtLavoratoreDirigenteDataDesignazione
        '
        Me.txtLavoratoreDirigenteDataDesignazione.Location = New System.Drawing.Point(99, 73)
        Me.txtLavoratoreDirigenteDataDesignazione.Name = "txtLavoratoreDirigenteDataDesignazione"
        Me.txtLavoratoreDirigenteDataDesignazione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreDirigenteDataDesignazione.TabIndex = 3
        Me.txtLavoratoreDirigenteDataDesignazione.Value = New Date(CType(0, Long))
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(12, 77)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(74, 13)
        Me.Label50.TabIndex = 15
        Me.Label50.Text = "Designazione:"
        '
        'txtLavoratoreDirigenteDataScadenza
        '
        Me.txtLavoratoreDirigenteDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreDirigenteDataScadenza.Location = New System.Drawing.Point(292, 21)
        Me.txtLavoratoreDirigenteDataScadenza.Name = "txtLavoratoreDirigenteDataScadenza"
        Me.txtLavoratoreDirigenteDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreDirigenteDataScadenza.TabIndex = 1
        Me.txtLavoratoreDirigenteDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(12, 23)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(57, 13)
        Me.Label51.TabIndex = 11
        Me.Label51.Text = "Emissione:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(12, 50)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(79, 13)
        Me.Label52.TabIndex = 13
        Me.Label52.Text = "Ente formatore:"
        '
        'txtLavoratoreDirigenteDataEmissione
        '
        Me.txtLavoratoreDirigenteDataEmissione.Location = New System.Drawing.Point(99, 21)
        Me.txtLavoratoreDirigenteDataEmissione.Name = "txtLavoratoreDirigenteDataEmissione"
        Me.txtLavoratoreDirigenteDataEmissione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratoreDirigenteDataEmissione.TabIndex = 0
        Me.txtLavoratoreDirigenteDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtLavoratoreDirigenteEmittente
        '
        Me.txtLavoratoreDirigenteEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratoreDirigenteEmittente.HandleApostrophe = True
        Me.txtLavoratoreDirigenteEmittente.Location = New System.Drawing.Point(99, 47)
        Me.txtLavoratoreDirigenteEmittente.MaxLength = 255
        Me.txtLavoratoreDirigenteEmittente.Name = "txtLavoratoreDirigenteEmittente"
        Me.txtLavoratoreDirigenteEmittente.Size = New System.Drawing.Size(281, 20)
        Me.txtLavoratoreDirigenteEmittente.TabIndex = 2
        '
        'Label53
        '
        Me.Label53.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(213, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(58, 13)
        Me.Label53.TabIndex = 14
        Me.Label53.Text = "Scadenza:"
        '
        'chkLavoratorePreposto
        '
        Me.chkLavoratorePreposto.AutoSize = True
        Me.chkLavoratorePreposto.Location = New System.Drawing.Point(419, 3)
        Me.chkLavoratorePreposto.Name = "chkLavoratorePreposto"
        Me.chkLavoratorePreposto.Size = New System.Drawing.Size(68, 17)
        Me.chkLavoratorePreposto.TabIndex = 2
        Me.chkLavoratorePreposto.Text = "Preposto"
        Me.chkLavoratorePreposto.UseVisualStyleBackColor = True
        '
        'GroupBoxPreposto
        '
        Me.GroupBoxPreposto.Controls.Add(Me.txtLavoratorePrepostoDataFineIncarico)
        Me.GroupBoxPreposto.Controls.Add(Me.Label54)
        Me.GroupBoxPreposto.Controls.Add(Me.txtLavoratorePrepostoDataDesignazione)
        Me.GroupBoxPreposto.Controls.Add(Me.Label55)
        Me.GroupBoxPreposto.Controls.Add(Me.txtLavoratorePrepostoDataScadenza)
        Me.GroupBoxPreposto.Controls.Add(Me.Label56)
        Me.GroupBoxPreposto.Controls.Add(Me.Label57)
        Me.GroupBoxPreposto.Controls.Add(Me.txtLavoratorePrepostoDataEmissione)
        Me.GroupBoxPreposto.Controls.Add(Me.txtLavoratorePrepostoEmittente)
        Me.GroupBoxPreposto.Controls.Add(Me.Label58)
        Me.GroupBoxPreposto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPreposto.Enabled = False
        Me.GroupBoxPreposto.Location = New System.Drawing.Point(419, 26)
        Me.GroupBoxPreposto.Name = "GroupBoxPreposto"
        Me.GroupBoxPreposto.Size = New System.Drawing.Size(396, 117)
        Me.GroupBoxPreposto.TabIndex = 3
        Me.GroupBoxPreposto.TabStop = False
        Me.GroupBoxPreposto.Text = "Attestato corso di formazione"
        '
        'txtLavoratorePrepostoDataFineIncarico
        '
        Me.txtLavoratorePrepostoDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratorePrepostoDataFineIncarico.Location = New System.Drawing.Point(292, 73)
        Me.txtLavoratorePrepostoDataFineIncarico.Name = "txtLavoratorePrepostoDataFineIncarico"
        Me.txtLavoratorePrepostoDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratorePrepostoDataFineIncarico.TabIndex = 4
        Me.txtLavoratorePrepostoDataFineIncarico.Value = New Date(CType(0, Long))
        '
        'Label54
        '
        Me.Label54.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(213, 77)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(70, 13)
        Me.Label54.TabIndex = 17
        Me.Label54.Text = "Fine incarico:"
        '
        'txtLavoratorePrepostoDataDesignazione
        '
        Me.txtLavoratorePrepostoDataDesignazione.Location = New System.Drawing.Point(99, 73)
        Me.txtLavoratorePrepostoDataDesignazione.Name = "txtLavoratorePrepostoDataDesignazione"
        Me.txtLavoratorePrepostoDataDesignazione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratorePrepostoDataDesignazione.TabIndex = 3
        Me.txtLavoratorePrepostoDataDesignazione.Value = New Date(CType(0, Long))
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(12, 77)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(74, 13)
        Me.Label55.TabIndex = 15
        Me.Label55.Text = "Designazione:"
        '
        'txtLavoratorePrepostoDataScadenza
        '
        Me.txtLavoratorePrepostoDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratorePrepostoDataScadenza.Location = New System.Drawing.Point(292, 21)
        Me.txtLavoratorePrepostoDataScadenza.Name = "txtLavoratorePrepostoDataScadenza"
        Me.txtLavoratorePrepostoDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratorePrepostoDataScadenza.TabIndex = 1
        Me.txtLavoratorePrepostoDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(12, 23)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(57, 13)
        Me.Label56.TabIndex = 11
        Me.Label56.Text = "Emissione:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(12, 50)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(79, 13)
        Me.Label57.TabIndex = 13
        Me.Label57.Text = "Ente formatore:"
        '
        'txtLavoratorePrepostoDataEmissione
        '
        Me.txtLavoratorePrepostoDataEmissione.Location = New System.Drawing.Point(99, 21)
        Me.txtLavoratorePrepostoDataEmissione.Name = "txtLavoratorePrepostoDataEmissione"
        Me.txtLavoratorePrepostoDataEmissione.Size = New System.Drawing.Size(88, 20)
        Me.txtLavoratorePrepostoDataEmissione.TabIndex = 0
        Me.txtLavoratorePrepostoDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtLavoratorePrepostoEmittente
        '
        Me.txtLavoratorePrepostoEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLavoratorePrepostoEmittente.HandleApostrophe = True
        Me.txtLavoratorePrepostoEmittente.Location = New System.Drawing.Point(99, 47)
        Me.txtLavoratorePrepostoEmittente.MaxLength = 255
        Me.txtLavoratorePrepostoEmittente.Name = "txtLavoratorePrepostoEmittente"
        Me.txtLavoratorePrepostoEmittente.Size = New System.Drawing.Size(281, 20)
        Me.txtLavoratorePrepostoEmittente.TabIndex = 2
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(213, 24)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(58, 13)
        Me.Label58.TabIndex = 14
        Me.Label58.Text = "Scadenza:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.ButtonSalvaDoc)
        Me.TabPage2.Controls.Add(Me.ButtonModDoc)
        Me.TabPage2.Controls.Add(Me.buttonAcquisisciDoc)
        Me.TabPage2.Controls.Add(Me.buttonEliminaDoc)
        Me.TabPage2.Controls.Add(Me.dgvDocumentiLavoratori)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(828, 208)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Documenti"
        '
        'ButtonSalvaDoc
        '
        Me.ButtonSalvaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalvaDoc.Enabled = False
        Me.ButtonSalvaDoc.Image = My.Resources.Resources.salva
        Me.ButtonSalvaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalvaDoc.Location = New System.Drawing.Point(125, 168)
        Me.ButtonSalvaDoc.Name = "ButtonSalvaDoc"
        Me.ButtonSalvaDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonSalvaDoc.TabIndex = 2
        Me.ButtonSalvaDoc.Text = "&Salva"
        Me.ToolTip1.SetToolTip(Me.ButtonSalvaDoc, "Salva una copia del documento")
        Me.ButtonSalvaDoc.UseVisualStyleBackColor = True
        '
        'ButtonModDoc
        '
        Me.ButtonModDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonModDoc.Enabled = False
        Me.ButtonModDoc.Image = My.Resources.Resources.modifica
        Me.ButtonModDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModDoc.Location = New System.Drawing.Point(16, 168)
        Me.ButtonModDoc.Name = "ButtonModDoc"
        Me.ButtonModDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonModDoc.TabIndex = 1
        Me.ButtonModDoc.Text = "M&odifica"
        Me.ButtonModDoc.UseVisualStyleBackColor = True
        '
        'buttonAcquisisciDoc
        '
        Me.buttonAcquisisciDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAcquisisciDoc.Image = My.Resources.Resources.scanner16
        Me.buttonAcquisisciDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAcquisisciDoc.Location = New System.Drawing.Point(600, 168)
        Me.buttonAcquisisciDoc.Name = "buttonAcquisisciDoc"
        Me.buttonAcquisisciDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonAcquisisciDoc.TabIndex = 3
        Me.buttonAcquisisciDoc.Text = "Ac&quisisci"
        Me.buttonAcquisisciDoc.UseVisualStyleBackColor = True
        '
        'buttonEliminaDoc
        '
        Me.buttonEliminaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonEliminaDoc.Enabled = False
        Me.buttonEliminaDoc.Image = My.Resources.Resources.elimina
        Me.buttonEliminaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonEliminaDoc.Location = New System.Drawing.Point(709, 168)
        Me.buttonEliminaDoc.Name = "buttonEliminaDoc"
        Me.buttonEliminaDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonEliminaDoc.TabIndex = 4
        Me.buttonEliminaDoc.Text = "&Elimina"
        Me.buttonEliminaDoc.UseVisualStyleBackColor = True
        '
        'dgvDocumentiLavoratori
        '
        Me.dgvDocumentiLavoratori.AllowUserToAddRows = False
        Me.dgvDocumentiLavoratori.AllowUserToDeleteRows = False
        Me.dgvDocumentiLavoratori.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightBlue
        Me.dgvDocumentiLavoratori.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDocumentiLavoratori.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDocumentiLavoratori.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvDocumentiLavoratori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocumentiLavoratori.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DocId, Me.DocDescr, Me.DocScad, Me.DocUbicaz, Me.DocNote, Me.DocFile})
        Me.dgvDocumentiLavoratori.Location = New System.Drawing.Point(16, 10)
        Me.dgvDocumentiLavoratori.MultiSelect = False
        Me.dgvDocumentiLavoratori.Name = "dgvDocumentiLavoratori"
        Me.dgvDocumentiLavoratori.ReadOnly = True
        Me.dgvDocumentiLavoratori.RowHeadersVisible = False
        Me.dgvDocumentiLavoratori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumentiLavoratori.Size = New System.Drawing.Size(796, 150)
        Me.dgvDocumentiLavoratori.StandardTab = True
        Me.dgvDocumentiLavoratori.TabIndex = 0
        Me.dgvDocumentiLavoratori.TabStop = False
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "d"
        Me.DocScad.DefaultCellStyle = DataGridViewCellStyle8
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
        Me.DocNote.Width = 243
        '
        'DocFile
        '
        Me.DocFile.HeaderText = "File"
        Me.DocFile.Name = "DocFile"
        Me.DocFile.ReadOnly = True
        Me.DocFile.Visible = False
        '
        'dgvLavoratori
        '
        Me.dgvLavoratori.AllowUserToAddRows = False
        Me.dgvLavoratori.AllowUserToDeleteRows = False
        Me.dgvLavoratori.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.LightBlue
        Me.dgvLavoratori.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvLavoratori.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLavoratori.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvLavoratori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLavoratori.Location = New System.Drawing.Point(15, 15)
        Me.dgvLavoratori.MultiSelect = False
        Me.dgvLavoratori.Name = "dgvLavoratori"
        Me.dgvLavoratori.ReadOnly = True
        Me.dgvLavoratori.RowHeadersVisible = False
        Me.dgvLavoratori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLavoratori.Size = New System.Drawing.Size(885, 185)
        Me.dgvLavoratori.StandardTab = True
        Me.dgvLavoratori.TabIndex = 0
        Me.dgvLavoratori.TabStop = False
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        '
        'Button5
        '
        Me.Button5.Name = "Button5"
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        '
        'ButtonOpzioni
        '
        Me.ButtonOpzioni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpzioni.Image = My.Resources.Resources.opzioni16
        Me.ButtonOpzioni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonOpzioni.Location = New System.Drawing.Point(843, 10)
        Me.ButtonOpzioni.Name = "ButtonOpzioni"
        Me.ButtonOpzioni.Size = New System.Drawing.Size(103, 30)
        Me.ButtonOpzioni.TabIndex = 10
        Me.ButtonOpzioni.Text = "&Opzioni"
        Me.ToolTip1.SetToolTip(Me.ButtonOpzioni, "Opzioni del documento")
        Me.ButtonOpzioni.UseVisualStyleBackColor = True
        '
        'ButtonAddRev
        '
        Me.ButtonAddRev.Enabled = False
        Me.ButtonAddRev.Image = My.Resources.Resources.aggiungi
        Me.ButtonAddRev.Location = New System.Drawing.Point(577, 12)
        Me.ButtonAddRev.Name = "ButtonAddRev"
        Me.ButtonAddRev.Size = New System.Drawing.Size(22, 25)
        Me.ButtonAddRev.TabIndex = 18
        Me.ButtonAddRev.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonAddRev, "Aggiungi una revisione")
        Me.ButtonAddRev.UseVisualStyleBackColor = True
        '
        'ButtonNuovo
        '
        Me.ButtonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonNuovo.Location = New System.Drawing.Point(18, 546)
        Me.ButtonNuovo.Name = "ButtonNuovo"
        Me.ButtonNuovo.Size = New System.Drawing.Size(82, 30)
        Me.ButtonNuovo.TabIndex = 4
        Me.ButtonNuovo.Text = "&Nuovo"
        Me.ButtonNuovo.UseVisualStyleBackColor = True
        '
        'ButtonModifica
        '
        Me.ButtonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonModifica.Enabled = False
        Me.ButtonModifica.Image = My.Resources.Resources.modifica
        Me.ButtonModifica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModifica.Location = New System.Drawing.Point(106, 546)
        Me.ButtonModifica.Name = "ButtonModifica"
        Me.ButtonModifica.Size = New System.Drawing.Size(82, 30)
        Me.ButtonModifica.TabIndex = 5
        Me.ButtonModifica.Text = "&Modifica"
        Me.ButtonModifica.UseVisualStyleBackColor = True
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Enabled = False
        Me.ButtonSalva.Image = My.Resources.Resources.salva
        Me.ButtonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalva.Location = New System.Drawing.Point(194, 546)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(82, 30)
        Me.ButtonSalva.TabIndex = 6
        Me.ButtonSalva.Text = "&Salva"
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Enabled = False
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAnnulla.Location = New System.Drawing.Point(282, 546)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(82, 30)
        Me.ButtonAnnulla.TabIndex = 7
        Me.ButtonAnnulla.Text = "&Annulla"
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonElimina
        '
        Me.ButtonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonElimina.Enabled = False
        Me.ButtonElimina.Image = My.Resources.Resources.elimina
        Me.ButtonElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonElimina.Location = New System.Drawing.Point(370, 546)
        Me.ButtonElimina.Name = "ButtonElimina"
        Me.ButtonElimina.Size = New System.Drawing.Size(82, 30)
        Me.ButtonElimina.TabIndex = 8
        Me.ButtonElimina.Text = "&Elimina"
        Me.ButtonElimina.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        '
        'TextBoxAlfaNum2
        '
        Me.TextBoxAlfaNum2.Name = "TextBoxAlfaNum2"
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    End Sub

End Class

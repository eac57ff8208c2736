Partial Class FormazioneForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(900, 516)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.ButtonGestisciOrgParPrep)
        Me.GroupBox11.Controls.Add(Me.ButtonCercaOrgParPrep)
        Me.GroupBox11.Controls.Add(Me.txtOrgParCittaPrep)
        Me.GroupBox11.Controls.Add(Me.txtOrgParIndPrep)
        Me.GroupBox11.Controls.Add(Me.Label18)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.txtOrgParDescrPrep)
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox11.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Organismo Paritetico"
        '
        'ButtonGestisciOrgParPrep
        '
        Me.ButtonGestisciOrgParPrep.Image = My.Resources.Resources.aggiungi
        Me.ButtonGestisciOrgParPrep.Location = New System.Drawing.Point(399, 15)
        Me.ButtonGestisciOrgParPrep.Name = "ButtonGestisciOrgParPrep"
        Me.ButtonGestisciOrgParPrep.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGestisciOrgParPrep.TabIndex = 8
        Me.ButtonGestisciOrgParPrep.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonGestisciOrgParPrep, "Aggiungi/Gestisci Organismi Paritetici")
        Me.ButtonGestisciOrgParPrep.UseVisualStyleBackColor = True
        '
        'ButtonCercaOrgParPrep
        '
        Me.ButtonCercaOrgParPrep.Image = My.Resources.Resources.cerca
        Me.ButtonCercaOrgParPrep.Location = New System.Drawing.Point(373, 15)
        Me.ButtonCercaOrgParPrep.Name = "ButtonCercaOrgParPrep"
        Me.ButtonCercaOrgParPrep.Size = New System.Drawing.Size(23, 23)
        Me.ButtonCercaOrgParPrep.TabIndex = 7
        Me.ButtonCercaOrgParPrep.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonCercaOrgParPrep, "Ricerca Organismi Paritetici")
        Me.ButtonCercaOrgParPrep.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Città:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(14, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Indirizzo:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(14, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Descrizione:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtPrepDataFine)
        Me.Panel3.Controls.Add(Me.txtPrepDataInizio)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(436, 39)
        Me.Panel3.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(221, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Data Fine:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Data Inizio:"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txtRespCittaPrep)
        Me.GroupBox12.Controls.Add(Me.txtRespIndPrep)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Controls.Add(Me.txtRespDescrPrep)
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox12.TabIndex = 3
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Responsabile progetto formativo"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(14, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Città:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(14, 45)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Indirizzo:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Descrizione:"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtDoc1CittàPrep)
        Me.GroupBox13.Controls.Add(Me.txtDoc1IndPrep)
        Me.GroupBox13.Controls.Add(Me.Label26)
        Me.GroupBox13.Controls.Add(Me.Label27)
        Me.GroupBox13.Controls.Add(Me.txtDoc1DescrPrep)
        Me.GroupBox13.Controls.Add(Me.Label28)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox13.Location = New System.Drawing.Point(3, 252)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Docente 1"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(14, 70)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Città:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(14, 45)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Indirizzo:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(14, 21)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Descrizione:"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.GroupBox15)
        Me.GroupBox14.Controls.Add(Me.GroupBox16)
        Me.GroupBox14.Controls.Add(Me.txtSoggOrgCittaPrep)
        Me.GroupBox14.Controls.Add(Me.txtSoggOrgIndPrep)
        Me.GroupBox14.Controls.Add(Me.Label29)
        Me.GroupBox14.Controls.Add(Me.Label30)
        Me.GroupBox14.Controls.Add(Me.txtSoggOrgDescrPrep)
        Me.GroupBox14.Controls.Add(Me.Label31)
        Me.GroupBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox14.Location = New System.Drawing.Point(460, 3)
        Me.GroupBox14.Name = "GroupBox14"
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBox14, 3)
        Me.GroupBox14.Size = New System.Drawing.Size(437, 243)
        Me.GroupBox14.TabIndex = 4
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Soggetto organizzatore"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.radioSoggOrgAccrRegNoPrep)
        Me.GroupBox15.Controls.Add(Me.radioSoggOrgAccrRegPrep)
        Me.GroupBox15.Location = New System.Drawing.Point(17, 163)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(407, 67)
        Me.GroupBox15.TabIndex = 7
        Me.GroupBox15.TabStop = False
        '
        'radioSoggOrgAccrRegNoPrep
        '
        Me.radioSoggOrgAccrRegNoPrep.AutoSize = True
        Me.radioSoggOrgAccrRegNoPrep.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgAccrRegNoPrep.Name = "radioSoggOrgAccrRegNoPrep"
        Me.radioSoggOrgAccrRegNoPrep.Size = New System.Drawing.Size(236, 17)
        Me.radioSoggOrgAccrRegNoPrep.TabIndex = 1
        Me.radioSoggOrgAccrRegNoPrep.Text = "Non in possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegNoPrep.UseVisualStyleBackColor = True
        '
        'radioSoggOrgAccrRegPrep
        '
        Me.radioSoggOrgAccrRegPrep.AutoSize = True
        Me.radioSoggOrgAccrRegPrep.Checked = True
        Me.radioSoggOrgAccrRegPrep.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgAccrRegPrep.Name = "radioSoggOrgAccrRegPrep"
        Me.radioSoggOrgAccrRegPrep.Size = New System.Drawing.Size(214, 17)
        Me.radioSoggOrgAccrRegPrep.TabIndex = 0
        Me.radioSoggOrgAccrRegPrep.TabStop = True
        Me.radioSoggOrgAccrRegPrep.Text = "In possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegPrep.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.radioSoggOrgEntePrep)
        Me.GroupBox16.Controls.Add(Me.radioSoggOrgConsPrep)
        Me.GroupBox16.Controls.Add(Me.radioSoggOrgRSPPEstPrep)
        Me.GroupBox16.Controls.Add(Me.radioSoggOrgIntPrep)
        Me.GroupBox16.Location = New System.Drawing.Point(17, 93)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(258, 67)
        Me.GroupBox16.TabIndex = 6
        Me.GroupBox16.TabStop = False
        '
        'radioSoggOrgEntePrep
        '
        Me.radioSoggOrgEntePrep.AutoSize = True
        Me.radioSoggOrgEntePrep.Location = New System.Drawing.Point(135, 39)
        Me.radioSoggOrgEntePrep.Name = "radioSoggOrgEntePrep"
        Me.radioSoggOrgEntePrep.Size = New System.Drawing.Size(112, 17)
        Me.radioSoggOrgEntePrep.TabIndex = 3
        Me.radioSoggOrgEntePrep.Text = "Ente di formazione"
        Me.radioSoggOrgEntePrep.UseVisualStyleBackColor = True
        '
        'radioSoggOrgConsPrep
        '
        Me.radioSoggOrgConsPrep.AutoSize = True
        Me.radioSoggOrgConsPrep.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgConsPrep.Name = "radioSoggOrgConsPrep"
        Me.radioSoggOrgConsPrep.Size = New System.Drawing.Size(116, 17)
        Me.radioSoggOrgConsPrep.TabIndex = 2
        Me.radioSoggOrgConsPrep.Text = "Consulente esterno"
        Me.radioSoggOrgConsPrep.UseVisualStyleBackColor = True
        '
        'radioSoggOrgRSPPEstPrep
        '
        Me.radioSoggOrgRSPPEstPrep.AutoSize = True
        Me.radioSoggOrgRSPPEstPrep.Location = New System.Drawing.Point(135, 16)
        Me.radioSoggOrgRSPPEstPrep.Name = "radioSoggOrgRSPPEstPrep"
        Me.radioSoggOrgRSPPEstPrep.Size = New System.Drawing.Size(92, 17)
        Me.radioSoggOrgRSPPEstPrep.TabIndex = 1
        Me.radioSoggOrgRSPPEstPrep.Text = "RSPP esterno"
        Me.radioSoggOrgRSPPEstPrep.UseVisualStyleBackColor = True
        '
        'radioSoggOrgIntPrep
        '
        Me.radioSoggOrgIntPrep.AutoSize = True
        Me.radioSoggOrgIntPrep.Checked = True
        Me.radioSoggOrgIntPrep.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgIntPrep.Name = "radioSoggOrgIntPrep"
        Me.radioSoggOrgIntPrep.Size = New System.Drawing.Size(118, 17)
        Me.radioSoggOrgIntPrep.TabIndex = 0
        Me.radioSoggOrgIntPrep.TabStop = True
        Me.radioSoggOrgIntPrep.Text = "Soggetto autonomo"
        Me.radioSoggOrgIntPrep.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(14, 70)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Città:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 45)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Indirizzo:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(14, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Descrizione:"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtDoc2CittàPrep)
        Me.GroupBox17.Controls.Add(Me.txtDoc2IndPrep)
        Me.GroupBox17.Controls.Add(Me.Label32)
        Me.GroupBox17.Controls.Add(Me.Label33)
        Me.GroupBox17.Controls.Add(Me.txtDoc2DescrPrep)
        Me.GroupBox17.Controls.Add(Me.Label34)
        Me.GroupBox17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox17.Location = New System.Drawing.Point(460, 252)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(437, 96)
        Me.GroupBox17.TabIndex = 6
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Docente 2"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(14, 70)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 13)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Città:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(14, 45)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Indirizzo:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(14, 21)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Descrizione:"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.chkSelTuttiPrep)
        Me.GroupBox18.Controls.Add(Me.chkListPrep)
        Me.GroupBox18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox18.Location = New System.Drawing.Point(460, 354)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Padding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.GroupBox18.Size = New System.Drawing.Size(437, 159)
        Me.GroupBox18.TabIndex = 9
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Preposti"
        '
        'chkSelTuttiPrep
        '
        Me.chkSelTuttiPrep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelTuttiPrep.AutoSize = True
        Me.chkSelTuttiPrep.Location = New System.Drawing.Point(17, 129)
        Me.chkSelTuttiPrep.Name = "chkSelTuttiPrep"
        Me.chkSelTuttiPrep.Size = New System.Drawing.Size(92, 17)
        Me.chkSelTuttiPrep.TabIndex = 2
        Me.chkSelTuttiPrep.Text = "Seleziona tutti"
        Me.chkSelTuttiPrep.UseVisualStyleBackColor = True
        '
        'chkListPrep
        '
        Me.chkListPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkListPrep.CheckOnClick = True
        Me.chkListPrep.FormattingEnabled = True
        Me.chkListPrep.Location = New System.Drawing.Point(17, 21)
        Me.chkListPrep.Name = "chkListPrep"
        Me.chkListPrep.Size = New System.Drawing.Size(404, 94)
        Me.chkListPrep.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox19)
        Me.Panel4.Controls.Add(Me.GroupBox20)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 354)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(436, 159)
        Me.Panel4.TabIndex = 13
        '
        'GroupBox19
        '
        Me.GroupBox19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox19.Controls.Add(Me.txtPressoPrep)
        Me.GroupBox19.Controls.Add(Me.radioCorsoELearnPrep)
        Me.GroupBox19.Controls.Add(Me.radioCorsoAulaPrep)
        Me.GroupBox19.Controls.Add(Me.radioCorsoPressoPrep)
        Me.GroupBox19.Controls.Add(Me.radioCorsoAzPrep)
        Me.GroupBox19.Location = New System.Drawing.Point(0, 36)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(436, 110)
        Me.GroupBox19.TabIndex = 8
        Me.GroupBox19.TabStop = False
        '
        'radioCorsoELearnPrep
        '
        Me.radioCorsoELearnPrep.AutoSize = True
        Me.radioCorsoELearnPrep.Location = New System.Drawing.Point(13, 87)
        Me.radioCorsoELearnPrep.Name = "radioCorsoELearnPrep"
        Me.radioCorsoELearnPrep.Size = New System.Drawing.Size(347, 17)
        Me.radioCorsoELearnPrep.TabIndex = 4
        Me.radioCorsoELearnPrep.Text = "I corsi si svolgeranno per la parte generale con la modalità e-learning"
        Me.radioCorsoELearnPrep.UseVisualStyleBackColor = True
        '
        'radioCorsoAulaPrep
        '
        Me.radioCorsoAulaPrep.AutoSize = True
        Me.radioCorsoAulaPrep.Location = New System.Drawing.Point(13, 65)
        Me.radioCorsoAulaPrep.Name = "radioCorsoAulaPrep"
        Me.radioCorsoAulaPrep.Size = New System.Drawing.Size(252, 17)
        Me.radioCorsoAulaPrep.TabIndex = 3
        Me.radioCorsoAulaPrep.Text = "I corsi si svolgeranno tutti con la modalità di aula"
        Me.radioCorsoAulaPrep.UseVisualStyleBackColor = True
        '
        'radioCorsoPressoPrep
        '
        Me.radioCorsoPressoPrep.AutoSize = True
        Me.radioCorsoPressoPrep.Location = New System.Drawing.Point(13, 42)
        Me.radioCorsoPressoPrep.Name = "radioCorsoPressoPrep"
        Me.radioCorsoPressoPrep.Size = New System.Drawing.Size(161, 17)
        Me.radioCorsoPressoPrep.TabIndex = 2
        Me.radioCorsoPressoPrep.Text = "I corsi si svolgeranno presso "
        Me.radioCorsoPressoPrep.UseVisualStyleBackColor = True
        '
        'radioCorsoAzPrep
        '
        Me.radioCorsoAzPrep.AutoSize = True
        Me.radioCorsoAzPrep.Checked = True
        Me.radioCorsoAzPrep.Location = New System.Drawing.Point(13, 19)
        Me.radioCorsoAzPrep.Name = "radioCorsoAzPrep"
        Me.radioCorsoAzPrep.Size = New System.Drawing.Size(175, 17)
        Me.radioCorsoAzPrep.TabIndex = 1
        Me.radioCorsoAzPrep.TabStop = True
        Me.radioCorsoAzPrep.Text = "I corsi si svolgeranno in azienda"
        Me.radioCorsoAzPrep.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox20.Controls.Add(Me.radioRLSConsNoPrep)
        Me.GroupBox20.Controls.Add(Me.radioRLSConsPrep)
        Me.GroupBox20.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(439, 35)
        Me.GroupBox20.TabIndex = 7
        Me.GroupBox20.TabStop = False
        '
        'radioRLSConsNoPrep
        '
        Me.radioRLSConsNoPrep.AutoSize = True
        Me.radioRLSConsNoPrep.Location = New System.Drawing.Point(178, 12)
        Me.radioRLSConsNoPrep.Name = "radioRLSConsNoPrep"
        Me.radioRLSConsNoPrep.Size = New System.Drawing.Size(163, 17)
        Me.radioRLSConsNoPrep.TabIndex = 1
        Me.radioRLSConsNoPrep.Text = "L’RLS non è stato consultato"
        Me.radioRLSConsNoPrep.UseVisualStyleBackColor = True
        '
        'radioRLSConsPrep
        '
        Me.radioRLSConsPrep.AutoSize = True
        Me.radioRLSConsPrep.Checked = True
        Me.radioRLSConsPrep.Location = New System.Drawing.Point(13, 12)
        Me.radioRLSConsPrep.Name = "radioRLSConsPrep"
        Me.radioRLSConsPrep.Size = New System.Drawing.Size(142, 17)
        Me.radioRLSConsPrep.TabIndex = 0
        Me.radioRLSConsPrep.TabStop = True
        Me.radioRLSConsPrep.Text = "L’RLS è stato consultato"
        Me.radioRLSConsPrep.UseVisualStyleBackColor = True
        '
        'TabPageLavoratoriAlto
        '
        Me.TabPageLavoratoriAlto.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageLavoratoriAlto.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPageLavoratoriAlto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLavoratoriAlto.Name = "TabPageLavoratoriAlto"
        Me.TabPageLavoratoriAlto.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLavoratoriAlto.Size = New System.Drawing.Size(920, 534)
        Me.TabPageLavoratoriAlto.TabIndex = 2
        Me.TabPageLavoratoriAlto.Text = "Lavoratori - Alto Rischio"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox21, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox22, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox23, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox24, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox27, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox28, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 0, 4)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(900, 516)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.ButtonGestisciOrgParLavA)
        Me.GroupBox21.Controls.Add(Me.ButtonCercaOrgParLavA)
        Me.GroupBox21.Controls.Add(Me.txtOrgParCittaLavA)
        Me.GroupBox21.Controls.Add(Me.txtOrgParIndLavA)
        Me.GroupBox21.Controls.Add(Me.Label35)
        Me.GroupBox21.Controls.Add(Me.Label36)
        Me.GroupBox21.Controls.Add(Me.txtOrgParDescrLavA)
        Me.GroupBox21.Controls.Add(Me.Label37)
        Me.GroupBox21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox21.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox21.TabIndex = 2
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Organismo Paritetico"
        '
        'ButtonGestisciOrgParLavA
        '
        Me.ButtonGestisciOrgParLavA.Image = My.Resources.Resources.aggiungi
        Me.ButtonGestisciOrgParLavA.Location = New System.Drawing.Point(399, 15)
        Me.ButtonGestisciOrgParLavA.Name = "ButtonGestisciOrgParLavA"
        Me.ButtonGestisciOrgParLavA.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGestisciOrgParLavA.TabIndex = 8
        Me.ButtonGestisciOrgParLavA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonGestisciOrgParLavA, "Aggiungi/Gestisci Organismi Paritetici")
        Me.ButtonGestisciOrgParLavA.UseVisualStyleBackColor = True
        '
        'ButtonCercaOrgParLavA
        '
        Me.ButtonCercaOrgParLavA.Image = My.Resources.Resources.cerca
        Me.ButtonCercaOrgParLavA.Location = New System.Drawing.Point(373, 15)
        Me.ButtonCercaOrgParLavA.Name = "ButtonCercaOrgParLavA"
        Me.ButtonCercaOrgParLavA.Size = New System.Drawing.Size(23, 23)
        Me.ButtonCercaOrgParLavA.TabIndex = 7
        Me.ButtonCercaOrgParLavA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonCercaOrgParLavA, "Ricerca Organismi Paritetici")
        Me.ButtonCercaOrgParLavA.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(14, 70)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Città:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(14, 45)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(48, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Indirizzo:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(14, 21)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Descrizione:"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtLavADataFine)
        Me.Panel5.Controls.Add(Me.txtLavADataInizio)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(436, 39)
        Me.Panel5.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(221, 12)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "Data Fine:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(14, 13)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(60, 13)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Data Inizio:"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.txtRespCittaLavA)
        Me.GroupBox22.Controls.Add(Me.txtRespIndLavA)
        Me.GroupBox22.Controls.Add(Me.Label40)
        Me.GroupBox22.Controls.Add(Me.Label41)
        Me.GroupBox22.Controls.Add(Me.txtRespDescrLavA)
        Me.GroupBox22.Controls.Add(Me.Label42)
        Me.GroupBox22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox22.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox22.TabIndex = 3
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Responsabile progetto formativo"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(14, 70)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(31, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Città:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(14, 45)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Indirizzo:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(14, 21)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Descrizione:"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.txtDoc1CittàLavA)
        Me.GroupBox23.Controls.Add(Me.txtDoc1IndLavA)
        Me.GroupBox23.Controls.Add(Me.Label43)
        Me.GroupBox23.Controls.Add(Me.Label44)
        Me.GroupBox23.Controls.Add(Me.txtDoc1DescrLavA)
        Me.GroupBox23.Controls.Add(Me.Label45)
        Me.GroupBox23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox23.Location = New System.Drawing.Point(3, 252)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox23.TabIndex = 5
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Docente 1"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(14, 70)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(31, 13)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Città:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(14, 45)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(48, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Indirizzo:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(14, 21)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 13)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Descrizione:"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.GroupBox25)
        Me.GroupBox24.Controls.Add(Me.GroupBox26)
        Me.GroupBox24.Controls.Add(Me.txtSoggOrgCittaLavA)
        Me.GroupBox24.Controls.Add(Me.txtSoggOrgIndLavA)
        Me.GroupBox24.Controls.Add(Me.Label46)
        Me.GroupBox24.Controls.Add(Me.Label47)
        Me.GroupBox24.Controls.Add(Me.txtSoggOrgDescrLavA)
        Me.GroupBox24.Controls.Add(Me.Label48)
        Me.GroupBox24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox24.Location = New System.Drawing.Point(460, 3)
        Me.GroupBox24.Name = "GroupBox24"
        Me.TableLayoutPanel3.SetRowSpan(Me.GroupBox24, 3)
        Me.GroupBox24.Size = New System.Drawing.Size(437, 243)
        Me.GroupBox24.TabIndex = 4
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Soggetto organizzatore"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.radioSoggOrgAccrRegNoLavA)
        Me.GroupBox25.Controls.Add(Me.radioSoggOrgAccrRegLavA)
        Me.GroupBox25.Location = New System.Drawing.Point(17, 163)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(407, 67)
        Me.GroupBox25.TabIndex = 7
        Me.GroupBox25.TabStop = False
        '
        'radioSoggOrgAccrRegNoLavA
        '
        Me.radioSoggOrgAccrRegNoLavA.AutoSize = True
        Me.radioSoggOrgAccrRegNoLavA.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgAccrRegNoLavA.Name = "radioSoggOrgAccrRegNoLavA"
        Me.radioSoggOrgAccrRegNoLavA.Size = New System.Drawing.Size(236, 17)
        Me.radioSoggOrgAccrRegNoLavA.TabIndex = 1
        Me.radioSoggOrgAccrRegNoLavA.Text = "Non in possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegNoLavA.UseVisualStyleBackColor = True
        '
        'radioSoggOrgAccrRegLavA
        '
        Me.radioSoggOrgAccrRegLavA.AutoSize = True
        Me.radioSoggOrgAccrRegLavA.Checked = True
        Me.radioSoggOrgAccrRegLavA.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgAccrRegLavA.Name = "radioSoggOrgAccrRegLavA"
        Me.radioSoggOrgAccrRegLavA.Size = New System.Drawing.Size(214, 17)
        Me.radioSoggOrgAccrRegLavA.TabIndex = 0
        Me.radioSoggOrgAccrRegLavA.TabStop = True
        Me.radioSoggOrgAccrRegLavA.Text = "In possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegLavA.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.radioSoggOrgEnteLavA)
        Me.GroupBox26.Controls.Add(Me.radioSoggOrgConsLavA)
        Me.GroupBox26.Controls.Add(Me.radioSoggOrgRSPPEstLavA)
        Me.GroupBox26.Controls.Add(Me.radioSoggOrgIntLavA)
        Me.GroupBox26.Location = New System.Drawing.Point(17, 93)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(258, 67)
        Me.GroupBox26.TabIndex = 6
        Me.GroupBox26.TabStop = False
        '
        'radioSoggOrgEnteLavA
        '
        Me.radioSoggOrgEnteLavA.AutoSize = True
        Me.radioSoggOrgEnteLavA.Location = New System.Drawing.Point(135, 39)
        Me.radioSoggOrgEnteLavA.Name = "radioSoggOrgEnteLavA"
        Me.radioSoggOrgEnteLavA.Size = New System.Drawing.Size(112, 17)
        Me.radioSoggOrgEnteLavA.TabIndex = 3
        Me.radioSoggOrgEnteLavA.Text = "Ente di formazione"
        Me.radioSoggOrgEnteLavA.UseVisualStyleBackColor = True
        '
        'radioSoggOrgConsLavA
        '
        Me.radioSoggOrgConsLavA.AutoSize = True
        Me.radioSoggOrgConsLavA.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgConsLavA.Name = "radioSoggOrgConsLavA"
        Me.radioSoggOrgConsLavA.Size = New System.Drawing.Size(116, 17)
        Me.radioSoggOrgConsLavA.TabIndex = 2
        Me.radioSoggOrgConsLavA.Text = "Consulente esterno"
        Me.radioSoggOrgConsLavA.UseVisualStyleBackColor = True
        '
        'radioSoggOrgRSPPEstLavA
        '
        Me.radioSoggOrgRSPPEstLavA.AutoSize = True
        Me.radioSoggOrgRSPPEstLavA.Location = New System.Drawing.Point(135, 16)
        Me.radioSoggOrgRSPPEstLavA.Name = "radioSoggOrgRSPPEstLavA"
        Me.radioSoggOrgRSPPEstLavA.Size = New System.Drawing.Size(92, 17)
        Me.radioSoggOrgRSPPEstLavA.TabIndex = 1
        Me.radioSoggOrgRSPPEstLavA.Text = "RSPP esterno"
        Me.radioSoggOrgRSPPEstLavA.UseVisualStyleBackColor = True
        '
        'radioSoggOrgIntLavA
        '
        Me.radioSoggOrgIntLavA.AutoSize = True
        Me.radioSoggOrgIntLavA.Checked = True
        Me.radioSoggOrgIntLavA.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgIntLavA.Name = "radioSoggOrgIntLavA"
        Me.radioSoggOrgIntLavA.Size = New System.Drawing.Size(118, 17)
        Me.radioSoggOrgIntLavA.TabIndex = 0
        Me.radioSoggOrgIntLavA.TabStop = True
        Me.radioSoggOrgIntLavA.Text = "Soggetto autonomo"
        Me.radioSoggOrgIntLavA.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(14, 70)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 13)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "Città:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(14, 45)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(48, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Indirizzo:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(14, 21)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(65, 13)
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "Descrizione:"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.txtDoc2CittàLavA)
        Me.GroupBox27.Controls.Add(Me.txtDoc2IndLavA)
        Me.GroupBox27.Controls.Add(Me.Label49)
        Me.GroupBox27.Controls.Add(Me.Label50)
        Me.GroupBox27.Controls.Add(Me.txtDoc2DescrLavA)
        Me.GroupBox27.Controls.Add(Me.Label51)
        Me.GroupBox27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox27.Location = New System.Drawing.Point(460, 252)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(437, 96)
        Me.GroupBox27.TabIndex = 6
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Docente 2"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(14, 70)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(31, 13)
        Me.Label49.TabIndex = 3
        Me.Label49.Text = "Città:"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 45)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(48, 13)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = "Indirizzo:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(14, 21)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(65, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Descrizione:"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.chkSelTuttiLavA)
        Me.GroupBox28.Controls.Add(Me.chkListLavA)
        Me.GroupBox28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox28.Location = New System.Drawing.Point(460, 354)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Padding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.GroupBox28.Size = New System.Drawing.Size(437, 159)
        Me.GroupBox28.TabIndex = 9
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Lavoratori"
        '
        'chkSelTuttiLavA
        '
        Me.chkSelTuttiLavA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelTuttiLavA.AutoSize = True
        Me.chkSelTuttiLavA.Location = New System.Drawing.Point(17, 129)
        Me.chkSelTuttiLavA.Name = "chkSelTuttiLavA"
        Me.chkSelTuttiLavA.Size = New System.Drawing.Size(92, 17)
        Me.chkSelTuttiLavA.TabIndex = 3
        Me.chkSelTuttiLavA.Text = "Seleziona tutti"
        Me.chkSelTuttiLavA.UseVisualStyleBackColor = True
        '
        'chkListLavA
        '
        Me.chkListLavA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkListLavA.CheckOnClick = True
        Me.chkListLavA.FormattingEnabled = True
        Me.chkListLavA.Location = New System.Drawing.Point(17, 21)
        Me.chkListLavA.Name = "chkListLavA"
        Me.chkListLavA.Size = New System.Drawing.Size(404, 94)
        Me.chkListLavA.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.GroupBox29)
        Me.Panel6.Controls.Add(Me.GroupBox30)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 354)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(436, 159)
        Me.Panel6.TabIndex = 13
        '
        'GroupBox29
        '
        Me.GroupBox29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox29.Controls.Add(Me.txtPressoLavA)
        Me.GroupBox29.Controls.Add(Me.radioCorsoELearnLavA)
        Me.GroupBox29.Controls.Add(Me.radioCorsoAulaLavA)
        Me.GroupBox29.Controls.Add(Me.radioCorsoPressoLavA)
        Me.GroupBox29.Controls.Add(Me.radioCorsoAzLavA)
        Me.GroupBox29.Location = New System.Drawing.Point(0, 36)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(436, 110)
        Me.GroupBox29.TabIndex = 8
        Me.GroupBox29.TabStop = False
        '
        'radioCorsoELearnLavA
        '
        Me.radioCorsoELearnLavA.AutoSize = True
        Me.radioCorsoELearnLavA.Location = New System.Drawing.Point(13, 87)
        Me.radioCorsoELearnLavA.Name = "radioCorsoELearnLavA"
        Me.radioCorsoELearnLavA.Size = New System.Drawing.Size(347, 17)
        Me.radioCorsoELearnLavA.TabIndex = 4
        Me.radioCorsoELearnLavA.Text = "I corsi si svolgeranno per la parte generale con la modalità e-learning"
        Me.radioCorsoELearnLavA.UseVisualStyleBackColor = True
        '
        'radioCorsoAulaLavA
        '
        Me.radioCorsoAulaLavA.AutoSize = True
        Me.radioCorsoAulaLavA.Location = New System.Drawing.Point(13, 65)
        Me.radioCorsoAulaLavA.Name = "radioCorsoAulaLavA"
        Me.radioCorsoAulaLavA.Size = New System.Drawing.Size(252, 17)
        Me.radioCorsoAulaLavA.TabIndex = 3
        Me.radioCorsoAulaLavA.Text = "I corsi si svolgeranno tutti con la modalità di aula"
        Me.radioCorsoAulaLavA.UseVisualStyleBackColor = True
        '
        'radioCorsoPressoLavA
        '
        Me.radioCorsoPressoLavA.AutoSize = True
        Me.radioCorsoPressoLavA.Location = New System.Drawing.Point(13, 42)
        Me.radioCorsoPressoLavA.Name = "radioCorsoPressoLavA"
        Me.radioCorsoPressoLavA.Size = New System.Drawing.Size(161, 17)
        Me.radioCorsoPressoLavA.TabIndex = 2
        Me.radioCorsoPressoLavA.Text = "I corsi si svolgeranno presso "
        Me.radioCorsoPressoLavA.UseVisualStyleBackColor = True
        '
        'radioCorsoAzLavA
        '
        Me.radioCorsoAzLavA.AutoSize = True
        Me.radioCorsoAzLavA.Checked = True
        Me.radioCorsoAzLavA.Location = New System.Drawing.Point(13, 19)
        Me.radioCorsoAzLavA.Name = "radioCorsoAzLavA"
        Me.radioCorsoAzLavA.Size = New System.Drawing.Size(175, 17)
        Me.radioCorsoAzLavA.TabIndex = 1
        Me.radioCorsoAzLavA.TabStop = True
        Me.radioCorsoAzLavA.Text = "I corsi si svolgeranno in azienda"
        Me.radioCorsoAzLavA.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox30.Controls.Add(Me.radioRLSConsNoLavA)
        Me.GroupBox30.Controls.Add(Me.radioRLSConsLavA)
        Me.GroupBox30.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(439, 35)
        Me.GroupBox30.TabIndex = 7
        Me.GroupBox30.TabStop = False
        '
        'radioRLSConsNoLavA
        '
        Me.radioRLSConsNoLavA.AutoSize = True
        Me.radioRLSConsNoLavA.Location = New System.Drawing.Point(178, 12)
        Me.radioRLSConsNoLavA.Name = "radioRLSConsNoLavA"
        Me.radioRLSConsNoLavA.Size = New System.Drawing.Size(163, 17)
        Me.radioRLSConsNoLavA.TabIndex = 1
        Me.radioRLSConsNoLavA.Text = "L’RLS non è stato consultato"
        Me.radioRLSConsNoLavA.UseVisualStyleBackColor = True
        '
        'radioRLSConsLavA
        '
        Me.radioRLSConsLavA.AutoSize = True
        Me.radioRLSConsLavA.Checked = True
        Me.radioRLSConsLavA.Location = New System.Drawing.Point(13, 12)
        Me.radioRLSConsLavA.Name = "radioRLSConsLavA"
        Me.radioRLSConsLavA.Size = New System.Drawing.Size(142, 17)
        Me.radioRLSConsLavA.TabIndex = 0
        Me.radioRLSConsLavA.TabStop = True
        Me.radioRLSConsLavA.Text = "L’RLS è stato consultato"
        Me.radioRLSConsLavA.UseVisualStyleBackColor = True
        '
        'TabPageLavoratoriMedio
        '
        Me.TabPageLavoratoriMedio.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageLavoratoriMedio.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPageLavoratoriMedio.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLavoratoriMedio.Name = "TabPageLavoratoriMedio"
        Me.TabPageLavoratoriMedio.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLavoratoriMedio.Size = New System.Drawing.Size(920, 534)
        Me.TabPageLavoratoriMedio.TabIndex = 3
        Me.TabPageLavoratoriMedio.Text = "Lavoratori - Medio Rischio"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox31, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox32, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox33, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox34, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox37, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox38, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel8, 0, 4)

    End Sub

End Class

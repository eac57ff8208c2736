Partial Class FormazioneForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(900, 516)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.ButtonGestisciOrgParLavM)
        Me.GroupBox31.Controls.Add(Me.ButtonCercaOrgParLavM)
        Me.GroupBox31.Controls.Add(Me.txtOrgParCittaLavM)
        Me.GroupBox31.Controls.Add(Me.txtOrgParIndLavM)
        Me.GroupBox31.Controls.Add(Me.Label52)
        Me.GroupBox31.Controls.Add(Me.Label53)
        Me.GroupBox31.Controls.Add(Me.txtOrgParDescrLavM)
        Me.GroupBox31.Controls.Add(Me.Label54)
        Me.GroupBox31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox31.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox31.TabIndex = 2
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Organismo Paritetico"
        '
        'ButtonGestisciOrgParLavM
        '
        Me.ButtonGestisciOrgParLavM.Image = My.Resources.Resources.aggiungi
        Me.ButtonGestisciOrgParLavM.Location = New System.Drawing.Point(399, 15)
        Me.ButtonGestisciOrgParLavM.Name = "ButtonGestisciOrgParLavM"
        Me.ButtonGestisciOrgParLavM.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGestisciOrgParLavM.TabIndex = 8
        Me.ButtonGestisciOrgParLavM.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonGestisciOrgParLavM, "Aggiungi/Gestisci Organismi Paritetici")
        Me.ButtonGestisciOrgParLavM.UseVisualStyleBackColor = True
        '
        'ButtonCercaOrgParLavM
        '
        Me.ButtonCercaOrgParLavM.Image = My.Resources.Resources.cerca
        Me.ButtonCercaOrgParLavM.Location = New System.Drawing.Point(373, 15)
        Me.ButtonCercaOrgParLavM.Name = "ButtonCercaOrgParLavM"
        Me.ButtonCercaOrgParLavM.Size = New System.Drawing.Size(23, 23)
        Me.ButtonCercaOrgParLavM.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.ButtonCercaOrgParLavM, "Ricerca Organismi Paritetici")
        Me.ButtonCercaOrgParLavM.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(14, 70)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(31, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Città:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(14, 45)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(48, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Indirizzo:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(14, 21)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 13)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "Descrizione:"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtLavMDataFine)
        Me.Panel7.Controls.Add(Me.txtLavMDataInizio)
        Me.Panel7.Controls.Add(Me.Label55)
        Me.Panel7.Controls.Add(Me.Label56)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(436, 39)
        Me.Panel7.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(221, 12)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(56, 13)
        Me.Label55.TabIndex = 4
        Me.Label55.Text = "Data Fine:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(14, 13)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(60, 13)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Data Inizio:"
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.txtRespCittaLavM)
        Me.GroupBox32.Controls.Add(Me.txtRespIndLavM)
        Me.GroupBox32.Controls.Add(Me.Label57)
        Me.GroupBox32.Controls.Add(Me.Label58)
        Me.GroupBox32.Controls.Add(Me.txtRespDescrLavM)
        Me.GroupBox32.Controls.Add(Me.Label59)
        Me.GroupBox32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox32.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox32.TabIndex = 3
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Responsabile progetto formativo"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(14, 70)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(31, 13)
        Me.Label57.TabIndex = 3
        Me.Label57.Text = "Città:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(14, 45)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(48, 13)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Indirizzo:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(14, 21)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(65, 13)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "Descrizione:"
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.txtDoc1CittàLavM)
        Me.GroupBox33.Controls.Add(Me.txtDoc1IndLavM)
        Me.GroupBox33.Controls.Add(Me.Label60)
        Me.GroupBox33.Controls.Add(Me.Label61)
        Me.GroupBox33.Controls.Add(Me.txtDoc1DescrLavM)
        Me.GroupBox33.Controls.Add(Me.Label62)
        Me.GroupBox33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox33.Location = New System.Drawing.Point(3, 252)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox33.TabIndex = 5
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Docente 1"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(14, 70)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(31, 13)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "Città:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(14, 45)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(48, 13)
        Me.Label61.TabIndex = 2
        Me.Label61.Text = "Indirizzo:"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(14, 21)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(65, 13)
        Me.Label62.TabIndex = 0
        Me.Label62.Text = "Descrizione:"
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.GroupBox35)
        Me.GroupBox34.Controls.Add(Me.GroupBox36)
        Me.GroupBox34.Controls.Add(Me.txtSoggOrgCittaLavM)
        Me.GroupBox34.Controls.Add(Me.txtSoggOrgIndLavM)
        Me.GroupBox34.Controls.Add(Me.Label63)
        Me.GroupBox34.Controls.Add(Me.Label64)
        Me.GroupBox34.Controls.Add(Me.txtSoggOrgDescrLavM)
        Me.GroupBox34.Controls.Add(Me.Label65)
        Me.GroupBox34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox34.Location = New System.Drawing.Point(460, 3)
        Me.GroupBox34.Name = "GroupBox34"
        Me.TableLayoutPanel4.SetRowSpan(Me.GroupBox34, 3)
        Me.GroupBox34.Size = New System.Drawing.Size(437, 243)
        Me.GroupBox34.TabIndex = 4
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Soggetto organizzatore"
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.radioSoggOrgAccrRegNoLavM)
        Me.GroupBox35.Controls.Add(Me.radioSoggOrgAccrRegLavM)
        Me.GroupBox35.Location = New System.Drawing.Point(17, 163)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(407, 67)
        Me.GroupBox35.TabIndex = 7
        Me.GroupBox35.TabStop = False
        '
        'radioSoggOrgAccrRegNoLavM
        '
        Me.radioSoggOrgAccrRegNoLavM.AutoSize = True
        Me.radioSoggOrgAccrRegNoLavM.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgAccrRegNoLavM.Name = "radioSoggOrgAccrRegNoLavM"
        Me.radioSoggOrgAccrRegNoLavM.Size = New System.Drawing.Size(236, 17)
        Me.radioSoggOrgAccrRegNoLavM.TabIndex = 1
        Me.radioSoggOrgAccrRegNoLavM.Text = "Non in possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegNoLavM.UseVisualStyleBackColor = True
        '
        'radioSoggOrgAccrRegLavM
        '
        Me.radioSoggOrgAccrRegLavM.AutoSize = True
        Me.radioSoggOrgAccrRegLavM.Checked = True
        Me.radioSoggOrgAccrRegLavM.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgAccrRegLavM.Name = "radioSoggOrgAccrRegLavM"
        Me.radioSoggOrgAccrRegLavM.Size = New System.Drawing.Size(214, 17)
        Me.radioSoggOrgAccrRegLavM.TabIndex = 0
        Me.radioSoggOrgAccrRegLavM.TabStop = True
        Me.radioSoggOrgAccrRegLavM.Text = "In possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegLavM.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.radioSoggOrgEnteLavM)
        Me.GroupBox36.Controls.Add(Me.radioSoggOrgConsLavM)
        Me.GroupBox36.Controls.Add(Me.radioSoggOrgRSPPEstLavM)
        Me.GroupBox36.Controls.Add(Me.radioSoggOrgIntLavM)
        Me.GroupBox36.Location = New System.Drawing.Point(17, 93)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(258, 67)
        Me.GroupBox36.TabIndex = 6
        Me.GroupBox36.TabStop = False
        '
        'radioSoggOrgEnteLavM
        '
        Me.radioSoggOrgEnteLavM.AutoSize = True
        Me.radioSoggOrgEnteLavM.Location = New System.Drawing.Point(135, 39)
        Me.radioSoggOrgEnteLavM.Name = "radioSoggOrgEnteLavM"
        Me.radioSoggOrgEnteLavM.Size = New System.Drawing.Size(112, 17)
        Me.radioSoggOrgEnteLavM.TabIndex = 3
        Me.radioSoggOrgEnteLavM.Text = "Ente di formazione"
        Me.radioSoggOrgEnteLavM.UseVisualStyleBackColor = True
        '
        'radioSoggOrgConsLavM
        '
        Me.radioSoggOrgConsLavM.AutoSize = True
        Me.radioSoggOrgConsLavM.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgConsLavM.Name = "radioSoggOrgConsLavM"
        Me.radioSoggOrgConsLavM.Size = New System.Drawing.Size(116, 17)
        Me.radioSoggOrgConsLavM.TabIndex = 2
        Me.radioSoggOrgConsLavM.Text = "Consulente esterno"
        Me.radioSoggOrgConsLavM.UseVisualStyleBackColor = True
        '
        'radioSoggOrgRSPPEstLavM
        '
        Me.radioSoggOrgRSPPEstLavM.AutoSize = True
        Me.radioSoggOrgRSPPEstLavM.Location = New System.Drawing.Point(135, 16)
        Me.radioSoggOrgRSPPEstLavM.Name = "radioSoggOrgRSPPEstLavM"
        Me.radioSoggOrgRSPPEstLavM.Size = New System.Drawing.Size(92, 17)
        Me.radioSoggOrgRSPPEstLavM.TabIndex = 1
        Me.radioSoggOrgRSPPEstLavM.Text = "RSPP esterno"
        Me.radioSoggOrgRSPPEstLavM.UseVisualStyleBackColor = True
        '
        'radioSoggOrgIntLavM
        '
        Me.radioSoggOrgIntLavM.AutoSize = True
        Me.radioSoggOrgIntLavM.Checked = True
        Me.radioSoggOrgIntLavM.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgIntLavM.Name = "radioSoggOrgIntLavM"
        Me.radioSoggOrgIntLavM.Size = New System.Drawing.Size(118, 17)
        Me.radioSoggOrgIntLavM.TabIndex = 0
        Me.radioSoggOrgIntLavM.TabStop = True
        Me.radioSoggOrgIntLavM.Text = "Soggetto autonomo"
        Me.radioSoggOrgIntLavM.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(14, 70)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(31, 13)
        Me.Label63.TabIndex = 3
        Me.Label63.Text = "Città:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(14, 45)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(48, 13)
        Me.Label64.TabIndex = 2
        Me.Label64.Text = "Indirizzo:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(14, 21)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(65, 13)
        Me.Label65.TabIndex = 0
        Me.Label65.Text = "Descrizione:"
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.txtDoc2CittàLavM)
        Me.GroupBox37.Controls.Add(Me.txtDoc2IndLavM)
        Me.GroupBox37.Controls.Add(Me.Label66)
        Me.GroupBox37.Controls.Add(Me.Label67)
        Me.GroupBox37.Controls.Add(Me.txtDoc2DescrLavM)
        Me.GroupBox37.Controls.Add(Me.Label68)
        Me.GroupBox37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox37.Location = New System.Drawing.Point(460, 252)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(437, 96)
        Me.GroupBox37.TabIndex = 6
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Docente 2"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(14, 70)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(31, 13)
        Me.Label66.TabIndex = 3
        Me.Label66.Text = "Città:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(14, 45)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(48, 13)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "Indirizzo:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(14, 21)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(65, 13)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "Descrizione:"
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.chkSelTuttiLavM)
        Me.GroupBox38.Controls.Add(Me.chkListLavM)
        Me.GroupBox38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox38.Location = New System.Drawing.Point(460, 354)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Padding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.GroupBox38.Size = New System.Drawing.Size(437, 159)
        Me.GroupBox38.TabIndex = 9
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Lavoratori"
        '
        'chkSelTuttiLavM
        '
        Me.chkSelTuttiLavM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelTuttiLavM.AutoSize = True
        Me.chkSelTuttiLavM.Location = New System.Drawing.Point(17, 129)
        Me.chkSelTuttiLavM.Name = "chkSelTuttiLavM"
        Me.chkSelTuttiLavM.Size = New System.Drawing.Size(92, 17)
        Me.chkSelTuttiLavM.TabIndex = 3
        Me.chkSelTuttiLavM.Text = "Seleziona tutti"
        Me.chkSelTuttiLavM.UseVisualStyleBackColor = True
        '
        'chkListLavM
        '
        Me.chkListLavM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkListLavM.CheckOnClick = True
        Me.chkListLavM.FormattingEnabled = True
        Me.chkListLavM.Location = New System.Drawing.Point(17, 21)
        Me.chkListLavM.Name = "chkListLavM"
        Me.chkListLavM.Size = New System.Drawing.Size(404, 94)
        Me.chkListLavM.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.GroupBox39)
        Me.Panel8.Controls.Add(Me.GroupBox40)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 354)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(436, 159)
        Me.Panel8.TabIndex = 13
        '
        'GroupBox39
        '
        Me.GroupBox39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox39.Controls.Add(Me.txtPressoLavM)
        Me.GroupBox39.Controls.Add(Me.radioCorsoELearnLavM)
        Me.GroupBox39.Controls.Add(Me.radioCorsoAulaLavM)
        Me.GroupBox39.Controls.Add(Me.radioCorsoPressoLavM)
        Me.GroupBox39.Controls.Add(Me.radioCorsoAzLavM)
        Me.GroupBox39.Location = New System.Drawing.Point(0, 36)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(436, 110)
        Me.GroupBox39.TabIndex = 8
        Me.GroupBox39.TabStop = False
        '
        'radioCorsoELearnLavM
        '
        Me.radioCorsoELearnLavM.AutoSize = True
        Me.radioCorsoELearnLavM.Location = New System.Drawing.Point(13, 87)
        Me.radioCorsoELearnLavM.Name = "radioCorsoELearnLavM"
        Me.radioCorsoELearnLavM.Size = New System.Drawing.Size(347, 17)
        Me.radioCorsoELearnLavM.TabIndex = 4
        Me.radioCorsoELearnLavM.Text = "I corsi si svolgeranno per la parte generale con la modalità e-learning"
        Me.radioCorsoELearnLavM.UseVisualStyleBackColor = True
        '
        'radioCorsoAulaLavM
        '
        Me.radioCorsoAulaLavM.AutoSize = True
        Me.radioCorsoAulaLavM.Location = New System.Drawing.Point(13, 65)
        Me.radioCorsoAulaLavM.Name = "radioCorsoAulaLavM"
        Me.radioCorsoAulaLavM.Size = New System.Drawing.Size(252, 17)
        Me.radioCorsoAulaLavM.TabIndex = 3
        Me.radioCorsoAulaLavM.Text = "I corsi si svolgeranno tutti con la modalità di aula"
        Me.radioCorsoAulaLavM.UseVisualStyleBackColor = True
        '
        'radioCorsoPressoLavM
        '
        Me.radioCorsoPressoLavM.AutoSize = True
        Me.radioCorsoPressoLavM.Location = New System.Drawing.Point(13, 42)
        Me.radioCorsoPressoLavM.Name = "radioCorsoPressoLavM"
        Me.radioCorsoPressoLavM.Size = New System.Drawing.Size(161, 17)
        Me.radioCorsoPressoLavM.TabIndex = 2
        Me.radioCorsoPressoLavM.Text = "I corsi si svolgeranno presso "
        Me.radioCorsoPressoLavM.UseVisualStyleBackColor = True
        '
        'radioCorsoAzLavM
        '
        Me.radioCorsoAzLavM.AutoSize = True
        Me.radioCorsoAzLavM.Checked = True
        Me.radioCorsoAzLavM.Location = New System.Drawing.Point(13, 19)
        Me.radioCorsoAzLavM.Name = "radioCorsoAzLavM"
        Me.radioCorsoAzLavM.Size = New System.Drawing.Size(175, 17)
        Me.radioCorsoAzLavM.TabIndex = 1
        Me.radioCorsoAzLavM.TabStop = True
        Me.radioCorsoAzLavM.Text = "I corsi si svolgeranno in azienda"
        Me.radioCorsoAzLavM.UseVisualStyleBackColor = True
        '
        'GroupBox40
        '
        Me.GroupBox40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox40.Controls.Add(Me.radioRLSConsNoLavM)
        Me.GroupBox40.Controls.Add(Me.radioRLSConsLavM)
        Me.GroupBox40.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(439, 35)
        Me.GroupBox40.TabIndex = 7
        Me.GroupBox40.TabStop = False
        '
        'radioRLSConsNoLavM
        '
        Me.radioRLSConsNoLavM.AutoSize = True
        Me.radioRLSConsNoLavM.Location = New System.Drawing.Point(178, 12)
        Me.radioRLSConsNoLavM.Name = "radioRLSConsNoLavM"
        Me.radioRLSConsNoLavM.Size = New System.Drawing.Size(163, 17)
        Me.radioRLSConsNoLavM.TabIndex = 1
        Me.radioRLSConsNoLavM.Text = "L’RLS non è stato consultato"
        Me.radioRLSConsNoLavM.UseVisualStyleBackColor = True
        '
        'radioRLSConsLavM
        '
        Me.radioRLSConsLavM.AutoSize = True
        Me.radioRLSConsLavM.Checked = True
        Me.radioRLSConsLavM.Location = New System.Drawing.Point(13, 12)
        Me.radioRLSConsLavM.Name = "radioRLSConsLavM"
        Me.radioRLSConsLavM.Size = New System.Drawing.Size(142, 17)
        Me.radioRLSConsLavM.TabIndex = 0
        Me.radioRLSConsLavM.TabStop = True
        Me.radioRLSConsLavM.Text = "L’RLS è stato consultato"
        Me.radioRLSConsLavM.UseVisualStyleBackColor = True
        '
        'TabPageLavoratoriBasso
        '
        Me.TabPageLavoratoriBasso.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageLavoratoriBasso.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageLavoratoriBasso.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLavoratoriBasso.Name = "TabPageLavoratoriBasso"
        Me.TabPageLavoratoriBasso.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLavoratoriBasso.Size = New System.Drawing.Size(920, 534)
        Me.TabPageLavoratoriBasso.TabIndex = 4
        Me.TabPageLavoratoriBasso.Text = "Lavoratori - Basso Rischio"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox41, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel9, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox42, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox43, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox44, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox47, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox48, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel10, 0, 4)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(900, 516)
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.ButtonGestisciOrgParLavB)
        Me.GroupBox41.Controls.Add(Me.ButtonCercaOrgParLavB)
        Me.GroupBox41.Controls.Add(Me.txtOrgParCittaLavB)
        Me.GroupBox41.Controls.Add(Me.txtOrgParIndLavB)
        Me.GroupBox41.Controls.Add(Me.Label69)
        Me.GroupBox41.Controls.Add(Me.Label70)
        Me.GroupBox41.Controls.Add(Me.txtOrgParDescrLavB)
        Me.GroupBox41.Controls.Add(Me.Label71)
        Me.GroupBox41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox41.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox41.TabIndex = 2
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Organismo Paritetico"
        '
        'ButtonGestisciOrgParLavB
        '
        Me.ButtonGestisciOrgParLavB.Image = My.Resources.Resources.aggiungi
        Me.ButtonGestisciOrgParLavB.Location = New System.Drawing.Point(399, 15)
        Me.ButtonGestisciOrgParLavB.Name = "ButtonGestisciOrgParLavB"
        Me.ButtonGestisciOrgParLavB.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGestisciOrgParLavB.TabIndex = 8
        Me.ButtonGestisciOrgParLavB.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonGestisciOrgParLavB, "Aggiungi/Gestisci Organismi Paritetici")
        Me.ButtonGestisciOrgParLavB.UseVisualStyleBackColor = True
        '
        'ButtonCercaOrgParLavB
        '
        Me.ButtonCercaOrgParLavB.Image = My.Resources.Resources.cerca
        Me.ButtonCercaOrgParLavB.Location = New System.Drawing.Point(373, 15)
        Me.ButtonCercaOrgParLavB.Name = "ButtonCercaOrgParLavB"
        Me.ButtonCercaOrgParLavB.Size = New System.Drawing.Size(23, 23)
        Me.ButtonCercaOrgParLavB.TabIndex = 7
        Me.ButtonCercaOrgParLavB.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonCercaOrgParLavB, "Ricerca Organismi Paritetici")
        Me.ButtonCercaOrgParLavB.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(14, 70)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(31, 13)
        Me.Label69.TabIndex = 3
        Me.Label69.Text = "Città:"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(14, 45)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(48, 13)
        Me.Label70.TabIndex = 2
        Me.Label70.Text = "Indirizzo:"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(14, 21)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(65, 13)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "Descrizione:"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.txtLavBDataFine)
        Me.Panel9.Controls.Add(Me.txtLavBDataInizio)
        Me.Panel9.Controls.Add(Me.Label72)
        Me.Panel9.Controls.Add(Me.Label73)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(436, 39)
        Me.Panel9.TabIndex = 1
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(221, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(56, 13)
        Me.Label72.TabIndex = 4
        Me.Label72.Text = "Data Fine:"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(14, 13)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(60, 13)
        Me.Label73.TabIndex = 3
        Me.Label73.Text = "Data Inizio:"
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.txtRespCittaLavB)
        Me.GroupBox42.Controls.Add(Me.txtRespIndLavB)
        Me.GroupBox42.Controls.Add(Me.Label74)
        Me.GroupBox42.Controls.Add(Me.Label75)
        Me.GroupBox42.Controls.Add(Me.txtRespDescrLavB)
        Me.GroupBox42.Controls.Add(Me.Label76)
        Me.GroupBox42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox42.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox42.TabIndex = 3
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Responsabile progetto formativo"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(14, 70)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(31, 13)
        Me.Label74.TabIndex = 3
        Me.Label74.Text = "Città:"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(14, 45)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(48, 13)
        Me.Label75.TabIndex = 2
        Me.Label75.Text = "Indirizzo:"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(14, 21)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(65, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Descrizione:"
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.txtDoc1CittàLavB)
        Me.GroupBox43.Controls.Add(Me.txtDoc1IndLavB)
        Me.GroupBox43.Controls.Add(Me.Label77)
        Me.GroupBox43.Controls.Add(Me.Label78)
        Me.GroupBox43.Controls.Add(Me.txtDoc1DescrLavB)
        Me.GroupBox43.Controls.Add(Me.Label79)
        Me.GroupBox43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox43.Location = New System.Drawing.Point(3, 252)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox43.TabIndex = 5
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "Docente 1"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(14, 70)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(31, 13)
        Me.Label77.TabIndex = 3
        Me.Label77.Text = "Città:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(14, 45)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(48, 13)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Indirizzo:"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(14, 21)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(65, 13)
        Me.Label79.TabIndex = 0
        Me.Label79.Text = "Descrizione:"
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.GroupBox45)
        Me.GroupBox44.Controls.Add(Me.GroupBox46)
        Me.GroupBox44.Controls.Add(Me.txtSoggOrgCittaLavB)
        Me.GroupBox44.Controls.Add(Me.txtSoggOrgIndLavB)
        Me.GroupBox44.Controls.Add(Me.Label80)
        Me.GroupBox44.Controls.Add(Me.Label81)
        Me.GroupBox44.Controls.Add(Me.txtSoggOrgDescrLavB)
        Me.GroupBox44.Controls.Add(Me.Label82)
        Me.GroupBox44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox44.Location = New System.Drawing.Point(460, 3)
        Me.GroupBox44.Name = "GroupBox44"
        Me.TableLayoutPanel5.SetRowSpan(Me.GroupBox44, 3)
        Me.GroupBox44.Size = New System.Drawing.Size(437, 243)
        Me.GroupBox44.TabIndex = 4
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "Soggetto organizzatore"
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.radioSoggOrgAccrRegNoLavB)
        Me.GroupBox45.Controls.Add(Me.radioSoggOrgAccrRegLavB)
        Me.GroupBox45.Location = New System.Drawing.Point(17, 163)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(407, 67)
        Me.GroupBox45.TabIndex = 7
        Me.GroupBox45.TabStop = False
        '
        'radioSoggOrgAccrRegNoLavB
        '
        Me.radioSoggOrgAccrRegNoLavB.AutoSize = True
        Me.radioSoggOrgAccrRegNoLavB.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgAccrRegNoLavB.Name = "radioSoggOrgAccrRegNoLavB"
        Me.radioSoggOrgAccrRegNoLavB.Size = New System.Drawing.Size(236, 17)
        Me.radioSoggOrgAccrRegNoLavB.TabIndex = 1
        Me.radioSoggOrgAccrRegNoLavB.Text = "Non in possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegNoLavB.UseVisualStyleBackColor = True
        '
        'radioSoggOrgAccrRegLavB
        '
        Me.radioSoggOrgAccrRegLavB.AutoSize = True
        Me.radioSoggOrgAccrRegLavB.Checked = True
        Me.radioSoggOrgAccrRegLavB.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgAccrRegLavB.Name = "radioSoggOrgAccrRegLavB"
        Me.radioSoggOrgAccrRegLavB.Size = New System.Drawing.Size(214, 17)
        Me.radioSoggOrgAccrRegLavB.TabIndex = 0
        Me.radioSoggOrgAccrRegLavB.TabStop = True
        Me.radioSoggOrgAccrRegLavB.Text = "In possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegLavB.UseVisualStyleBackColor = True
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.radioSoggOrgEnteLavB)
        Me.GroupBox46.Controls.Add(Me.radioSoggOrgConsLavB)
        Me.GroupBox46.Controls.Add(Me.radioSoggOrgRSPPEstLavB)
        Me.GroupBox46.Controls.Add(Me.radioSoggOrgIntLavB)
        Me.GroupBox46.Location = New System.Drawing.Point(17, 93)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(258, 67)
        Me.GroupBox46.TabIndex = 6
        Me.GroupBox46.TabStop = False
        '
        'radioSoggOrgEnteLavB
        '
        Me.radioSoggOrgEnteLavB.AutoSize = True
        Me.radioSoggOrgEnteLavB.Location = New System.Drawing.Point(135, 39)
        Me.radioSoggOrgEnteLavB.Name = "radioSoggOrgEnteLavB"
        Me.radioSoggOrgEnteLavB.Size = New System.Drawing.Size(112, 17)
        Me.radioSoggOrgEnteLavB.TabIndex = 3
        Me.radioSoggOrgEnteLavB.Text = "Ente di formazione"
        Me.radioSoggOrgEnteLavB.UseVisualStyleBackColor = True
        '
        'radioSoggOrgConsLavB
        '
        Me.radioSoggOrgConsLavB.AutoSize = True
        Me.radioSoggOrgConsLavB.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgConsLavB.Name = "radioSoggOrgConsLavB"
        Me.radioSoggOrgConsLavB.Size = New System.Drawing.Size(116, 17)
        Me.radioSoggOrgConsLavB.TabIndex = 2
        Me.radioSoggOrgConsLavB.Text = "Consulente esterno"
        Me.radioSoggOrgConsLavB.UseVisualStyleBackColor = True
        '
        'radioSoggOrgRSPPEstLavB
        '
        Me.radioSoggOrgRSPPEstLavB.AutoSize = True
        Me.radioSoggOrgRSPPEstLavB.Location = New System.Drawing.Point(135, 16)
        Me.radioSoggOrgRSPPEstLavB.Name = "radioSoggOrgRSPPEstLavB"
        Me.radioSoggOrgRSPPEstLavB.Size = New System.Drawing.Size(92, 17)
        Me.radioSoggOrgRSPPEstLavB.TabIndex = 1
        Me.radioSoggOrgRSPPEstLavB.Text = "RSPP esterno"
        Me.radioSoggOrgRSPPEstLavB.UseVisualStyleBackColor = True
        '
        'radioSoggOrgIntLavB
        '
        Me.radioSoggOrgIntLavB.AutoSize = True
        Me.radioSoggOrgIntLavB.Checked = True
        Me.radioSoggOrgIntLavB.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgIntLavB.Name = "radioSoggOrgIntLavB"
        Me.radioSoggOrgIntLavB.Size = New System.Drawing.Size(118, 17)
        Me.radioSoggOrgIntLavB.TabIndex = 0
        Me.radioSoggOrgIntLavB.TabStop = True
        Me.radioSoggOrgIntLavB.Text = "Soggetto autonomo"
        Me.radioSoggOrgIntLavB.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(14, 70)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(31, 13)
        Me.Label80.TabIndex = 3
        Me.Label80.Text = "Città:"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(14, 45)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(48, 13)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Indirizzo:"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(14, 21)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(65, 13)
        Me.Label82.TabIndex = 0
        Me.Label82.Text = "Descrizione:"
        '
        'GroupBox47
        '
        Me.GroupBox47.Controls.Add(Me.txtDoc2CittàLavB)
        Me.GroupBox47.Controls.Add(Me.txtDoc2IndLavB)
        Me.GroupBox47.Controls.Add(Me.Label83)
        Me.GroupBox47.Controls.Add(Me.Label84)
        Me.GroupBox47.Controls.Add(Me.txtDoc2DescrLavB)
        Me.GroupBox47.Controls.Add(Me.Label85)
        Me.GroupBox47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox47.Location = New System.Drawing.Point(460, 252)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(437, 96)
        Me.GroupBox47.TabIndex = 6
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "Docente 2"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(14, 70)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(31, 13)
        Me.Label83.TabIndex = 3
        Me.Label83.Text = "Città:"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(14, 45)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(48, 13)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "Indirizzo:"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(14, 21)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(65, 13)
        Me.Label85.TabIndex = 0
        Me.Label85.Text = "Descrizione:"
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.chkSelTuttiLavB)
        Me.GroupBox48.Controls.Add(Me.chkListLavB)
        Me.GroupBox48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox48.Location = New System.Drawing.Point(460, 354)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Padding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.GroupBox48.Size = New System.Drawing.Size(437, 159)
        Me.GroupBox48.TabIndex = 9
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "Lavoratori"
        '
        'chkSelTuttiLavB
        '
        Me.chkSelTuttiLavB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelTuttiLavB.AutoSize = True
        Me.chkSelTuttiLavB.Location = New System.Drawing.Point(17, 129)
        Me.chkSelTuttiLavB.Name = "chkSelTuttiLavB"
        Me.chkSelTuttiLavB.Size = New System.Drawing.Size(92, 17)
        Me.chkSelTuttiLavB.TabIndex = 3
        Me.chkSelTuttiLavB.Text = "Seleziona tutti"
        Me.chkSelTuttiLavB.UseVisualStyleBackColor = True
        '
        'chkListLavB
        '
        Me.chkListLavB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkListLavB.CheckOnClick = True
        Me.chkListLavB.FormattingEnabled = True
        Me.chkListLavB.Location = New System.Drawing.Point(17, 21)
        Me.chkListLavB.Name = "chkListLavB"
        Me.chkListLavB.Size = New System.Drawing.Size(404, 94)
        Me.chkListLavB.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.GroupBox49)
        Me.Panel10.Controls.Add(Me.GroupBox50)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(3, 354)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(436, 159)
        Me.Panel10.TabIndex = 13
        '
        'GroupBox49
        '
        Me.GroupBox49.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox49.Controls.Add(Me.txtPressoLavB)
        Me.GroupBox49.Controls.Add(Me.radioCorsoELearnLavB)
        Me.GroupBox49.Controls.Add(Me.radioCorsoAulaLavB)
        Me.GroupBox49.Controls.Add(Me.radioCorsoPressoLavB)
        Me.GroupBox49.Controls.Add(Me.radioCorsoAzLavB)
        Me.GroupBox49.Location = New System.Drawing.Point(0, 36)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(436, 110)
        Me.GroupBox49.TabIndex = 8
        Me.GroupBox49.TabStop = False
        '
        'radioCorsoELearnLavB
        '
        Me.radioCorsoELearnLavB.AutoSize = True
        Me.radioCorsoELearnLavB.Location = New System.Drawing.Point(13, 87)
        Me.radioCorsoELearnLavB.Name = "radioCorsoELearnLavB"
        Me.radioCorsoELearnLavB.Size = New System.Drawing.Size(347, 17)
        Me.radioCorsoELearnLavB.TabIndex = 4
        Me.radioCorsoELearnLavB.Text = "I corsi si svolgeranno per la parte generale con la modalità e-learning"
        Me.radioCorsoELearnLavB.UseVisualStyleBackColor = True
        '
        'radioCorsoAulaLavB
        '
        Me.radioCorsoAulaLavB.AutoSize = True
        Me.radioCorsoAulaLavB.Location = New System.Drawing.Point(13, 65)
        Me.radioCorsoAulaLavB.Name = "radioCorsoAulaLavB"
        Me.radioCorsoAulaLavB.Size = New System.Drawing.Size(252, 17)
        Me.radioCorsoAulaLavB.TabIndex = 3
        Me.radioCorsoAulaLavB.Text = "I corsi si svolgeranno tutti con la modalità di aula"
        Me.radioCorsoAulaLavB.UseVisualStyleBackColor = True
        '
        'radioCorsoPressoLavB
        '
        Me.radioCorsoPressoLavB.AutoSize = True
        Me.radioCorsoPressoLavB.Location = New System.Drawing.Point(13, 42)
        Me.radioCorsoPressoLavB.Name = "radioCorsoPressoLavB"
        Me.radioCorsoPressoLavB.Size = New System.Drawing.Size(161, 17)
        Me.radioCorsoPressoLavB.TabIndex = 2
        Me.radioCorsoPressoLavB.Text = "I corsi si svolgeranno presso "
        Me.radioCorsoPressoLavB.UseVisualStyleBackColor = True
        '
        'radioCorsoAzLavB
        '
        Me.radioCorsoAzLavB.AutoSize = True
        Me.radioCorsoAzLavB.Checked = True
        Me.radioCorsoAzLavB.Location = New System.Drawing.Point(13, 19)
        Me.radioCorsoAzLavB.Name = "radioCorsoAzLavB"
        Me.radioCorsoAzLavB.Size = New System.Drawing.Size(175, 17)
        Me.radioCorsoAzLavB.TabIndex = 1
        Me.radioCorsoAzLavB.TabStop = True
        Me.radioCorsoAzLavB.Text = "I corsi si svolgeranno in azienda"
        Me.radioCorsoAzLavB.UseVisualStyleBackColor = True
        '
        'GroupBox50
        '
        Me.GroupBox50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox50.Controls.Add(Me.radioRLSConsNoLavB)
        Me.GroupBox50.Controls.Add(Me.radioRLSConsLavB)
        Me.GroupBox50.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(439, 35)
        Me.GroupBox50.TabIndex = 7
        Me.GroupBox50.TabStop = False
        '
        'radioRLSConsNoLavB
        '
        Me.radioRLSConsNoLavB.AutoSize = True
        Me.radioRLSConsNoLavB.Location = New System.Drawing.Point(178, 12)
        Me.radioRLSConsNoLavB.Name = "radioRLSConsNoLavB"
        Me.radioRLSConsNoLavB.Size = New System.Drawing.Size(163, 17)
        Me.radioRLSConsNoLavB.TabIndex = 1
        Me.radioRLSConsNoLavB.Text = "L’RLS non è stato consultato"
        Me.radioRLSConsNoLavB.UseVisualStyleBackColor = True
        '
        'radioRLSConsLavB
        '
        Me.radioRLSConsLavB.AutoSize = True
        Me.radioRLSConsLavB.Checked = True
        Me.radioRLSConsLavB.Location = New System.Drawing.Point(13, 12)
        Me.radioRLSConsLavB.Name = "radioRLSConsLavB"
        Me.radioRLSConsLavB.Size = New System.Drawing.Size(142, 17)
        Me.radioRLSConsLavB.TabIndex = 0
        Me.radioRLSConsLavB.TabStop = True
        Me.radioRLSConsLavB.Text = "L’RLS è stato consultato"
        Me.radioRLSConsLavB.UseVisualStyleBackColor = True
        '
        'TabPageAntincendio
        '
        Me.TabPageAntincendio.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAntincendio.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPageAntincendio.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAntincendio.Name = "TabPageAntincendio"
        Me.TabPageAntincendio.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAntincendio.Size = New System.Drawing.Size(920, 534)
        Me.TabPageAntincendio.TabIndex = 5
        Me.TabPageAntincendio.Text = "Addetti al servizio antincendio e evacuazione"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel11, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.GroupBox52, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.GroupBox53, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.GroupBox57, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.GroupBox58, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.GroupBox59, 0, 3)
    End Sub

End Class

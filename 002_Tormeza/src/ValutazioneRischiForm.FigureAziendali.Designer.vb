Partial Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla  nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtDirigente.Size = New System.Drawing.Size(599, 20)
        Me.txtDirigente.TabIndex = 25
        Me.txtDirigenteCod.HandleApostrophe = True
        Me.txtDirigenteCod.Location = New System.Drawing.Point(121, 25)
        Me.txtDirigenteCod.Name = "txtDirigenteCod"
        Me.txtDirigenteCod.Size = New System.Drawing.Size(35, 20)
        Me.txtDirigenteCod.TabIndex = 47
        Me.txtDirigenteCod.TabStop = False
        Me.txtDirigenteCod.Visible = False
        Me.ButtonSelezionaPreposti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaPreposti.Enabled = False
        Me.ButtonSelezionaPreposti.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaPreposti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaPreposti.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaPreposti.Location = New System.Drawing.Point(765, 54)
        Me.ButtonSelezionaPreposti.Name = "ButtonSelezionaPreposti"
        Me.ButtonSelezionaPreposti.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaPreposti.TabIndex = 39
        Me.ButtonSelezionaPreposti.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaPreposti, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaPreposti.UseVisualStyleBackColor = True
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Dirigenti:"
        Me.ButtonPreposto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPreposto.Enabled = False
        Me.ButtonPreposto.FlatAppearance.BorderSize = 0
        Me.ButtonPreposto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPreposto.Image = My.Resources.Resources.aggiungi
        Me.ButtonPreposto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonPreposto.Location = New System.Drawing.Point(791, 52)
        Me.ButtonPreposto.Name = "ButtonPreposto"
        Me.ButtonPreposto.Size = New System.Drawing.Size(75, 20)
        Me.ButtonPreposto.TabIndex = 30
        Me.ButtonPreposto.TabStop = False
        Me.ButtonPreposto.Text = "Nr. 0"
        Me.ButtonPreposto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonPreposto, "Aggiungi/Gestisci i preposti")
        Me.ButtonPreposto.UseVisualStyleBackColor = True
        Me.ButtonSelezionaDirigenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaDirigenti.Enabled = False
        Me.ButtonSelezionaDirigenti.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaDirigenti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaDirigenti.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaDirigenti.Location = New System.Drawing.Point(765, 22)
        Me.ButtonSelezionaDirigenti.Name = "ButtonSelezionaDirigenti"
        Me.ButtonSelezionaDirigenti.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaDirigenti.TabIndex = 38
        Me.ButtonSelezionaDirigenti.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaDirigenti, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaDirigenti.UseVisualStyleBackColor = True
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 55)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Preposti:"
        Me.ButtonDirigente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDirigente.Enabled = False
        Me.ButtonDirigente.FlatAppearance.BorderSize = 0
        Me.ButtonDirigente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDirigente.Image = My.Resources.Resources.aggiungi
        Me.ButtonDirigente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDirigente.Location = New System.Drawing.Point(791, 22)
        Me.ButtonDirigente.Name = "ButtonDirigente"
        Me.ButtonDirigente.Size = New System.Drawing.Size(75, 20)
        Me.ButtonDirigente.TabIndex = 27
        Me.ButtonDirigente.TabStop = False
        Me.ButtonDirigente.Text = "Nr. 0"
        Me.ButtonDirigente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonDirigente, "Aggiungi/Gestisci i dirigenti")
        Me.ButtonDirigente.UseVisualStyleBackColor = True
        Me.txtPrepostiCod.HandleApostrophe = True
        Me.txtPrepostiCod.Location = New System.Drawing.Point(121, 55)
        Me.txtPrepostiCod.Name = "txtPrepostiCod"
        Me.txtPrepostiCod.Size = New System.Drawing.Size(35, 20)
        Me.txtPrepostiCod.TabIndex = 46
        Me.txtPrepostiCod.TabStop = False
        Me.txtPrepostiCod.Visible = False
        Me.txtPreposti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreposti.BackColor = System.Drawing.SystemColors.Window
        Me.txtPreposti.Enabled = False
        Me.txtPreposti.HandleApostrophe = True
        Me.txtPreposti.Location = New System.Drawing.Point(162, 55)
        Me.txtPreposti.Name = "txtPreposti"
        Me.txtPreposti.Size = New System.Drawing.Size(597, 20)
        Me.txtPreposti.TabIndex = 28
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmbRSPPEsterno)
        Me.GroupBox2.Controls.Add(Me.ButtonSelezionaRSPP)
        Me.GroupBox2.Controls.Add(Me.ButtonSelezionaDatoreLavoro)
        Me.GroupBox2.Controls.Add(Me.ButtonSelezionaRLS)
        Me.GroupBox2.Controls.Add(Me.txtDatore)
        Me.GroupBox2.Controls.Add(Me.ButtonSelezionaAntincendio)
        Me.GroupBox2.Controls.Add(Me.ButtonSelezionaProntoSoccorso)
        Me.GroupBox2.Controls.Add(Me.txtRSPP)
        Me.GroupBox2.Controls.Add(Me.txtASPP)
        Me.GroupBox2.Controls.Add(Me.txtASPPCod)
        Me.GroupBox2.Controls.Add(Me.ButtonAntincendio)
        Me.GroupBox2.Controls.Add(Me.txtRSPPCod)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Controls.Add(Me.txtDatoreCod)
        Me.GroupBox2.Controls.Add(Me.ButtonProntoSoccorso)
        Me.GroupBox2.Controls.Add(Me.ButtonSelezionaASPP)
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.ButtonDatoreAnag)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.ButtonRSPPAnag)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.ButtonRLSAnag)
        Me.GroupBox2.Controls.Add(Me.ButtonASPP)
        Me.GroupBox2.Controls.Add(Me.txtProntoSoccorsoCod)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtAntincendioCod)
        Me.GroupBox2.Controls.Add(Me.txtMedico)
        Me.GroupBox2.Controls.Add(Me.txtAntincendio)
        Me.GroupBox2.Controls.Add(Me.ButtonMedicoAnag)
        Me.GroupBox2.Controls.Add(Me.txtProntoSoccorso)
        Me.GroupBox2.Controls.Add(Me.txtRLS)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.cmbRLS)
        Me.GroupBox2.Controls.Add(Me.txtMedicoCod)
        Me.GroupBox2.Controls.Add(Me.txtRLSCod)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(880, 243)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Servizio di Prevenzione e Protezione"
        Me.cmbRSPPEsterno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRSPPEsterno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRSPPEsterno.Enabled = False
        Me.cmbRSPPEsterno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbRSPPEsterno.FormattingEnabled = True
        Me.cmbRSPPEsterno.Items.AddRange(New Object() {"Interno", "Esterno"})
        Me.cmbRSPPEsterno.Location = New System.Drawing.Point(738, 55)
        Me.cmbRSPPEsterno.Name = "cmbRSPPEsterno"
        Me.cmbRSPPEsterno.Size = New System.Drawing.Size(60, 21)
        Me.cmbRSPPEsterno.TabIndex = 54
        Me.cmbRSPPEsterno.TabStop = False
        Me.ButtonSelezionaRSPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaRSPP.Enabled = False
        Me.ButtonSelezionaRSPP.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaRSPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaRSPP.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaRSPP.Location = New System.Drawing.Point(813, 56)
        Me.ButtonSelezionaRSPP.Name = "ButtonSelezionaRSPP"
        Me.ButtonSelezionaRSPP.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaRSPP.TabIndex = 53
        Me.ButtonSelezionaRSPP.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaRSPP, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaRSPP.UseVisualStyleBackColor = True
        Me.ButtonSelezionaDatoreLavoro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaDatoreLavoro.Enabled = False
        Me.ButtonSelezionaDatoreLavoro.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaDatoreLavoro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaDatoreLavoro.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaDatoreLavoro.Location = New System.Drawing.Point(813, 23)
        Me.ButtonSelezionaDatoreLavoro.Name = "ButtonSelezionaDatoreLavoro"
        Me.ButtonSelezionaDatoreLavoro.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaDatoreLavoro.TabIndex = 52
        Me.ButtonSelezionaDatoreLavoro.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaDatoreLavoro, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaDatoreLavoro.UseVisualStyleBackColor = True
        Me.ButtonSelezionaRLS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaRLS.Enabled = False
        Me.ButtonSelezionaRLS.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaRLS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaRLS.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaRLS.Location = New System.Drawing.Point(813, 142)
        Me.ButtonSelezionaRLS.Name = "ButtonSelezionaRLS"
        Me.ButtonSelezionaRLS.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaRLS.TabIndex = 51
        Me.ButtonSelezionaRLS.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaRLS, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaRLS.UseVisualStyleBackColor = True
        Me.txtDatore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatore.BackColor = System.Drawing.Color.White
        Me.txtDatore.Enabled = False
        Me.txtDatore.HandleApostrophe = True
        Me.txtDatore.Location = New System.Drawing.Point(162, 24)
        Me.txtDatore.Name = "txtDatore"
        Me.txtDatore.Size = New System.Drawing.Size(623, 20)
        Me.txtDatore.TabIndex = 2
        Me.ButtonSelezionaAntincendio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaAntincendio.Enabled = False
        Me.ButtonSelezionaAntincendio.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaAntincendio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaAntincendio.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaAntincendio.Location = New System.Drawing.Point(765, 204)
        Me.ButtonSelezionaAntincendio.Name = "ButtonSelezionaAntincendio"
        Me.ButtonSelezionaAntincendio.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaAntincendio.TabIndex = 41
        Me.ButtonSelezionaAntincendio.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaAntincendio, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaAntincendio.UseVisualStyleBackColor = True
        Me.ButtonSelezionaProntoSoccorso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaProntoSoccorso.Enabled = False
        Me.ButtonSelezionaProntoSoccorso.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaProntoSoccorso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaProntoSoccorso.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaProntoSoccorso.Location = New System.Drawing.Point(765, 172)
        Me.ButtonSelezionaProntoSoccorso.Name = "ButtonSelezionaProntoSoccorso"
        Me.ButtonSelezionaProntoSoccorso.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaProntoSoccorso.TabIndex = 40
        Me.ButtonSelezionaProntoSoccorso.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaProntoSoccorso, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaProntoSoccorso.UseVisualStyleBackColor = True
        Me.txtRSPP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRSPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtRSPP.Enabled = False
        Me.txtRSPP.HandleApostrophe = True
        Me.txtRSPP.Location = New System.Drawing.Point(162, 56)
        Me.txtRSPP.Name = "txtRSPP"
        Me.txtRSPP.Size = New System.Drawing.Size(570, 20)
        Me.txtRSPP.TabIndex = 10
        Me.txtASPP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtASPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtASPP.Enabled = False
        Me.txtASPP.HandleApostrophe = True
        Me.txtASPP.Location = New System.Drawing.Point(162, 88)
        Me.txtASPP.Name = "txtASPP"
        Me.txtASPP.Size = New System.Drawing.Size(597, 20)
        Me.txtASPP.TabIndex = 13
        Me.txtASPPCod.HandleApostrophe = True
        Me.txtASPPCod.Location = New System.Drawing.Point(121, 88)
        Me.txtASPPCod.Name = "txtASPPCod"
        Me.txtASPPCod.Size = New System.Drawing.Size(35, 20)
        Me.txtASPPCod.TabIndex = 48
        Me.txtASPPCod.TabStop = False
        Me.txtASPPCod.Visible = False
        Me.ButtonAntincendio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAntincendio.Enabled = False
        Me.ButtonAntincendio.FlatAppearance.BorderSize = 0
        Me.ButtonAntincendio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAntincendio.Image = My.Resources.Resources.aggiungi
        Me.ButtonAntincendio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAntincendio.Location = New System.Drawing.Point(791, 203)
        Me.ButtonAntincendio.Name = "ButtonAntincendio"
        Me.ButtonAntincendio.Size = New System.Drawing.Size(75, 20)
        Me.ButtonAntincendio.TabIndex = 36
        Me.ButtonAntincendio.TabStop = False
        Me.ButtonAntincendio.Text = "Nr. 0"
        Me.ButtonAntincendio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonAntincendio, "Aggiungi/Gestisci gli addetti al servizio antincendio e evacuazione")
        Me.ButtonAntincendio.UseVisualStyleBackColor = True
        Me.txtRSPPCod.HandleApostrophe = True
        Me.txtRSPPCod.Location = New System.Drawing.Point(121, 56)
        Me.txtRSPPCod.Name = "txtRSPPCod"
        Me.txtRSPPCod.Size = New System.Drawing.Size(35, 20)
        Me.txtRSPPCod.TabIndex = 49
        Me.txtRSPPCod.TabStop = False
        Me.txtRSPPCod.Visible = False
        Me.Label59.Location = New System.Drawing.Point(9, 203)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(145, 47)
        Me.Label59.TabIndex = 35
        Me.Label59.Text = "Addetti al servizio antincendio e evacuazione:"
        Me.txtDatoreCod.HandleApostrophe = True
        Me.txtDatoreCod.Location = New System.Drawing.Point(121, 24)
        Me.txtDatoreCod.Name = "txtDatoreCod"
        Me.txtDatoreCod.Size = New System.Drawing.Size(35, 20)
        Me.txtDatoreCod.TabIndex = 1
        Me.txtDatoreCod.TabStop = False
        Me.txtDatoreCod.Visible = False
        Me.ButtonProntoSoccorso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonProntoSoccorso.Enabled = False
        Me.ButtonProntoSoccorso.FlatAppearance.BorderSize = 0
        Me.ButtonProntoSoccorso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonProntoSoccorso.Image = My.Resources.Resources.aggiungi
        Me.ButtonProntoSoccorso.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonProntoSoccorso.Location = New System.Drawing.Point(791, 172)
        Me.ButtonProntoSoccorso.Name = "ButtonProntoSoccorso"
        Me.ButtonProntoSoccorso.Size = New System.Drawing.Size(75, 20)
        Me.ButtonProntoSoccorso.TabIndex = 33
        Me.ButtonProntoSoccorso.TabStop = False
        Me.ButtonProntoSoccorso.Text = "Nr. 0"
        Me.ButtonProntoSoccorso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonProntoSoccorso, "Aggiungi/Gestisci gli addetti al servizio di pronto soccorso")
        Me.ButtonProntoSoccorso.UseVisualStyleBackColor = True
        Me.ButtonSelezionaASPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelezionaASPP.Enabled = False
        Me.ButtonSelezionaASPP.FlatAppearance.BorderSize = 0
        Me.ButtonSelezionaASPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSelezionaASPP.Image = My.Resources.Resources.elenco
        Me.ButtonSelezionaASPP.Location = New System.Drawing.Point(765, 88)
        Me.ButtonSelezionaASPP.Name = "ButtonSelezionaASPP"
        Me.ButtonSelezionaASPP.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelezionaASPP.TabIndex = 37
        Me.ButtonSelezionaASPP.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSelezionaASPP, "Seleziona tra i dipendenti già presenti")
        Me.ButtonSelezionaASPP.UseVisualStyleBackColor = True
        Me.Label60.Location = New System.Drawing.Point(9, 173)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(145, 32)
        Me.Label60.TabIndex = 32
        Me.Label60.Text = "Addetti al servizio di primo soccorso:"
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Datore di lavoro:"
        Me.ButtonDatoreAnag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDatoreAnag.Enabled = False
        Me.ButtonDatoreAnag.FlatAppearance.BorderSize = 0
        Me.ButtonDatoreAnag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDatoreAnag.Image = My.Resources.Resources.leftAlign
        Me.ButtonDatoreAnag.Location = New System.Drawing.Point(841, 23)
        Me.ButtonDatoreAnag.Name = "ButtonDatoreAnag"
        Me.ButtonDatoreAnag.Size = New System.Drawing.Size(25, 20)
        Me.ButtonDatoreAnag.TabIndex = 2
        Me.ButtonDatoreAnag.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonDatoreAnag, "Dati anagrafici del datore di lavoro")
        Me.ButtonDatoreAnag.UseVisualStyleBackColor = True
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Responsabile S.P.P."
        Me.ButtonRSPPAnag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRSPPAnag.Enabled = False
        Me.ButtonRSPPAnag.FlatAppearance.BorderSize = 0
        Me.ButtonRSPPAnag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRSPPAnag.Image = My.Resources.Resources.leftAlign
        Me.ButtonRSPPAnag.Location = New System.Drawing.Point(841, 56)
        Me.ButtonRSPPAnag.Name = "ButtonRSPPAnag"
        Me.ButtonRSPPAnag.Size = New System.Drawing.Size(25, 20)
        Me.ButtonRSPPAnag.TabIndex = 12
        Me.ButtonRSPPAnag.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonRSPPAnag, "Dati anagrafici del responsabile SPP")
        Me.ButtonRSPPAnag.UseVisualStyleBackColor = True
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Addetti S.P.P."
        Me.ButtonRLSAnag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRLSAnag.Enabled = False
        Me.ButtonRLSAnag.FlatAppearance.BorderSize = 0
        Me.ButtonRLSAnag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRLSAnag.Image = My.Resources.Resources.leftAlign
        Me.ButtonRLSAnag.Location = New System.Drawing.Point(839, 143)
        Me.ButtonRLSAnag.Name = "ButtonRLSAnag"
        Me.ButtonRLSAnag.Size = New System.Drawing.Size(25, 20)
        Me.ButtonRLSAnag.TabIndex = 23
        Me.ButtonRLSAnag.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonRLSAnag, "Dati anagrafici del RLS/RLST")
        Me.ButtonRLSAnag.UseVisualStyleBackColor = True
        Me.ButtonASPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonASPP.Enabled = False
        Me.ButtonASPP.FlatAppearance.BorderSize = 0
        Me.ButtonASPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonASPP.Image = My.Resources.Resources.aggiungi
        Me.ButtonASPP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonASPP.Location = New System.Drawing.Point(791, 88)
        Me.ButtonASPP.Name = "ButtonASPP"
        Me.ButtonASPP.Size = New System.Drawing.Size(75, 20)
        Me.ButtonASPP.TabIndex = 20
        Me.ButtonASPP.TabStop = False
        Me.ButtonASPP.Text = "Nr. 0"
        Me.ButtonASPP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonASPP, "Aggiungi/Gestisci gli addetti al servizio di prevenzione e protezione")
        Me.ButtonASPP.UseVisualStyleBackColor = True
        Me.txtProntoSoccorsoCod.HandleApostrophe = True
        Me.txtProntoSoccorsoCod.Location = New System.Drawing.Point(119, 172)
        Me.txtProntoSoccorsoCod.Name = "txtProntoSoccorsoCod"
        Me.txtProntoSoccorsoCod.Size = New System.Drawing.Size(35, 20)
        Me.txtProntoSoccorsoCod.TabIndex = 45
        Me.txtProntoSoccorsoCod.TabStop = False
        Me.txtProntoSoccorsoCod.Visible = False
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 147)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "RLS/RLST:"
        Me.txtAntincendioCod.HandleApostrophe = True
        Me.txtAntincendioCod.Location = New System.Drawing.Point(119, 204)
        Me.txtAntincendioCod.Name = "txtAntincendioCod"
        Me.txtAntincendioCod.Size = New System.Drawing.Size(35, 20)
        Me.txtAntincendioCod.TabIndex = 44
        Me.txtAntincendioCod.TabStop = False
        Me.txtAntincendioCod.Visible = False
        Me.txtMedico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMedico.BackColor = System.Drawing.SystemColors.Window
        Me.txtMedico.Enabled = False
        Me.txtMedico.HandleApostrophe = True
        Me.txtMedico.Location = New System.Drawing.Point(160, 114)
        Me.txtMedico.MaxLength = 255
        Me.txtMedico.Name = "txtMedico"
        Me.txtMedico.Size = New System.Drawing.Size(673, 20)
        Me.txtMedico.TabIndex = 17
        Me.txtAntincendio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAntincendio.BackColor = System.Drawing.SystemColors.Window
        Me.txtAntincendio.Enabled = False
        Me.txtAntincendio.HandleApostrophe = True
        Me.txtAntincendio.Location = New System.Drawing.Point(160, 204)
        Me.txtAntincendio.Name = "txtAntincendio"
        Me.txtAntincendio.Size = New System.Drawing.Size(597, 20)
        Me.txtAntincendio.TabIndex = 34
        Me.ButtonMedicoAnag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMedicoAnag.Enabled = False
        Me.ButtonMedicoAnag.FlatAppearance.BorderSize = 0
        Me.ButtonMedicoAnag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMedicoAnag.Image = My.Resources.Resources.leftAlign
        Me.ButtonMedicoAnag.Location = New System.Drawing.Point(839, 114)
        Me.ButtonMedicoAnag.Name = "ButtonMedicoAnag"
        Me.ButtonMedicoAnag.Size = New System.Drawing.Size(25, 20)
        Me.ButtonMedicoAnag.TabIndex = 18
        Me.ButtonMedicoAnag.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMedicoAnag, "Dati anagrafici del medico competente")
        Me.ButtonMedicoAnag.UseVisualStyleBackColor = True
        Me.txtProntoSoccorso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProntoSoccorso.BackColor = System.Drawing.SystemColors.Window
        Me.txtProntoSoccorso.Enabled = False
        Me.txtProntoSoccorso.HandleApostrophe = True
        Me.txtProntoSoccorso.Location = New System.Drawing.Point(160, 172)
        Me.txtProntoSoccorso.Name = "txtProntoSoccorso"
        Me.txtProntoSoccorso.Size = New System.Drawing.Size(599, 20)
        Me.txtProntoSoccorso.TabIndex = 31
        Me.txtRLS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRLS.BackColor = System.Drawing.SystemColors.Window
        Me.txtRLS.Enabled = False
        Me.txtRLS.HandleApostrophe = True
        Me.txtRLS.Location = New System.Drawing.Point(160, 143)
        Me.txtRLS.MaxLength = 255
        Me.txtRLS.Name = "txtRLS"
        Me.txtRLS.Size = New System.Drawing.Size(572, 20)
        Me.txtRLS.TabIndex = 22
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 117)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Medico competente:"
        Me.cmbRLS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRLS.Enabled = False
        Me.cmbRLS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbRLS.FormattingEnabled = True
        Me.cmbRLS.Items.AddRange(New Object() {"RLS", "RLST"})
        Me.cmbRLS.Location = New System.Drawing.Point(738, 141)
        Me.cmbRLS.Name = "cmbRLS"
        Me.cmbRLS.Size = New System.Drawing.Size(60, 21)
        Me.cmbRLS.TabIndex = 24
        Me.cmbRLS.TabStop = False
        Me.txtMedicoCod.HandleApostrophe = True
        Me.txtMedicoCod.Location = New System.Drawing.Point(119, 114)
        Me.txtMedicoCod.Name = "txtMedicoCod"
        Me.txtMedicoCod.Size = New System.Drawing.Size(35, 20)
        Me.txtMedicoCod.TabIndex = 42
        Me.txtMedicoCod.TabStop = False
        Me.txtMedicoCod.Visible = False
        Me.txtRLSCod.HandleApostrophe = True
        Me.txtRLSCod.Location = New System.Drawing.Point(119, 143)
        Me.txtRLSCod.Name = "txtRLSCod"
        Me.txtRLSCod.Size = New System.Drawing.Size(35, 20)
        Me.txtRLSCod.TabIndex = 43
        Me.txtRLSCod.TabStop = False
        Me.txtRLSCod.Visible = False
        Me.TabPageCompilazione.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageCompilazione.Controls.Add(Me.PanelPericoli)
        Me.TabPageCompilazione.Controls.Add(Me.PanelFasi)
        Me.TabPageCompilazione.Controls.Add(Me.PanelAttività)
        Me.TabPageCompilazione.Controls.Add(Me.Label20)
        Me.TabPageCompilazione.Controls.Add(Me.RadioButtonFasi)
        Me.TabPageCompilazione.Controls.Add(Me.RadioButtonPericoli)
        Me.TabPageCompilazione.Controls.Add(Me.RadioButtonAttività)
        Me.TabPageCompilazione.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCompilazione.Name = "TabPageCompilazione"
        Me.TabPageCompilazione.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCompilazione.Size = New System.Drawing.Size(920, 458)
        Me.TabPageCompilazione.TabIndex = 7
        Me.TabPageCompilazione.Text = "Compilazione"
        Me.PanelPericoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPericoli.Controls.Add(Me.chkSelezionaTutti)
        Me.PanelPericoli.Controls.Add(Me.Label67)
        Me.PanelPericoli.Controls.Add(Me.cmbPericoliVisualizza)
        Me.PanelPericoli.Controls.Add(Me.cmbFasi)
        Me.PanelPericoli.Controls.Add(Me.Label65)
        Me.PanelPericoli.Controls.Add(Me.cmbAttività)
        Me.PanelPericoli.Controls.Add(Me.ButtonFamiglie)
        Me.PanelPericoli.Controls.Add(Me.Label64)
        Me.PanelPericoli.Controls.Add(Me.SplitContainer1)
        Me.PanelPericoli.Location = New System.Drawing.Point(0, 57)
        Me.PanelPericoli.Name = "PanelPericoli"
        Me.PanelPericoli.Size = New System.Drawing.Size(914, 401)
        Me.PanelPericoli.TabIndex = 12
        Me.PanelPericoli.Visible = False
        Me.chkSelezionaTutti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSelezionaTutti.AutoSize = True
        Me.chkSelezionaTutti.Location = New System.Drawing.Point(626, 39)
        Me.chkSelezionaTutti.Name = "chkSelezionaTutti"
        Me.chkSelezionaTutti.Size = New System.Drawing.Size(92, 17)
        Me.chkSelezionaTutti.TabIndex = 12
        Me.chkSelezionaTutti.Text = "Seleziona tutti"
        Me.chkSelezionaTutti.UseVisualStyleBackColor = True
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(553, 12)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(56, 13)
        Me.Label67.TabIndex = 11
        Me.Label67.Text = "Visualizza:"
        Me.cmbPericoliVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPericoliVisualizza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPericoliVisualizza.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbPericoliVisualizza.FormattingEnabled = True
        Me.cmbPericoliVisualizza.Items.AddRange(New Object() {"Tutti", "Selezionati", "Non selezionati"})
        Me.cmbPericoliVisualizza.Location = New System.Drawing.Point(626, 9)
        Me.cmbPericoliVisualizza.Name = "cmbPericoliVisualizza"
        Me.cmbPericoliVisualizza.Size = New System.Drawing.Size(130, 21)
        Me.cmbPericoliVisualizza.TabIndex = 10
        Me.cmbFasi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFasi.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbFasi.FormattingEnabled = True
        Me.cmbFasi.Location = New System.Drawing.Point(70, 36)
        Me.cmbFasi.Name = "cmbFasi"
        Me.cmbFasi.Size = New System.Drawing.Size(241, 21)
        Me.cmbFasi.TabIndex = 4
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(11, 39)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(33, 13)
        Me.Label65.TabIndex = 3
        Me.Label65.Text = "Fase:"
        Me.cmbAttività.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAttività.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbAttività.FormattingEnabled = True
        Me.cmbAttività.Location = New System.Drawing.Point(70, 9)
        Me.cmbAttività.Name = "cmbAttività"
        Me.cmbAttività.Size = New System.Drawing.Size(241, 21)
        Me.cmbAttività.TabIndex = 2
        Me.ButtonFamiglie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFamiglie.Location = New System.Drawing.Point(779, 6)
        Me.ButtonFamiglie.Name = "ButtonFamiglie"
        Me.ButtonFamiglie.Size = New System.Drawing.Size(120, 30)
        Me.ButtonFamiglie.TabIndex = 9
        Me.ButtonFamiglie.Text = "Nascondi &Famiglie"
        Me.ButtonFamiglie.UseVisualStyleBackColor = True
        Me.ButtonFamiglie.Visible = False
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(11, 12)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(42, 13)
        Me.Label64.TabIndex = 1
        Me.Label64.Text = "Attività:"
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(14, 68)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeViewFamiglie)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvPericoli)
        Me.SplitContainer1.Size = New System.Drawing.Size(885, 323)
        Me.SplitContainer1.SplitterDistance = 177
        Me.SplitContainer1.TabIndex = 0
        Me.TreeViewFamiglie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewFamiglie.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewFamiglie.Name = "TreeViewFamiglie"
        TreeNode1.Name = "Root"
        TreeNode1.Text = "Tutti"
        Me.TreeViewFamiglie.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeViewFamiglie.Size = New System.Drawing.Size(177, 323)
        Me.TreeViewFamiglie.TabIndex = 0
        Me.dgvPericoli.AllowUserToAddRows = False
        Me.dgvPericoli.AllowUserToDeleteRows = False
        Me.dgvPericoli.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPericoli.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPericoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPericoli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnValuta, Me.ColumnElimina, Me.FamId, Me.ColumnFamiglie, Me.PerFaId, Me.ColumnPericoli, Me.PerFaPres, Me.ColumnRifLeg, Me.PerFaNote, Me.ColumnRischi})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPericoli.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvPericoli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPericoli.Location = New System.Drawing.Point(0, 0)
        Me.dgvPericoli.Name = "dgvPericoli"
        Me.dgvPericoli.RowHeadersVisible = False
        Me.dgvPericoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPericoli.Size = New System.Drawing.Size(704, 323)
        Me.dgvPericoli.TabIndex = 13
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnValuta.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColumnValuta.HeaderText = ""
        Me.ColumnValuta.Image = My.Resources.Resources.gestione
        Me.ColumnValuta.Name = "ColumnValuta"
        Me.ColumnValuta.ReadOnly = True
        Me.ColumnValuta.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnValuta.Width = 29
        Me.ColumnElimina.HeaderText = ""
        Me.ColumnElimina.Image = My.Resources.Resources.elimina
        Me.ColumnElimina.Name = "ColumnElimina"
        Me.ColumnElimina.ReadOnly = True
        Me.ColumnElimina.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnElimina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColumnElimina.Width = 29
        Me.FamId.HeaderText = "Codice Famiglia"
        Me.FamId.Name = "FamId"
        Me.FamId.Visible = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnFamiglie.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColumnFamiglie.HeaderText = "Famiglie"
        Me.ColumnFamiglie.Name = "ColumnFamiglie"
        Me.ColumnFamiglie.ReadOnly = True
        Me.ColumnFamiglie.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnFamiglie.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnFamiglie.Visible = False
        Me.PerFaId.HeaderText = "PerFaId"
        Me.PerFaId.Name = "PerFaId"
        Me.PerFaId.Visible = False
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnPericoli.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColumnPericoli.HeaderText = "Pericoli"
        Me.ColumnPericoli.Name = "ColumnPericoli"
        Me.ColumnPericoli.ReadOnly = True
        Me.ColumnPericoli.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnPericoli.Width = 190
        Me.PerFaPres.HeaderText = "Presente"
        Me.PerFaPres.Name = "PerFaPres"
        Me.PerFaPres.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PerFaPres.TrueValue = ""
        Me.PerFaPres.Width = 55
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnRifLeg.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColumnRifLeg.HeaderText = "Riferimenti Legislativi"
        Me.ColumnRifLeg.Name = "ColumnRifLeg"
        Me.ColumnRifLeg.ReadOnly = True
        Me.ColumnRifLeg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnRifLeg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnRifLeg.Width = 90
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PerFaNote.DefaultCellStyle = DataGridViewCellStyle5
        Me.PerFaNote.HeaderText = "Note"
        Me.PerFaNote.Name = "PerFaNote"
        Me.PerFaNote.ReadOnly = True
        Me.PerFaNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PerFaNote.Width = 120
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnRischi.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColumnRischi.HeaderText = "Esempi di incidenti e criticità / Rischi"
        Me.ColumnRischi.Name = "ColumnRischi"
        Me.ColumnRischi.ReadOnly = True
        Me.ColumnRischi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnRischi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnRischi.Width = 171
        Me.PanelFasi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelFasi.Controls.Add(Me.ButtonFaseCopia)
        Me.PanelFasi.Controls.Add(Me.TabControl3)
        Me.PanelFasi.Controls.Add(Me.ButtonFaseElimina)
        Me.PanelFasi.Controls.Add(Me.ButtonFaseAnnulla)
        Me.PanelFasi.Controls.Add(Me.ButtonFaseSalva)
        Me.PanelFasi.Controls.Add(Me.ButtonFaseModifica)
        Me.PanelFasi.Controls.Add(Me.ButtonFaseNuovo)
        Me.PanelFasi.Controls.Add(Me.GroupBox6)
        Me.PanelFasi.Controls.Add(Me.GroupBox5)
        Me.PanelFasi.Location = New System.Drawing.Point(0, 57)
        Me.PanelFasi.Name = "PanelFasi"
        Me.PanelFasi.Size = New System.Drawing.Size(914, 401)
        Me.PanelFasi.TabIndex = 11
        Me.PanelFasi.Visible = False
        Me.ButtonFaseCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseCopia.Image = My.Resources.Resources.copia
        Me.ButtonFaseCopia.Location = New System.Drawing.Point(869, 216)
        Me.ButtonFaseCopia.Name = "ButtonFaseCopia"
        Me.ButtonFaseCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonFaseCopia.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonFaseCopia, "Duplica")
        Me.ButtonFaseCopia.UseVisualStyleBackColor = True
        Me.TabControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.TabPage4)
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Location = New System.Drawing.Point(14, 186)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(838, 205)
        Me.TabControl3.TabIndex = 12
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.txtFaseMansioneCod)
        Me.TabPage4.Controls.Add(Me.txtFaseMateriaPrimaCod)
        Me.TabPage4.Controls.Add(Me.txtFaseAttrezzaturaCod)
        Me.TabPage4.Controls.Add(Me.txtFaseAreaCod)
        Me.TabPage4.Controls.Add(Me.ButtonFaseAddMansione)
        Me.TabPage4.Controls.Add(Me.ButtonFaseAddMateriaPrima)
        Me.TabPage4.Controls.Add(Me.ButtonFaseAddAttrezzatura)
        Me.TabPage4.Controls.Add(Me.ButtonFaseAddArea)
        Me.TabPage4.Controls.Add(Me.txtFaseMansione)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label48)
        Me.TabPage4.Controls.Add(Me.txtFase)
        Me.TabPage4.Controls.Add(Me.txtFaseMateriaPrima)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.txtFaseDescrizione)
        Me.TabPage4.Controls.Add(Me.txtFaseAttrezzatura)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.txtFaseArea)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(830, 179)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Dati Generali"
        Me.txtFaseMansioneCod.Enabled = False
        Me.txtFaseMansioneCod.Location = New System.Drawing.Point(117, 147)
        Me.txtFaseMansioneCod.Name = "txtFaseMansioneCod"
        Me.txtFaseMansioneCod.Size = New System.Drawing.Size(10, 20)
        Me.txtFaseMansioneCod.TabIndex = 39
        Me.txtFaseMansioneCod.Visible = False
        Me.txtFaseMateriaPrimaCod.Enabled = False
        Me.txtFaseMateriaPrimaCod.Location = New System.Drawing.Point(117, 120)
        Me.txtFaseMateriaPrimaCod.Name = "txtFaseMateriaPrimaCod"
        Me.txtFaseMateriaPrimaCod.Size = New System.Drawing.Size(11, 20)
        Me.txtFaseMateriaPrimaCod.TabIndex = 38
        Me.txtFaseMateriaPrimaCod.Visible = False
        Me.txtFaseAttrezzaturaCod.Enabled = False
        Me.txtFaseAttrezzaturaCod.Location = New System.Drawing.Point(117, 94)
        Me.txtFaseAttrezzaturaCod.Name = "txtFaseAttrezzaturaCod"
        Me.txtFaseAttrezzaturaCod.Size = New System.Drawing.Size(11, 20)
        Me.txtFaseAttrezzaturaCod.TabIndex = 37
        Me.txtFaseAttrezzaturaCod.Visible = False
        Me.txtFaseAreaCod.Enabled = False
        Me.txtFaseAreaCod.Location = New System.Drawing.Point(116, 68)
        Me.txtFaseAreaCod.Name = "txtFaseAreaCod"
        Me.txtFaseAreaCod.Size = New System.Drawing.Size(12, 20)
        Me.txtFaseAreaCod.TabIndex = 36
        Me.txtFaseAreaCod.Visible = False
        Me.ButtonFaseAddMansione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseAddMansione.Enabled = False
        Me.ButtonFaseAddMansione.FlatAppearance.BorderSize = 0
        Me.ButtonFaseAddMansione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFaseAddMansione.Image = My.Resources.Resources.aggiungi
        Me.ButtonFaseAddMansione.Location = New System.Drawing.Point(794, 147)
        Me.ButtonFaseAddMansione.Name = "ButtonFaseAddMansione"
        Me.ButtonFaseAddMansione.Size = New System.Drawing.Size(20, 20)
        Me.ButtonFaseAddMansione.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonFaseAddMansione, "Aggiungi una mansione")
        Me.ButtonFaseAddMansione.UseVisualStyleBackColor = True
        Me.ButtonFaseAddMateriaPrima.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseAddMateriaPrima.Enabled = False
        Me.ButtonFaseAddMateriaPrima.FlatAppearance.BorderSize = 0
        Me.ButtonFaseAddMateriaPrima.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFaseAddMateriaPrima.Image = My.Resources.Resources.aggiungi
    End Sub

End Class

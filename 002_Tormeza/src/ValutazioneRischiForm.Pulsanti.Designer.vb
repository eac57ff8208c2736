Partial Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn3.HeaderText = "Riferimenti Legislativi"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 90
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Esempi di incidenti e criticità"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 329
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "Esempi di incidenti e criticità"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 279
        '
        'ButtonCompila
        '
        Me.ButtonCompila.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.ButtonCompila.Enabled = false
        Me.ButtonCompila.Image = My.Resources.Resources.genera
        Me.ButtonCompila.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonCompila.Location = New System.Drawing.Point(567, 546)
        Me.ButtonCompila.Name = "ButtonCompila"
        Me.ButtonCompila.Size = New System.Drawing.Size(103, 30)
        Me.ButtonCompila.TabIndex = 9
        Me.ButtonCompila.Text = "&Compila"
        Me.ButtonCompila.UseVisualStyleBackColor = true
        '
        'ButtonDocumenti
        '
        Me.ButtonDocumenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.ButtonDocumenti.Enabled = false
        Me.ButtonDocumenti.Image = My.Resources.Resources.scanner16
        Me.ButtonDocumenti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDocumenti.Location = New System.Drawing.Point(458, 546)
        Me.ButtonDocumenti.Name = "ButtonDocumenti"
        Me.ButtonDocumenti.Size = New System.Drawing.Size(103, 30)
        Me.ButtonDocumenti.TabIndex = 11
        Me.ButtonDocumenti.Text = "&Documenti"
        Me.ButtonDocumenti.UseVisualStyleBackColor = true
        '
        'ButtonModulistica
        '
        Me.ButtonModulistica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.ButtonModulistica.Enabled = false
        Me.ButtonModulistica.Image = My.Resources.Resources.documenti16
        Me.ButtonModulistica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModulistica.Location = New System.Drawing.Point(676, 546)
        Me.ButtonModulistica.Name = "ButtonModulistica"
        Me.ButtonModulistica.Size = New System.Drawing.Size(103, 30)
        Me.ButtonModulistica.TabIndex = 12
        Me.ButtonModulistica.Text = "Mo&dulistica"
        Me.ButtonModulistica.UseVisualStyleBackColor = true
        '
        'ButtonFormazione
        '
        Me.ButtonFormazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.ButtonFormazione.Enabled = false
        Me.ButtonFormazione.Image = My.Resources.Resources.people
        Me.ButtonFormazione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonFormazione.Location = New System.Drawing.Point(785, 546)
        Me.ButtonFormazione.Name = "ButtonFormazione"
        Me.ButtonFormazione.Size = New System.Drawing.Size(103, 30)
        Me.ButtonFormazione.TabIndex = 13
        Me.ButtonFormazione.Text = "&Formazione"
        Me.ButtonFormazione.UseVisualStyleBackColor = true
        '
        'Label68
        '
        Me.Label68.AutoSize = true
        Me.Label68.Location = New System.Drawing.Point(346, 18)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(57, 13)
        Me.Label68.TabIndex = 14
        Me.Label68.Text = "Revisione:"
        '
        'Label69
        '
        Me.Label69.AutoSize = true
        Me.Label69.Location = New System.Drawing.Point(465, 18)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(21, 13)
        Me.Label69.TabIndex = 16
        Me.Label69.Text = "del"
        '
        'txtRevData
        '
        Me.txtRevData.Enabled = false
        Me.txtRevData.HandleApostrophe = true
        Me.txtRevData.Location = New System.Drawing.Point(493, 15)
        Me.txtRevData.Name = "txtRevData"
        Me.txtRevData.Size = New System.Drawing.Size(78, 20)
        Me.txtRevData.TabIndex = 17
        Me.txtRevData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRevNum
        '
        Me.txtRevNum.Enabled = false
        Me.txtRevNum.Location = New System.Drawing.Point(413, 15)
        Me.txtRevNum.Name = "txtRevNum"
        Me.txtRevNum.Size = New System.Drawing.Size(46, 20)
        Me.txtRevNum.TabIndex = 15
        Me.txtRevNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCodice
        '
        Me.txtCodice.BackColor = System.Drawing.Color.White
        Me.txtCodice.Location = New System.Drawing.Point(117, 15)
        Me.txtCodice.MaxLength = 10
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(70, 20)
        Me.txtCodice.TabIndex = 1
        Me.txtCodice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox1.FormattingEnabled = true
        Me.ComboBox1.Items.AddRange(New Object() {"Area", "Reparto", "Luogo di Lavoro"})
        Me.ComboBox1.Location = New System.Drawing.Point(109, 17)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(255, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'DataGridViewColored2
        '
        Me.DataGridViewColored2.AllowUserToAddRows = false
        Me.DataGridViewColored2.AllowUserToDeleteRows = false
        Me.DataGridViewColored2.AllowUserToResizeRows = false
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightBlue
        Me.DataGridViewColored2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewColored2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.DataGridViewColored2.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewColored2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewColored2.Location = New System.Drawing.Point(15, 54)
        Me.DataGridViewColored2.MultiSelect = false
        Me.DataGridViewColored2.Name = "DataGridViewColored2"
        Me.DataGridViewColored2.ReadOnly = true
        Me.DataGridViewColored2.RowHeadersVisible = false
        Me.DataGridViewColored2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewColored2.Size = New System.Drawing.Size(794, 205)
        Me.DataGridViewColored2.StandardTab = true
        Me.DataGridViewColored2.TabIndex = 1
        Me.DataGridViewColored2.TabStop = false
        '
        'ValutazioneRischiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(958, 590)
        Me.Controls.Add(Me.ButtonAddRev)
        Me.Controls.Add(Me.txtRevData)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.txtRevNum)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.ButtonFormazione)
        Me.Controls.Add(Me.ButtonModulistica)
        Me.Controls.Add(Me.ButtonDocumenti)
        Me.Controls.Add(Me.ButtonOpzioni)
        Me.Controls.Add(Me.ButtonCompila)
        Me.Controls.Add(Me.ButtonElimina)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonSalva)
        Me.Controls.Add(Me.ButtonModifica)
        Me.Controls.Add(Me.ButtonNuovo)
        Me.Controls.Add(Me.TabControlPrincipale)
        Me.Controls.Add(Me.ButtonCercaAzienda)
        Me.Controls.Add(Me.txtCodice)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ValutazioneRischiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documento di Valutazione dei Rischi"
        Me.TabControlPrincipale.ResumeLayout(false)
        Me.TabPageGenerali.ResumeLayout(false)
        Me.GroupBox8.ResumeLayout(false)
        CType(Me.PictureBoxPlanimetria,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBoxSedi.ResumeLayout(false)
        Me.GroupBoxSedi.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.TabPageAggiuntivi.ResumeLayout(false)
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox7.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.TabPageCompilazione.ResumeLayout(false)
        Me.PanelPericoli.ResumeLayout(false)
        Me.PanelPericoli.PerformLayout
        Me.SplitContainer1.Panel1.ResumeLayout(false)
        Me.SplitContainer1.Panel2.ResumeLayout(false)
        Me.SplitContainer1.ResumeLayout(false)
        CType(Me.dgvPericoli,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelFasi.ResumeLayout(false)
        Me.TabControl3.ResumeLayout(false)
        Me.TabPage4.ResumeLayout(false)
        Me.TabPage4.PerformLayout
        Me.TabPage5.ResumeLayout(false)
        Me.TabPage5.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        CType(Me.dgvFasi,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox5.ResumeLayout(false)
        CType(Me.dgvAttivitàFasi,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelAttività.ResumeLayout(false)
        Me.GroupBoxAree.ResumeLayout(false)
        Me.GroupBoxAree.PerformLayout
        CType(Me.dgvAttività,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPageDipendenti.ResumeLayout(false)
        Me.TabControl2.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.TabPage3.ResumeLayout(false)
        Me.TableLayoutPanelLavoratoreSPP.ResumeLayout(false)
        Me.TableLayoutPanelLavoratoreSPP.PerformLayout
        Me.GroupBoxLavoratoreProntoSoccorso.ResumeLayout(false)
        Me.GroupBoxLavoratoreProntoSoccorso.PerformLayout
        Me.GroupBoxLavoratoreAntincendio.ResumeLayout(false)
        Me.GroupBoxLavoratoreAntincendio.PerformLayout
        Me.TabPage6.ResumeLayout(false)
        Me.TableLayoutPanelLavoratoreIncarichi.ResumeLayout(false)
        Me.TableLayoutPanelLavoratoreIncarichi.PerformLayout
        Me.GroupBoxDirigente.ResumeLayout(false)
        Me.GroupBoxDirigente.PerformLayout
        Me.GroupBoxPreposto.ResumeLayout(false)
        Me.GroupBoxPreposto.PerformLayout
        Me.TabPage2.ResumeLayout(false)
        CType(Me.dgvDocumentiLavoratori,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvLavoratori,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        CType(Me.DataGridViewColored2,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class

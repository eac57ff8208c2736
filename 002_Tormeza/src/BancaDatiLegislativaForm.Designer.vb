<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BancaDatiLegislativaForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    'Non modificarla nella finestra di modifica del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDefault = New System.Windows.Forms.CheckBox()
        Me.ButtonApri = New System.Windows.Forms.Button()
        Me.txtFile = New Tormeza.TextBoxAlfaNum()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOggetto = New Tormeza.TextBoxAlfaNum()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTipo = New Tormeza.TextBoxAlfaNum()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumero = New Tormeza.TextBoxAlfaNum()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtData = New Tormeza.TextDate()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonElimina = New System.Windows.Forms.Button()
        Me.ButtonNuovo = New System.Windows.Forms.Button()
        Me.ButtonAnnulla = New System.Windows.Forms.Button()
        Me.ButtonModifica = New System.Windows.Forms.Button()
        Me.ButtonSalva = New System.Windows.Forms.Button()
        Me.ButtonCerca = New System.Windows.Forms.Button()
        Me.dgvLegislazione = New Tormeza.DataGridViewColored()
        Me.Apri = New System.Windows.Forms.DataGridViewImageColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvLegislazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkDefault)
        Me.GroupBox1.Controls.Add(Me.ButtonApri)
        Me.GroupBox1.Controls.Add(Me.txtFile)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtOggetto)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTipo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNumero)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtData)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 421)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(883, 150)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Location = New System.Drawing.Point(543, 25)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(60, 17)
        Me.chkDefault.TabIndex = 34
        Me.chkDefault.Text = "Default"
        Me.chkDefault.UseVisualStyleBackColor = True
        Me.chkDefault.Visible = False
        '
        'ButtonApri
        '
        Me.ButtonApri.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonApri.Enabled = False
        Me.ButtonApri.Image = My.Resources.Resources.apri
        Me.ButtonApri.Location = New System.Drawing.Point(834, 104)
        Me.ButtonApri.Name = "ButtonApri"
        Me.ButtonApri.Size = New System.Drawing.Size(30, 30)
        Me.ButtonApri.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonApri, "Apri")
        Me.ButtonApri.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.Enabled = False
        Me.txtFile.HandleApostrophe = True
        Me.txtFile.Location = New System.Drawing.Point(72, 110)
        Me.txtFile.MaxLength = 255
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(743, 20)
        Me.txtFile.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "File:"
        '
        'txtOggetto
        '
        Me.txtOggetto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOggetto.Enabled = False
        Me.txtOggetto.HandleApostrophe = True
        Me.txtOggetto.Location = New System.Drawing.Point(72, 82)
        Me.txtOggetto.MaxLength = 255
        Me.txtOggetto.Name = "txtOggetto"
        Me.txtOggetto.Size = New System.Drawing.Size(743, 20)
        Me.txtOggetto.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Oggetto:"
        '
        'txtTipo
        '
        Me.txtTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTipo.Enabled = False
        Me.txtTipo.HandleApostrophe = True
        Me.txtTipo.Location = New System.Drawing.Point(72, 53)
        Me.txtTipo.MaxLength = 255
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(417, 20)
        Me.txtTipo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tipo:"
        '
        'txtNumero
        '
        Me.txtNumero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumero.Enabled = False
        Me.txtNumero.HandleApostrophe = True
        Me.txtNumero.Location = New System.Drawing.Point(374, 23)
        Me.txtNumero.MaxLength = 40
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(115, 20)
        Me.txtNumero.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(305, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Numero:"
        '
        'txtData
        '
        Me.txtData.Enabled = False
        Me.txtData.Location = New System.Drawing.Point(72, 23)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(88, 20)
        Me.txtData.TabIndex = 1
        Me.txtData.Value = New Date(CType(0, Long))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data:"
        '
        'ButtonElimina
        '
        Me.ButtonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonElimina.Enabled = False
        Me.ButtonElimina.Image = My.Resources.Resources.elimina
        Me.ButtonElimina.Location = New System.Drawing.Point(910, 506)
        Me.ButtonElimina.Name = "ButtonElimina"
        Me.ButtonElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonElimina.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonElimina, "Elimina")
        Me.ButtonElimina.UseVisualStyleBackColor = True
        '
        'ButtonNuovo
        '
        Me.ButtonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonNuovo.Location = New System.Drawing.Point(910, 363)
        Me.ButtonNuovo.Name = "ButtonNuovo"
        Me.ButtonNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonNuovo.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ButtonNuovo, "Nuovo")
        Me.ButtonNuovo.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Enabled = False
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(910, 471)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonModifica
        '
        Me.ButtonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonModifica.Enabled = False
        Me.ButtonModifica.Image = My.Resources.Resources.modifica
        Me.ButtonModifica.Location = New System.Drawing.Point(910, 399)
        Me.ButtonModifica.Name = "ButtonModifica"
        Me.ButtonModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonModifica.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.ButtonModifica, "Modifica")
        Me.ButtonModifica.UseVisualStyleBackColor = True
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Enabled = False
        Me.ButtonSalva.Image = My.Resources.Resources.salva
        Me.ButtonSalva.Location = New System.Drawing.Point(910, 435)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonSalva.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonSalva, "Salva")
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'ButtonCerca
        '
        Me.ButtonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCerca.Image = My.Resources.Resources.cerca
        Me.ButtonCerca.Location = New System.Drawing.Point(910, 541)
        Me.ButtonCerca.Name = "ButtonCerca"
        Me.ButtonCerca.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCerca.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonCerca, "Cerca")
        Me.ButtonCerca.UseVisualStyleBackColor = True
        '
        'dgvLegislazione
        '
        Me.dgvLegislazione.AllowUserToAddRows = False
        Me.dgvLegislazione.AllowUserToDeleteRows = False
        Me.dgvLegislazione.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightBlue
        Me.dgvLegislazione.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvLegislazione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLegislazione.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvLegislazione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLegislazione.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Apri})
        Me.dgvLegislazione.Location = New System.Drawing.Point(12, 12)
        Me.dgvLegislazione.MultiSelect = False
        Me.dgvLegislazione.Name = "dgvLegislazione"
        Me.dgvLegislazione.ReadOnly = True
        Me.dgvLegislazione.RowHeadersVisible = False
        Me.dgvLegislazione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLegislazione.Size = New System.Drawing.Size(928, 335)
        Me.dgvLegislazione.StandardTab = True
        Me.dgvLegislazione.TabIndex = 0
        Me.dgvLegislazione.TabStop = False
        '
        'Apri
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = My.Resources.Resources.apri
        Me.Apri.DefaultCellStyle = DataGridViewCellStyle4
        Me.Apri.HeaderText = "Apri"
        Me.Apri.Name = "Apri"
        Me.Apri.ReadOnly = True
        Me.Apri.Width = 50
        '
        'BancaDatiLegislativaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 584)
        Me.Controls.Add(Me.ButtonCerca)
        Me.Controls.Add(Me.ButtonElimina)
        Me.Controls.Add(Me.ButtonNuovo)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonModifica)
        Me.Controls.Add(Me.ButtonSalva)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvLegislazione)
        Me.Name = "BancaDatiLegislativaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Banca Dati Legislativa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvLegislazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvLegislazione As DataGridViewColored
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonApri As System.Windows.Forms.Button
    Friend WithEvents txtFile As TextBoxAlfaNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOggetto As TextBoxAlfaNum
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTipo As TextBoxAlfaNum
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtData As TextDate
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDefault As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonCerca As System.Windows.Forms.Button
    Friend WithEvents Apri As System.Windows.Forms.DataGridViewImageColumn
End Class

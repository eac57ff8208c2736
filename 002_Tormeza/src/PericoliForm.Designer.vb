<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PericoliForm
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TreeViewFamiglie = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControlPrincipale = New System.Windows.Forms.TabControl
        Me.TabPagePericolo = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDescrizione = New Tormeza.TextBoxAlfaNum
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbFamiglia = New Tormeza.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLegislazione = New Tormeza.TextBoxAlfaNum
        Me.ButtonCerca = New System.Windows.Forms.Button
        Me.ButtonNuovo = New System.Windows.Forms.Button
        Me.ButtonModifica = New System.Windows.Forms.Button
        Me.ButtonSalva = New System.Windows.Forms.Button
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonElimina = New System.Windows.Forms.Button
        Me.TabPageRischi = New System.Windows.Forms.TabPage
        Me.dgvRischi = New Tormeza.DataGridViewColored
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtRischioDescr = New Tormeza.TextBoxAlfaNum
        Me.Label7 = New System.Windows.Forms.Label
        Me.cpProb = New Tormeza.ColorPicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.cpDanno = New Tormeza.ColorPicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.cpGravità = New Tormeza.ColorPicker
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtRischioMisure = New Tormeza.TextBoxAlfaNum
        Me.chkRischiInformazione = New System.Windows.Forms.CheckBox
        Me.chkRischiFormazione = New System.Windows.Forms.CheckBox
        Me.chkRischiAddestramento = New System.Windows.Forms.CheckBox
        Me.chkRischiSorveglianza = New System.Windows.Forms.CheckBox
        Me.cmbRischiSorveglianza = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtRischiSupporto = New Tormeza.TextBoxAlfaNum
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtRischiMiglioramento = New Tormeza.TextBoxAlfaNum
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbRischiTermine = New System.Windows.Forms.ComboBox
        Me.txtRischiDataTermine = New Tormeza.TextDate
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRischiIncaricati = New Tormeza.TextBoxAlfaNum
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ButtonAddDPI = New System.Windows.Forms.Button
        Me.ButtonDelDPI = New System.Windows.Forms.Button
        Me.dgvDPI = New Tormeza.DataGridViewColored
        Me.ButtonRischioNuovo = New System.Windows.Forms.Button
        Me.ButtonRischioModifica = New System.Windows.Forms.Button
        Me.ButtonRischioSalva = New System.Windows.Forms.Button
        Me.ButtonRischioAnnulla = New System.Windows.Forms.Button
        Me.ButtonRischioElimina = New System.Windows.Forms.Button
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControlPrincipale.SuspendLayout()
        Me.TabPagePericolo.SuspendLayout()
        Me.TabPageRischi.SuspendLayout()
        CType(Me.dgvRischi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvDPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.21712!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.78288!))
        Me.TableLayoutPanel2.Controls.Add(Me.TreeViewFamiglie, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(958, 590)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TreeViewFamiglie
        '
        Me.TreeViewFamiglie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewFamiglie.HideSelection = False
        Me.TreeViewFamiglie.Location = New System.Drawing.Point(3, 3)
        Me.TreeViewFamiglie.Name = "TreeViewFamiglie"
        TreeNode1.Name = "Root"
        TreeNode1.Text = "Tutti"
        Me.TreeViewFamiglie.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeViewFamiglie.Size = New System.Drawing.Size(226, 584)
        Me.TreeViewFamiglie.TabIndex = 2
        Me.TreeViewFamiglie.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControlPrincipale)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(235, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 584)
        Me.Panel1.TabIndex = 3
        '
        'TabControlPrincipale
        '
        Me.TabControlPrincipale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlPrincipale.Controls.Add(Me.TabPagePericolo)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageRischi)
        Me.TabControlPrincipale.Location = New System.Drawing.Point(11, 11)
        Me.TabControlPrincipale.Name = "TabControlPrincipale"
        Me.TabControlPrincipale.SelectedIndex = 0
        Me.TabControlPrincipale.Size = New System.Drawing.Size(700, 564)
        Me.TabControlPrincipale.TabIndex = 1
        Me.TabControlPrincipale.TabStop = False
        '
        'TabPagePericolo
        '
        Me.TabPagePericolo.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePericolo.Controls.Add(Me.Label1)
        Me.TabPagePericolo.Controls.Add(Me.txtDescrizione)
        Me.TabPagePericolo.Controls.Add(Me.Label2)
        Me.TabPagePericolo.Controls.Add(Me.cmbFamiglia)
        Me.TabPagePericolo.Controls.Add(Me.Label5)
        Me.TabPagePericolo.Controls.Add(Me.txtLegislazione)
        Me.TabPagePericolo.Controls.Add(Me.ButtonCerca)
        Me.TabPagePericolo.Controls.Add(Me.ButtonNuovo)
        Me.TabPagePericolo.Controls.Add(Me.ButtonModifica)
        Me.TabPagePericolo.Controls.Add(Me.ButtonSalva)
        Me.TabPagePericolo.Controls.Add(Me.ButtonAnnulla)
        Me.TabPagePericolo.Controls.Add(Me.ButtonElimina)
        Me.TabPagePericolo.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePericolo.Name = "TabPagePericolo"
        Me.TabPagePericolo.Size = New System.Drawing.Size(692, 538)
        Me.TabPagePericolo.TabIndex = 0
        Me.TabPagePericolo.Text = "Dati Generali"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione:"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizione.Enabled = False
        Me.txtDescrizione.HandleApostrophe = False
        Me.txtDescrizione.Location = New System.Drawing.Point(104, 15)
        Me.txtDescrizione.MaxLength = 255
        Me.txtDescrizione.Multiline = True
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescrizione.Size = New System.Drawing.Size(526, 60)
        Me.txtDescrizione.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Famiglia:"
        '
        'cmbFamiglia
        '
        Me.cmbFamiglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFamiglia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamiglia.Enabled = False
        Me.cmbFamiglia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbFamiglia.FormattingEnabled = True
        Me.cmbFamiglia.Location = New System.Drawing.Point(104, 87)
        Me.cmbFamiglia.Name = "cmbFamiglia"
        Me.cmbFamiglia.Size = New System.Drawing.Size(569, 21)
        Me.cmbFamiglia.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Legislazione:"
        '
        'txtLegislazione
        '
        Me.txtLegislazione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLegislazione.Enabled = False
        Me.txtLegislazione.HandleApostrophe = False
        Me.txtLegislazione.Location = New System.Drawing.Point(104, 119)
        Me.txtLegislazione.Multiline = True
        Me.txtLegislazione.Name = "txtLegislazione"
        Me.txtLegislazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLegislazione.Size = New System.Drawing.Size(569, 355)
        Me.txtLegislazione.TabIndex = 5
        '
        'ButtonCerca
        '
        Me.ButtonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCerca.Image = Global.Tormeza.My.Resources.Resources.cerca
        Me.ButtonCerca.Location = New System.Drawing.Point(643, 9)
        Me.ButtonCerca.Name = "ButtonCerca"
        Me.ButtonCerca.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCerca.TabIndex = 6
        Me.ButtonCerca.UseVisualStyleBackColor = True
        '
        'ButtonNuovo
        '
        Me.ButtonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNuovo.Image = Global.Tormeza.My.Resources.Resources.nuovo
        Me.ButtonNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonNuovo.Location = New System.Drawing.Point(104, 488)
        Me.ButtonNuovo.Name = "ButtonNuovo"
        Me.ButtonNuovo.Size = New System.Drawing.Size(103, 30)
        Me.ButtonNuovo.TabIndex = 7
        Me.ButtonNuovo.Text = "&Nuovo"
        Me.ButtonNuovo.UseVisualStyleBackColor = True
        '
        'ButtonModifica
        '
        Me.ButtonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonModifica.Enabled = False
        Me.ButtonModifica.Image = Global.Tormeza.My.Resources.Resources.modifica
        Me.ButtonModifica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModifica.Location = New System.Drawing.Point(214, 488)
        Me.ButtonModifica.Name = "ButtonModifica"
        Me.ButtonModifica.Size = New System.Drawing.Size(103, 30)
        Me.ButtonModifica.TabIndex = 8
        Me.ButtonModifica.Text = "&Modifica"
        Me.ButtonModifica.UseVisualStyleBackColor = True
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Enabled = False
        Me.ButtonSalva.Image = Global.Tormeza.My.Resources.Resources.salva
        Me.ButtonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalva.Location = New System.Drawing.Point(325, 488)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(103, 30)
        Me.ButtonSalva.TabIndex = 9
        Me.ButtonSalva.Text = "&Salva"
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Enabled = False
        Me.ButtonAnnulla.Image = Global.Tormeza.My.Resources.Resources.annulla
        Me.ButtonAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAnnulla.Location = New System.Drawing.Point(435, 488)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(103, 30)
        Me.ButtonAnnulla.TabIndex = 10
        Me.ButtonAnnulla.Text = "&Annulla"
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonElimina
        '
        Me.ButtonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonElimina.Enabled = False
        Me.ButtonElimina.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.ButtonElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonElimina.Location = New System.Drawing.Point(544, 488)
        Me.ButtonElimina.Name = "ButtonElimina"
        Me.ButtonElimina.Size = New System.Drawing.Size(103, 30)
        Me.ButtonElimina.TabIndex = 11
        Me.ButtonElimina.Text = "&Elimina"
        Me.ButtonElimina.UseVisualStyleBackColor = True
        '
        'TabPageRischi
        '
        Me.TabPageRischi.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageRischi.Controls.Add(Me.dgvRischi)
        Me.TabPageRischi.Controls.Add(Me.GroupBox1)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioNuovo)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioModifica)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioSalva)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioAnnulla)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioElimina)
        Me.TabPageRischi.Location = New System.Drawing.Point(4, 22)
        Me.TabPageRischi.Name = "TabPageRischi"
        Me.TabPageRischi.Size = New System.Drawing.Size(692, 538)
        Me.TabPageRischi.TabIndex = 1
        Me.TabPageRischi.Text = "Rischi"
        '
        'dgvRischi
        '
        Me.dgvRischi.AllowUserToAddRows = False
        Me.dgvRischi.AllowUserToDeleteRows = False
        Me.dgvRischi.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        Me.dgvRischi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRischi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRischi.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvRischi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRischi.Location = New System.Drawing.Point(14, 19)
        Me.dgvRischi.MultiSelect = False
        Me.dgvRischi.Name = "dgvRischi"
        Me.dgvRischi.ReadOnly = True
        Me.dgvRischi.RowHeadersVisible = False
        Me.dgvRischi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRischi.Size = New System.Drawing.Size(667, 110)
        Me.dgvRischi.StandardTab = True
        Me.dgvRischi.TabIndex = 0
        Me.dgvRischi.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtRischioDescr)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cpProb)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cpDanno)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cpGravità)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 135)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(631, 389)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Descrizione:"
        '
        'txtRischioDescr
        '
        Me.txtRischioDescr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischioDescr.Enabled = False
        Me.txtRischioDescr.HandleApostrophe = False
        Me.txtRischioDescr.Location = New System.Drawing.Point(84, 19)
        Me.txtRischioDescr.Multiline = True
        Me.txtRischioDescr.Name = "txtRischioDescr"
        Me.txtRischioDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischioDescr.Size = New System.Drawing.Size(531, 38)
        Me.txtRischioDescr.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Probabilità:"
        '
        'cpProb
        '
        Me.cpProb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpProb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpProb.Enabled = False
        Me.cpProb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpProb.FormattingEnabled = True
        Me.cpProb.Location = New System.Drawing.Point(84, 67)
        Me.cpProb.Name = "cpProb"
        Me.cpProb.Size = New System.Drawing.Size(126, 21)
        Me.cpProb.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(228, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Danno:"
        '
        'cpDanno
        '
        Me.cpDanno.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpDanno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpDanno.Enabled = False
        Me.cpDanno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpDanno.FormattingEnabled = True
        Me.cpDanno.Location = New System.Drawing.Point(279, 67)
        Me.cpDanno.Name = "cpDanno"
        Me.cpDanno.Size = New System.Drawing.Size(126, 21)
        Me.cpDanno.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(422, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Gravità:"
        '
        'cpGravità
        '
        Me.cpGravità.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpGravità.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpGravità.Enabled = False
        Me.cpGravità.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpGravità.FormattingEnabled = True
        Me.cpGravità.Location = New System.Drawing.Point(474, 67)
        Me.cpGravità.Name = "cpGravità"
        Me.cpGravità.Size = New System.Drawing.Size(141, 21)
        Me.cpGravità.TabIndex = 7
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 98)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(400, 281)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.txtRischioMisure)
        Me.TabPage2.Controls.Add(Me.chkRischiInformazione)
        Me.TabPage2.Controls.Add(Me.chkRischiFormazione)
        Me.TabPage2.Controls.Add(Me.chkRischiAddestramento)
        Me.TabPage2.Controls.Add(Me.chkRischiSorveglianza)
        Me.TabPage2.Controls.Add(Me.cmbRischiSorveglianza)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtRischiSupporto)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(392, 255)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Misure attuate"
        '
        'txtRischioMisure
        '
        Me.txtRischioMisure.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischioMisure.Enabled = False
        Me.txtRischioMisure.HandleApostrophe = False
        Me.txtRischioMisure.Location = New System.Drawing.Point(6, 8)
        Me.txtRischioMisure.Multiline = True
        Me.txtRischioMisure.Name = "txtRischioMisure"
        Me.txtRischioMisure.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischioMisure.Size = New System.Drawing.Size(380, 96)
        Me.txtRischioMisure.TabIndex = 0
        '
        'chkRischiInformazione
        '
        Me.chkRischiInformazione.AutoSize = True
        Me.chkRischiInformazione.Enabled = False
        Me.chkRischiInformazione.Location = New System.Drawing.Point(6, 112)
        Me.chkRischiInformazione.Name = "chkRischiInformazione"
        Me.chkRischiInformazione.Size = New System.Drawing.Size(86, 17)
        Me.chkRischiInformazione.TabIndex = 1
        Me.chkRischiInformazione.Text = "Informazione"
        Me.chkRischiInformazione.UseVisualStyleBackColor = True
        '
        'chkRischiFormazione
        '
        Me.chkRischiFormazione.AutoSize = True
        Me.chkRischiFormazione.Enabled = False
        Me.chkRischiFormazione.Location = New System.Drawing.Point(98, 112)
        Me.chkRischiFormazione.Name = "chkRischiFormazione"
        Me.chkRischiFormazione.Size = New System.Drawing.Size(80, 17)
        Me.chkRischiFormazione.TabIndex = 2
        Me.chkRischiFormazione.Text = "Formazione"
        Me.chkRischiFormazione.UseVisualStyleBackColor = True
        '
        'chkRischiAddestramento
        '
        Me.chkRischiAddestramento.AutoSize = True
        Me.chkRischiAddestramento.Enabled = False
        Me.chkRischiAddestramento.Location = New System.Drawing.Point(184, 112)
        Me.chkRischiAddestramento.Name = "chkRischiAddestramento"
        Me.chkRischiAddestramento.Size = New System.Drawing.Size(97, 17)
        Me.chkRischiAddestramento.TabIndex = 3
        Me.chkRischiAddestramento.Text = "Addestramento"
        Me.chkRischiAddestramento.UseVisualStyleBackColor = True
        '
        'chkRischiSorveglianza
        '
        Me.chkRischiSorveglianza.AutoSize = True
        Me.chkRischiSorveglianza.Enabled = False
        Me.chkRischiSorveglianza.Location = New System.Drawing.Point(6, 137)
        Me.chkRischiSorveglianza.Name = "chkRischiSorveglianza"
        Me.chkRischiSorveglianza.Size = New System.Drawing.Size(129, 17)
        Me.chkRischiSorveglianza.TabIndex = 4
        Me.chkRischiSorveglianza.Text = "Sorveglianza sanitaria"
        Me.chkRischiSorveglianza.UseVisualStyleBackColor = True
        '
        'cmbRischiSorveglianza
        '
        Me.cmbRischiSorveglianza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbRischiSorveglianza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbRischiSorveglianza.Enabled = False
        Me.cmbRischiSorveglianza.FormattingEnabled = True
        Me.cmbRischiSorveglianza.Items.AddRange(New Object() {"", "6 mesi", "1 anno"})
        Me.cmbRischiSorveglianza.Location = New System.Drawing.Point(141, 135)
        Me.cmbRischiSorveglianza.Name = "cmbRischiSorveglianza"
        Me.cmbRischiSorveglianza.Size = New System.Drawing.Size(90, 21)
        Me.cmbRischiSorveglianza.TabIndex = 5
        Me.cmbRischiSorveglianza.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Eventuali strumenti di supporto:"
        '
        'txtRischiSupporto
        '
        Me.txtRischiSupporto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischiSupporto.Enabled = False
        Me.txtRischiSupporto.HandleApostrophe = False
        Me.txtRischiSupporto.Location = New System.Drawing.Point(6, 180)
        Me.txtRischiSupporto.Multiline = True
        Me.txtRischiSupporto.Name = "txtRischiSupporto"
        Me.txtRischiSupporto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischiSupporto.Size = New System.Drawing.Size(380, 69)
        Me.txtRischiSupporto.TabIndex = 7
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.txtRischiMiglioramento)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.cmbRischiTermine)
        Me.TabPage3.Controls.Add(Me.txtRischiDataTermine)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.txtRischiIncaricati)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(392, 255)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Misure di miglioramento"
        '
        'txtRischiMiglioramento
        '
        Me.txtRischiMiglioramento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischiMiglioramento.Enabled = False
        Me.txtRischiMiglioramento.HandleApostrophe = False
        Me.txtRischiMiglioramento.Location = New System.Drawing.Point(6, 8)
        Me.txtRischiMiglioramento.Multiline = True
        Me.txtRischiMiglioramento.Name = "txtRischiMiglioramento"
        Me.txtRischiMiglioramento.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischiMiglioramento.Size = New System.Drawing.Size(380, 150)
        Me.txtRischiMiglioramento.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Termine di attuazione:"
        '
        'cmbRischiTermine
        '
        Me.cmbRischiTermine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbRischiTermine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRischiTermine.Enabled = False
        Me.cmbRischiTermine.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbRischiTermine.FormattingEnabled = True
        Me.cmbRischiTermine.Items.AddRange(New Object() {"", "Immediata", "Breve termine", "Medio termine", "Lungo termine", "Data fissa"})
        Me.cmbRischiTermine.Location = New System.Drawing.Point(127, 167)
        Me.cmbRischiTermine.Name = "cmbRischiTermine"
        Me.cmbRischiTermine.Size = New System.Drawing.Size(121, 21)
        Me.cmbRischiTermine.TabIndex = 2
        '
        'txtRischiDataTermine
        '
        Me.txtRischiDataTermine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRischiDataTermine.Enabled = False
        Me.txtRischiDataTermine.Location = New System.Drawing.Point(254, 168)
        Me.txtRischiDataTermine.Name = "txtRischiDataTermine"
        Me.txtRischiDataTermine.Size = New System.Drawing.Size(88, 20)
        Me.txtRischiDataTermine.TabIndex = 3
        Me.txtRischiDataTermine.Value = New Date(CType(0, Long))
        Me.txtRischiDataTermine.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Incaricati:"
        '
        'txtRischiIncaricati
        '
        Me.txtRischiIncaricati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischiIncaricati.Enabled = False
        Me.txtRischiIncaricati.HandleApostrophe = False
        Me.txtRischiIncaricati.Location = New System.Drawing.Point(127, 195)
        Me.txtRischiIncaricati.Multiline = True
        Me.txtRischiIncaricati.Name = "txtRischiIncaricati"
        Me.txtRischiIncaricati.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischiIncaricati.Size = New System.Drawing.Size(259, 54)
        Me.txtRischiIncaricati.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ButtonAddDPI)
        Me.GroupBox2.Controls.Add(Me.ButtonDelDPI)
        Me.GroupBox2.Controls.Add(Me.dgvDPI)
        Me.GroupBox2.Location = New System.Drawing.Point(420, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(195, 281)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DPI"
        '
        'ButtonAddDPI
        '
        Me.ButtonAddDPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddDPI.Enabled = False
        Me.ButtonAddDPI.Image = Global.Tormeza.My.Resources.Resources.aggiungi
        Me.ButtonAddDPI.Location = New System.Drawing.Point(119, 19)
        Me.ButtonAddDPI.Name = "ButtonAddDPI"
        Me.ButtonAddDPI.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAddDPI.TabIndex = 0
        Me.ButtonAddDPI.UseVisualStyleBackColor = True
        '
        'ButtonDelDPI
        '
        Me.ButtonDelDPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelDPI.Enabled = False
        Me.ButtonDelDPI.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.ButtonDelDPI.Location = New System.Drawing.Point(155, 19)
        Me.ButtonDelDPI.Name = "ButtonDelDPI"
        Me.ButtonDelDPI.Size = New System.Drawing.Size(30, 30)
        Me.ButtonDelDPI.TabIndex = 1
        Me.ButtonDelDPI.UseVisualStyleBackColor = True
        '
        'dgvDPI
        '
        Me.dgvDPI.AllowUserToAddRows = False
        Me.dgvDPI.AllowUserToDeleteRows = False
        Me.dgvDPI.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvDPI.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDPI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDPI.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvDPI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDPI.Location = New System.Drawing.Point(10, 56)
        Me.dgvDPI.MultiSelect = False
        Me.dgvDPI.Name = "dgvDPI"
        Me.dgvDPI.ReadOnly = True
        Me.dgvDPI.RowHeadersVisible = False
        Me.dgvDPI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDPI.Size = New System.Drawing.Size(175, 215)
        Me.dgvDPI.StandardTab = True
        Me.dgvDPI.TabIndex = 2
        Me.dgvDPI.TabStop = False
        '
        'ButtonRischioNuovo
        '
        Me.ButtonRischioNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioNuovo.Image = Global.Tormeza.My.Resources.Resources.nuovo
        Me.ButtonRischioNuovo.Location = New System.Drawing.Point(651, 340)
        Me.ButtonRischioNuovo.Name = "ButtonRischioNuovo"
        Me.ButtonRischioNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioNuovo.TabIndex = 2
        Me.ButtonRischioNuovo.UseVisualStyleBackColor = True
        '
        'ButtonRischioModifica
        '
        Me.ButtonRischioModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioModifica.Enabled = False
        Me.ButtonRischioModifica.Image = Global.Tormeza.My.Resources.Resources.modifica
        Me.ButtonRischioModifica.Location = New System.Drawing.Point(651, 377)
        Me.ButtonRischioModifica.Name = "ButtonRischioModifica"
        Me.ButtonRischioModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioModifica.TabIndex = 3
        Me.ButtonRischioModifica.UseVisualStyleBackColor = True
        '
        'ButtonRischioSalva
        '
        Me.ButtonRischioSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioSalva.Enabled = False
        Me.ButtonRischioSalva.Image = Global.Tormeza.My.Resources.Resources.salva
        Me.ButtonRischioSalva.Location = New System.Drawing.Point(651, 413)
        Me.ButtonRischioSalva.Name = "ButtonRischioSalva"
        Me.ButtonRischioSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioSalva.TabIndex = 4
        Me.ButtonRischioSalva.UseVisualStyleBackColor = True
        '
        'ButtonRischioAnnulla
        '
        Me.ButtonRischioAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioAnnulla.Enabled = False
        Me.ButtonRischioAnnulla.Image = Global.Tormeza.My.Resources.Resources.annulla
        Me.ButtonRischioAnnulla.Location = New System.Drawing.Point(651, 449)
        Me.ButtonRischioAnnulla.Name = "ButtonRischioAnnulla"
        Me.ButtonRischioAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioAnnulla.TabIndex = 5
        Me.ButtonRischioAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonRischioElimina
        '
        Me.ButtonRischioElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioElimina.Enabled = False
        Me.ButtonRischioElimina.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.ButtonRischioElimina.Location = New System.Drawing.Point(651, 484)
        Me.ButtonRischioElimina.Name = "ButtonRischioElimina"
        Me.ButtonRischioElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioElimina.TabIndex = 6
        Me.ButtonRischioElimina.UseVisualStyleBackColor = True
        '
        'PericoliForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 590)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "PericoliForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pericoli"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControlPrincipale.ResumeLayout(False)
        Me.TabPagePericolo.ResumeLayout(False)
        Me.TabPagePericolo.PerformLayout()
        Me.TabPageRischi.ResumeLayout(False)
        CType(Me.dgvRischi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvDPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TreeViewFamiglie As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControlPrincipale As System.Windows.Forms.TabControl
    Friend WithEvents TabPagePericolo As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbFamiglia As Tormeza.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLegislazione As Tormeza.TextBoxAlfaNum
    Friend WithEvents ButtonCerca As System.Windows.Forms.Button
    Friend WithEvents ButtonNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonElimina As System.Windows.Forms.Button
    Friend WithEvents TabPageRischi As System.Windows.Forms.TabPage
    Friend WithEvents dgvRischi As Tormeza.DataGridViewColored
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtRischioDescr As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cpProb As Tormeza.ColorPicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cpDanno As Tormeza.ColorPicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cpGravità As Tormeza.ColorPicker
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtRischioMisure As Tormeza.TextBoxAlfaNum
    Friend WithEvents chkRischiInformazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiFormazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiAddestramento As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiSorveglianza As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRischiSorveglianza As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRischiSupporto As Tormeza.TextBoxAlfaNum
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtRischiMiglioramento As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbRischiTermine As System.Windows.Forms.ComboBox
    Friend WithEvents txtRischiDataTermine As Tormeza.TextDate
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRischiIncaricati As Tormeza.TextBoxAlfaNum
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonAddDPI As System.Windows.Forms.Button
    Friend WithEvents ButtonDelDPI As System.Windows.Forms.Button
    Friend WithEvents dgvDPI As Tormeza.DataGridViewColored
    Friend WithEvents ButtonRischioNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioElimina As System.Windows.Forms.Button
End Class

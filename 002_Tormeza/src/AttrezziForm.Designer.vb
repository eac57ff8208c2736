<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttrezziForm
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
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TreeViewFamiglie = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControlPrincipale = New Dotnetrix.Controls.TabControlEX
        Me.TabPageSostanza = New Dotnetrix.Controls.TabPageEX
        Me.cmbSottoGruAttr = New Tormeza.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbGruAttr = New Tormeza.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ButtonCerca = New System.Windows.Forms.Button
        Me.ButtonElimina = New System.Windows.Forms.Button
        Me.ButtonNuovo = New System.Windows.Forms.Button
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonModifica = New System.Windows.Forms.Button
        Me.ButtonSalva = New System.Windows.Forms.Button
        Me.txtMisure = New Tormeza.TextBoxAlfaNum
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNome = New Tormeza.TextBoxAlfaNum
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDescrizione = New Tormeza.TextBoxAlfaNum
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPageRischi = New Dotnetrix.Controls.TabPageEX
        Me.ButtonRischioImporta = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkRischiInformazione = New System.Windows.Forms.CheckBox
        Me.cmbRischiSorveglianza = New System.Windows.Forms.ComboBox
        Me.chkRischiFormazione = New System.Windows.Forms.CheckBox
        Me.chkRischiSorveglianza = New System.Windows.Forms.CheckBox
        Me.chkRischiAddestramento = New System.Windows.Forms.CheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtRischiSupporto = New Tormeza.TextBoxAlfaNum
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtRischioMisure = New Tormeza.TextBoxAlfaNum
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cmbRischiTermine = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRischiDataTermine = New Tormeza.TextDate
        Me.txtRischiIncaricati = New Tormeza.TextBoxAlfaNum
        Me.txtRischiMiglioramento = New Tormeza.TextBoxAlfaNum
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvDPI = New Tormeza.DataGridViewColored
        Me.ButtonDelDPI = New System.Windows.Forms.Button
        Me.ButtonAddDPI = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.cpGravità = New Tormeza.ColorPicker
        Me.cpDanno = New Tormeza.ColorPicker
        Me.cpProb = New Tormeza.ColorPicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtRischioDescr = New Tormeza.TextBoxAlfaNum
        Me.ButtonRischioElimina = New System.Windows.Forms.Button
        Me.ButtonRischioNuovo = New System.Windows.Forms.Button
        Me.ButtonRischioAnnulla = New System.Windows.Forms.Button
        Me.ButtonRischioModifica = New System.Windows.Forms.Button
        Me.ButtonRischioSalva = New System.Windows.Forms.Button
        Me.dgvRischi = New Tormeza.DataGridViewColored
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControlPrincipale.SuspendLayout()
        Me.TabPageSostanza.SuspendLayout()
        Me.TabPageRischi.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvDPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.dgvRischi, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel2.TabIndex = 24
        '
        'TreeViewFamiglie
        '
        Me.TreeViewFamiglie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.TabControlPrincipale.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.TabControlPrincipale.Controls.Add(Me.TabPageSostanza)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageRischi)
        Me.TabControlPrincipale.Location = New System.Drawing.Point(11, 11)
        Me.TabControlPrincipale.Name = "TabControlPrincipale"
        Me.TabControlPrincipale.SelectedIndex = 0
        Me.TabControlPrincipale.Size = New System.Drawing.Size(700, 564)
        Me.TabControlPrincipale.TabIndex = 1
        Me.TabControlPrincipale.TabStop = False
        Me.TabControlPrincipale.UseVisualStyles = False
        '
        'TabPageSostanza
        '
        Me.TabPageSostanza.Controls.Add(Me.cmbSottoGruAttr)
        Me.TabPageSostanza.Controls.Add(Me.Label10)
        Me.TabPageSostanza.Controls.Add(Me.cmbGruAttr)
        Me.TabPageSostanza.Controls.Add(Me.Label8)
        Me.TabPageSostanza.Controls.Add(Me.ButtonCerca)
        Me.TabPageSostanza.Controls.Add(Me.ButtonElimina)
        Me.TabPageSostanza.Controls.Add(Me.ButtonNuovo)
        Me.TabPageSostanza.Controls.Add(Me.ButtonAnnulla)
        Me.TabPageSostanza.Controls.Add(Me.ButtonModifica)
        Me.TabPageSostanza.Controls.Add(Me.ButtonSalva)
        Me.TabPageSostanza.Controls.Add(Me.txtMisure)
        Me.TabPageSostanza.Controls.Add(Me.Label5)
        Me.TabPageSostanza.Controls.Add(Me.txtNome)
        Me.TabPageSostanza.Controls.Add(Me.Label2)
        Me.TabPageSostanza.Controls.Add(Me.txtDescrizione)
        Me.TabPageSostanza.Controls.Add(Me.Label1)
        Me.TabPageSostanza.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSostanza.Name = "TabPageSostanza"
        Me.TabPageSostanza.Size = New System.Drawing.Size(692, 535)
        Me.TabPageSostanza.TabIndex = 0
        Me.TabPageSostanza.Text = "Dati Generali"
        '
        'cmbSottoGruAttr
        '
        Me.cmbSottoGruAttr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSottoGruAttr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSottoGruAttr.Enabled = False
        Me.cmbSottoGruAttr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbSottoGruAttr.FormattingEnabled = True
        Me.cmbSottoGruAttr.Location = New System.Drawing.Point(104, 223)
        Me.cmbSottoGruAttr.Name = "cmbSottoGruAttr"
        Me.cmbSottoGruAttr.Size = New System.Drawing.Size(569, 21)
        Me.cmbSottoGruAttr.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 226)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "Sottogruppo:"
        '
        'cmbGruAttr
        '
        Me.cmbGruAttr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGruAttr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGruAttr.Enabled = False
        Me.cmbGruAttr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbGruAttr.FormattingEnabled = True
        Me.cmbGruAttr.Location = New System.Drawing.Point(104, 191)
        Me.cmbGruAttr.Name = "cmbGruAttr"
        Me.cmbGruAttr.Size = New System.Drawing.Size(569, 21)
        Me.cmbGruAttr.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Gruppo:"
        '
        'ButtonCerca
        '
        Me.ButtonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCerca.Image = Global.Tormeza.My.Resources.Resources.cerca
        Me.ButtonCerca.Location = New System.Drawing.Point(643, 9)
        Me.ButtonCerca.Name = "ButtonCerca"
        Me.ButtonCerca.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCerca.TabIndex = 43
        Me.ButtonCerca.UseVisualStyleBackColor = True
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
        Me.ButtonElimina.TabIndex = 42
        Me.ButtonElimina.Text = "&Elimina"
        Me.ButtonElimina.UseVisualStyleBackColor = True
        '
        'ButtonNuovo
        '
        Me.ButtonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNuovo.Image = Global.Tormeza.My.Resources.Resources.nuovo
        Me.ButtonNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonNuovo.Location = New System.Drawing.Point(104, 488)
        Me.ButtonNuovo.Name = "ButtonNuovo"
        Me.ButtonNuovo.Size = New System.Drawing.Size(103, 30)
        Me.ButtonNuovo.TabIndex = 38
        Me.ButtonNuovo.Text = "&Nuovo"
        Me.ButtonNuovo.UseVisualStyleBackColor = True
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
        Me.ButtonAnnulla.TabIndex = 41
        Me.ButtonAnnulla.Text = "&Annulla"
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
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
        Me.ButtonModifica.TabIndex = 39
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
        Me.ButtonSalva.TabIndex = 40
        Me.ButtonSalva.Text = "&Salva"
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'txtMisure
        '
        Me.txtMisure.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMisure.BackColor = System.Drawing.SystemColors.Window
        Me.txtMisure.Enabled = False
        Me.txtMisure.HandleApostrophe = True
        Me.txtMisure.Location = New System.Drawing.Point(104, 256)
        Me.txtMisure.Multiline = True
        Me.txtMisure.Name = "txtMisure"
        Me.txtMisure.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMisure.Size = New System.Drawing.Size(569, 218)
        Me.txtMisure.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 259)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 52)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Procedure di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sicurezza:"
        '
        'txtNome
        '
        Me.txtNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNome.BackColor = System.Drawing.Color.LightBlue
        Me.txtNome.Enabled = False
        Me.txtNome.HandleApostrophe = True
        Me.txtNome.Location = New System.Drawing.Point(104, 18)
        Me.txtNome.MaxLength = 255
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(526, 20)
        Me.txtNome.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nome:"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescrizione.Enabled = False
        Me.txtDescrizione.HandleApostrophe = True
        Me.txtDescrizione.Location = New System.Drawing.Point(104, 51)
        Me.txtDescrizione.Multiline = True
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescrizione.Size = New System.Drawing.Size(569, 130)
        Me.txtDescrizione.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione:"
        '
        'TabPageRischi
        '
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioImporta)
        Me.TabPageRischi.Controls.Add(Me.GroupBox1)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioElimina)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioNuovo)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioAnnulla)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioModifica)
        Me.TabPageRischi.Controls.Add(Me.ButtonRischioSalva)
        Me.TabPageRischi.Controls.Add(Me.dgvRischi)
        Me.TabPageRischi.Location = New System.Drawing.Point(4, 25)
        Me.TabPageRischi.Name = "TabPageRischi"
        Me.TabPageRischi.Size = New System.Drawing.Size(692, 535)
        Me.TabPageRischi.TabIndex = 1
        Me.TabPageRischi.Text = "Rischi"
        '
        'ButtonRischioImporta
        '
        Me.ButtonRischioImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioImporta.Image = Global.Tormeza.My.Resources.Resources.freccia_giù
        Me.ButtonRischioImporta.Location = New System.Drawing.Point(651, 303)
        Me.ButtonRischioImporta.Name = "ButtonRischioImporta"
        Me.ButtonRischioImporta.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioImporta.TabIndex = 41
        Me.ButtonRischioImporta.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(10, 7, 15, 10)
        Me.GroupBox1.Size = New System.Drawing.Size(631, 399)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 20)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(606, 369)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 88)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(600, 278)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Panel2.Size = New System.Drawing.Size(402, 272)
        Me.Panel2.TabIndex = 39
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(397, 272)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(389, 246)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Misure attuate"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel4, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(383, 240)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkRischiInformazione)
        Me.Panel3.Controls.Add(Me.cmbRischiSorveglianza)
        Me.Panel3.Controls.Add(Me.chkRischiFormazione)
        Me.Panel3.Controls.Add(Me.chkRischiSorveglianza)
        Me.Panel3.Controls.Add(Me.chkRischiAddestramento)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 96)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(377, 47)
        Me.Panel3.TabIndex = 0
        '
        'chkRischiInformazione
        '
        Me.chkRischiInformazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRischiInformazione.AutoSize = True
        Me.chkRischiInformazione.Enabled = False
        Me.chkRischiInformazione.Location = New System.Drawing.Point(5, 3)
        Me.chkRischiInformazione.Name = "chkRischiInformazione"
        Me.chkRischiInformazione.Size = New System.Drawing.Size(86, 17)
        Me.chkRischiInformazione.TabIndex = 4
        Me.chkRischiInformazione.Text = "Informazione"
        Me.chkRischiInformazione.UseVisualStyleBackColor = True
        '
        'cmbRischiSorveglianza
        '
        Me.cmbRischiSorveglianza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbRischiSorveglianza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbRischiSorveglianza.Enabled = False
        Me.cmbRischiSorveglianza.FormattingEnabled = True
        Me.cmbRischiSorveglianza.Items.AddRange(New Object() {"", "6 mesi", "1 anno"})
        Me.cmbRischiSorveglianza.Location = New System.Drawing.Point(140, 24)
        Me.cmbRischiSorveglianza.Name = "cmbRischiSorveglianza"
        Me.cmbRischiSorveglianza.Size = New System.Drawing.Size(90, 21)
        Me.cmbRischiSorveglianza.TabIndex = 8
        Me.cmbRischiSorveglianza.Visible = False
        '
        'chkRischiFormazione
        '
        Me.chkRischiFormazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRischiFormazione.AutoSize = True
        Me.chkRischiFormazione.Enabled = False
        Me.chkRischiFormazione.Location = New System.Drawing.Point(97, 3)
        Me.chkRischiFormazione.Name = "chkRischiFormazione"
        Me.chkRischiFormazione.Size = New System.Drawing.Size(80, 17)
        Me.chkRischiFormazione.TabIndex = 5
        Me.chkRischiFormazione.Text = "Formazione"
        Me.chkRischiFormazione.UseVisualStyleBackColor = True
        '
        'chkRischiSorveglianza
        '
        Me.chkRischiSorveglianza.AutoSize = True
        Me.chkRischiSorveglianza.Enabled = False
        Me.chkRischiSorveglianza.Location = New System.Drawing.Point(5, 26)
        Me.chkRischiSorveglianza.Name = "chkRischiSorveglianza"
        Me.chkRischiSorveglianza.Size = New System.Drawing.Size(129, 17)
        Me.chkRischiSorveglianza.TabIndex = 7
        Me.chkRischiSorveglianza.Text = "Sorveglianza sanitaria"
        Me.chkRischiSorveglianza.UseVisualStyleBackColor = True
        '
        'chkRischiAddestramento
        '
        Me.chkRischiAddestramento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRischiAddestramento.AutoSize = True
        Me.chkRischiAddestramento.Enabled = False
        Me.chkRischiAddestramento.Location = New System.Drawing.Point(183, 3)
        Me.chkRischiAddestramento.Name = "chkRischiAddestramento"
        Me.chkRischiAddestramento.Size = New System.Drawing.Size(97, 17)
        Me.chkRischiAddestramento.TabIndex = 6
        Me.chkRischiAddestramento.Text = "Addestramento"
        Me.chkRischiAddestramento.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtRischiSupporto)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 149)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(377, 88)
        Me.Panel4.TabIndex = 4
        '
        'txtRischiSupporto
        '
        Me.txtRischiSupporto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischiSupporto.BackColor = System.Drawing.Color.LightBlue
        Me.txtRischiSupporto.Enabled = False
        Me.txtRischiSupporto.HandleApostrophe = True
        Me.txtRischiSupporto.Location = New System.Drawing.Point(5, 26)
        Me.txtRischiSupporto.Multiline = True
        Me.txtRischiSupporto.Name = "txtRischiSupporto"
        Me.txtRischiSupporto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischiSupporto.Size = New System.Drawing.Size(367, 54)
        Me.txtRischiSupporto.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Eventuali strumenti di supporto:"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtRischioMisure)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5, 7, 5, 0)
        Me.Panel5.Size = New System.Drawing.Size(377, 87)
        Me.Panel5.TabIndex = 5
        '
        'txtRischioMisure
        '
        Me.txtRischioMisure.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischioMisure.BackColor = System.Drawing.SystemColors.Window
        Me.txtRischioMisure.Enabled = False
        Me.txtRischioMisure.HandleApostrophe = True
        Me.txtRischioMisure.Location = New System.Drawing.Point(5, 10)
        Me.txtRischioMisure.Multiline = True
        Me.txtRischioMisure.Name = "txtRischioMisure"
        Me.txtRischioMisure.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischioMisure.Size = New System.Drawing.Size(367, 71)
        Me.txtRischioMisure.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.cmbRischiTermine)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.txtRischiDataTermine)
        Me.TabPage3.Controls.Add(Me.txtRischiIncaricati)
        Me.TabPage3.Controls.Add(Me.txtRischiMiglioramento)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage3.Size = New System.Drawing.Size(389, 246)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Misure di miglioramento"
        '
        'cmbRischiTermine
        '
        Me.cmbRischiTermine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRischiTermine.Enabled = False
        Me.cmbRischiTermine.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbRischiTermine.FormattingEnabled = True
        Me.cmbRischiTermine.Items.AddRange(New Object() {"", "Immediata", "Breve termine", "Medio termine", "Lungo termine", "Data fissa"})
        Me.cmbRischiTermine.Location = New System.Drawing.Point(127, 170)
        Me.cmbRischiTermine.Name = "cmbRischiTermine"
        Me.cmbRischiTermine.Size = New System.Drawing.Size(121, 21)
        Me.cmbRischiTermine.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Termine di attuazione:"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Incaricati:"
        '
        'txtRischiDataTermine
        '
        Me.txtRischiDataTermine.Enabled = False
        Me.txtRischiDataTermine.Location = New System.Drawing.Point(254, 171)
        Me.txtRischiDataTermine.Name = "txtRischiDataTermine"
        Me.txtRischiDataTermine.Size = New System.Drawing.Size(88, 20)
        Me.txtRischiDataTermine.TabIndex = 7
        Me.txtRischiDataTermine.Value = New Date(CType(0, Long))
        Me.txtRischiDataTermine.Visible = False
        '
        'txtRischiIncaricati
        '
        Me.txtRischiIncaricati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischiIncaricati.Enabled = False
        Me.txtRischiIncaricati.HandleApostrophe = True
        Me.txtRischiIncaricati.Location = New System.Drawing.Point(127, 200)
        Me.txtRischiIncaricati.Multiline = True
        Me.txtRischiIncaricati.Name = "txtRischiIncaricati"
        Me.txtRischiIncaricati.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischiIncaricati.Size = New System.Drawing.Size(254, 35)
        Me.txtRischiIncaricati.TabIndex = 6
        '
        'txtRischiMiglioramento
        '
        Me.txtRischiMiglioramento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischiMiglioramento.BackColor = System.Drawing.Color.LightBlue
        Me.txtRischiMiglioramento.Enabled = False
        Me.txtRischiMiglioramento.HandleApostrophe = True
        Me.txtRischiMiglioramento.Location = New System.Drawing.Point(9, 11)
        Me.txtRischiMiglioramento.Multiline = True
        Me.txtRischiMiglioramento.Name = "txtRischiMiglioramento"
        Me.txtRischiMiglioramento.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischiMiglioramento.Size = New System.Drawing.Size(372, 153)
        Me.txtRischiMiglioramento.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvDPI)
        Me.GroupBox2.Controls.Add(Me.ButtonDelDPI)
        Me.GroupBox2.Controls.Add(Me.ButtonAddDPI)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(411, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(10, 7, 10, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(186, 272)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DPI"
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
        Me.dgvDPI.Location = New System.Drawing.Point(17, 62)
        Me.dgvDPI.MultiSelect = False
        Me.dgvDPI.Name = "dgvDPI"
        Me.dgvDPI.ReadOnly = True
        Me.dgvDPI.RowHeadersVisible = False
        Me.dgvDPI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDPI.Size = New System.Drawing.Size(152, 194)
        Me.dgvDPI.StandardTab = True
        Me.dgvDPI.TabIndex = 7
        Me.dgvDPI.TabStop = False
        '
        'ButtonDelDPI
        '
        Me.ButtonDelDPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelDPI.Enabled = False
        Me.ButtonDelDPI.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.ButtonDelDPI.Location = New System.Drawing.Point(139, 20)
        Me.ButtonDelDPI.Name = "ButtonDelDPI"
        Me.ButtonDelDPI.Size = New System.Drawing.Size(30, 30)
        Me.ButtonDelDPI.TabIndex = 6
        Me.ButtonDelDPI.UseVisualStyleBackColor = True
        '
        'ButtonAddDPI
        '
        Me.ButtonAddDPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddDPI.Enabled = False
        Me.ButtonAddDPI.Image = Global.Tormeza.My.Resources.Resources.aggiungi
        Me.ButtonAddDPI.Location = New System.Drawing.Point(103, 20)
        Me.ButtonAddDPI.Name = "ButtonAddDPI"
        Me.ButtonAddDPI.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAddDPI.TabIndex = 5
        Me.ButtonAddDPI.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.cpGravità)
        Me.Panel6.Controls.Add(Me.cpDanno)
        Me.Panel6.Controls.Add(Me.cpProb)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.txtRischioDescr)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(600, 79)
        Me.Panel6.TabIndex = 0
        '
        'cpGravità
        '
        Me.cpGravità.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpGravità.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpGravità.Enabled = False
        Me.cpGravità.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpGravità.FormattingEnabled = True
        Me.cpGravità.Location = New System.Drawing.Point(464, 48)
        Me.cpGravità.Name = "cpGravità"
        Me.cpGravità.Size = New System.Drawing.Size(123, 21)
        Me.cpGravità.TabIndex = 11
        '
        'cpDanno
        '
        Me.cpDanno.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpDanno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpDanno.Enabled = False
        Me.cpDanno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpDanno.FormattingEnabled = True
        Me.cpDanno.Location = New System.Drawing.Point(269, 48)
        Me.cpDanno.Name = "cpDanno"
        Me.cpDanno.Size = New System.Drawing.Size(126, 21)
        Me.cpDanno.TabIndex = 10
        '
        'cpProb
        '
        Me.cpProb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpProb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpProb.Enabled = False
        Me.cpProb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpProb.FormattingEnabled = True
        Me.cpProb.Location = New System.Drawing.Point(74, 48)
        Me.cpProb.Name = "cpProb"
        Me.cpProb.Size = New System.Drawing.Size(126, 21)
        Me.cpProb.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(408, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Gravità:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Probabilità:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(221, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Danno:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Descrizione:"
        '
        'txtRischioDescr
        '
        Me.txtRischioDescr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischioDescr.BackColor = System.Drawing.Color.White
        Me.txtRischioDescr.Enabled = False
        Me.txtRischioDescr.HandleApostrophe = True
        Me.txtRischioDescr.Location = New System.Drawing.Point(74, 4)
        Me.txtRischioDescr.Multiline = True
        Me.txtRischioDescr.Name = "txtRischioDescr"
        Me.txtRischioDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischioDescr.Size = New System.Drawing.Size(513, 38)
        Me.txtRischioDescr.TabIndex = 1
        '
        'ButtonRischioElimina
        '
        Me.ButtonRischioElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioElimina.Enabled = False
        Me.ButtonRischioElimina.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.ButtonRischioElimina.Location = New System.Drawing.Point(651, 484)
        Me.ButtonRischioElimina.Name = "ButtonRischioElimina"
        Me.ButtonRischioElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioElimina.TabIndex = 46
        Me.ButtonRischioElimina.UseVisualStyleBackColor = True
        '
        'ButtonRischioNuovo
        '
        Me.ButtonRischioNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioNuovo.Image = Global.Tormeza.My.Resources.Resources.nuovo
        Me.ButtonRischioNuovo.Location = New System.Drawing.Point(651, 340)
        Me.ButtonRischioNuovo.Name = "ButtonRischioNuovo"
        Me.ButtonRischioNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioNuovo.TabIndex = 42
        Me.ButtonRischioNuovo.UseVisualStyleBackColor = True
        '
        'ButtonRischioAnnulla
        '
        Me.ButtonRischioAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioAnnulla.Enabled = False
        Me.ButtonRischioAnnulla.Image = Global.Tormeza.My.Resources.Resources.annulla
        Me.ButtonRischioAnnulla.Location = New System.Drawing.Point(651, 449)
        Me.ButtonRischioAnnulla.Name = "ButtonRischioAnnulla"
        Me.ButtonRischioAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioAnnulla.TabIndex = 45
        Me.ButtonRischioAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonRischioModifica
        '
        Me.ButtonRischioModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioModifica.Enabled = False
        Me.ButtonRischioModifica.Image = Global.Tormeza.My.Resources.Resources.modifica
        Me.ButtonRischioModifica.Location = New System.Drawing.Point(651, 377)
        Me.ButtonRischioModifica.Name = "ButtonRischioModifica"
        Me.ButtonRischioModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioModifica.TabIndex = 43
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
        Me.ButtonRischioSalva.TabIndex = 44
        Me.ButtonRischioSalva.UseVisualStyleBackColor = True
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
        Me.dgvRischi.Size = New System.Drawing.Size(667, 90)
        Me.dgvRischi.StandardTab = True
        Me.dgvRischi.TabIndex = 22
        Me.dgvRischi.TabStop = False
        '
        'AttrezziForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 590)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "AttrezziForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attrezzature"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControlPrincipale.ResumeLayout(False)
        Me.TabPageSostanza.ResumeLayout(False)
        Me.TabPageSostanza.PerformLayout()
        Me.TabPageRischi.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvDPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.dgvRischi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TreeViewFamiglie As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControlPrincipale As Dotnetrix.Controls.TabControlEX
    Friend WithEvents TabPageSostanza As Dotnetrix.Controls.TabPageEX
    Friend WithEvents txtDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPageRischi As Dotnetrix.Controls.TabPageEX
    Friend WithEvents ButtonRischioImporta As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtRischioMisure As Tormeza.TextBoxAlfaNum
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDPI As Tormeza.DataGridViewColored
    Friend WithEvents ButtonDelDPI As System.Windows.Forms.Button
    Friend WithEvents ButtonAddDPI As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cpGravità As Tormeza.ColorPicker
    Friend WithEvents cpDanno As Tormeza.ColorPicker
    Friend WithEvents cpProb As Tormeza.ColorPicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtRischioDescr As Tormeza.TextBoxAlfaNum
    Friend WithEvents ButtonRischioElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioSalva As System.Windows.Forms.Button
    Friend WithEvents dgvRischi As Tormeza.DataGridViewColored
    Friend WithEvents txtNome As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMisure As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonCerca As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbSottoGruAttr As Tormeza.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbGruAttr As Tormeza.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbRischiSorveglianza As System.Windows.Forms.ComboBox
    Friend WithEvents chkRischiInformazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiFormazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiSorveglianza As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiAddestramento As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtRischiSupporto As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cmbRischiTermine As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRischiDataTermine As Tormeza.TextDate
    Friend WithEvents txtRischiIncaricati As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtRischiMiglioramento As Tormeza.TextBoxAlfaNum
End Class

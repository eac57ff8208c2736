<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PericoloFaseForm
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonSalva = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonModifica = New System.Windows.Forms.Button
        Me.TabControlPrincipale = New Dotnetrix.Controls.TabControlEX
        Me.TabPagePericolo = New Dotnetrix.Controls.TabPageEX
        Me.ButtonCercaPericolo = New System.Windows.Forms.Button
        Me.TabPageRischi = New Dotnetrix.Controls.TabPageEX
        Me.ButtonRischioImporta = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmbRischiSorveglianza = New System.Windows.Forms.ComboBox
        Me.chkRischiInformazione = New System.Windows.Forms.CheckBox
        Me.chkRischiFormazione = New System.Windows.Forms.CheckBox
        Me.chkRischiSorveglianza = New System.Windows.Forms.CheckBox
        Me.chkRischiAddestramento = New System.Windows.Forms.CheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cmbRischiTermine = New System.Windows.Forms.ComboBox
        Me.ButtonFaseAddIncaricato = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ButtonDelDPI = New System.Windows.Forms.Button
        Me.ButtonAddDPI = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.ButtonRischioElimina = New System.Windows.Forms.Button
        Me.ButtonRischioNuovo = New System.Windows.Forms.Button
        Me.ButtonRischioAnnulla = New System.Windows.Forms.Button
        Me.ButtonRischioModifica = New System.Windows.Forms.Button
        Me.ButtonRischioSalva = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescrizione = New Tormeza.TextBoxAlfaNum
        Me.txtNote = New Tormeza.TextBoxAlfaNum
        Me.txtRischiSupporto = New Tormeza.TextBoxAlfaNum
        Me.txtRischioMisure = New Tormeza.TextBoxAlfaNum
        Me.txtRischiDataTermine = New Tormeza.TextDate
        Me.txtRischiIncaricati = New Tormeza.TextBoxAlfaNum
        Me.txtRischiMiglioramento = New Tormeza.TextBoxAlfaNum
        Me.dgvDPI = New Tormeza.DataGridViewColored
        Me.cpGravità = New Tormeza.ColorPicker
        Me.cpDanno = New Tormeza.ColorPicker
        Me.cpProb = New Tormeza.ColorPicker
        Me.txtRischioDescr = New Tormeza.TextBoxAlfaNum
        Me.dgvRischi = New Tormeza.DataGridViewColored
        Me.TextBoxAlfaNum1 = New Tormeza.TextBoxAlfaNum
        Me.txtRifLeg = New Tormeza.TextBoxAlfaNum
        Me.TabControlPrincipale.SuspendLayout()
        Me.TabPagePericolo.SuspendLayout()
        Me.TabPageRischi.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvDPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRischi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Rif. Leg.:"
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Enabled = False
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(876, 256)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Image = My.Resources.Resources.salva
        Me.ButtonSalva.Location = New System.Drawing.Point(840, 256)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonSalva.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.ButtonSalva, "Salva")
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Note:"
        '
        'ButtonModifica
        '
        Me.ButtonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonModifica.Enabled = False
        Me.ButtonModifica.Image = My.Resources.Resources.modifica
        Me.ButtonModifica.Location = New System.Drawing.Point(804, 256)
        Me.ButtonModifica.Name = "ButtonModifica"
        Me.ButtonModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonModifica.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonModifica, "Modifica")
        Me.ButtonModifica.UseVisualStyleBackColor = True
        '
        'TabControlPrincipale
        '
        Me.TabControlPrincipale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlPrincipale.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.TabControlPrincipale.Controls.Add(Me.TabPagePericolo)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageRischi)
        Me.TabControlPrincipale.Location = New System.Drawing.Point(12, 15)
        Me.TabControlPrincipale.Name = "TabControlPrincipale"
        Me.TabControlPrincipale.SelectedIndex = 0
        Me.TabControlPrincipale.Size = New System.Drawing.Size(934, 563)
        Me.TabControlPrincipale.TabIndex = 0
        Me.TabControlPrincipale.TabStop = False
        Me.TabControlPrincipale.UseVisualStyles = False
        '
        'TabPagePericolo
        '
        Me.TabPagePericolo.Controls.Add(Me.txtRifLeg)
        Me.TabPagePericolo.Controls.Add(Me.ButtonCercaPericolo)
        Me.TabPagePericolo.Controls.Add(Me.txtDescrizione)
        Me.TabPagePericolo.Controls.Add(Me.ButtonModifica)
        Me.TabPagePericolo.Controls.Add(Me.Label1)
        Me.TabPagePericolo.Controls.Add(Me.ButtonAnnulla)
        Me.TabPagePericolo.Controls.Add(Me.ButtonSalva)
        Me.TabPagePericolo.Controls.Add(Me.Label3)
        Me.TabPagePericolo.Controls.Add(Me.Label2)
        Me.TabPagePericolo.Controls.Add(Me.txtNote)
        Me.TabPagePericolo.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePericolo.Name = "TabPagePericolo"
        Me.TabPagePericolo.Size = New System.Drawing.Size(926, 534)
        Me.TabPagePericolo.TabIndex = 0
        Me.TabPagePericolo.Text = "Pericolo"
        '
        'ButtonCercaPericolo
        '
        Me.ButtonCercaPericolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCercaPericolo.Image = My.Resources.Resources.cerca
        Me.ButtonCercaPericolo.Location = New System.Drawing.Point(876, 16)
        Me.ButtonCercaPericolo.Name = "ButtonCercaPericolo"
        Me.ButtonCercaPericolo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCercaPericolo.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonCercaPericolo, "Annulla")
        Me.ButtonCercaPericolo.UseVisualStyleBackColor = True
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
        Me.TabPageRischi.Size = New System.Drawing.Size(926, 534)
        Me.TabPageRischi.TabIndex = 1
        Me.TabPageRischi.Text = "Rischi"
        '
        'ButtonRischioImporta
        '
        Me.ButtonRischioImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioImporta.Image = My.Resources.Resources.freccia_giù
        Me.ButtonRischioImporta.Location = New System.Drawing.Point(882, 302)
        Me.ButtonRischioImporta.Name = "ButtonRischioImporta"
        Me.ButtonRischioImporta.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioImporta.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ButtonRischioImporta, "Importa")
        Me.ButtonRischioImporta.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 148)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(10, 7, 15, 10)
        Me.GroupBox1.Size = New System.Drawing.Size(850, 365)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(825, 335)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 83)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(819, 249)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Panel2.Size = New System.Drawing.Size(550, 243)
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
        Me.TabControl1.Size = New System.Drawing.Size(545, 243)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(537, 217)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Misure attuate"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(531, 211)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbRischiSorveglianza)
        Me.Panel3.Controls.Add(Me.chkRischiInformazione)
        Me.Panel3.Controls.Add(Me.chkRischiFormazione)
        Me.Panel3.Controls.Add(Me.chkRischiSorveglianza)
        Me.Panel3.Controls.Add(Me.chkRischiAddestramento)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 93)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(525, 24)
        Me.Panel3.TabIndex = 0
        '
        'cmbRischiSorveglianza
        '
        Me.cmbRischiSorveglianza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRischiSorveglianza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbRischiSorveglianza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbRischiSorveglianza.Enabled = False
        Me.cmbRischiSorveglianza.FormattingEnabled = True
        Me.cmbRischiSorveglianza.Items.AddRange(New Object() {"", "6 mesi", "1 anno"})
        Me.cmbRischiSorveglianza.Location = New System.Drawing.Point(430, 1)
        Me.cmbRischiSorveglianza.Name = "cmbRischiSorveglianza"
        Me.cmbRischiSorveglianza.Size = New System.Drawing.Size(90, 21)
        Me.cmbRischiSorveglianza.TabIndex = 8
        Me.cmbRischiSorveglianza.Visible = False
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
        Me.chkRischiSorveglianza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRischiSorveglianza.AutoSize = True
        Me.chkRischiSorveglianza.Enabled = False
        Me.chkRischiSorveglianza.Location = New System.Drawing.Point(295, 3)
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
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 123)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(525, 85)
        Me.Panel4.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(154, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Eventuali strumenti di supporto:"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtRischioMisure)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5, 7, 5, 0)
        Me.Panel5.Size = New System.Drawing.Size(525, 84)
        Me.Panel5.TabIndex = 5
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.cmbRischiTermine)
        Me.TabPage3.Controls.Add(Me.ButtonFaseAddIncaricato)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.txtRischiDataTermine)
        Me.TabPage3.Controls.Add(Me.txtRischiIncaricati)
        Me.TabPage3.Controls.Add(Me.txtRischiMiglioramento)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage3.Size = New System.Drawing.Size(537, 217)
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
        Me.cmbRischiTermine.Location = New System.Drawing.Point(127, 142)
        Me.cmbRischiTermine.Name = "cmbRischiTermine"
        Me.cmbRischiTermine.Size = New System.Drawing.Size(121, 21)
        Me.cmbRischiTermine.TabIndex = 34
        '
        'ButtonFaseAddIncaricato
        '
        Me.ButtonFaseAddIncaricato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFaseAddIncaricato.Enabled = False
        Me.ButtonFaseAddIncaricato.FlatAppearance.BorderSize = 0
        Me.ButtonFaseAddIncaricato.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFaseAddIncaricato.Image = My.Resources.Resources.aggiungi
        Me.ButtonFaseAddIncaricato.Location = New System.Drawing.Point(509, 169)
        Me.ButtonFaseAddIncaricato.Name = "ButtonFaseAddIncaricato"
        Me.ButtonFaseAddIncaricato.Size = New System.Drawing.Size(20, 20)
        Me.ButtonFaseAddIncaricato.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonFaseAddIncaricato, "Aggiungi gli incaricati")
        Me.ButtonFaseAddIncaricato.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Termine di attuazione:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Incaricati:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvDPI)
        Me.GroupBox2.Controls.Add(Me.ButtonDelDPI)
        Me.GroupBox2.Controls.Add(Me.ButtonAddDPI)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(559, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(10, 7, 10, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(257, 243)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DPI"
        '
        'ButtonDelDPI
        '
        Me.ButtonDelDPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelDPI.Enabled = False
        Me.ButtonDelDPI.Image = My.Resources.Resources.elimina
        Me.ButtonDelDPI.Location = New System.Drawing.Point(210, 20)
        Me.ButtonDelDPI.Name = "ButtonDelDPI"
        Me.ButtonDelDPI.Size = New System.Drawing.Size(30, 30)
        Me.ButtonDelDPI.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ButtonDelDPI, "Elimina DPI")
        Me.ButtonDelDPI.UseVisualStyleBackColor = True
        '
        'ButtonAddDPI
        '
        Me.ButtonAddDPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddDPI.Enabled = False
        Me.ButtonAddDPI.Image = My.Resources.Resources.aggiungi
        Me.ButtonAddDPI.Location = New System.Drawing.Point(174, 20)
        Me.ButtonAddDPI.Name = "ButtonAddDPI"
        Me.ButtonAddDPI.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAddDPI.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.ButtonAddDPI, "Aggiungi DPI")
        Me.ButtonAddDPI.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cpGravità)
        Me.Panel1.Controls.Add(Me.cpDanno)
        Me.Panel1.Controls.Add(Me.cpProb)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txtRischioDescr)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(819, 74)
        Me.Panel1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(504, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Gravità:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Probabilità:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(270, 51)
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
        'ButtonRischioElimina
        '
        Me.ButtonRischioElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioElimina.Enabled = False
        Me.ButtonRischioElimina.Image = My.Resources.Resources.elimina
        Me.ButtonRischioElimina.Location = New System.Drawing.Point(882, 483)
        Me.ButtonRischioElimina.Name = "ButtonRischioElimina"
        Me.ButtonRischioElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioElimina.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonRischioElimina, "Elimina")
        Me.ButtonRischioElimina.UseVisualStyleBackColor = True
        '
        'ButtonRischioNuovo
        '
        Me.ButtonRischioNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonRischioNuovo.Location = New System.Drawing.Point(882, 338)
        Me.ButtonRischioNuovo.Name = "ButtonRischioNuovo"
        Me.ButtonRischioNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioNuovo.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.ButtonRischioNuovo, "Nuovo")
        Me.ButtonRischioNuovo.UseVisualStyleBackColor = True
        '
        'ButtonRischioAnnulla
        '
        Me.ButtonRischioAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioAnnulla.Enabled = False
        Me.ButtonRischioAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonRischioAnnulla.Location = New System.Drawing.Point(882, 448)
        Me.ButtonRischioAnnulla.Name = "ButtonRischioAnnulla"
        Me.ButtonRischioAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioAnnulla.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonRischioAnnulla, "Annulla")
        Me.ButtonRischioAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonRischioModifica
        '
        Me.ButtonRischioModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioModifica.Enabled = False
        Me.ButtonRischioModifica.Image = My.Resources.Resources.modifica
        Me.ButtonRischioModifica.Location = New System.Drawing.Point(882, 376)
        Me.ButtonRischioModifica.Name = "ButtonRischioModifica"
        Me.ButtonRischioModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioModifica.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonRischioModifica, "Modifica")
        Me.ButtonRischioModifica.UseVisualStyleBackColor = True
        '
        'ButtonRischioSalva
        '
        Me.ButtonRischioSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRischioSalva.Enabled = False
        Me.ButtonRischioSalva.Image = My.Resources.Resources.salva
        Me.ButtonRischioSalva.Location = New System.Drawing.Point(882, 412)
        Me.ButtonRischioSalva.Name = "ButtonRischioSalva"
        Me.ButtonRischioSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRischioSalva.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonRischioSalva, "Salva")
        Me.ButtonRischioSalva.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Descrizione:"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizione.BackColor = System.Drawing.Color.LightBlue
        Me.txtDescrizione.HandleApostrophe = True
        Me.txtDescrizione.Location = New System.Drawing.Point(104, 16)
        Me.txtDescrizione.Multiline = True
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescrizione.Size = New System.Drawing.Size(766, 47)
        Me.txtDescrizione.TabIndex = 0
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.HandleApostrophe = True
        Me.txtNote.Location = New System.Drawing.Point(104, 162)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(802, 83)
        Me.txtNote.TabIndex = 31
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
        Me.txtRischiSupporto.Size = New System.Drawing.Size(515, 51)
        Me.txtRischiSupporto.TabIndex = 8
        '
        'txtRischioMisure
        '
        Me.txtRischioMisure.BackColor = System.Drawing.Color.LightBlue
        Me.txtRischioMisure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRischioMisure.Enabled = False
        Me.txtRischioMisure.HandleApostrophe = True
        Me.txtRischioMisure.Location = New System.Drawing.Point(5, 7)
        Me.txtRischioMisure.Multiline = True
        Me.txtRischioMisure.Name = "txtRischioMisure"
        Me.txtRischioMisure.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischioMisure.Size = New System.Drawing.Size(515, 77)
        Me.txtRischioMisure.TabIndex = 3
        '
        'txtRischiDataTermine
        '
        Me.txtRischiDataTermine.Enabled = False
        Me.txtRischiDataTermine.Location = New System.Drawing.Point(254, 143)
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
        Me.txtRischiIncaricati.Location = New System.Drawing.Point(127, 171)
        Me.txtRischiIncaricati.Multiline = True
        Me.txtRischiIncaricati.Name = "txtRischiIncaricati"
        Me.txtRischiIncaricati.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischiIncaricati.Size = New System.Drawing.Size(376, 35)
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
        Me.txtRischiMiglioramento.Size = New System.Drawing.Size(520, 124)
        Me.txtRischiMiglioramento.TabIndex = 4
        '
        'dgvDPI
        '
        Me.dgvDPI.AllowUserToAddRows = False
        Me.dgvDPI.AllowUserToDeleteRows = False
        Me.dgvDPI.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightBlue
        Me.dgvDPI.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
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
        Me.dgvDPI.Size = New System.Drawing.Size(223, 165)
        Me.dgvDPI.StandardTab = True
        Me.dgvDPI.TabIndex = 23
        Me.dgvDPI.TabStop = False
        '
        'cpGravità
        '
        Me.cpGravità.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpGravità.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpGravità.Enabled = False
        Me.cpGravità.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpGravità.FormattingEnabled = True
        Me.cpGravità.Location = New System.Drawing.Point(559, 48)
        Me.cpGravità.Name = "cpGravità"
        Me.cpGravità.Size = New System.Drawing.Size(133, 21)
        Me.cpGravità.TabIndex = 11
        '
        'cpDanno
        '
        Me.cpDanno.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpDanno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpDanno.Enabled = False
        Me.cpDanno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpDanno.FormattingEnabled = True
        Me.cpDanno.Location = New System.Drawing.Point(318, 47)
        Me.cpDanno.Name = "cpDanno"
        Me.cpDanno.Size = New System.Drawing.Size(133, 21)
        Me.cpDanno.TabIndex = 10
        '
        'cpProb
        '
        Me.cpProb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cpProb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpProb.Enabled = False
        Me.cpProb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cpProb.FormattingEnabled = True
        Me.cpProb.Location = New System.Drawing.Point(110, 47)
        Me.cpProb.Name = "cpProb"
        Me.cpProb.Size = New System.Drawing.Size(133, 21)
        Me.cpProb.TabIndex = 9
        '
        'txtRischioDescr
        '
        Me.txtRischioDescr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRischioDescr.BackColor = System.Drawing.Color.White
        Me.txtRischioDescr.Enabled = False
        Me.txtRischioDescr.HandleApostrophe = True
        Me.txtRischioDescr.Location = New System.Drawing.Point(110, 4)
        Me.txtRischioDescr.Multiline = True
        Me.txtRischioDescr.Name = "txtRischioDescr"
        Me.txtRischioDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRischioDescr.Size = New System.Drawing.Size(689, 38)
        Me.txtRischioDescr.TabIndex = 1
        '
        'dgvRischi
        '
        Me.dgvRischi.AllowUserToAddRows = False
        Me.dgvRischi.AllowUserToDeleteRows = False
        Me.dgvRischi.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.LightBlue
        Me.dgvRischi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvRischi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRischi.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvRischi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRischi.Location = New System.Drawing.Point(19, 19)
        Me.dgvRischi.MultiSelect = False
        Me.dgvRischi.Name = "dgvRischi"
        Me.dgvRischi.ReadOnly = True
        Me.dgvRischi.RowHeadersVisible = False
        Me.dgvRischi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRischi.Size = New System.Drawing.Size(893, 119)
        Me.dgvRischi.StandardTab = True
        Me.dgvRischi.TabIndex = 22
        Me.dgvRischi.TabStop = False
        '
        'TextBoxAlfaNum1
        '
        Me.TextBoxAlfaNum1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAlfaNum1.BackColor = System.Drawing.Color.White
        Me.TextBoxAlfaNum1.Enabled = False
        Me.TextBoxAlfaNum1.HandleApostrophe = True
        Me.TextBoxAlfaNum1.Location = New System.Drawing.Point(81, 12)
        Me.TextBoxAlfaNum1.MaxLength = 255
        Me.TextBoxAlfaNum1.Multiline = True
        Me.TextBoxAlfaNum1.Name = "TextBoxAlfaNum1"
        Me.TextBoxAlfaNum1.Size = New System.Drawing.Size(452, 55)
        Me.TextBoxAlfaNum1.TabIndex = 1
        '
        'txtRifLeg
        '
        Me.txtRifLeg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRifLeg.HandleApostrophe = True
        Me.txtRifLeg.Location = New System.Drawing.Point(104, 69)
        Me.txtRifLeg.Multiline = True
        Me.txtRifLeg.Name = "txtRifLeg"
        Me.txtRifLeg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRifLeg.Size = New System.Drawing.Size(802, 83)
        Me.txtRifLeg.TabIndex = 1
        '
        'PericoloFaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 590)
        Me.Controls.Add(Me.TabControlPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "PericoloFaseForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pericolo"
        Me.TabControlPrincipale.ResumeLayout(False)
        Me.TabPagePericolo.ResumeLayout(False)
        Me.TabPagePericolo.PerformLayout()
        Me.TabPageRischi.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvDPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRischi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents txtNote As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonModifica As System.Windows.Forms.Button
    Friend WithEvents TabControlPrincipale As Dotnetrix.Controls.TabControlEX
    Friend WithEvents TabPagePericolo As Dotnetrix.Controls.TabPageEX
    Friend WithEvents TabPageRischi As Dotnetrix.Controls.TabPageEX
    Friend WithEvents dgvRischi As Tormeza.DataGridViewColored
    Friend WithEvents txtRischioDescr As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ButtonRischioElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioNuovo As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonRischioSalva As System.Windows.Forms.Button
    Friend WithEvents txtRischioMisure As Tormeza.TextBoxAlfaNum
    Friend WithEvents ButtonDelDPI As System.Windows.Forms.Button
    Friend WithEvents ButtonAddDPI As System.Windows.Forms.Button
    Friend WithEvents dgvDPI As Tormeza.DataGridViewColored
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonRischioImporta As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAlfaNum1 As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtRischiDataTermine As Tormeza.TextDate
    Friend WithEvents txtRischiIncaricati As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtRischiMiglioramento As Tormeza.TextBoxAlfaNum
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkRischiSorveglianza As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiAddestramento As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiFormazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkRischiInformazione As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtRischiSupporto As Tormeza.TextBoxAlfaNum
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cpProb As Tormeza.ColorPicker
    Friend WithEvents cpDanno As Tormeza.ColorPicker
    Friend WithEvents ButtonCercaPericolo As System.Windows.Forms.Button
    Friend WithEvents cpGravità As Tormeza.ColorPicker
    Friend WithEvents cmbRischiSorveglianza As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRischiTermine As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonFaseAddIncaricato As System.Windows.Forms.Button
    Friend WithEvents txtRifLeg As Tormeza.TextBoxAlfaNum
End Class

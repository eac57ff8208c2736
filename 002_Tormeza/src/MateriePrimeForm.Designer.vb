<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MateriePrimeForm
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PanelPrincipale = New System.Windows.Forms.Panel
        Me.TableLayoutPanelMateriePrime = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBoxGruppo = New System.Windows.Forms.GroupBox
        Me.TreeViewGruppi = New System.Windows.Forms.TreeView
        Me.PanelGruppiDopo = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LabelMaterieSottogruppo = New System.Windows.Forms.Label
        Me.LabelMaterieGruppo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ButtonImporta = New System.Windows.Forms.Button
        Me.ButtonMaterieElimina = New System.Windows.Forms.Button
        Me.GroupBoxMaterie = New System.Windows.Forms.GroupBox
        Me.ButtonMaterieAnnulla = New System.Windows.Forms.Button
        Me.ButtonMaterieNuovo = New System.Windows.Forms.Button
        Me.ButtonMaterieSalva = New System.Windows.Forms.Button
        Me.ButtonMaterieModifica = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonMaterieCopia = New System.Windows.Forms.Button
        Me.cmbMaterieSottogruppo = New Tormeza.ComboBox()
        Me.txtMaterieNome = New Tormeza.TextBoxAlfaNum()
        Me.txtMaterieProduttore = New Tormeza.TextBoxAlfaNum()
        Me.cmbMaterieGruppo = New Tormeza.ComboBox()
        Me.txtMaterieDescrizione = New Tormeza.TextBoxAlfaNum()
        Me.txtMaterieProcUt = New Tormeza.TextBoxAlfaNum()
        Me.dgvMaterie = New Tormeza.DataGridViewColored()
        Me.PanelPrincipale.SuspendLayout()
        Me.TableLayoutPanelMateriePrime.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxGruppo.SuspendLayout()
        Me.PanelGruppiDopo.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvMaterie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelPrincipale
        '
        Me.PanelPrincipale.Controls.Add(Me.TableLayoutPanelMateriePrime)
        Me.PanelPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelPrincipale.Name = "PanelPrincipale"
        Me.PanelPrincipale.Size = New System.Drawing.Size(920, 461)
        Me.PanelPrincipale.TabIndex = 0
        '
        'TableLayoutPanelMateriePrime
        '
        Me.TableLayoutPanelMateriePrime.ColumnCount = 2
        Me.TableLayoutPanelMateriePrime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelMateriePrime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanelMateriePrime.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanelMateriePrime.Controls.Add(Me.PanelGruppiDopo, 1, 0)
        Me.TableLayoutPanelMateriePrime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelMateriePrime.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelMateriePrime.Name = "TableLayoutPanelMateriePrime"
        Me.TableLayoutPanelMateriePrime.RowCount = 1
        Me.TableLayoutPanelMateriePrime.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMateriePrime.Size = New System.Drawing.Size(920, 461)
        Me.TableLayoutPanelMateriePrime.TabIndex = 39
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBoxGruppo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 455)
        Me.Panel1.TabIndex = 0
        '
        'GroupBoxGruppo
        '
        Me.GroupBoxGruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBoxGruppo.Controls.Add(Me.TreeViewGruppi)
        Me.GroupBoxGruppo.Location = New System.Drawing.Point(12, 9)
        Me.GroupBoxGruppo.Name = "GroupBoxGruppo"
        Me.GroupBoxGruppo.Size = New System.Drawing.Size(209, 435)
        Me.GroupBoxGruppo.TabIndex = 38
        Me.GroupBoxGruppo.TabStop = False
        Me.GroupBoxGruppo.Text = "Gruppo"
        '
        'TreeViewGruppi
        '
        Me.TreeViewGruppi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TreeViewGruppi.Location = New System.Drawing.Point(17, 27)
        Me.TreeViewGruppi.Name = "TreeViewGruppi"
        TreeNode1.Name = "-1"
        TreeNode1.Text = "Tutti"
        Me.TreeViewGruppi.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeViewGruppi.Size = New System.Drawing.Size(173, 387)
        Me.TreeViewGruppi.TabIndex = 0
        '
        'PanelGruppiDopo
        '
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMaterieCopia)
        Me.PanelGruppiDopo.Controls.Add(Me.TabControl1)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonImporta)
        Me.PanelGruppiDopo.Controls.Add(Me.dgvMaterie)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMaterieElimina)
        Me.PanelGruppiDopo.Controls.Add(Me.GroupBoxMaterie)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMaterieAnnulla)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMaterieNuovo)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMaterieSalva)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMaterieModifica)
        Me.PanelGruppiDopo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGruppiDopo.Location = New System.Drawing.Point(233, 3)
        Me.PanelGruppiDopo.Name = "PanelGruppiDopo"
        Me.PanelGruppiDopo.Size = New System.Drawing.Size(684, 455)
        Me.PanelGruppiDopo.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(14, 229)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(608, 215)
        Me.TabControl1.TabIndex = 38
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.cmbMaterieSottogruppo)
        Me.TabPage1.Controls.Add(Me.txtMaterieNome)
        Me.TabPage1.Controls.Add(Me.LabelMaterieSottogruppo)
        Me.TabPage1.Controls.Add(Me.txtMaterieProduttore)
        Me.TabPage1.Controls.Add(Me.LabelMaterieGruppo)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmbMaterieGruppo)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.txtMaterieDescrizione)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(600, 189)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Materiali e Sostanze"
        '
        'LabelMaterieSottogruppo
        '
        Me.LabelMaterieSottogruppo.AutoSize = True
        Me.LabelMaterieSottogruppo.Location = New System.Drawing.Point(14, 152)
        Me.LabelMaterieSottogruppo.Name = "LabelMaterieSottogruppo"
        Me.LabelMaterieSottogruppo.Size = New System.Drawing.Size(68, 13)
        Me.LabelMaterieSottogruppo.TabIndex = 31
        Me.LabelMaterieSottogruppo.Text = "Sottogruppo:"
        '
        'LabelMaterieGruppo
        '
        Me.LabelMaterieGruppo.AutoSize = True
        Me.LabelMaterieGruppo.Location = New System.Drawing.Point(14, 122)
        Me.LabelMaterieGruppo.Name = "LabelMaterieGruppo"
        Me.LabelMaterieGruppo.Size = New System.Drawing.Size(45, 13)
        Me.LabelMaterieGruppo.TabIndex = 30
        Me.LabelMaterieGruppo.Text = "Gruppo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Materiale/Sostanza:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(14, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Produttore:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(14, 78)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Descrizione:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.txtMaterieProcUt)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(600, 189)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Procedure di sicurezza"
        '
        'ButtonImporta
        '
        Me.ButtonImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonImporta.Image = My.Resources.Resources.freccia_giù
        Me.ButtonImporta.Location = New System.Drawing.Point(639, 200)
        Me.ButtonImporta.Name = "ButtonImporta"
        Me.ButtonImporta.Size = New System.Drawing.Size(30, 30)
        Me.ButtonImporta.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.ButtonImporta, "Importa")
        Me.ButtonImporta.UseVisualStyleBackColor = True
        '
        'ButtonMaterieElimina
        '
        Me.ButtonMaterieElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMaterieElimina.Enabled = False
        Me.ButtonMaterieElimina.Image = My.Resources.Resources.elimina
        Me.ButtonMaterieElimina.Location = New System.Drawing.Point(639, 414)
        Me.ButtonMaterieElimina.Name = "ButtonMaterieElimina"
        Me.ButtonMaterieElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMaterieElimina.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.ButtonMaterieElimina, "Elimina")
        Me.ButtonMaterieElimina.UseVisualStyleBackColor = True
        '
        'GroupBoxMaterie
        '
        Me.GroupBoxMaterie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxMaterie.Location = New System.Drawing.Point(18, 313)
        Me.GroupBoxMaterie.Name = "GroupBoxMaterie"
        Me.GroupBoxMaterie.Size = New System.Drawing.Size(608, 110)
        Me.GroupBoxMaterie.TabIndex = 29
        Me.GroupBoxMaterie.TabStop = False
        '
        'ButtonMaterieAnnulla
        '
        Me.ButtonMaterieAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMaterieAnnulla.Enabled = False
        Me.ButtonMaterieAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonMaterieAnnulla.Location = New System.Drawing.Point(639, 379)
        Me.ButtonMaterieAnnulla.Name = "ButtonMaterieAnnulla"
        Me.ButtonMaterieAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMaterieAnnulla.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ButtonMaterieAnnulla, "Annulla")
        Me.ButtonMaterieAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonMaterieNuovo
        '
        Me.ButtonMaterieNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMaterieNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonMaterieNuovo.Location = New System.Drawing.Point(639, 236)
        Me.ButtonMaterieNuovo.Name = "ButtonMaterieNuovo"
        Me.ButtonMaterieNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMaterieNuovo.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonMaterieNuovo, "Nuovo")
        Me.ButtonMaterieNuovo.UseVisualStyleBackColor = True
        '
        'ButtonMaterieSalva
        '
        Me.ButtonMaterieSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMaterieSalva.Enabled = False
        Me.ButtonMaterieSalva.Image = My.Resources.Resources.salva
        Me.ButtonMaterieSalva.Location = New System.Drawing.Point(639, 343)
        Me.ButtonMaterieSalva.Name = "ButtonMaterieSalva"
        Me.ButtonMaterieSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMaterieSalva.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonMaterieSalva, "Salva")
        Me.ButtonMaterieSalva.UseVisualStyleBackColor = True
        '
        'ButtonMaterieModifica
        '
        Me.ButtonMaterieModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMaterieModifica.Enabled = False
        Me.ButtonMaterieModifica.Image = My.Resources.Resources.modifica
        Me.ButtonMaterieModifica.Location = New System.Drawing.Point(639, 307)
        Me.ButtonMaterieModifica.Name = "ButtonMaterieModifica"
        Me.ButtonMaterieModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMaterieModifica.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonMaterieModifica, "Modifica")
        Me.ButtonMaterieModifica.UseVisualStyleBackColor = True
        '
        'ButtonMaterieCopia
        '
        Me.ButtonMaterieCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMaterieCopia.Image = My.Resources.Resources.copia
        Me.ButtonMaterieCopia.Location = New System.Drawing.Point(639, 272)
        Me.ButtonMaterieCopia.Name = "ButtonMaterieCopia"
        Me.ButtonMaterieCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMaterieCopia.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonMaterieCopia, "Duplica")
        Me.ButtonMaterieCopia.UseVisualStyleBackColor = True
        '
        'cmbMaterieSottogruppo
        '
        Me.cmbMaterieSottogruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMaterieSottogruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterieSottogruppo.Enabled = False
        Me.cmbMaterieSottogruppo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbMaterieSottogruppo.FormattingEnabled = True
        Me.cmbMaterieSottogruppo.Location = New System.Drawing.Point(122, 149)
        Me.cmbMaterieSottogruppo.Name = "cmbMaterieSottogruppo"
        Me.cmbMaterieSottogruppo.Size = New System.Drawing.Size(456, 21)
        Me.cmbMaterieSottogruppo.TabIndex = 28
        '
        'txtMaterieNome
        '
        Me.txtMaterieNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaterieNome.BackColor = System.Drawing.Color.LightBlue
        Me.txtMaterieNome.Enabled = False
        Me.txtMaterieNome.HandleApostrophe = True
        Me.txtMaterieNome.Location = New System.Drawing.Point(122, 16)
        Me.txtMaterieNome.MaxLength = 255
        Me.txtMaterieNome.Name = "txtMaterieNome"
        Me.txtMaterieNome.Size = New System.Drawing.Size(456, 20)
        Me.txtMaterieNome.TabIndex = 1
        '
        'txtMaterieProduttore
        '
        Me.txtMaterieProduttore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaterieProduttore.Enabled = False
        Me.txtMaterieProduttore.HandleApostrophe = True
        Me.txtMaterieProduttore.Location = New System.Drawing.Point(122, 45)
        Me.txtMaterieProduttore.MaxLength = 255
        Me.txtMaterieProduttore.Name = "txtMaterieProduttore"
        Me.txtMaterieProduttore.Size = New System.Drawing.Size(456, 20)
        Me.txtMaterieProduttore.TabIndex = 2
        '
        'cmbMaterieGruppo
        '
        Me.cmbMaterieGruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMaterieGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterieGruppo.Enabled = False
        Me.cmbMaterieGruppo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbMaterieGruppo.FormattingEnabled = True
        Me.cmbMaterieGruppo.Items.AddRange(New Object() {"", "Materie prime", "Semilavorati", "Sostanze chimiche", "Prodotti di lavorazioni", "Scarti di lavorazione", "Altro"})
        Me.cmbMaterieGruppo.Location = New System.Drawing.Point(122, 119)
        Me.cmbMaterieGruppo.MaxLength = 255
        Me.cmbMaterieGruppo.Name = "cmbMaterieGruppo"
        Me.cmbMaterieGruppo.Size = New System.Drawing.Size(456, 21)
        Me.cmbMaterieGruppo.TabIndex = 27
        '
        'txtMaterieDescrizione
        '
        Me.txtMaterieDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaterieDescrizione.Enabled = False
        Me.txtMaterieDescrizione.HandleApostrophe = True
        Me.txtMaterieDescrizione.Location = New System.Drawing.Point(122, 75)
        Me.txtMaterieDescrizione.Multiline = True
        Me.txtMaterieDescrizione.Name = "txtMaterieDescrizione"
        Me.txtMaterieDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMaterieDescrizione.Size = New System.Drawing.Size(456, 36)
        Me.txtMaterieDescrizione.TabIndex = 3
        '
        'txtMaterieProcUt
        '
        Me.txtMaterieProcUt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaterieProcUt.BackColor = System.Drawing.Color.White
        Me.txtMaterieProcUt.Enabled = False
        Me.txtMaterieProcUt.HandleApostrophe = True
        Me.txtMaterieProcUt.Location = New System.Drawing.Point(16, 15)
        Me.txtMaterieProcUt.Multiline = True
        Me.txtMaterieProcUt.Name = "txtMaterieProcUt"
        Me.txtMaterieProcUt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMaterieProcUt.Size = New System.Drawing.Size(567, 162)
        Me.txtMaterieProcUt.TabIndex = 3
        '
        'dgvMaterie
        '
        Me.dgvMaterie.AllowUserToAddRows = False
        Me.dgvMaterie.AllowUserToDeleteRows = False
        Me.dgvMaterie.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvMaterie.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMaterie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMaterie.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvMaterie.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMaterie.Location = New System.Drawing.Point(14, 16)
        Me.dgvMaterie.MultiSelect = False
        Me.dgvMaterie.Name = "dgvMaterie"
        Me.dgvMaterie.ReadOnly = True
        Me.dgvMaterie.RowHeadersVisible = False
        Me.dgvMaterie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMaterie.Size = New System.Drawing.Size(655, 168)
        Me.dgvMaterie.StandardTab = True
        Me.dgvMaterie.TabIndex = 26
        Me.dgvMaterie.TabStop = False
        '
        'MateriePrimeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 461)
        Me.Controls.Add(Me.PanelPrincipale)
        Me.Name = "MateriePrimeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Materiali e Sostanze"
        Me.PanelPrincipale.ResumeLayout(False)
        Me.TableLayoutPanelMateriePrime.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBoxGruppo.ResumeLayout(False)
        Me.PanelGruppiDopo.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvMaterie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelPrincipale As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbMaterieSottogruppo As Tormeza.ComboBox
    Friend WithEvents LabelMaterieSottogruppo As System.Windows.Forms.Label
    Friend WithEvents ButtonMaterieElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonMaterieAnnulla As System.Windows.Forms.Button
    Friend WithEvents LabelMaterieGruppo As System.Windows.Forms.Label
    Friend WithEvents ButtonMaterieSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonMaterieModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonMaterieNuovo As System.Windows.Forms.Button
    Friend WithEvents GroupBoxMaterie As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaterieProduttore As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtMaterieDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbMaterieGruppo As Tormeza.ComboBox
    Friend WithEvents dgvMaterie As Tormeza.DataGridViewColored
    Friend WithEvents GroupBoxGruppo As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewGruppi As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanelMateriePrime As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelGruppiDopo As System.Windows.Forms.Panel
    Friend WithEvents ButtonImporta As System.Windows.Forms.Button
    Friend WithEvents txtMaterieNome As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtMaterieProcUt As Tormeza.TextBoxAlfaNum
    Friend WithEvents ButtonMaterieCopia As System.Windows.Forms.Button
End Class

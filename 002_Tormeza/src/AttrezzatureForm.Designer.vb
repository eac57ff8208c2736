<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttrezzatureForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelPrincipale = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelAttrezzature = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxGruppo = New System.Windows.Forms.GroupBox()
        Me.TreeViewGruppi = New System.Windows.Forms.TreeView()
        Me.PanelGruppiDopo = New System.Windows.Forms.Panel()
        Me.ButtonAttrCopia = New System.Windows.Forms.Button()
        Me.ButtonImporta = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAttrConforme = New System.Windows.Forms.CheckBox()
        Me.LabelAttrSottogruppo = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkAttrCE = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LabelAttrGruppo = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonAttrElimina = New System.Windows.Forms.Button()
        Me.ButtonAttrAnnulla = New System.Windows.Forms.Button()
        Me.ButtonAttrNuovo = New System.Windows.Forms.Button()
        Me.ButtonAttrSalva = New System.Windows.Forms.Button()
        Me.ButtonAttrModifica = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtAttrNome = New Tormeza.TextBoxAlfaNum()
        Me.cmbAttrSottogruppo = New Tormeza.ComboBox()
        Me.txtAttrDescrizione = New Tormeza.TextBoxAlfaNum()
        Me.cmbAttrGruppo = New Tormeza.ComboBox()
        Me.txtAttrMatricola = New Tormeza.TextBoxAlfaNum()
        Me.txtAttrMarcaMod = New Tormeza.TextBoxAlfaNum()
        Me.txtAttrProcUt = New Tormeza.TextBoxAlfaNum()
        Me.dgvAttrezzature = New Tormeza.DataGridViewColored()
        Me.PanelPrincipale.SuspendLayout()
        Me.TableLayoutPanelAttrezzature.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxGruppo.SuspendLayout()
        Me.PanelGruppiDopo.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvAttrezzature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelPrincipale
        '
        Me.PanelPrincipale.Controls.Add(Me.TableLayoutPanelAttrezzature)
        Me.PanelPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelPrincipale.Name = "PanelPrincipale"
        Me.PanelPrincipale.Size = New System.Drawing.Size(920, 461)
        Me.PanelPrincipale.TabIndex = 0
        '
        'TableLayoutPanelAttrezzature
        '
        Me.TableLayoutPanelAttrezzature.ColumnCount = 2
        Me.TableLayoutPanelAttrezzature.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelAttrezzature.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanelAttrezzature.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanelAttrezzature.Controls.Add(Me.PanelGruppiDopo, 1, 0)
        Me.TableLayoutPanelAttrezzature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAttrezzature.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelAttrezzature.Name = "TableLayoutPanelAttrezzature"
        Me.TableLayoutPanelAttrezzature.RowCount = 1
        Me.TableLayoutPanelAttrezzature.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAttrezzature.Size = New System.Drawing.Size(920, 461)
        Me.TableLayoutPanelAttrezzature.TabIndex = 38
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
        Me.GroupBoxGruppo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxGruppo.Controls.Add(Me.TreeViewGruppi)
        Me.GroupBoxGruppo.Location = New System.Drawing.Point(12, 9)
        Me.GroupBoxGruppo.Name = "GroupBoxGruppo"
        Me.GroupBoxGruppo.Size = New System.Drawing.Size(209, 435)
        Me.GroupBoxGruppo.TabIndex = 37
        Me.GroupBoxGruppo.TabStop = False
        Me.GroupBoxGruppo.Text = "Gruppo"
        '
        'TreeViewGruppi
        '
        Me.TreeViewGruppi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAttrCopia)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonImporta)
        Me.PanelGruppiDopo.Controls.Add(Me.TabControl1)
        Me.PanelGruppiDopo.Controls.Add(Me.dgvAttrezzature)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAttrElimina)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAttrAnnulla)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAttrNuovo)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAttrSalva)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAttrModifica)
        Me.PanelGruppiDopo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGruppiDopo.Location = New System.Drawing.Point(233, 3)
        Me.PanelGruppiDopo.Name = "PanelGruppiDopo"
        Me.PanelGruppiDopo.Size = New System.Drawing.Size(684, 455)
        Me.PanelGruppiDopo.TabIndex = 1
        '
        'ButtonAttrCopia
        '
        Me.ButtonAttrCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttrCopia.Image = My.Resources.Resources.copia
        Me.ButtonAttrCopia.Location = New System.Drawing.Point(639, 272)
        Me.ButtonAttrCopia.Name = "ButtonAttrCopia"
        Me.ButtonAttrCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttrCopia.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonAttrCopia, "Duplica")
        Me.ButtonAttrCopia.UseVisualStyleBackColor = True
        '
        'ButtonImporta
        '
        Me.ButtonImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonImporta.Image = My.Resources.Resources.freccia_giù
        Me.ButtonImporta.Location = New System.Drawing.Point(639, 200)
        Me.ButtonImporta.Name = "ButtonImporta"
        Me.ButtonImporta.Size = New System.Drawing.Size(30, 30)
        Me.ButtonImporta.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.ButtonImporta, "Importa")
        Me.ButtonImporta.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(14, 190)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(604, 254)
        Me.TabControl1.TabIndex = 37
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.txtAttrNome)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmbAttrSottogruppo)
        Me.TabPage1.Controls.Add(Me.txtAttrDescrizione)
        Me.TabPage1.Controls.Add(Me.chkAttrConforme)
        Me.TabPage1.Controls.Add(Me.cmbAttrGruppo)
        Me.TabPage1.Controls.Add(Me.LabelAttrSottogruppo)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.chkAttrCE)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtAttrMatricola)
        Me.TabPage1.Controls.Add(Me.txtAttrMarcaMod)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.LabelAttrGruppo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(596, 228)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Attrezzatura"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Attrezzatura:"
        '
        'chkAttrConforme
        '
        Me.chkAttrConforme.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAttrConforme.AutoSize = True
        Me.chkAttrConforme.Enabled = False
        Me.chkAttrConforme.Location = New System.Drawing.Point(349, 139)
        Me.chkAttrConforme.Name = "chkAttrConforme"
        Me.chkAttrConforme.Size = New System.Drawing.Size(199, 17)
        Me.chkAttrConforme.TabIndex = 6
        Me.chkAttrConforme.Text = "Conforme all. V D.Lgs. 81/08 e s.m.i."
        Me.chkAttrConforme.UseVisualStyleBackColor = True
        '
        'LabelAttrSottogruppo
        '
        Me.LabelAttrSottogruppo.AutoSize = True
        Me.LabelAttrSottogruppo.Location = New System.Drawing.Point(17, 196)
        Me.LabelAttrSottogruppo.Name = "LabelAttrSottogruppo"
        Me.LabelAttrSottogruppo.Size = New System.Drawing.Size(68, 13)
        Me.LabelAttrSottogruppo.TabIndex = 31
        Me.LabelAttrSottogruppo.Text = "Sottogruppo:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(17, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Descrizione:"
        '
        'chkAttrCE
        '
        Me.chkAttrCE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAttrCE.AutoSize = True
        Me.chkAttrCE.Enabled = False
        Me.chkAttrCE.Location = New System.Drawing.Point(254, 139)
        Me.chkAttrCE.Name = "chkAttrCE"
        Me.chkAttrCE.Size = New System.Drawing.Size(82, 17)
        Me.chkAttrCE.TabIndex = 5
        Me.chkAttrCE.Text = "Marcata CE"
        Me.chkAttrCE.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(17, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Marca - Modello:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(17, 139)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Matricola:"
        '
        'LabelAttrGruppo
        '
        Me.LabelAttrGruppo.AutoSize = True
        Me.LabelAttrGruppo.Location = New System.Drawing.Point(17, 167)
        Me.LabelAttrGruppo.Name = "LabelAttrGruppo"
        Me.LabelAttrGruppo.Size = New System.Drawing.Size(45, 13)
        Me.LabelAttrGruppo.TabIndex = 30
        Me.LabelAttrGruppo.Text = "Gruppo:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.txtAttrProcUt)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(596, 228)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Procedure di sicurezza"
        '
        'ButtonAttrElimina
        '
        Me.ButtonAttrElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttrElimina.Enabled = False
        Me.ButtonAttrElimina.Image = My.Resources.Resources.elimina
        Me.ButtonAttrElimina.Location = New System.Drawing.Point(639, 414)
        Me.ButtonAttrElimina.Name = "ButtonAttrElimina"
        Me.ButtonAttrElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttrElimina.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.ButtonAttrElimina, "Elimina")
        Me.ButtonAttrElimina.UseVisualStyleBackColor = True
        '
        'ButtonAttrAnnulla
        '
        Me.ButtonAttrAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttrAnnulla.Enabled = False
        Me.ButtonAttrAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAttrAnnulla.Location = New System.Drawing.Point(639, 379)
        Me.ButtonAttrAnnulla.Name = "ButtonAttrAnnulla"
        Me.ButtonAttrAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttrAnnulla.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ButtonAttrAnnulla, "Annulla")
        Me.ButtonAttrAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonAttrNuovo
        '
        Me.ButtonAttrNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttrNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonAttrNuovo.Location = New System.Drawing.Point(639, 236)
        Me.ButtonAttrNuovo.Name = "ButtonAttrNuovo"
        Me.ButtonAttrNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttrNuovo.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonAttrNuovo, "Nuovo")
        Me.ButtonAttrNuovo.UseVisualStyleBackColor = True
        '
        'ButtonAttrSalva
        '
        Me.ButtonAttrSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttrSalva.Enabled = False
        Me.ButtonAttrSalva.Image = My.Resources.Resources.salva
        Me.ButtonAttrSalva.Location = New System.Drawing.Point(639, 343)
        Me.ButtonAttrSalva.Name = "ButtonAttrSalva"
        Me.ButtonAttrSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttrSalva.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonAttrSalva, "Salva")
        Me.ButtonAttrSalva.UseVisualStyleBackColor = True
        '
        'ButtonAttrModifica
        '
        Me.ButtonAttrModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAttrModifica.Enabled = False
        Me.ButtonAttrModifica.Image = My.Resources.Resources.modifica
        Me.ButtonAttrModifica.Location = New System.Drawing.Point(639, 307)
        Me.ButtonAttrModifica.Name = "ButtonAttrModifica"
        Me.ButtonAttrModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAttrModifica.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonAttrModifica, "Modifica")
        Me.ButtonAttrModifica.UseVisualStyleBackColor = True
        '
        'txtAttrNome
        '
        Me.txtAttrNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttrNome.BackColor = System.Drawing.Color.LightBlue
        Me.txtAttrNome.Enabled = False
        Me.txtAttrNome.HandleApostrophe = True
        Me.txtAttrNome.Location = New System.Drawing.Point(114, 17)
        Me.txtAttrNome.MaxLength = 255
        Me.txtAttrNome.Name = "txtAttrNome"
        Me.txtAttrNome.Size = New System.Drawing.Size(461, 20)
        Me.txtAttrNome.TabIndex = 1
        '
        'cmbAttrSottogruppo
        '
        Me.cmbAttrSottogruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAttrSottogruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAttrSottogruppo.Enabled = False
        Me.cmbAttrSottogruppo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbAttrSottogruppo.FormattingEnabled = True
        Me.cmbAttrSottogruppo.Location = New System.Drawing.Point(114, 193)
        Me.cmbAttrSottogruppo.Name = "cmbAttrSottogruppo"
        Me.cmbAttrSottogruppo.Size = New System.Drawing.Size(461, 21)
        Me.cmbAttrSottogruppo.TabIndex = 28
        '
        'txtAttrDescrizione
        '
        Me.txtAttrDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttrDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.txtAttrDescrizione.Enabled = False
        Me.txtAttrDescrizione.HandleApostrophe = True
        Me.txtAttrDescrizione.Location = New System.Drawing.Point(114, 46)
        Me.txtAttrDescrizione.Multiline = True
        Me.txtAttrDescrizione.Name = "txtAttrDescrizione"
        Me.txtAttrDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAttrDescrizione.Size = New System.Drawing.Size(461, 54)
        Me.txtAttrDescrizione.TabIndex = 2
        '
        'cmbAttrGruppo
        '
        Me.cmbAttrGruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAttrGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAttrGruppo.Enabled = False
        Me.cmbAttrGruppo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbAttrGruppo.FormattingEnabled = True
        Me.cmbAttrGruppo.Items.AddRange(New Object() {"", "Attrezzature per lavori in quota", "Impianti di servizio", "Attrezzature di lavoro - Impianti di produzione, apparecchi e macchinari fissi", "Attrezzature di lavoro - Apparecchi e dispositivi elettrici o ad azionamento non manuale trasportabili, portatili. Apparecchi termici trasportabili. Attrezzature i" & _
                    "n pressione trasportabili", "Attrezzature di lavoro - Atre attrezzature a motore", "Attrezzature di lavoro - Utensili manuali", "Altro"})
        Me.cmbAttrGruppo.Location = New System.Drawing.Point(114, 164)
        Me.cmbAttrGruppo.Name = "cmbAttrGruppo"
        Me.cmbAttrGruppo.Size = New System.Drawing.Size(461, 21)
        Me.cmbAttrGruppo.TabIndex = 27
        '
        'txtAttrMatricola
        '
        Me.txtAttrMatricola.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttrMatricola.Enabled = False
        Me.txtAttrMatricola.HandleApostrophe = True
        Me.txtAttrMatricola.Location = New System.Drawing.Point(114, 136)
        Me.txtAttrMatricola.MaxLength = 255
        Me.txtAttrMatricola.Name = "txtAttrMatricola"
        Me.txtAttrMatricola.Size = New System.Drawing.Size(121, 20)
        Me.txtAttrMatricola.TabIndex = 4
        '
        'txtAttrMarcaMod
        '
        Me.txtAttrMarcaMod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttrMarcaMod.Enabled = False
        Me.txtAttrMarcaMod.HandleApostrophe = True
        Me.txtAttrMarcaMod.Location = New System.Drawing.Point(114, 108)
        Me.txtAttrMarcaMod.MaxLength = 255
        Me.txtAttrMarcaMod.Name = "txtAttrMarcaMod"
        Me.txtAttrMarcaMod.Size = New System.Drawing.Size(461, 20)
        Me.txtAttrMarcaMod.TabIndex = 3
        '
        'txtAttrProcUt
        '
        Me.txtAttrProcUt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttrProcUt.BackColor = System.Drawing.Color.White
        Me.txtAttrProcUt.Enabled = False
        Me.txtAttrProcUt.HandleApostrophe = True
        Me.txtAttrProcUt.Location = New System.Drawing.Point(14, 17)
        Me.txtAttrProcUt.Multiline = True
        Me.txtAttrProcUt.Name = "txtAttrProcUt"
        Me.txtAttrProcUt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAttrProcUt.Size = New System.Drawing.Size(567, 197)
        Me.txtAttrProcUt.TabIndex = 0
        '
        'dgvAttrezzature
        '
        Me.dgvAttrezzature.AllowUserToAddRows = False
        Me.dgvAttrezzature.AllowUserToDeleteRows = False
        Me.dgvAttrezzature.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvAttrezzature.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAttrezzature.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttrezzature.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvAttrezzature.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttrezzature.Location = New System.Drawing.Point(14, 16)
        Me.dgvAttrezzature.MultiSelect = False
        Me.dgvAttrezzature.Name = "dgvAttrezzature"
        Me.dgvAttrezzature.ReadOnly = True
        Me.dgvAttrezzature.RowHeadersVisible = False
        Me.dgvAttrezzature.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAttrezzature.Size = New System.Drawing.Size(655, 157)
        Me.dgvAttrezzature.StandardTab = True
        Me.dgvAttrezzature.TabIndex = 26
        Me.dgvAttrezzature.TabStop = False
        '
        'AttrezzatureForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 461)
        Me.Controls.Add(Me.PanelPrincipale)
        Me.Name = "AttrezzatureForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attrezzature di lavoro"
        Me.PanelPrincipale.ResumeLayout(False)
        Me.TableLayoutPanelAttrezzature.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBoxGruppo.ResumeLayout(False)
        Me.PanelGruppiDopo.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvAttrezzature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelPrincipale As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbAttrSottogruppo As Tormeza.ComboBox
    Friend WithEvents LabelAttrSottogruppo As System.Windows.Forms.Label
    Friend WithEvents ButtonAttrElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonAttrAnnulla As System.Windows.Forms.Button
    Friend WithEvents LabelAttrGruppo As System.Windows.Forms.Label
    Friend WithEvents ButtonAttrSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonAttrModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonAttrNuovo As System.Windows.Forms.Button
    Friend WithEvents chkAttrConforme As System.Windows.Forms.CheckBox
    Friend WithEvents chkAttrCE As System.Windows.Forms.CheckBox
    Friend WithEvents txtAttrMatricola As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtAttrMarcaMod As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtAttrDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbAttrGruppo As Tormeza.ComboBox
    Friend WithEvents dgvAttrezzature As Tormeza.DataGridViewColored
    Friend WithEvents GroupBoxGruppo As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewGruppi As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanelAttrezzature As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelGruppiDopo As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtAttrNome As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtAttrProcUt As Tormeza.TextBoxAlfaNum
    Friend WithEvents ButtonImporta As System.Windows.Forms.Button
    Friend WithEvents ButtonAttrCopia As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AreeForm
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
    'Non modificatela mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Me.PanelPrincipale = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelAree = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelGruppiDopo = New System.Windows.Forms.Panel()
        Me.ButtonAreaCopia = New System.Windows.Forms.Button()
        Me.dgvAree = New Tormeza.DataGridViewColored()
        Me.GroupBoxAree = New System.Windows.Forms.GroupBox()
        Me.txtAreaNome = New Tormeza.TextBoxAlfaNum()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAreaDescrizione = New Tormeza.TextBoxAlfaNum()
        Me.LabelAreeGruppo = New System.Windows.Forms.Label()
        Me.cmbAreaGruppo = New Tormeza.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ButtonAreaElimina = New System.Windows.Forms.Button()
        Me.ButtonAreaNuovo = New System.Windows.Forms.Button()
        Me.ButtonAreaAnnulla = New System.Windows.Forms.Button()
        Me.ButtonAreaModifica = New System.Windows.Forms.Button()
        Me.ButtonAreaSalva = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBoxGruppo = New System.Windows.Forms.GroupBox()
        Me.TreeViewGruppi = New System.Windows.Forms.TreeView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelPrincipale.SuspendLayout()
        Me.TableLayoutPanelAree.SuspendLayout()
        Me.PanelGruppiDopo.SuspendLayout()
        CType(Me.dgvAree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxAree.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBoxGruppo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPrincipale
        '
        Me.PanelPrincipale.Controls.Add(Me.TableLayoutPanelAree)
        Me.PanelPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelPrincipale.Name = "PanelPrincipale"
        Me.PanelPrincipale.Size = New System.Drawing.Size(920, 461)
        Me.PanelPrincipale.TabIndex = 0
        '
        'TableLayoutPanelAree
        '
        Me.TableLayoutPanelAree.ColumnCount = 2
        Me.TableLayoutPanelAree.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelAree.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanelAree.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelAree.Controls.Add(Me.PanelGruppiDopo, 1, 0)
        Me.TableLayoutPanelAree.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanelAree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAree.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelAree.Name = "TableLayoutPanelAree"
        Me.TableLayoutPanelAree.RowCount = 1
        Me.TableLayoutPanelAree.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAree.Size = New System.Drawing.Size(920, 461)
        Me.TableLayoutPanelAree.TabIndex = 31
        '
        'PanelGruppiDopo
        '
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAreaCopia)
        Me.PanelGruppiDopo.Controls.Add(Me.dgvAree)
        Me.PanelGruppiDopo.Controls.Add(Me.GroupBoxAree)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAreaElimina)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAreaNuovo)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAreaAnnulla)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAreaModifica)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonAreaSalva)
        Me.PanelGruppiDopo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGruppiDopo.Location = New System.Drawing.Point(233, 3)
        Me.PanelGruppiDopo.Name = "PanelGruppiDopo"
        Me.PanelGruppiDopo.Size = New System.Drawing.Size(684, 455)
        Me.PanelGruppiDopo.TabIndex = 0
        '
        'ButtonAreaCopia
        '
        Me.ButtonAreaCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAreaCopia.Image = My.Resources.Resources.copia
        Me.ButtonAreaCopia.Location = New System.Drawing.Point(639, 272)
        Me.ButtonAreaCopia.Name = "ButtonAreaCopia"
        Me.ButtonAreaCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAreaCopia.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ButtonAreaCopia, "Duplica")
        Me.ButtonAreaCopia.UseVisualStyleBackColor = True
        '
        'dgvAree
        '
        Me.dgvAree.AllowUserToAddRows = False
        Me.dgvAree.AllowUserToDeleteRows = False
        Me.dgvAree.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        Me.dgvAree.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAree.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvAree.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAree.Location = New System.Drawing.Point(14, 16)
        Me.dgvAree.MultiSelect = False
        Me.dgvAree.Name = "dgvAree"
        Me.dgvAree.ReadOnly = True
        Me.dgvAree.RowHeadersVisible = False
        Me.dgvAree.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAree.Size = New System.Drawing.Size(655, 203)
        Me.dgvAree.StandardTab = True
        Me.dgvAree.TabIndex = 21
        Me.dgvAree.TabStop = False
        '
        'GroupBoxAree
        '
        Me.GroupBoxAree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAree.Controls.Add(Me.txtAreaNome)
        Me.GroupBoxAree.Controls.Add(Me.Label1)
        Me.GroupBoxAree.Controls.Add(Me.txtAreaDescrizione)
        Me.GroupBoxAree.Controls.Add(Me.LabelAreeGruppo)
        Me.GroupBoxAree.Controls.Add(Me.cmbAreaGruppo)
        Me.GroupBoxAree.Controls.Add(Me.Label20)
        Me.GroupBoxAree.Location = New System.Drawing.Point(14, 281)
        Me.GroupBoxAree.Name = "GroupBoxAree"
        Me.GroupBoxAree.Size = New System.Drawing.Size(603, 163)
        Me.GroupBoxAree.TabIndex = 23
        Me.GroupBoxAree.TabStop = False
        '
        'txtAreaNome
        '
        Me.txtAreaNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAreaNome.Enabled = False
        Me.txtAreaNome.HandleApostrophe = True
        Me.txtAreaNome.Location = New System.Drawing.Point(125, 19)
        Me.txtAreaNome.MaxLength = 255
        Me.txtAreaNome.Name = "txtAreaNome"
        Me.txtAreaNome.Size = New System.Drawing.Size(452, 20)
        Me.txtAreaNome.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Ambiente di Lavoro:"
        '
        'txtAreaDescrizione
        '
        Me.txtAreaDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAreaDescrizione.Enabled = False
        Me.txtAreaDescrizione.HandleApostrophe = True
        Me.txtAreaDescrizione.Location = New System.Drawing.Point(125, 47)
        Me.txtAreaDescrizione.Multiline = True
        Me.txtAreaDescrizione.Name = "txtAreaDescrizione"
        Me.txtAreaDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAreaDescrizione.Size = New System.Drawing.Size(452, 61)
        Me.txtAreaDescrizione.TabIndex = 2
        '
        'LabelAreeGruppo
        '
        Me.LabelAreeGruppo.AutoSize = True
        Me.LabelAreeGruppo.Location = New System.Drawing.Point(18, 120)
        Me.LabelAreeGruppo.Name = "LabelAreeGruppo"
        Me.LabelAreeGruppo.Size = New System.Drawing.Size(45, 13)
        Me.LabelAreeGruppo.TabIndex = 24
        Me.LabelAreeGruppo.Text = "Gruppo:"
        '
        'cmbAreaGruppo
        '
        Me.cmbAreaGruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAreaGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAreaGruppo.Enabled = False
        Me.cmbAreaGruppo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbAreaGruppo.FormattingEnabled = True
        Me.cmbAreaGruppo.Items.AddRange(New Object() {"", "Area", "Reparto", "Luogo di Lavoro", "Altro"})
        Me.cmbAreaGruppo.Location = New System.Drawing.Point(125, 117)
        Me.cmbAreaGruppo.Name = "cmbAreaGruppo"
        Me.cmbAreaGruppo.Size = New System.Drawing.Size(452, 21)
        Me.cmbAreaGruppo.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(18, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Descrizione:"
        '
        'ButtonAreaElimina
        '
        Me.ButtonAreaElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAreaElimina.Enabled = False
        Me.ButtonAreaElimina.Image = My.Resources.Resources.elimina
        Me.ButtonAreaElimina.Location = New System.Drawing.Point(639, 414)
        Me.ButtonAreaElimina.Name = "ButtonAreaElimina"
        Me.ButtonAreaElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAreaElimina.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ButtonAreaElimina, "Elimina")
        Me.ButtonAreaElimina.UseVisualStyleBackColor = True
        '
        'ButtonAreaNuovo
        '
        Me.ButtonAreaNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAreaNuovo.Image = My.Resources.Resources.nuovo
        Me.ButtonAreaNuovo.Location = New System.Drawing.Point(639, 236)
        Me.ButtonAreaNuovo.Name = "ButtonAreaNuovo"
        Me.ButtonAreaNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAreaNuovo.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ButtonAreaNuovo, "Nuovo")
        Me.ButtonAreaNuovo.UseVisualStyleBackColor = True
        '
        'ButtonAreaAnnulla
        '
        Me.ButtonAreaAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAreaAnnulla.Enabled = False
        Me.ButtonAreaAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAreaAnnulla.Location = New System.Drawing.Point(639, 379)
        Me.ButtonAreaAnnulla.Name = "ButtonAreaAnnulla"
        Me.ButtonAreaAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAreaAnnulla.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.ButtonAreaAnnulla, "Annulla")
        Me.ButtonAreaAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonAreaModifica
        '
        Me.ButtonAreaModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAreaModifica.Enabled = False
        Me.ButtonAreaModifica.Image = My.Resources.Resources.modifica
        Me.ButtonAreaModifica.Location = New System.Drawing.Point(639, 307)
        Me.ButtonAreaModifica.Name = "ButtonAreaModifica"
        Me.ButtonAreaModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAreaModifica.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.ButtonAreaModifica, "Modifica")
        Me.ButtonAreaModifica.UseVisualStyleBackColor = True
        '
        'ButtonAreaSalva
        '
        Me.ButtonAreaSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAreaSalva.Enabled = False
        Me.ButtonAreaSalva.Image = My.Resources.Resources.salva
        Me.ButtonAreaSalva.Location = New System.Drawing.Point(639, 343)
        Me.ButtonAreaSalva.Name = "ButtonAreaSalva"
        Me.ButtonAreaSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAreaSalva.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.ButtonAreaSalva, "Salva")
        Me.ButtonAreaSalva.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBoxGruppo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(224, 455)
        Me.Panel2.TabIndex = 1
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
        Me.GroupBoxGruppo.TabIndex = 30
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
        TreeNode3.Name = "-1"
        TreeNode3.Text = "Tutti"
        Me.TreeViewGruppi.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        Me.TreeViewGruppi.Size = New System.Drawing.Size(173, 387)
        Me.TreeViewGruppi.TabIndex = 0
        '
        'AreeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 461)
        Me.Controls.Add(Me.PanelPrincipale)
        Me.Name = "AreeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ambienti di lavoro"
        Me.PanelPrincipale.ResumeLayout(False)
        Me.TableLayoutPanelAree.ResumeLayout(False)
        Me.PanelGruppiDopo.ResumeLayout(False)
        CType(Me.dgvAree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAree.ResumeLayout(False)
        Me.GroupBoxAree.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBoxGruppo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelPrincipale As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbAreaGruppo As Tormeza.ComboBox
    Friend WithEvents LabelAreeGruppo As System.Windows.Forms.Label
    Friend WithEvents ButtonAreaElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonAreaAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonAreaSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonAreaModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonAreaNuovo As System.Windows.Forms.Button
    Friend WithEvents GroupBoxAree As System.Windows.Forms.GroupBox
    Friend WithEvents txtAreaDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dgvAree As Tormeza.DataGridViewColored
    Friend WithEvents GroupBoxGruppo As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewGruppi As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanelAree As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelGruppiDopo As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtAreaNome As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonAreaCopia As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MansioniForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Me.PanelPrincipale = New System.Windows.Forms.Panel
        Me.TableLayoutPanelMansioni = New System.Windows.Forms.TableLayoutPanel
        Me.PanelGruppiDopo = New System.Windows.Forms.Panel
        Me.ButtonMansioneCopia = New System.Windows.Forms.Button
        Me.dgvMansioni = New Tormeza.DataGridViewColored
        Me.GroupBoxMansione = New System.Windows.Forms.GroupBox
        Me.txtMansioneNome = New Tormeza.TextBoxAlfaNum
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbMansioneGruppo = New Tormeza.ComboBox
        Me.LabelMansioneGruppo = New System.Windows.Forms.Label
        Me.txtMansioneDescrizione = New Tormeza.TextBoxAlfaNum
        Me.Label20 = New System.Windows.Forms.Label
        Me.ButtonMansioneElimina = New System.Windows.Forms.Button
        Me.ButtonMansioneNuovo = New System.Windows.Forms.Button
        Me.ButtonMansioneAnnulla = New System.Windows.Forms.Button
        Me.ButtonMansioneModifica = New System.Windows.Forms.Button
        Me.ButtonMansioneSalva = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBoxGruppo = New System.Windows.Forms.GroupBox
        Me.TreeViewGruppi = New System.Windows.Forms.TreeView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonImporta = New System.Windows.Forms.Button
        Me.PanelPrincipale.SuspendLayout()
        Me.TableLayoutPanelMansioni.SuspendLayout()
        Me.PanelGruppiDopo.SuspendLayout()
        CType(Me.dgvMansioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxMansione.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxGruppo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPrincipale
        '
        Me.PanelPrincipale.Controls.Add(Me.TableLayoutPanelMansioni)
        Me.PanelPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelPrincipale.Name = "PanelPrincipale"
        Me.PanelPrincipale.Size = New System.Drawing.Size(920, 461)
        Me.PanelPrincipale.TabIndex = 0
        '
        'TableLayoutPanelMansioni
        '
        Me.TableLayoutPanelMansioni.ColumnCount = 2
        Me.TableLayoutPanelMansioni.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelMansioni.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanelMansioni.Controls.Add(Me.PanelGruppiDopo, 1, 0)
        Me.TableLayoutPanelMansioni.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanelMansioni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelMansioni.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelMansioni.Name = "TableLayoutPanelMansioni"
        Me.TableLayoutPanelMansioni.RowCount = 1
        Me.TableLayoutPanelMansioni.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMansioni.Size = New System.Drawing.Size(920, 461)
        Me.TableLayoutPanelMansioni.TabIndex = 32
        '
        'PanelGruppiDopo
        '
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonImporta)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMansioneCopia)
        Me.PanelGruppiDopo.Controls.Add(Me.dgvMansioni)
        Me.PanelGruppiDopo.Controls.Add(Me.GroupBoxMansione)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMansioneElimina)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMansioneNuovo)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMansioneAnnulla)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMansioneModifica)
        Me.PanelGruppiDopo.Controls.Add(Me.ButtonMansioneSalva)
        Me.PanelGruppiDopo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGruppiDopo.Location = New System.Drawing.Point(233, 3)
        Me.PanelGruppiDopo.Name = "PanelGruppiDopo"
        Me.PanelGruppiDopo.Size = New System.Drawing.Size(684, 455)
        Me.PanelGruppiDopo.TabIndex = 1
        '
        'ButtonMansioneCopia
        '
        Me.ButtonMansioneCopia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMansioneCopia.Image = Global.Tormeza.My.Resources.Resources.copia
        Me.ButtonMansioneCopia.Location = New System.Drawing.Point(639, 272)
        Me.ButtonMansioneCopia.Name = "ButtonMansioneCopia"
        Me.ButtonMansioneCopia.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMansioneCopia.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ButtonMansioneCopia, "Duplica")
        Me.ButtonMansioneCopia.UseVisualStyleBackColor = True
        '
        'dgvMansioni
        '
        Me.dgvMansioni.AllowUserToAddRows = False
        Me.dgvMansioni.AllowUserToDeleteRows = False
        Me.dgvMansioni.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvMansioni.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMansioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMansioni.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvMansioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMansioni.Location = New System.Drawing.Point(14, 16)
        Me.dgvMansioni.MultiSelect = False
        Me.dgvMansioni.Name = "dgvMansioni"
        Me.dgvMansioni.ReadOnly = True
        Me.dgvMansioni.RowHeadersVisible = False
        Me.dgvMansioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMansioni.Size = New System.Drawing.Size(655, 165)
        Me.dgvMansioni.StandardTab = True
        Me.dgvMansioni.TabIndex = 21
        Me.dgvMansioni.TabStop = False
        '
        'GroupBoxMansione
        '
        Me.GroupBoxMansione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxMansione.Controls.Add(Me.txtMansioneNome)
        Me.GroupBoxMansione.Controls.Add(Me.Label1)
        Me.GroupBoxMansione.Controls.Add(Me.cmbMansioneGruppo)
        Me.GroupBoxMansione.Controls.Add(Me.LabelMansioneGruppo)
        Me.GroupBoxMansione.Controls.Add(Me.txtMansioneDescrizione)
        Me.GroupBoxMansione.Controls.Add(Me.Label20)
        Me.GroupBoxMansione.Location = New System.Drawing.Point(14, 292)
        Me.GroupBoxMansione.Name = "GroupBoxMansione"
        Me.GroupBoxMansione.Size = New System.Drawing.Size(603, 152)
        Me.GroupBoxMansione.TabIndex = 23
        Me.GroupBoxMansione.TabStop = False
        '
        'txtMansioneNome
        '
        Me.txtMansioneNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMansioneNome.Enabled = False
        Me.txtMansioneNome.HandleApostrophe = True
        Me.txtMansioneNome.Location = New System.Drawing.Point(137, 24)
        Me.txtMansioneNome.MaxLength = 255
        Me.txtMansioneNome.Name = "txtMansioneNome"
        Me.txtMansioneNome.Size = New System.Drawing.Size(440, 20)
        Me.txtMansioneNome.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Mansione/Postazione:"
        '
        'cmbMansioneGruppo
        '
        Me.cmbMansioneGruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMansioneGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMansioneGruppo.Enabled = False
        Me.cmbMansioneGruppo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbMansioneGruppo.FormattingEnabled = True
        Me.cmbMansioneGruppo.Items.AddRange(New Object() {"", "Mansione", "Postazione", "Altro"})
        Me.cmbMansioneGruppo.Location = New System.Drawing.Point(137, 111)
        Me.cmbMansioneGruppo.Name = "cmbMansioneGruppo"
        Me.cmbMansioneGruppo.Size = New System.Drawing.Size(440, 21)
        Me.cmbMansioneGruppo.TabIndex = 3
        '
        'LabelMansioneGruppo
        '
        Me.LabelMansioneGruppo.AutoSize = True
        Me.LabelMansioneGruppo.Location = New System.Drawing.Point(18, 114)
        Me.LabelMansioneGruppo.Name = "LabelMansioneGruppo"
        Me.LabelMansioneGruppo.Size = New System.Drawing.Size(45, 13)
        Me.LabelMansioneGruppo.TabIndex = 24
        Me.LabelMansioneGruppo.Text = "Gruppo:"
        '
        'txtMansioneDescrizione
        '
        Me.txtMansioneDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMansioneDescrizione.Enabled = False
        Me.txtMansioneDescrizione.HandleApostrophe = True
        Me.txtMansioneDescrizione.Location = New System.Drawing.Point(137, 54)
        Me.txtMansioneDescrizione.Multiline = True
        Me.txtMansioneDescrizione.Name = "txtMansioneDescrizione"
        Me.txtMansioneDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMansioneDescrizione.Size = New System.Drawing.Size(440, 48)
        Me.txtMansioneDescrizione.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(18, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Descrizione:"
        '
        'ButtonMansioneElimina
        '
        Me.ButtonMansioneElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMansioneElimina.Enabled = False
        Me.ButtonMansioneElimina.Image = Global.Tormeza.My.Resources.Resources.elimina
        Me.ButtonMansioneElimina.Location = New System.Drawing.Point(639, 414)
        Me.ButtonMansioneElimina.Name = "ButtonMansioneElimina"
        Me.ButtonMansioneElimina.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMansioneElimina.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ButtonMansioneElimina, "Elimina")
        Me.ButtonMansioneElimina.UseVisualStyleBackColor = True
        '
        'ButtonMansioneNuovo
        '
        Me.ButtonMansioneNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMansioneNuovo.Image = Global.Tormeza.My.Resources.Resources.nuovo
        Me.ButtonMansioneNuovo.Location = New System.Drawing.Point(639, 236)
        Me.ButtonMansioneNuovo.Name = "ButtonMansioneNuovo"
        Me.ButtonMansioneNuovo.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMansioneNuovo.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ButtonMansioneNuovo, "Nuovo")
        Me.ButtonMansioneNuovo.UseVisualStyleBackColor = True
        '
        'ButtonMansioneAnnulla
        '
        Me.ButtonMansioneAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMansioneAnnulla.Enabled = False
        Me.ButtonMansioneAnnulla.Image = Global.Tormeza.My.Resources.Resources.annulla
        Me.ButtonMansioneAnnulla.Location = New System.Drawing.Point(639, 379)
        Me.ButtonMansioneAnnulla.Name = "ButtonMansioneAnnulla"
        Me.ButtonMansioneAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMansioneAnnulla.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.ButtonMansioneAnnulla, "Annulla")
        Me.ButtonMansioneAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonMansioneModifica
        '
        Me.ButtonMansioneModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMansioneModifica.Enabled = False
        Me.ButtonMansioneModifica.Image = Global.Tormeza.My.Resources.Resources.modifica
        Me.ButtonMansioneModifica.Location = New System.Drawing.Point(639, 307)
        Me.ButtonMansioneModifica.Name = "ButtonMansioneModifica"
        Me.ButtonMansioneModifica.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMansioneModifica.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.ButtonMansioneModifica, "Modifica")
        Me.ButtonMansioneModifica.UseVisualStyleBackColor = True
        '
        'ButtonMansioneSalva
        '
        Me.ButtonMansioneSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMansioneSalva.Enabled = False
        Me.ButtonMansioneSalva.Image = Global.Tormeza.My.Resources.Resources.salva
        Me.ButtonMansioneSalva.Location = New System.Drawing.Point(639, 343)
        Me.ButtonMansioneSalva.Name = "ButtonMansioneSalva"
        Me.ButtonMansioneSalva.Size = New System.Drawing.Size(30, 30)
        Me.ButtonMansioneSalva.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.ButtonMansioneSalva, "Salva")
        Me.ButtonMansioneSalva.UseVisualStyleBackColor = True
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
        Me.GroupBoxGruppo.TabIndex = 31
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
        'ButtonImporta
        '
        Me.ButtonImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonImporta.Image = Global.Tormeza.My.Resources.Resources.freccia_giù
        Me.ButtonImporta.Location = New System.Drawing.Point(639, 200)
        Me.ButtonImporta.Name = "ButtonImporta"
        Me.ButtonImporta.Size = New System.Drawing.Size(30, 30)
        Me.ButtonImporta.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.ButtonImporta, "Importa")
        Me.ButtonImporta.UseVisualStyleBackColor = True
        '
        'MansioniForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 461)
        Me.Controls.Add(Me.PanelPrincipale)
        Me.Name = "MansioniForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mansioni/Postazioni"
        Me.PanelPrincipale.ResumeLayout(False)
        Me.TableLayoutPanelMansioni.ResumeLayout(False)
        Me.PanelGruppiDopo.ResumeLayout(False)
        CType(Me.dgvMansioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxMansione.ResumeLayout(False)
        Me.GroupBoxMansione.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBoxGruppo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelPrincipale As System.Windows.Forms.Panel
    Friend WithEvents cmbMansioneGruppo As Tormeza.ComboBox
    Friend WithEvents LabelMansioneGruppo As System.Windows.Forms.Label
    Friend WithEvents ButtonMansioneElimina As System.Windows.Forms.Button
    Friend WithEvents ButtonMansioneAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonMansioneSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonMansioneModifica As System.Windows.Forms.Button
    Friend WithEvents ButtonMansioneNuovo As System.Windows.Forms.Button
    Friend WithEvents GroupBoxMansione As System.Windows.Forms.GroupBox
    Friend WithEvents txtMansioneDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dgvMansioni As Tormeza.DataGridViewColored
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBoxGruppo As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewGruppi As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanelMansioni As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelGruppiDopo As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtMansioneNome As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonMansioneCopia As System.Windows.Forms.Button
    Friend WithEvents ButtonImporta As System.Windows.Forms.Button
End Class

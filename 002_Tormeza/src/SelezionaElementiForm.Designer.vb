<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezionaElementiForm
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
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ButtonConferma = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonAnnulla = New System.Windows.Forms.Button()
        Me.GroupBoxGruppo = New System.Windows.Forms.GroupBox()
        Me.TreeViewGruppi = New System.Windows.Forms.TreeView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvElementi = New System.Windows.Forms.DataGridView()
        Me.chkSelTutti = New System.Windows.Forms.CheckBox()
        Me.ButtonGesticiElementi = New System.Windows.Forms.Button()
        Me.ColumnId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnGruppo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSottogruppo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBoxGruppo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvElementi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(803, 391)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ButtonConferma, "Conferma")
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(839, 391)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'GroupBoxGruppo
        '
        Me.GroupBoxGruppo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxGruppo.Controls.Add(Me.TreeViewGruppi)
        Me.GroupBoxGruppo.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxGruppo.Name = "GroupBoxGruppo"
        Me.GroupBoxGruppo.Size = New System.Drawing.Size(246, 324)
        Me.GroupBoxGruppo.TabIndex = 36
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
        Me.TreeViewGruppi.Size = New System.Drawing.Size(213, 276)
        Me.TreeViewGruppi.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBoxGruppo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvElementi, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 52)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(860, 330)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'dgvElementi
        '
        Me.dgvElementi.AllowUserToAddRows = False
        Me.dgvElementi.AllowUserToDeleteRows = False
        Me.dgvElementi.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.dgvElementi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvElementi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvElementi.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvElementi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvElementi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnId, Me.ColumnSel, Me.ColumnNome, Me.ColumnDescr, Me.ColumnGruppo, Me.ColumnSottogruppo})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvElementi.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvElementi.Location = New System.Drawing.Point(275, 3)
        Me.dgvElementi.MultiSelect = False
        Me.dgvElementi.Name = "dgvElementi"
        Me.dgvElementi.RowHeadersVisible = False
        Me.dgvElementi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvElementi.Size = New System.Drawing.Size(582, 324)
        Me.dgvElementi.StandardTab = True
        Me.dgvElementi.TabIndex = 0
        Me.dgvElementi.TabStop = False
        '
        'chkSelTutti
        '
        Me.chkSelTutti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSelTutti.AutoSize = True
        Me.chkSelTutti.Location = New System.Drawing.Point(737, 25)
        Me.chkSelTutti.Name = "chkSelTutti"
        Me.chkSelTutti.Size = New System.Drawing.Size(96, 17)
        Me.chkSelTutti.TabIndex = 38
        Me.chkSelTutti.Text = "Seleziona Tutti"
        Me.chkSelTutti.UseVisualStyleBackColor = True
        '
        'ButtonGesticiElementi
        '
        Me.ButtonGesticiElementi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGesticiElementi.Image = My.Resources.Resources.gestione
        Me.ButtonGesticiElementi.Location = New System.Drawing.Point(839, 12)
        Me.ButtonGesticiElementi.Name = "ButtonGesticiElementi"
        Me.ButtonGesticiElementi.Size = New System.Drawing.Size(30, 30)
        Me.ButtonGesticiElementi.TabIndex = 39
        Me.ButtonGesticiElementi.UseVisualStyleBackColor = True
        '
        'ColumnId
        '
        Me.ColumnId.HeaderText = "Id"
        Me.ColumnId.Name = "ColumnId"
        Me.ColumnId.ReadOnly = True
        Me.ColumnId.Visible = False
        '
        'ColumnSel
        '
        Me.ColumnSel.HeaderText = ""
        Me.ColumnSel.Name = "ColumnSel"
        Me.ColumnSel.Width = 50
        '
        'ColumnNome
        '
        Me.ColumnNome.HeaderText = "Nome"
        Me.ColumnNome.Name = "ColumnNome"
        Me.ColumnNome.Width = 230
        '
        'ColumnDescr
        '
        Me.ColumnDescr.HeaderText = "Descrizione"
        Me.ColumnDescr.Name = "ColumnDescr"
        Me.ColumnDescr.ReadOnly = True
        Me.ColumnDescr.Width = 282
        '
        'ColumnGruppo
        '
        Me.ColumnGruppo.HeaderText = "Column1"
        Me.ColumnGruppo.Name = "ColumnGruppo"
        Me.ColumnGruppo.Visible = False
        '
        'ColumnSottogruppo
        '
        Me.ColumnSottogruppo.HeaderText = "Column2"
        Me.ColumnSottogruppo.Name = "ColumnSottogruppo"
        Me.ColumnSottogruppo.Visible = False
        '
        'SelezionaElementiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 431)
        Me.Controls.Add(Me.ButtonGesticiElementi)
        Me.Controls.Add(Me.chkSelTutti)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "SelezionaElementiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBoxGruppo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvElementi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvElementi As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents GroupBoxGruppo As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewGruppi As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkSelTutti As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonGesticiElementi As System.Windows.Forms.Button
    Friend WithEvents ColumnId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnGruppo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSottogruppo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModulisticaForm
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvModulistica = New System.Windows.Forms.DataGridView()
        Me.ModuCod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModuDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModuDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModuLav = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Genera = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.dgvModulistica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvModulistica
        '
        Me.dgvModulistica.AllowUserToAddRows = False
        Me.dgvModulistica.AllowUserToDeleteRows = False
        Me.dgvModulistica.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvModulistica.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvModulistica.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvModulistica.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvModulistica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvModulistica.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ModuCod, Me.ModuDescr, Me.ModuDoc, Me.ModuLav, Me.Genera})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvModulistica.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvModulistica.Location = New System.Drawing.Point(12, 12)
        Me.dgvModulistica.MultiSelect = False
        Me.dgvModulistica.Name = "dgvModulistica"
        Me.dgvModulistica.RowHeadersVisible = False
        Me.dgvModulistica.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvModulistica.Size = New System.Drawing.Size(698, 441)
        Me.dgvModulistica.StandardTab = True
        Me.dgvModulistica.TabIndex = 0
        Me.dgvModulistica.TabStop = False
        '
        'ModuCod
        '
        Me.ModuCod.HeaderText = "Codice"
        Me.ModuCod.Name = "ModuCod"
        Me.ModuCod.Visible = False
        '
        'ModuDescr
        '
        Me.ModuDescr.HeaderText = "Modulistica"
        Me.ModuDescr.Name = "ModuDescr"
        Me.ModuDescr.ReadOnly = True
        Me.ModuDescr.Width = 645
        '
        'ModuDoc
        '
        Me.ModuDoc.HeaderText = "Documento"
        Me.ModuDoc.Name = "ModuDoc"
        Me.ModuDoc.Visible = False
        '
        'ModuLav
        '
        Me.ModuLav.HeaderText = "Lavoratore"
        Me.ModuLav.Name = "ModuLav"
        Me.ModuLav.Visible = False
        '
        'Genera
        '
        Me.Genera.HeaderText = "Genera"
        Me.Genera.Image = My.Resources.Resources.genera
        Me.Genera.Name = "Genera"
        Me.Genera.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Genera.Width = 50
        '
        'ModulisticaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 465)
        Me.Controls.Add(Me.dgvModulistica)
        Me.MaximizeBox = False
        Me.Name = "ModulisticaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modulistica"
        CType(Me.dgvModulistica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvModulistica As System.Windows.Forms.DataGridView
    Friend WithEvents ModuCod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModuDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModuDoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModuLav As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Genera As System.Windows.Forms.DataGridViewImageColumn
End Class

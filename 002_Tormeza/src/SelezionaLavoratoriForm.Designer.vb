<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezionaLavoratoriForm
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
        components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.dgvLavoratori = New Tormeza.DataGridViewColored
        Me.Seleziona = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.LavoId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LavoNome = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvLavoratori, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(430, 330)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 1
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(466, 330)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 2
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'dgvLavoratori
        '
        Me.dgvLavoratori.AllowUserToAddRows = False
        Me.dgvLavoratori.AllowUserToDeleteRows = False
        Me.dgvLavoratori.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvLavoratori.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLavoratori.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLavoratori.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvLavoratori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLavoratori.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Seleziona, Me.LavoId, Me.LavoNome})
        Me.dgvLavoratori.Location = New System.Drawing.Point(12, 12)
        Me.dgvLavoratori.MultiSelect = False
        Me.dgvLavoratori.Name = "dgvLavoratori"
        Me.dgvLavoratori.RowHeadersVisible = False
        Me.dgvLavoratori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLavoratori.Size = New System.Drawing.Size(484, 303)
        Me.dgvLavoratori.StandardTab = True
        Me.dgvLavoratori.TabIndex = 0
        Me.dgvLavoratori.TabStop = False
        '
        'Seleziona
        '
        Me.Seleziona.HeaderText = ""
        Me.Seleziona.Name = "Seleziona"
        Me.Seleziona.Width = 50
        '
        'LavoId
        '
        Me.LavoId.HeaderText = "Id"
        Me.LavoId.Name = "LavoId"
        Me.LavoId.Visible = False
        Me.LavoId.Width = 50
        '
        'LavoNome
        '
        Me.LavoNome.HeaderText = "Nominativo"
        Me.LavoNome.Name = "LavoNome"
        Me.LavoNome.ReadOnly = True
        Me.LavoNome.Width = 414
        '
        'SelezionaLavoratoriForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 372)
        Me.Controls.Add(Me.dgvLavoratori)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "SelezionaDipendentiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.dgvLavoratori, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvLavoratori As Tormeza.DataGridViewColored
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents Seleziona As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LavoId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LavoNome As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AziendaDocumentiForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ButtonModDoc = New System.Windows.Forms.Button()
        Me.buttonEliminaDoc = New System.Windows.Forms.Button()
        Me.buttonAcquisisci = New System.Windows.Forms.Button()
        Me.dgvDocumenti = New Tormeza.DataGridViewColored()
        Me.DocId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocScad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocUbicaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonSalva = New System.Windows.Forms.Button()
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonModDoc
        '
        Me.ButtonModDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonModDoc.Enabled = False
        Me.ButtonModDoc.Image = My.Resources.Resources.modifica
        Me.ButtonModDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonModDoc.Location = New System.Drawing.Point(12, 383)
        Me.ButtonModDoc.Name = "ButtonModDoc"
        Me.ButtonModDoc.Size = New System.Drawing.Size(103, 30)
        Me.ButtonModDoc.TabIndex = 34
        Me.ButtonModDoc.Text = "M&odifica"
        Me.ButtonModDoc.UseVisualStyleBackColor = True
        '
        'buttonEliminaDoc
        '
        Me.buttonEliminaDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonEliminaDoc.Enabled = False
        Me.buttonEliminaDoc.Image = My.Resources.Resources.elimina
        Me.buttonEliminaDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonEliminaDoc.Location = New System.Drawing.Point(779, 383)
        Me.buttonEliminaDoc.Name = "buttonEliminaDoc"
        Me.buttonEliminaDoc.Size = New System.Drawing.Size(103, 30)
        Me.buttonEliminaDoc.TabIndex = 32
        Me.buttonEliminaDoc.Text = "&Elimina"
        Me.buttonEliminaDoc.UseVisualStyleBackColor = True
        '
        'buttonAcquisisci
        '
        Me.buttonAcquisisci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAcquisisci.Image = My.Resources.Resources.scanner16
        Me.buttonAcquisisci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAcquisisci.Location = New System.Drawing.Point(670, 383)
        Me.buttonAcquisisci.Name = "buttonAcquisisci"
        Me.buttonAcquisisci.Size = New System.Drawing.Size(103, 30)
        Me.buttonAcquisisci.TabIndex = 35
        Me.buttonAcquisisci.Text = "Ac&quisisci"
        Me.buttonAcquisisci.UseVisualStyleBackColor = True
        '
        'dgvDocumenti
        '
        Me.dgvDocumenti.AllowUserToAddRows = False
        Me.dgvDocumenti.AllowUserToDeleteRows = False
        Me.dgvDocumenti.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvDocumenti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDocumenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDocumenti.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvDocumenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocumenti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DocId, Me.DocDescr, Me.DocScad, Me.DocUbicaz, Me.DocNote, Me.DocFile})
        Me.dgvDocumenti.Location = New System.Drawing.Point(12, 14)
        Me.dgvDocumenti.MultiSelect = False
        Me.dgvDocumenti.Name = "dgvDocumenti"
        Me.dgvDocumenti.ReadOnly = True
        Me.dgvDocumenti.RowHeadersVisible = False
        Me.dgvDocumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumenti.Size = New System.Drawing.Size(870, 354)
        Me.dgvDocumenti.StandardTab = True
        Me.dgvDocumenti.TabIndex = 0
        Me.dgvDocumenti.TabStop = False
        '
        'DocId
        '
        Me.DocId.HeaderText = "Id"
        Me.DocId.Name = "DocId"
        Me.DocId.ReadOnly = True
        Me.DocId.Visible = False
        '
        'DocDescr
        '
        Me.DocDescr.HeaderText = "Descrizione Documento"
        Me.DocDescr.Name = "DocDescr"
        Me.DocDescr.ReadOnly = True
        Me.DocDescr.Width = 250
        '
        'DocScad
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "d"
        Me.DocScad.DefaultCellStyle = DataGridViewCellStyle2
        Me.DocScad.HeaderText = "Scadenza"
        Me.DocScad.Name = "DocScad"
        Me.DocScad.ReadOnly = True
        '
        'DocUbicaz
        '
        Me.DocUbicaz.HeaderText = "Ubicazione"
        Me.DocUbicaz.Name = "DocUbicaz"
        Me.DocUbicaz.ReadOnly = True
        Me.DocUbicaz.Width = 200
        '
        'DocNote
        '
        Me.DocNote.HeaderText = "Note"
        Me.DocNote.Name = "DocNote"
        Me.DocNote.ReadOnly = True
        Me.DocNote.Width = 300
        '
        'DocFile
        '
        Me.DocFile.HeaderText = "File"
        Me.DocFile.Name = "DocFile"
        Me.DocFile.ReadOnly = True
        Me.DocFile.Visible = False
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Enabled = False
        Me.ButtonSalva.Image = My.Resources.Resources.salva
        Me.ButtonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalva.Location = New System.Drawing.Point(121, 383)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(103, 30)
        Me.ButtonSalva.TabIndex = 36
        Me.ButtonSalva.Text = "&Salva"
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'AziendaDocumentiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 425)
        Me.Controls.Add(Me.ButtonSalva)
        Me.Controls.Add(Me.buttonAcquisisci)
        Me.Controls.Add(Me.ButtonModDoc)
        Me.Controls.Add(Me.buttonEliminaDoc)
        Me.Controls.Add(Me.dgvDocumenti)
        Me.Name = "AziendaDocumentiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documenti dell'Azienda"
        CType(Me.dgvDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDocumenti As Tormeza.DataGridViewColored
    Friend WithEvents DocId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocScad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocUbicaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonModDoc As System.Windows.Forms.Button
    Friend WithEvents buttonEliminaDoc As System.Windows.Forms.Button
    Friend WithEvents buttonAcquisisci As System.Windows.Forms.Button
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModelliForm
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
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModelliForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbCriteri = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonCerca = New System.Windows.Forms.Button()
        Me.txtValore = New Tormeza.TextBoxAlfaNum()
        Me.dgvLegislazione = New Tormeza.DataGridViewColored()
        Me.Salva = New System.Windows.Forms.DataGridViewImageColumn()
        Me.labelTotale = New System.Windows.Forms.Label()
        CType(Me.dgvLegislazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbCriteri
        '
        Me.cmbCriteri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCriteri.FormattingEnabled = True
        Me.cmbCriteri.Items.AddRange(New Object() {"Inizia con", "Contiene", "Finisce con", "Uguale a", "Maggiore di", "Maggiore uguale di", "Minore uguale di", "Minore di", "Diverso da"})
        Me.cmbCriteri.Location = New System.Drawing.Point(105, 16)
        Me.cmbCriteri.Name = "cmbCriteri"
        Me.cmbCriteri.Size = New System.Drawing.Size(179, 21)
        Me.cmbCriteri.TabIndex = 2
        Me.cmbCriteri.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Criteriio di ricerca:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(308, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Descrizione:"
        '
        'ButtonCerca
        '
        Me.ButtonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCerca.Image = CType(resources.GetObject("ButtonCerca.Image"), System.Drawing.Image)
        Me.ButtonCerca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonCerca.Location = New System.Drawing.Point(837, 10)
        Me.ButtonCerca.Name = "ButtonCerca"
        Me.ButtonCerca.Size = New System.Drawing.Size(103, 30)
        Me.ButtonCerca.TabIndex = 40
        Me.ButtonCerca.TabStop = False
        Me.ButtonCerca.Text = "&Cerca"
        Me.ButtonCerca.UseVisualStyleBackColor = True
        '
        'txtValore
        '
        Me.txtValore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValore.HandleApostrophe = True
        Me.txtValore.Location = New System.Drawing.Point(388, 16)
        Me.txtValore.Name = "txtValore"
        Me.txtValore.Size = New System.Drawing.Size(434, 20)
        Me.txtValore.TabIndex = 1
        '
        'dgvLegislazione
        '
        Me.dgvLegislazione.AllowUserToAddRows = False
        Me.dgvLegislazione.AllowUserToDeleteRows = False
        Me.dgvLegislazione.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.LightBlue
        Me.dgvLegislazione.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvLegislazione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLegislazione.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvLegislazione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLegislazione.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Salva})
        Me.dgvLegislazione.Location = New System.Drawing.Point(12, 54)
        Me.dgvLegislazione.MultiSelect = False
        Me.dgvLegislazione.Name = "dgvLegislazione"
        Me.dgvLegislazione.ReadOnly = True
        Me.dgvLegislazione.RowHeadersVisible = False
        Me.dgvLegislazione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLegislazione.Size = New System.Drawing.Size(928, 494)
        Me.dgvLegislazione.StandardTab = True
        Me.dgvLegislazione.TabIndex = 2
        Me.dgvLegislazione.TabStop = False
        '
        'Salva
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = My.Resources.Resources.apri
        Me.Salva.DefaultCellStyle = DataGridViewCellStyle15
        Me.Salva.HeaderText = "Salva"
        Me.Salva.Image = My.Resources.Resources.salva
        Me.Salva.Name = "Salva"
        Me.Salva.ReadOnly = True
        Me.Salva.Width = 50
        '
        'labelTotale
        '
        Me.labelTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelTotale.BackColor = System.Drawing.Color.Transparent
        Me.labelTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTotale.Location = New System.Drawing.Point(416, 551)
        Me.labelTotale.Name = "labelTotale"
        Me.labelTotale.Size = New System.Drawing.Size(524, 24)
        Me.labelTotale.TabIndex = 41
        Me.labelTotale.Text = "Totale: 0"
        Me.labelTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModelliForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 584)
        Me.Controls.Add(Me.labelTotale)
        Me.Controls.Add(Me.ButtonCerca)
        Me.Controls.Add(Me.txtValore)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbCriteri)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvLegislazione)
        Me.Name = "ModelliForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modulistica"
        CType(Me.dgvLegislazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvLegislazione As Tormeza.DataGridViewColored
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Salva As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmbCriteri As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtValore As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonCerca As System.Windows.Forms.Button
    Friend WithEvents labelTotale As System.Windows.Forms.Label
End Class

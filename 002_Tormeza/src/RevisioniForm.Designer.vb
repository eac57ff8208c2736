<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RevisioniForm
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RevisioniForm))
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.buttonSalva = New System.Windows.Forms.Button
        Me.buttonElimina = New System.Windows.Forms.Button
        Me.buttonAnnulla = New System.Windows.Forms.Button
        Me.buttonModifica = New System.Windows.Forms.Button
        Me.buttonNuovo = New System.Windows.Forms.Button
        Me.PanelloPrincipale = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtData = New Tormeza.TextDate
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNumero = New Tormeza.TextBoxAlfaNum
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDescrizione = New Tormeza.TextBoxAlfaNum
        Me.dgvRevisioni = New Tormeza.DataGridViewColored
        Me.PanelloPrincipale.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvRevisioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttonSalva
        '
        Me.buttonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSalva.Enabled = False
        Me.buttonSalva.Image = CType(resources.GetObject("buttonSalva.Image"), System.Drawing.Image)
        Me.buttonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonSalva.Location = New System.Drawing.Point(667, 277)
        Me.buttonSalva.Name = "buttonSalva"
        Me.buttonSalva.Size = New System.Drawing.Size(103, 30)
        Me.buttonSalva.TabIndex = 5
        Me.buttonSalva.Text = "&Salva"
        Me.ToolTip.SetToolTip(Me.buttonSalva, "Salva i dati")
        Me.buttonSalva.UseVisualStyleBackColor = True
        '
        'buttonElimina
        '
        Me.buttonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonElimina.Image = CType(resources.GetObject("buttonElimina.Image"), System.Drawing.Image)
        Me.buttonElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonElimina.Location = New System.Drawing.Point(667, 349)
        Me.buttonElimina.Name = "buttonElimina"
        Me.buttonElimina.Size = New System.Drawing.Size(103, 30)
        Me.buttonElimina.TabIndex = 7
        Me.buttonElimina.Text = "&Elimina"
        Me.ToolTip.SetToolTip(Me.buttonElimina, "Elimina la causale selezionata")
        Me.buttonElimina.UseVisualStyleBackColor = True
        '
        'buttonAnnulla
        '
        Me.buttonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAnnulla.Enabled = False
        Me.buttonAnnulla.Image = CType(resources.GetObject("buttonAnnulla.Image"), System.Drawing.Image)
        Me.buttonAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAnnulla.Location = New System.Drawing.Point(667, 313)
        Me.buttonAnnulla.Name = "buttonAnnulla"
        Me.buttonAnnulla.Size = New System.Drawing.Size(103, 30)
        Me.buttonAnnulla.TabIndex = 6
        Me.buttonAnnulla.Text = "&Annulla"
        Me.ToolTip.SetToolTip(Me.buttonAnnulla, "Annulla l'operazione")
        Me.buttonAnnulla.UseVisualStyleBackColor = True
        '
        'buttonModifica
        '
        Me.buttonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonModifica.Image = CType(resources.GetObject("buttonModifica.Image"), System.Drawing.Image)
        Me.buttonModifica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonModifica.Location = New System.Drawing.Point(667, 241)
        Me.buttonModifica.Name = "buttonModifica"
        Me.buttonModifica.Size = New System.Drawing.Size(103, 30)
        Me.buttonModifica.TabIndex = 4
        Me.buttonModifica.Text = "&Modifica"
        Me.ToolTip.SetToolTip(Me.buttonModifica, "Modifica i dati della causale selezionata")
        Me.buttonModifica.UseVisualStyleBackColor = True
        '
        'buttonNuovo
        '
        Me.buttonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonNuovo.Image = CType(resources.GetObject("buttonNuovo.Image"), System.Drawing.Image)
        Me.buttonNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonNuovo.Location = New System.Drawing.Point(667, 207)
        Me.buttonNuovo.Name = "buttonNuovo"
        Me.buttonNuovo.Size = New System.Drawing.Size(103, 30)
        Me.buttonNuovo.TabIndex = 3
        Me.buttonNuovo.Text = "&Nuovo"
        Me.ToolTip.SetToolTip(Me.buttonNuovo, "Inserisci una nuova causale")
        Me.buttonNuovo.UseVisualStyleBackColor = True
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.GroupBox1)
        Me.PanelloPrincipale.Controls.Add(Me.buttonSalva)
        Me.PanelloPrincipale.Controls.Add(Me.buttonElimina)
        Me.PanelloPrincipale.Controls.Add(Me.buttonAnnulla)
        Me.PanelloPrincipale.Controls.Add(Me.buttonModifica)
        Me.PanelloPrincipale.Controls.Add(Me.buttonNuovo)
        Me.PanelloPrincipale.Controls.Add(Me.dgvRevisioni)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(785, 403)
        Me.PanelloPrincipale.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtData)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNumero)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 261)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(631, 118)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(103, 81)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(88, 20)
        Me.txtData.TabIndex = 5
        Me.txtData.Value = New Date(CType(0, Long))
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Data:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Numero:"
        '
        'txtNumero
        '
        Me.txtNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumero.Enabled = False
        Me.txtNumero.HandleApostrophe = True
        Me.txtNumero.Location = New System.Drawing.Point(103, 24)
        Me.txtNumero.MaxLength = 10
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(88, 20)
        Me.txtNumero.TabIndex = 1
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descrizione:"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizione.Enabled = False
        Me.txtDescrizione.HandleApostrophe = True
        Me.txtDescrizione.Location = New System.Drawing.Point(103, 53)
        Me.txtDescrizione.MaxLength = 50
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(508, 20)
        Me.txtDescrizione.TabIndex = 2
        '
        'dgvRevisioni
        '
        Me.dgvRevisioni.AllowUserToAddRows = False
        Me.dgvRevisioni.AllowUserToDeleteRows = False
        Me.dgvRevisioni.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvRevisioni.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRevisioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRevisioni.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvRevisioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRevisioni.Location = New System.Drawing.Point(13, 16)
        Me.dgvRevisioni.MultiSelect = False
        Me.dgvRevisioni.Name = "dgvRevisioni"
        Me.dgvRevisioni.ReadOnly = True
        Me.dgvRevisioni.RowHeadersVisible = False
        Me.dgvRevisioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRevisioni.Size = New System.Drawing.Size(757, 175)
        Me.dgvRevisioni.StandardTab = True
        Me.dgvRevisioni.TabIndex = 0
        Me.dgvRevisioni.TabStop = False
        '
        'RevisioniForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 403)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "RevisioniForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Revisioni"
        Me.PanelloPrincipale.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvRevisioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRevisioni As Tormeza.DataGridViewColored
    Friend WithEvents txtDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As Tormeza.TextBoxAlfaNum
    Friend WithEvents buttonNuovo As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents buttonSalva As System.Windows.Forms.Button
    Friend WithEvents buttonElimina As System.Windows.Forms.Button
    Friend WithEvents buttonAnnulla As System.Windows.Forms.Button
    Friend WithEvents buttonModifica As System.Windows.Forms.Button
    Friend WithEvents PanelloPrincipale As System.Windows.Forms.Panel
    Friend WithEvents txtData As Tormeza.TextDate
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class

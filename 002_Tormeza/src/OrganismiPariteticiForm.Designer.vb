<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrganismiPariteticiForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OrganismiPariteticiForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.buttonSalva = New System.Windows.Forms.Button
        Me.buttonElimina = New System.Windows.Forms.Button
        Me.buttonAnnulla = New System.Windows.Forms.Button
        Me.buttonModifica = New System.Windows.Forms.Button
        Me.buttonNuovo = New System.Windows.Forms.Button
        Me.buttonCerca = New System.Windows.Forms.Button
        Me.PanelloPrincipale = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDescrizione = New Tormeza.TextBoxAlfaNum
        Me.dgvOrganismi = New Tormeza.DataGridViewColored
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtIndirizzo = New Tormeza.TextBoxAlfaNum
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCittà = New Tormeza.TextBoxAlfaNum
        Me.PanelloPrincipale.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvOrganismi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttonSalva
        '
        Me.buttonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSalva.Enabled = False
        Me.buttonSalva.Image = CType(resources.GetObject("buttonSalva.Image"), System.Drawing.Image)
        Me.buttonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonSalva.Location = New System.Drawing.Point(667, 430)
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
        Me.buttonElimina.Location = New System.Drawing.Point(667, 502)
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
        Me.buttonAnnulla.Location = New System.Drawing.Point(667, 466)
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
        Me.buttonModifica.Location = New System.Drawing.Point(667, 394)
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
        Me.buttonNuovo.Location = New System.Drawing.Point(667, 360)
        Me.buttonNuovo.Name = "buttonNuovo"
        Me.buttonNuovo.Size = New System.Drawing.Size(103, 30)
        Me.buttonNuovo.TabIndex = 3
        Me.buttonNuovo.Text = "&Nuovo"
        Me.ToolTip.SetToolTip(Me.buttonNuovo, "Inserisci una nuova causale")
        Me.buttonNuovo.UseVisualStyleBackColor = True
        '
        'buttonCerca
        '
        Me.buttonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonCerca.Image = CType(resources.GetObject("buttonCerca.Image"), System.Drawing.Image)
        Me.buttonCerca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonCerca.Location = New System.Drawing.Point(667, 538)
        Me.buttonCerca.Name = "buttonCerca"
        Me.buttonCerca.Size = New System.Drawing.Size(103, 30)
        Me.buttonCerca.TabIndex = 8
        Me.buttonCerca.Text = "&Cerca"
        Me.ToolTip.SetToolTip(Me.buttonCerca, "Cerca Gruppo")
        Me.buttonCerca.UseVisualStyleBackColor = True
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.buttonCerca)
        Me.PanelloPrincipale.Controls.Add(Me.GroupBox1)
        Me.PanelloPrincipale.Controls.Add(Me.buttonSalva)
        Me.PanelloPrincipale.Controls.Add(Me.buttonElimina)
        Me.PanelloPrincipale.Controls.Add(Me.buttonAnnulla)
        Me.PanelloPrincipale.Controls.Add(Me.buttonModifica)
        Me.PanelloPrincipale.Controls.Add(Me.buttonNuovo)
        Me.PanelloPrincipale.Controls.Add(Me.dgvOrganismi)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(785, 592)
        Me.PanelloPrincipale.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCittà)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtIndirizzo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 446)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(631, 122)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 31)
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
        Me.txtDescrizione.Location = New System.Drawing.Point(96, 28)
        Me.txtDescrizione.MaxLength = 255
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(513, 20)
        Me.txtDescrizione.TabIndex = 2
        '
        'dgvOrganismi
        '
        Me.dgvOrganismi.AllowUserToAddRows = False
        Me.dgvOrganismi.AllowUserToDeleteRows = False
        Me.dgvOrganismi.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvOrganismi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOrganismi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOrganismi.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvOrganismi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOrganismi.Location = New System.Drawing.Point(13, 16)
        Me.dgvOrganismi.MultiSelect = False
        Me.dgvOrganismi.Name = "dgvOrganismi"
        Me.dgvOrganismi.ReadOnly = True
        Me.dgvOrganismi.RowHeadersVisible = False
        Me.dgvOrganismi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOrganismi.Size = New System.Drawing.Size(757, 327)
        Me.dgvOrganismi.StandardTab = True
        Me.dgvOrganismi.TabIndex = 0
        Me.dgvOrganismi.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Indirizzo:"
        '
        'txtIndirizzo
        '
        Me.txtIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIndirizzo.Enabled = False
        Me.txtIndirizzo.HandleApostrophe = True
        Me.txtIndirizzo.Location = New System.Drawing.Point(96, 56)
        Me.txtIndirizzo.MaxLength = 255
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Size = New System.Drawing.Size(513, 20)
        Me.txtIndirizzo.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Città:"
        '
        'txtCittà
        '
        Me.txtCittà.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCittà.Enabled = False
        Me.txtCittà.HandleApostrophe = True
        Me.txtCittà.Location = New System.Drawing.Point(96, 82)
        Me.txtCittà.MaxLength = 255
        Me.txtCittà.Name = "txtCittà"
        Me.txtCittà.Size = New System.Drawing.Size(513, 20)
        Me.txtCittà.TabIndex = 6
        '
        'OrganismiPariteticiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 592)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "OrganismiPariteticiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Organismi Paritetici"
        Me.PanelloPrincipale.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvOrganismi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvOrganismi As Tormeza.DataGridViewColored
    Friend WithEvents txtDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents buttonNuovo As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents buttonSalva As System.Windows.Forms.Button
    Friend WithEvents buttonElimina As System.Windows.Forms.Button
    Friend WithEvents buttonAnnulla As System.Windows.Forms.Button
    Friend WithEvents buttonModifica As System.Windows.Forms.Button
    Friend WithEvents PanelloPrincipale As System.Windows.Forms.Panel
    Friend WithEvents buttonCerca As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCittà As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIndirizzo As Tormeza.TextBoxAlfaNum
End Class

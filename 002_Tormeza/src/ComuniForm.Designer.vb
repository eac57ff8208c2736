<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComuniForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComuniForm))
        Me.PanelloPrincipale = New System.Windows.Forms.Panel()
        Me.dgvComuni = New Tormeza.DataGridViewColored()
        Me.buttonCerca = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCAP = New Tormeza.TextBoxOnlyNumeric()
        Me.txtPrefisso = New Tormeza.TextBoxOnlyNumeric()
        Me.cmbRegioni = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtProvincia = New Tormeza.TextBoxAlfaNum()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodice = New Tormeza.TextBoxAlfaNum()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescrizione = New Tormeza.TextBoxAlfaNum()
        Me.buttonSalva = New System.Windows.Forms.Button()
        Me.buttonNuovo = New System.Windows.Forms.Button()
        Me.buttonElimina = New System.Windows.Forms.Button()
        Me.buttonModifica = New System.Windows.Forms.Button()
        Me.buttonAnnulla = New System.Windows.Forms.Button()
        Me.PanelloPrincipale.SuspendLayout()
        CType(Me.dgvComuni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.dgvComuni)
        Me.PanelloPrincipale.Controls.Add(Me.buttonCerca)
        Me.PanelloPrincipale.Controls.Add(Me.GroupBox1)
        Me.PanelloPrincipale.Controls.Add(Me.buttonSalva)
        Me.PanelloPrincipale.Controls.Add(Me.buttonNuovo)
        Me.PanelloPrincipale.Controls.Add(Me.buttonElimina)
        Me.PanelloPrincipale.Controls.Add(Me.buttonModifica)
        Me.PanelloPrincipale.Controls.Add(Me.buttonAnnulla)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(785, 602)
        Me.PanelloPrincipale.TabIndex = 16
        '
        'dgvComuni
        '
        Me.dgvComuni.AllowUserToAddRows = False
        Me.dgvComuni.AllowUserToDeleteRows = False
        Me.dgvComuni.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.dgvComuni.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvComuni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvComuni.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvComuni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComuni.Location = New System.Drawing.Point(24, 18)
        Me.dgvComuni.MultiSelect = False
        Me.dgvComuni.Name = "dgvComuni"
        Me.dgvComuni.ReadOnly = True
        Me.dgvComuni.RowHeadersVisible = False
        Me.dgvComuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvComuni.Size = New System.Drawing.Size(737, 339)
        Me.dgvComuni.StandardTab = True
        Me.dgvComuni.TabIndex = 0
        Me.dgvComuni.TabStop = False
        '
        'buttonCerca
        '
        Me.buttonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonCerca.Image = CType(resources.GetObject("buttonCerca.Image"), System.Drawing.Image)
        Me.buttonCerca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonCerca.Location = New System.Drawing.Point(658, 555)
        Me.buttonCerca.Name = "buttonCerca"
        Me.buttonCerca.Size = New System.Drawing.Size(103, 30)
        Me.buttonCerca.TabIndex = 16
        Me.buttonCerca.Text = "&Cerca"
        Me.buttonCerca.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtCAP)
        Me.GroupBox1.Controls.Add(Me.txtPrefisso)
        Me.GroupBox1.Controls.Add(Me.cmbRegioni)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtProvincia)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCodice)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDescrizione)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 425)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 160)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'txtCAP
        '
        Me.txtCAP.Enabled = False
        Me.txtCAP.Location = New System.Drawing.Point(247, 111)
        Me.txtCAP.MaxLength = 5
        Me.txtCAP.Name = "txtCAP"
        Me.txtCAP.Size = New System.Drawing.Size(64, 20)
        Me.txtCAP.TabIndex = 10
        '
        'txtPrefisso
        '
        Me.txtPrefisso.Enabled = False
        Me.txtPrefisso.Location = New System.Drawing.Point(100, 111)
        Me.txtPrefisso.MaxLength = 4
        Me.txtPrefisso.Name = "txtPrefisso"
        Me.txtPrefisso.Size = New System.Drawing.Size(64, 20)
        Me.txtPrefisso.TabIndex = 9
        '
        'cmbRegioni
        '
        Me.cmbRegioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRegioni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegioni.Enabled = False
        Me.cmbRegioni.FormattingEnabled = True
        Me.cmbRegioni.Location = New System.Drawing.Point(415, 111)
        Me.cmbRegioni.Name = "cmbRegioni"
        Me.cmbRegioni.Size = New System.Drawing.Size(169, 21)
        Me.cmbRegioni.Sorted = True
        Me.cmbRegioni.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(345, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Regione:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(193, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "CAP:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Prefisso:"
        '
        'txtProvincia
        '
        Me.txtProvincia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProvincia.Enabled = False
        Me.txtProvincia.HandleApostrophe = True
        Me.txtProvincia.Location = New System.Drawing.Point(100, 84)
        Me.txtProvincia.MaxLength = 2
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(64, 20)
        Me.txtProvincia.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Provincia:"
        '
        'txtCodice
        '
        Me.txtCodice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodice.Enabled = False
        Me.txtCodice.HandleApostrophe = True
        Me.txtCodice.Location = New System.Drawing.Point(100, 30)
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(64, 20)
        Me.txtCodice.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Codice:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descrizione:"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizione.Enabled = False
        Me.txtDescrizione.HandleApostrophe = True
        Me.txtDescrizione.Location = New System.Drawing.Point(100, 56)
        Me.txtDescrizione.MaxLength = 50
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(484, 20)
        Me.txtDescrizione.TabIndex = 6
        '
        'buttonSalva
        '
        Me.buttonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSalva.Enabled = False
        Me.buttonSalva.Image = CType(resources.GetObject("buttonSalva.Image"), System.Drawing.Image)
        Me.buttonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonSalva.Location = New System.Drawing.Point(658, 449)
        Me.buttonSalva.Name = "buttonSalva"
        Me.buttonSalva.Size = New System.Drawing.Size(103, 30)
        Me.buttonSalva.TabIndex = 13
        Me.buttonSalva.Text = "&Salva"
        Me.buttonSalva.UseVisualStyleBackColor = True
        '
        'buttonNuovo
        '
        Me.buttonNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonNuovo.Image = CType(resources.GetObject("buttonNuovo.Image"), System.Drawing.Image)
        Me.buttonNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonNuovo.Location = New System.Drawing.Point(658, 378)
        Me.buttonNuovo.Name = "buttonNuovo"
        Me.buttonNuovo.Size = New System.Drawing.Size(103, 30)
        Me.buttonNuovo.TabIndex = 10
        Me.buttonNuovo.Text = "&Nuovo"
        Me.buttonNuovo.UseVisualStyleBackColor = True
        '
        'buttonElimina
        '
        Me.buttonElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonElimina.Image = CType(resources.GetObject("buttonElimina.Image"), System.Drawing.Image)
        Me.buttonElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonElimina.Location = New System.Drawing.Point(658, 519)
        Me.buttonElimina.Name = "buttonElimina"
        Me.buttonElimina.Size = New System.Drawing.Size(103, 30)
        Me.buttonElimina.TabIndex = 15
        Me.buttonElimina.Text = "&Elimina"
        Me.buttonElimina.UseVisualStyleBackColor = True
        '
        'buttonModifica
        '
        Me.buttonModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonModifica.Image = CType(resources.GetObject("buttonModifica.Image"), System.Drawing.Image)
        Me.buttonModifica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonModifica.Location = New System.Drawing.Point(658, 414)
        Me.buttonModifica.Name = "buttonModifica"
        Me.buttonModifica.Size = New System.Drawing.Size(103, 30)
        Me.buttonModifica.TabIndex = 12
        Me.buttonModifica.Text = "&Modifica"
        Me.buttonModifica.UseVisualStyleBackColor = True
        '
        'buttonAnnulla
        '
        Me.buttonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAnnulla.Enabled = False
        Me.buttonAnnulla.Image = CType(resources.GetObject("buttonAnnulla.Image"), System.Drawing.Image)
        Me.buttonAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAnnulla.Location = New System.Drawing.Point(658, 484)
        Me.buttonAnnulla.Name = "buttonAnnulla"
        Me.buttonAnnulla.Size = New System.Drawing.Size(103, 30)
        Me.buttonAnnulla.TabIndex = 14
        Me.buttonAnnulla.Text = "&Annulla"
        Me.buttonAnnulla.UseVisualStyleBackColor = True
        '
        'ComuniForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(785, 602)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ComuniForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comuni"
        Me.PanelloPrincipale.ResumeLayout(False)
        CType(Me.dgvComuni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvComuni As Tormeza.DataGridViewColored
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescrizione As Tormeza.TextBoxAlfaNum
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents buttonCerca As System.Windows.Forms.Button
    Friend WithEvents buttonSalva As System.Windows.Forms.Button
    Friend WithEvents buttonElimina As System.Windows.Forms.Button
    Friend WithEvents buttonAnnulla As System.Windows.Forms.Button
    Friend WithEvents buttonModifica As System.Windows.Forms.Button
    Friend WithEvents buttonNuovo As System.Windows.Forms.Button
    Friend WithEvents txtCodice As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbRegioni As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCAP As Tormeza.TextBoxOnlyNumeric
    Friend WithEvents txtPrefisso As Tormeza.TextBoxOnlyNumeric
    Friend WithEvents txtProvincia As Tormeza.TextBoxAlfaNum
    Friend WithEvents PanelloPrincipale As System.Windows.Forms.Panel
End Class

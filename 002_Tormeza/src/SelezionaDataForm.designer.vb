<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezionaDataForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelezionaDataForm))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.buttonDelData = New System.Windows.Forms.Button()
        Me.buttonAddData = New System.Windows.Forms.Button()
        Me.PanelloPrincipale = New System.Windows.Forms.Panel()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.PanelloPrincipale.SuspendLayout()
        Me.SuspendLayout()
        '
        'buttonDelData
        '
        Me.buttonDelData.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonDelData.Image = CType(resources.GetObject("buttonDelData.Image"), System.Drawing.Image)
        Me.buttonDelData.Location = New System.Drawing.Point(127, 41)
        Me.buttonDelData.Name = "buttonDelData"
        Me.buttonDelData.Size = New System.Drawing.Size(30, 30)
        Me.buttonDelData.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.buttonDelData, "Rimuovi data")
        Me.buttonDelData.UseVisualStyleBackColor = True
        '
        'buttonAddData
        '
        Me.buttonAddData.Image = CType(resources.GetObject("buttonAddData.Image"), System.Drawing.Image)
        Me.buttonAddData.Location = New System.Drawing.Point(91, 41)
        Me.buttonAddData.Name = "buttonAddData"
        Me.buttonAddData.Size = New System.Drawing.Size(30, 30)
        Me.buttonAddData.TabIndex = 10
        Me.ToolTip.SetToolTip(Me.buttonAddData, "Conferma data")
        Me.buttonAddData.UseVisualStyleBackColor = True
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.buttonDelData)
        Me.PanelloPrincipale.Controls.Add(Me.buttonAddData)
        Me.PanelloPrincipale.Controls.Add(Me.dtpData)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(169, 83)
        Me.PanelloPrincipale.TabIndex = 0
        '
        'dtpData
        '
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(14, 12)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(143, 20)
        Me.dtpData.TabIndex = 8
        '
        'SelezionaDataForm
        '
        Me.AcceptButton = Me.buttonAddData
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.buttonDelData
        Me.ClientSize = New System.Drawing.Size(169, 83)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelezionaDataForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione Data"
        Me.PanelloPrincipale.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelloPrincipale As System.Windows.Forms.Panel
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents buttonDelData As System.Windows.Forms.Button
    Friend WithEvents buttonAddData As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class

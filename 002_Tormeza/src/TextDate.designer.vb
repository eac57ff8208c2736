<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextDate
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.dtpData = New System.Windows.Forms.DateTimePicker
        Me.txtData = New Tormeza.TextBoxOnlyNumeric
        Me.SuspendLayout()
        '
        'dtpData
        '
        Me.dtpData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpData.Location = New System.Drawing.Point(72, 0)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(16, 20)
        Me.dtpData.TabIndex = 3
        Me.dtpData.TabStop = False
        '
        'txtData
        '
        Me.txtData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtData.Location = New System.Drawing.Point(0, 0)
        Me.txtData.CausesValidation = False
        Me.txtData.MaxLength = 8
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(73, 20)
        Me.txtData.TabIndex = 0
        Me.txtData.Text = "12/04/2012"
        '
        'TextDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.txtData)
        Me.Name = "TextDate"
        Me.Size = New System.Drawing.Size(88, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtData As TextBoxOnlyNumeric
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenzaTemporaneaForm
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
        Me.dtpData = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUserKey = New System.Windows.Forms.TextBox
        Me.txtData = New System.Windows.Forms.TextBox
        Me.ButtonConvertiData = New System.Windows.Forms.Button
        Me.txtResult = New System.Windows.Forms.TextBox
        Me.ButtonGenera = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dtpData
        '
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(123, 21)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(98, 20)
        Me.dtpData.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Data di Scadenza:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(275, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Chiave Personale:"
        '
        'txtUserKey
        '
        Me.txtUserKey.Location = New System.Drawing.Point(385, 24)
        Me.txtUserKey.MaxLength = 5
        Me.txtUserKey.Name = "txtUserKey"
        Me.txtUserKey.Size = New System.Drawing.Size(94, 20)
        Me.txtUserKey.TabIndex = 11
        Me.txtUserKey.Text = "10138"
        Me.txtUserKey.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(12, 184)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(467, 20)
        Me.txtData.TabIndex = 15
        '
        'ButtonConvertiData
        '
        Me.ButtonConvertiData.Location = New System.Drawing.Point(12, 141)
        Me.ButtonConvertiData.Name = "ButtonConvertiData"
        Me.ButtonConvertiData.Size = New System.Drawing.Size(206, 23)
        Me.ButtonConvertiData.TabIndex = 14
        Me.ButtonConvertiData.Text = "&Converti in Data"
        Me.ButtonConvertiData.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.Location = New System.Drawing.Point(12, 99)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(467, 20)
        Me.txtResult.TabIndex = 13
        '
        'ButtonGenera
        '
        Me.ButtonGenera.Location = New System.Drawing.Point(12, 56)
        Me.ButtonGenera.Name = "ButtonGenera"
        Me.ButtonGenera.Size = New System.Drawing.Size(206, 23)
        Me.ButtonGenera.TabIndex = 12
        Me.ButtonGenera.Text = "&Genera"
        Me.ButtonGenera.UseVisualStyleBackColor = True
        '
        'LicenzaTemporaneaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 230)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.ButtonConvertiData)
        Me.Controls.Add(Me.txtResult)
        Me.Controls.Add(Me.ButtonGenera)
        Me.Controls.Add(Me.txtUserKey)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.Label1)
        Me.Name = "LicenzaTemporaneaForm"
        Me.Text = "Licenza Temporanea"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUserKey As System.Windows.Forms.TextBox
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents ButtonConvertiData As System.Windows.Forms.Button
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents ButtonGenera As System.Windows.Forms.Button
End Class

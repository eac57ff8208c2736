<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AESForm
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
    'Non modificarla nell'editor del codice. Il codice che richiede modifiche viene regolarmente modificato quando si apportano modifiche in Progettazione Windows Form.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtPartenza = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.buttonGeneraSeriale = New System.Windows.Forms.Button()
        Me.txtSeriale = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPartenza2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ButtonGeneraPartenza = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtPartenza
        '
        Me.txtPartenza.Location = New System.Drawing.Point(147, 25)
        Me.txtPartenza.Name = "txtPartenza"
        Me.txtPartenza.Size = New System.Drawing.Size(272, 20)
        Me.txtPartenza.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Stringa di Partenza:"
        '
        'buttonGeneraSeriale
        '
        Me.buttonGeneraSeriale.Location = New System.Drawing.Point(306, 51)
        Me.buttonGeneraSeriale.Name = "buttonGeneraSeriale"
        Me.buttonGeneraSeriale.Size = New System.Drawing.Size(113, 23)
        Me.buttonGeneraSeriale.TabIndex = 2
        Me.buttonGeneraSeriale.Text = "Genera Seriale"
        Me.buttonGeneraSeriale.UseVisualStyleBackColor = True
        '
        'txtSeriale
        '
        Me.txtSeriale.Location = New System.Drawing.Point(147, 82)
        Me.txtSeriale.Name = "txtSeriale"
        Me.txtSeriale.Size = New System.Drawing.Size(272, 20)
        Me.txtSeriale.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Seriale"
        '
        'txtPartenza2
        '
        Me.txtPartenza2.Location = New System.Drawing.Point(147, 149)
        Me.txtPartenza2.Name = "txtPartenza2"
        Me.txtPartenza2.Size = New System.Drawing.Size(272, 20)
        Me.txtPartenza2.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Stringa Part. Generata:"
        '
        'ButtonGeneraPartenza
        '
        Me.ButtonGeneraPartenza.Location = New System.Drawing.Point(147, 118)
        Me.ButtonGeneraPartenza.Name = "ButtonGeneraPartenza"
        Me.ButtonGeneraPartenza.Size = New System.Drawing.Size(272, 22)
        Me.ButtonGeneraPartenza.TabIndex = 4
        Me.ButtonGeneraPartenza.Text = "Da Seriale a Codice di Partenza"
        Me.ButtonGeneraPartenza.UseVisualStyleBackColor = True
        '
        'AESForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 191)
        Me.Controls.Add(Me.txtPartenza2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ButtonGeneraPartenza)
        Me.Controls.Add(Me.txtPartenza)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.buttonGeneraSeriale)
        Me.Controls.Add(Me.txtSeriale)
        Me.Controls.Add(Me.Label3)
        Me.Name = "AESForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AESForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPartenza As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents buttonGeneraSeriale As System.Windows.Forms.Button
    Friend WithEvents txtSeriale As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPartenza2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ButtonGeneraPartenza As System.Windows.Forms.Button
End Class

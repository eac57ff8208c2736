<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompilaDocumentoForm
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
        Me.ListBoxProgressi = New System.Windows.Forms.ListBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ButtonSalva = New System.Windows.Forms.Button
        Me.ButtonInterrompi = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListBoxProgressi
        '
        Me.ListBoxProgressi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxProgressi.FormattingEnabled = True
        Me.ListBoxProgressi.Location = New System.Drawing.Point(12, 12)
        Me.ListBoxProgressi.Name = "ListBoxProgressi"
        Me.ListBoxProgressi.Size = New System.Drawing.Size(545, 329)
        Me.ListBoxProgressi.TabIndex = 0
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 361)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(418, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 1
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSalva.Image = Global.Tormeza.My.Resources.Resources.salva
        Me.ButtonSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSalva.Location = New System.Drawing.Point(454, 356)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(103, 30)
        Me.ButtonSalva.TabIndex = 2
        Me.ButtonSalva.Text = "&Salva"
        Me.ButtonSalva.UseVisualStyleBackColor = True
        '
        'ButtonInterrompi
        '
        Me.ButtonInterrompi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonInterrompi.Image = Global.Tormeza.My.Resources.Resources.annulla
        Me.ButtonInterrompi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonInterrompi.Location = New System.Drawing.Point(454, 356)
        Me.ButtonInterrompi.Name = "ButtonInterrompi"
        Me.ButtonInterrompi.Size = New System.Drawing.Size(103, 30)
        Me.ButtonInterrompi.TabIndex = 3
        Me.ButtonInterrompi.Text = "&Interrompi"
        Me.ButtonInterrompi.UseVisualStyleBackColor = True
        '
        'CompilaDocumentoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 400)
        Me.Controls.Add(Me.ButtonInterrompi)
        Me.Controls.Add(Me.ButtonSalva)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ListBoxProgressi)
        Me.Name = "CompilaDocumentoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compilazione documento"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBoxProgressi As System.Windows.Forms.ListBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonSalva As System.Windows.Forms.Button
    Friend WithEvents ButtonInterrompi As System.Windows.Forms.Button
End Class

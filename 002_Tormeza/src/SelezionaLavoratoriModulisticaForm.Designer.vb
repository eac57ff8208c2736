<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezionaLavoratoriModulisticaForm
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
        Me.chkListBoxLavo = New System.Windows.Forms.CheckedListBox
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.chkSelezionaTutti = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'chkListBoxLavo
        '
        Me.chkListBoxLavo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkListBoxLavo.CheckOnClick = True
        Me.chkListBoxLavo.FormattingEnabled = True
        Me.chkListBoxLavo.Location = New System.Drawing.Point(12, 12)
        Me.chkListBoxLavo.Name = "chkListBoxLavo"
        Me.chkListBoxLavo.Size = New System.Drawing.Size(260, 199)
        Me.chkListBoxLavo.TabIndex = 0
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(206, 220)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 1
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(242, 220)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 2
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'chkSelezionaTutti
        '
        Me.chkSelezionaTutti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelezionaTutti.AutoSize = True
        Me.chkSelezionaTutti.Location = New System.Drawing.Point(12, 228)
        Me.chkSelezionaTutti.Name = "chkSelezionaTutti"
        Me.chkSelezionaTutti.Size = New System.Drawing.Size(92, 17)
        Me.chkSelezionaTutti.TabIndex = 3
        Me.chkSelezionaTutti.Text = "Seleziona tutti"
        Me.chkSelezionaTutti.UseVisualStyleBackColor = True
        '
        'SelezionaLavoratoriModulisticaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.chkSelezionaTutti)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.Controls.Add(Me.chkListBoxLavo)
        Me.Name = "SelezionaLavoratoriModulisticaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona Lavoratori"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkListBoxLavo As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents chkSelezionaTutti As System.Windows.Forms.CheckBox
End Class

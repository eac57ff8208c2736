<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoteForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NoteForm))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.PanelloPrincipale = New System.Windows.Forms.Panel
        Me.txtNote = New TextBoxAlfaNum
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelloPrincipale.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonAnnulla.Image = CType(resources.GetObject("ButtonAnnulla.Image"), System.Drawing.Image)
        Me.ButtonAnnulla.Location = New System.Drawing.Point(436, 173)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 7
        Me.ToolTip.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Image = CType(resources.GetObject("ButtonConferma.Image"), System.Drawing.Image)
        Me.ButtonConferma.Location = New System.Drawing.Point(400, 173)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 6
        Me.ToolTip.SetToolTip(Me.ButtonConferma, "Conferma")
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.txtNote)
        Me.PanelloPrincipale.Controls.Add(Me.Label2)
        Me.PanelloPrincipale.Controls.Add(Me.ButtonAnnulla)
        Me.PanelloPrincipale.Controls.Add(Me.ButtonConferma)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(483, 215)
        Me.PanelloPrincipale.TabIndex = 0
        '
        'txtNote
        '
        Me.txtNote.HandleApostrophe = True
        Me.txtNote.Location = New System.Drawing.Point(22, 36)
        Me.txtNote.MaxLength = 255
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(444, 123)
        Me.txtNote.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(19, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Note"
        '
        'NoteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonAnnulla
        Me.ClientSize = New System.Drawing.Size(483, 215)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NoteForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Richiesta Note Documento"
        Me.PanelloPrincipale.ResumeLayout(False)
        Me.PanelloPrincipale.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelloPrincipale As System.Windows.Forms.Panel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents txtNote As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class

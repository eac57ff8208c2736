<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatiDocumentoAllegatoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatiDocumentoAllegatoForm))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.PanelloPrincipale = New System.Windows.Forms.Panel
        Me.txtUbicaz = New Tormeza.TextBoxAlfaNum
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpScad = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNote = New Tormeza.TextBoxAlfaNum
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelloPrincipale.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Image = CType(resources.GetObject("ButtonConferma.Image"), System.Drawing.Image)
        Me.ButtonConferma.Location = New System.Drawing.Point(410, 210)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.ButtonConferma, "Conferma")
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonAnnulla.Image = CType(resources.GetObject("ButtonAnnulla.Image"), System.Drawing.Image)
        Me.ButtonAnnulla.Location = New System.Drawing.Point(446, 210)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 6
        Me.ToolTip.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.txtUbicaz)
        Me.PanelloPrincipale.Controls.Add(Me.Label3)
        Me.PanelloPrincipale.Controls.Add(Me.dtpScad)
        Me.PanelloPrincipale.Controls.Add(Me.Label1)
        Me.PanelloPrincipale.Controls.Add(Me.txtNote)
        Me.PanelloPrincipale.Controls.Add(Me.Label2)
        Me.PanelloPrincipale.Controls.Add(Me.ButtonAnnulla)
        Me.PanelloPrincipale.Controls.Add(Me.ButtonConferma)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(500, 254)
        Me.PanelloPrincipale.TabIndex = 0
        '
        'txtUbicaz
        '
        Me.txtUbicaz.HandleApostrophe = True
        Me.txtUbicaz.Location = New System.Drawing.Point(90, 42)
        Me.txtUbicaz.MaxLength = 255
        Me.txtUbicaz.Name = "txtUbicaz"
        Me.txtUbicaz.Size = New System.Drawing.Size(386, 20)
        Me.txtUbicaz.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(17, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Ubicazione:"
        '
        'dtpScad
        '
        Me.dtpScad.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpScad.Location = New System.Drawing.Point(90, 14)
        Me.dtpScad.Name = "dtpScad"
        Me.dtpScad.ShowCheckBox = True
        Me.dtpScad.Size = New System.Drawing.Size(103, 20)
        Me.dtpScad.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(17, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Scadenza:"
        '
        'txtNote
        '
        Me.txtNote.HandleApostrophe = True
        Me.txtNote.Location = New System.Drawing.Point(90, 72)
        Me.txtNote.MaxLength = 255
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(386, 123)
        Me.txtNote.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(17, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Note"
        '
        'DatiDocumentoAllegatoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonAnnulla
        Me.ClientSize = New System.Drawing.Size(500, 254)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatiDocumentoAllegatoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica Dati Documento Allegato"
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
    Friend WithEvents txtUbicaz As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpScad As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

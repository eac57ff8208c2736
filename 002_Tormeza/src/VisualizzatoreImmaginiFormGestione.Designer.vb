<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizzatoreImmaginiForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisualizzatoreImmaginiForm))
        Me.ButtonZoomOut = New System.Windows.Forms.Button()
        Me.ButtonZoomIn = New System.Windows.Forms.Button()
        Me.ButtonDimensOriginali = New System.Windows.Forms.Button()
        Me.buttonAdattaDimens = New System.Windows.Forms.Button()
        Me.ScrollablePictureBox = New Tormeza.ScrollablePictureBox()
        Me.SuspendLayout()
        '
        'ButtonZoomOut
        '
        Me.ButtonZoomOut.Image = CType(resources.GetObject("ButtonZoomOut.Image"), System.Drawing.Image)
        Me.ButtonZoomOut.Location = New System.Drawing.Point(262, 9)
        Me.ButtonZoomOut.Name = "ButtonZoomOut"
        Me.ButtonZoomOut.Size = New System.Drawing.Size(25, 25)
        Me.ButtonZoomOut.TabIndex = 7
        Me.ButtonZoomOut.UseVisualStyleBackColor = True
        '
        'ButtonZoomIn
        '
        Me.ButtonZoomIn.Image = CType(resources.GetObject("ButtonZoomIn.Image"), System.Drawing.Image)
        Me.ButtonZoomIn.Location = New System.Drawing.Point(231, 9)
        Me.ButtonZoomIn.Name = "ButtonZoomIn"
        Me.ButtonZoomIn.Size = New System.Drawing.Size(25, 25)
        Me.ButtonZoomIn.TabIndex = 6
        Me.ButtonZoomIn.UseVisualStyleBackColor = True
        '
        'ButtonDimensOriginali
        '
        Me.ButtonDimensOriginali.Image = CType(resources.GetObject("ButtonDimensOriginali.Image"), System.Drawing.Image)
        Me.ButtonDimensOriginali.Location = New System.Drawing.Point(200, 9)
        Me.ButtonDimensOriginali.Name = "ButtonDimensOriginali"
        Me.ButtonDimensOriginali.Size = New System.Drawing.Size(25, 25)
        Me.ButtonDimensOriginali.TabIndex = 5
        Me.ButtonDimensOriginali.UseVisualStyleBackColor = True
        '
        'buttonAdattaDimens
        '
        Me.buttonAdattaDimens.Image = CType(resources.GetObject("buttonAdattaDimens.Image"), System.Drawing.Image)
        Me.buttonAdattaDimens.Location = New System.Drawing.Point(169, 9)
        Me.buttonAdattaDimens.Name = "buttonAdattaDimens"
        Me.buttonAdattaDimens.Size = New System.Drawing.Size(25, 25)
        Me.buttonAdattaDimens.TabIndex = 4
        Me.buttonAdattaDimens.UseVisualStyleBackColor = True
        '
        'ScrollablePictureBox
        '
        Me.ScrollablePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScrollablePictureBox.Image = Nothing
        Me.ScrollablePictureBox.Location = New System.Drawing.Point(14, 44)
        Me.ScrollablePictureBox.Name = "ScrollablePictureBox"
        Me.ScrollablePictureBox.ShowFullImage = False
        Me.ScrollablePictureBox.Size = New System.Drawing.Size(435, 603)
        Me.ScrollablePictureBox.TabIndex = 8
        '
        'VisualizzatoreImmaginiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(473, 669)
        Me.Controls.Add(Me.ScrollablePictureBox)
        Me.Controls.Add(Me.ButtonZoomOut)
        Me.Controls.Add(Me.ButtonZoomIn)
        Me.Controls.Add(Me.ButtonDimensOriginali)
        Me.Controls.Add(Me.buttonAdattaDimens)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "VisualizzatoreImmaginiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizzatore Immagini"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonZoomOut As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomIn As System.Windows.Forms.Button
    Friend WithEvents ButtonDimensOriginali As System.Windows.Forms.Button
    Friend WithEvents buttonAdattaDimens As System.Windows.Forms.Button
    Friend WithEvents ScrollablePictureBox As Tormeza.ScrollablePictureBox
End Class

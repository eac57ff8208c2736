<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnteprimaImmagine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnteprimaImmagine))
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.buttonElimina = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox
        '
        Me.PictureBox.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(127, 175)
        Me.PictureBox.TabIndex = 0
        Me.PictureBox.TabStop = False
        '
        'buttonElimina
        '
        Me.buttonElimina.FlatAppearance.BorderSize = 0
        Me.buttonElimina.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.buttonElimina.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.buttonElimina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buttonElimina.Image = CType(resources.GetObject("buttonElimina.Image"), System.Drawing.Image)
        Me.buttonElimina.Location = New System.Drawing.Point(108, 8)
        Me.buttonElimina.Name = "buttonElimina"
        Me.buttonElimina.Size = New System.Drawing.Size(27, 23)
        Me.buttonElimina.TabIndex = 1
        Me.buttonElimina.UseVisualStyleBackColor = True
        '
        'AnteprimaImmagine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.buttonElimina)
        Me.Controls.Add(Me.PictureBox)
        Me.Name = "AnteprimaImmagine"
        Me.Size = New System.Drawing.Size(140, 189)
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents buttonElimina As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class

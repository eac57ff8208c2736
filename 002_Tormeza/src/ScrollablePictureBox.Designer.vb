<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScrollablePictureBox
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
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.vsBar = New System.Windows.Forms.VScrollBar
        Me.hsBar = New System.Windows.Forms.HScrollBar
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox
        '
        Me.PictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(214, 255)
        Me.PictureBox.TabIndex = 0
        Me.PictureBox.TabStop = False
        '
        'vsBar
        '
        Me.vsBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.vsBar.Location = New System.Drawing.Point(197, 0)
        Me.vsBar.Name = "vsBar"
        Me.vsBar.Size = New System.Drawing.Size(17, 255)
        Me.vsBar.TabIndex = 1
        '
        'hsBar
        '
        Me.hsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.hsBar.Location = New System.Drawing.Point(0, 238)
        Me.hsBar.Name = "hsBar"
        Me.hsBar.Size = New System.Drawing.Size(197, 17)
        Me.hsBar.TabIndex = 2
        '
        'ScrollablePictureBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.hsBar)
        Me.Controls.Add(Me.vsBar)
        Me.Controls.Add(Me.PictureBox)
        Me.Name = "ScrollablePictureBox"
        Me.Size = New System.Drawing.Size(214, 255)
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents vsBar As System.Windows.Forms.VScrollBar
    Friend WithEvents hsBar As System.Windows.Forms.HScrollBar

End Class

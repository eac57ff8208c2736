''' <summary>
''' Shows a picture loaded from a file path beside a button, and gives callers the button, its
''' tooltip and visibility, and the picture box. Setting the path loads the file and stretches it to
''' fit the box. An empty or Nothing path clears the picture. The back color is copied to both child
''' controls.
''' </summary>
Public Class AnteprimaImmagine
    Dim imgPath As String = ""

    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            MyBase.BackColor = value
            Me.PictureBox.BackColor = value
            Me.buttonElimina.BackColor = value
        End Set
    End Property

    Public Property ButtonToolTip() As String
        Get
            Return Me.ToolTip.GetToolTip(Me.buttonElimina)
        End Get
        Set(ByVal value As String)
            Me.ToolTip.SetToolTip(Me.buttonElimina, value)
        End Set
    End Property
    Public Property ButtonVisible() As Boolean
        Get
            Return Me.buttonElimina.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.buttonElimina.Visible = value
        End Set
    End Property
    Public Property ImagePath() As String
        Get
            Return imgPath
        End Get
        Set(ByVal Value As String)
            ' The path is stored before loading, so ImagePath returns it even if loading the file
            ' throws.
            imgPath = Value
            If Not Value Is Nothing Then
                If Value.Length > 0 Then
                    ' The old image is kept until the new one is in place and only then disposed,
                    ' so the box never holds a disposed image. If loading fails, the old picture
                    ' stays.
                    Dim oldImage As Image = Me.PictureBox.Image
                    Me.PictureBox.Image = Image.FromFile(Value)
                    If oldImage IsNot Nothing Then
                        oldImage.Dispose()
                    End If
                    PictureBox.SizeMode = PictureBoxSizeMode.StretchImage
                Else
                    ' A Nothing path and an empty path end the same way: the current image is
                    ' disposed and the box is emptied.
                    If Me.PictureBox.Image IsNot Nothing Then
                        Me.PictureBox.Image.Dispose()
                    End If
                    Me.PictureBox.Image = Nothing
                End If
            Else
                If Me.PictureBox.Image IsNot Nothing Then
                    Me.PictureBox.Image.Dispose()
                End If
                Me.PictureBox.Image = Nothing

            End If
        End Set
    End Property

    Public ReadOnly Property Button() As Button
        Get
            Return buttonElimina
        End Get
    End Property

    Public ReadOnly Property Picture() As PictureBox
        Get
            Return PictureBox
        End Get
    End Property
End Class

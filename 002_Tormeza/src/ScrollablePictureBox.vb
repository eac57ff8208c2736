Imports System
Imports System.Windows.Forms
Imports System.Drawing

Public Class ScrollablePictureBox

    Dim img As Image

    ''' <summary>
    ''' Setting a new image sends the scroll position back to the top left.
    ''' </summary>
    Public Property Image() As Image
        Get
            Return img
        End Get
        Set(ByVal Value As Image)
            img = Value
            PictureBox.Image = Value
            updateScrollBars(True)
        End Set
    End Property

    ''' <summary>
    ''' True stretches the image to fit and hides both bars. False shows it at its real size and
    ''' lets it scroll.
    ''' </summary>
    Public Property ShowFullImage() As Boolean
        Get
            Return PictureBox.SizeMode = PictureBoxSizeMode.StretchImage
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                PictureBox.SizeMode = PictureBoxSizeMode.StretchImage
            Else
                PictureBox.SizeMode = PictureBoxSizeMode.Normal
            End If
            updateScrollBars(True)
        End Set
    End Property

    ''' <summary>
    ''' Resizing keeps the scroll offset unless it falls outside the new range.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        updateScrollBars(False)
    End Sub

    Private Sub hsBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsBar.Scroll
        Try
            DrawImage(-(e.NewValue), -(vsBar.Value))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub vsBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsBar.Scroll
        Try
            DrawImage(-(hsBar.Value), -(e.NewValue))
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' This does nothing when there is no image. The reachable range is the overflow in pixels: a
    ''' 1000-pixel-wide image in a 200-pixel box gives LargeChange 80 and Maximum 879, so the bar
    ''' reaches 800. When the image fits, Maximum is 0 and the bar is hidden. The bars are visible
    ''' only in Normal mode.
    ''' </summary>
    Private Sub updateScrollBars(ByVal reset As Boolean)
        If Not (img Is Nothing) Then

            ' Visibilità delle scrollbar 

            Dim visib As Boolean = (((Not (img Is Nothing)) And PictureBox.SizeMode = PictureBoxSizeMode.Normal))
            hsBar.Visible = visib And img.Width > PictureBox.Width
            vsBar.Visible = visib And img.Height > PictureBox.Height


            ' Max per i due Scrollbar
            Dim wMax, hMax As Integer
            If img Is Nothing Then
                wMax = 0
            Else
                wMax = img.Width
            End If
            If wMax - PictureBox.Width <= 0 Then
                hsBar.Maximum = 0
            Else
                hsBar.Maximum = wMax - PictureBox.Width
            End If

            hsBar.LargeChange = CInt(hsBar.Maximum / 10)

            If img Is Nothing Then
                hMax = 0
            Else
                hMax = img.Height
            End If
            If hMax - PictureBox.Height <= 0 Then
                vsBar.Maximum = 0
            Else
                vsBar.Maximum = hMax - PictureBox.Height
            End If
            vsBar.LargeChange = CInt(vsBar.Maximum / 10)

            ' se posizione corrente è incoerente, la ricondurre al minimo
            If hsBar.Value < hsBar.Minimum Or hsBar.Value > hsBar.Maximum Then
                hsBar.Value = hsBar.Minimum
            End If

            ' se posizione corrente è incoerente, la ricondurre al minimo
            If vsBar.Value < vsBar.Minimum Or vsBar.Value > vsBar.Maximum Then
                vsBar.Value = vsBar.Minimum
            End If

            hsBar.Maximum = hsBar.Maximum + Math.Max(hsBar.LargeChange - 1, 0)
            vsBar.Maximum = vsBar.Maximum + Math.Max(vsBar.LargeChange - 1, 0)

            ' resetta la posizione di scroll

            If reset Then
                hsBar.Value = hsBar.Minimum
                vsBar.Value = vsBar.Minimum
            End If
        End If
    End Sub

    ''' <summary>
    ''' startX and startY are the negated scroll offsets, so the image is drawn moved left and up by
    ''' the scrolled amount. The buffer covers only the visible area, which is the smaller of the
    ''' box and the image in each direction.
    ''' </summary>
    Private Sub DrawImage(ByVal startX As Integer, ByVal startY As Integer)
        If img Is Nothing Then
            Return
        End If

        ' usa la tecnica del doppio buffer in grafica per evitare sfarfallii

        Dim g As Graphics = PictureBox.CreateGraphics()
        Dim context As BufferedGraphicsContext = BufferedGraphicsManager.Current
        Dim bg As BufferedGraphics = context.Allocate(g, New Rectangle(0, 0, Math.Min(PictureBox.DisplayRectangle.Width, img.Width), _
                             Math.Min(PictureBox.DisplayRectangle.Height, img.Height)))

        Try
            Dim r As Rectangle = New Rectangle(startX, startY, img.Width, img.Height)
            ' DrawImageUnscaledAndClipped respects the Image's pixels in relation to the device's screen pixels
            bg.Graphics.DrawImageUnscaledAndClipped(img, r)

            ' Render draws the buffer to the screen
            bg.Render()
        Finally
            If Not (bg Is Nothing) Then
                bg.Dispose()
            End If
            g.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The picture box paints its image at the origin, so a repaint draws it again at the scroll
    ''' offset that the bars hold.
    ''' </summary>
    Private Sub PictureBox_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PictureBox.Paint
        If Not (img Is Nothing) And PictureBox.SizeMode = PictureBoxSizeMode.Normal Then
            e.Graphics.DrawImageUnscaledAndClipped(img, New Rectangle(-hsBar.Value, -vsBar.Value, img.Width, img.Height))
        End If
    End Sub

    ''' <summary>
    ''' Reading gives the inner picture box size, not the control's size, while setting resizes the
    ''' whole control.
    ''' </summary>
    Public Overloads Property Size() As Size
        Get
            Return PictureBox.Size
        End Get
        Set(ByVal Value As Size)
            Dim pSize As Size = New Size(Value.Width, Value.Height)
            MyBase.Size = pSize
        End Set
    End Property
End Class

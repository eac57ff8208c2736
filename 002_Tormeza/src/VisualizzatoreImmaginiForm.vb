''' <summary>
''' Shows one image file in a ScrollablePictureBox and lets the user fit it to the control, view it
''' at its own size, or zoom in and out in 10% steps. The image loaded in the constructor is kept
''' for the form's lifetime, and every zoomed bitmap is rescaled from it rather than from the
''' previous zoom, so repeated steps do not add rescaling loss. Each zoom replaces the shown bitmap
''' and disposes the previous one unless it is the original.
''' </summary>
Public Class VisualizzatoreImmaginiForm

    Dim imgPath As String
    ''' <summary>
    ''' Original image, source of every rescale. Image.FromFile keeps the file open while this
    ''' object exists.
    ''' </summary>
    Dim img As Image

    Public Sub New(ByVal path As String)
        imgPath = path
        img = System.Drawing.Image.FromFile(path)
        Me.InitializeComponent()
    End Sub

    Private Sub VisualizzatoreImmagini_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScrollablePictureBox.ShowFullImage = True
        ScrollablePictureBox.Image = img

    End Sub

    Private Sub buttonAdattaDimens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonAdattaDimens.Click
        ' Putting img back undoes any zoom before fitting it to the control.
        ScrollablePictureBox.Image = img
        ScrollablePictureBox.ShowFullImage = True
    End Sub

    Private Sub ButtonDimensOriginali_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDimensOriginali.Click
        ScrollablePictureBox.Image = img
        ScrollablePictureBox.ShowFullImage = False
    End Sub

    Private Sub ButtonZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZoomIn.Click

        Dim actImg As Image = ScrollablePictureBox.Image
        Dim width As Integer
        Dim height As Integer
        Dim newHeight As Integer
        Dim newWidth As Integer
        Dim backBmp As Bitmap
        Dim gr As Graphics
        ' The starting size is the control's size in fit mode, since that is what is on screen;
        ' otherwise it is the shown image's own size.
        If ScrollablePictureBox.showFullImage = True Then
            height = ScrollablePictureBox.Height
            width = ScrollablePictureBox.Width
        Else
            height = actImg.Height
            width = actImg.Width
        End If

        ' Each step adds a tenth, so 800 x 600 becomes 880 x 660.
        newHeight = Convert.ToInt32(height + (height / 10))
        newWidth = Convert.ToInt32(width + (width / 10))

        backBmp = New Bitmap(img, newWidth, newHeight)

        gr = System.Drawing.Graphics.FromImage(backBmp)
        gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        gr.Dispose()
        ScrollablePictureBox.ShowFullImage = False
        ScrollablePictureBox.Image = backBmp
        ' Zoom bitmaps are created here, so the old one is disposed; img is spared because every
        ' later zoom still needs it.
        If actImg IsNot Nothing AndAlso actImg IsNot img Then actImg.Dispose()
    End Sub

    Private Sub ButtonZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZoomOut.Click

        Dim actImg As Image = ScrollablePictureBox.Image
        Dim width As Integer
        Dim height As Integer
        Dim newHeight As Integer
        Dim newWidth As Integer
        Dim backBmp As Bitmap
        Dim gr As Graphics
        If ScrollablePictureBox.showFullImage = True Then
            height = ScrollablePictureBox.Height
            width = ScrollablePictureBox.Width
        Else
            height = actImg.Height
            width = actImg.Width
        End If

        ' Each step removes a tenth, so 800 x 600 becomes 720 x 540.
        newHeight = Convert.ToInt32(height - (height / 10))
        newWidth = Convert.ToInt32(width - (width / 10))

        backBmp = New Bitmap(img, newWidth, newHeight)

        gr = System.Drawing.Graphics.FromImage(backBmp)
        gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        gr.Dispose()
        ScrollablePictureBox.ShowFullImage = False
        ScrollablePictureBox.Image = backBmp
        If actImg IsNot Nothing AndAlso actImg IsNot img Then actImg.Dispose()

    End Sub

End Class

Imports System.Drawing.Drawing2D
''' <summary>
''' Overlay that paints nothing but still takes mouse input, used to lock a field.
''' </summary>
Public Class TransparentPanel : Inherits Panel

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim lparams As Windows.Forms.CreateParams = MyBase.CreateParams
            ' WS_EX_TRANSPARENT paints siblings beneath first, so the covered control stays
            ' visible.
            lparams.ExStyle = lparams.ExStyle Or &H20 'WS_EX_TRANSPARENT
            Return lparams
        End Get
    End Property

    ''' <summary>
    ''' Left empty so no background hides the control underneath.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim fillBrush As SolidBrush = New SolidBrush(Color.Transparent)
        e.Graphics.FillRectangle(fillBrush, New Rectangle(0, 0, Me.Width, Me.Height))
    End Sub
End Class

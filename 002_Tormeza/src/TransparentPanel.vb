Imports System.Drawing.Drawing2D
''' <summary>
''' Overlay that paints nothing but still takes mouse input, used to lock a field.
''' </summary>
Public Class TransparentPanel : Inherits Panel

    Private Shared ReadOnly SottoMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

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

    ''' <summary>
    ''' Where WS_EX_TRANSPARENT is ignored (Mono), the panel draws what lies beneath it: its parent,
    ''' then each sibling it covers but other panels, since DrawToBitmap leaves a control's children
    ''' out there.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If SottoMono AndAlso Parent IsNot Nothing Then
            For Each c As Control In {Parent}.Concat(Parent.Controls.Cast(Of Control)().Reverse().Where(Function(s) Not TypeOf s Is TransparentPanel AndAlso s.Visible AndAlso s.Bounds.IntersectsWith(Bounds)))
                Using bmp As New Bitmap(Math.Max(1, c.Width), Math.Max(1, c.Height))
                    c.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                    e.Graphics.DrawImage(bmp, If(c Is Parent, Point.Empty, c.Location) - New Size(Location))
                End Using
            Next
        End If
        Using fillBrush As SolidBrush = New SolidBrush(Color.Transparent)
            e.Graphics.FillRectangle(fillBrush, New Rectangle(0, 0, Me.Width, Me.Height))
        End Using
    End Sub

    ''' <summary>
    ''' There the panel is painted again whenever its parent or a sibling but another panel is, so a
    ''' field written while locked shows its new text.
    ''' </summary>
    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        If SottoMono AndAlso Parent IsNot Nothing Then
            For Each c As Control In {Parent}.Concat(Parent.Controls.Cast(Of Control)().Where(Function(s) Not TypeOf s Is TransparentPanel))
                RemoveHandler c.Invalidated, AddressOf Ridisegna
                AddHandler c.Invalidated, AddressOf Ridisegna
            Next
        End If
    End Sub

    ''' <summary>
    ''' A panel taken off its field (enabling clears it) unhooks itself instead of painting again.
    ''' </summary>
    Private Sub Ridisegna(ByVal sender As Object, ByVal e As InvalidateEventArgs)
        If Parent Is Nothing Then RemoveHandler CType(sender, Control).Invalidated, AddressOf Ridisegna Else Me.Invalidate()
    End Sub
End Class

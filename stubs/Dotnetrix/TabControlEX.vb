' Stand-in for Dotnetrix TabControlEX / TabPageEX (a third-party tab control that can't be had here):
' a TabControl that draws its own tab headers, in TabColor, the selected one in SelectedTabFontStyle
' and a disabled page greyed; a disabled page can't be selected. Appearance, UseVisualStyles and
' FlatBorderColor are kept as set.
Namespace Dotnetrix.Controls

    Public Enum TabAppearanceEX
        Normal
        Bevel
        Flat
    End Enum

    Public Class TabControlEX
        Inherits TabControl

        Public Shadows Property Appearance As TabAppearanceEX
        Public Property UseVisualStyles As Boolean = True
        Public Property FlatBorderColor As Color = SystemColors.ControlDark
        Public Property TabColor As Color = SystemColors.Control
        Public Property SelectedTabFontStyle As FontStyle = FontStyle.Regular

        Public Sub New()
            Me.DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Dim page = Me.TabPages(e.Index)
            Dim back = If(Me.TabColor.A = 0, SystemColors.Control, Me.TabColor)
            Using brush As New SolidBrush(back)
                e.Graphics.FillRectangle(brush, e.Bounds)
            End Using
            Dim style = If(e.Index = Me.SelectedIndex, Me.SelectedTabFontStyle, Me.Font.Style)
            Using f As New Font(Me.Font, style)
                TextRenderer.DrawText(e.Graphics, page.Text, f, e.Bounds, If(page.Enabled, SystemColors.ControlText, SystemColors.GrayText),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            End Using
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            If e.TabPage IsNot Nothing AndAlso Not e.TabPage.Enabled Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

    End Class

    Public Class TabPageEX
        Inherits TabPage

        ''' <summary>The header shows the page's state, so it is redrawn when the page is enabled or disabled.</summary>
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Me.Parent IsNot Nothing Then Me.Parent.Invalidate()
        End Sub

    End Class

End Namespace

''' <summary>
''' ComboBox disegnata dal codice: ogni voce è un quadratino del suo colore seguito dal testo.
''' Le voci sono ColorInfo; una voce senza colore (Color.Empty) mostra solo il testo.
''' </summary>
Public Class ColorPicker
    Inherits System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Voce della ColorPicker: testo e colore
    ''' </summary>
    Public Class ColorInfo

        Private testo As String
        Private colore As Color

        Public Sub New(ByVal text As String, ByVal color As Color)
            Me.testo = text
            Me.colore = color
        End Sub

        Public ReadOnly Property Text() As String
            Get
                Return Me.testo
            End Get
        End Property

        Public ReadOnly Property Color() As Color
            Get
                Return Me.colore
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Me.testo
        End Function

    End Class

    Public Sub New()
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub

    ''' <summary>
    ''' Disegna la voce: sfondo, quadratino del colore e testo
    ''' </summary>
    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()

        If e.Index >= 0 AndAlso e.Index < Me.Items.Count Then
            Dim voce As Object = Me.Items(e.Index)
            Dim testo As String = Convert.ToString(voce)
            Dim x As Integer = e.Bounds.Left + 2
            Dim info As ColorInfo = TryCast(voce, ColorInfo)

            If info IsNot Nothing AndAlso Not info.Color.IsEmpty Then
                Dim lato As Integer = e.Bounds.Height - 4
                Dim quadrato As New Rectangle(x, e.Bounds.Top + 2, lato * 2, lato)
                Using pennello As New SolidBrush(info.Color)
                    e.Graphics.FillRectangle(pennello, quadrato)
                End Using
                e.Graphics.DrawRectangle(Pens.Black, quadrato)
                x = quadrato.Right + 4
            End If

            Dim colTesto As Color = e.ForeColor
            If Not Me.Enabled Then colTesto = SystemColors.GrayText
            TextRenderer.DrawText(e.Graphics, testo, e.Font, New Point(x, e.Bounds.Top + 1), colTesto)
        End If

        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub

End Class

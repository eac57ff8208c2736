' Stand-in for the Infragistics base types (Infragistics.Win, a commercial control suite that can't be
' had here): the appearance object the ribbon tools carry and the three-state boolean of its settings.
' A change of Image is reported so that the ribbon redraws the buttons that show it.
Namespace Infragistics.Win

    Public Class Appearance

        Private img As Object

        Friend Event Changed As EventHandler

        Public Property Image As Object
            Get
                Return Me.img
            End Get
            Set(value As Object)
                Me.img = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

    End Class

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

End Namespace

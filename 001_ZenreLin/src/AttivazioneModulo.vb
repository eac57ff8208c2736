''' <summary>
''' Holds one module's index and license text; the index is exposed as a String but kept in an
''' Integer field, so a non-numeric value fails when assigned.
''' </summary>
Public Class AttivazioneModulo

    Private index As Integer
    Private lic As String

    Public Property IndiceModulo() As String
        Get
            Return index
        End Get
        Set(ByVal value As String)
            index = value
        End Set
    End Property

    Public Property LicenzaModulo() As String
        Get
            Return lic
        End Get
        Set(ByVal value As String)
            lic = value
        End Set
    End Property

End Class

' Stand-in for the USB pen drive that carries the licence key (a device that can't be had here).
' The key's ID is read from the environment variable TORMEZA_PENDRIVE_ID; with none set (or an
' empty one) no key is present. The ID only names the key: a module still needs its own licence.
Namespace UsbKey

    Public NotInheritable Class ChiaveUsb

        Public Const VariabileID As String = "TORMEZA_PENDRIVE_ID"

        Private Sub New()
        End Sub

        ''' <summary>
        ''' True when a key is connected, i.e. when the variable holds an ID.
        ''' </summary>
        Public Shared Function Presente() As Boolean
            Return ID().Length > 0
        End Function

        ''' <summary>
        ''' The ID of the connected key, or "" when no key is present.
        ''' </summary>
        Public Shared Function ID() As String
            Dim valore As String = Environment.GetEnvironmentVariable(VariabileID)
            If valore Is Nothing Then Return ""
            Return valore.Trim()
        End Function

    End Class

End Namespace

''' <summary>
''' Turns a date into a quoted short-date literal for SQL text, or returns null for the default Date
''' value.
''' </summary>
Public Class ConvertiData

    Public Shared Function InserimentoDB(ByVal data As Date) As String
        If data <> Nothing Then
            Return "'" & data.ToShortDateString & "'"
        Else
            Return "null"
        End If
    End Function

End Class

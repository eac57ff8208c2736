''' <summary>
''' Maps entity codes to descriptions through two semicolon-separated settings, EntityCod and
''' EntiDescription, matched by position, and builds data folder paths from a description.
''' </summary>
Public Class EntityDescription

    Public Shared Function GetDescription(ByVal codEnt As String)
        Dim result As String = ""

        Dim entiCod As String = My.Settings.EntityCod
        Dim entiDescription As String = My.Settings.EntiDescription
        entiCod = entiCod.Trim()
        If entiCod.EndsWith(";") Then
            entiCod = entiCod.Substring(0, entiCod.Length - 1)
        End If

        entiDescription = entiDescription.Trim()
        If entiDescription.EndsWith(";") Then
            entiDescription = entiDescription.Substring(0, entiDescription.Length - 1)
        End If

        ' Example: "A;B;" and "Alfa;Beta;" lose their trailing semicolon and split into {A,B} and
        ' {Alfa,Beta}, so code B gives Beta.
        Dim separatore() As String = entiCod.Split(";")
        Dim separatore2() As String = entiDescription.Split(";")

        ' A code with no match, or a description list shorter than the code list, ends in the
        ' Catch and gives an empty string.
        Try
            For i As Integer = 0 To separatore.Length
                If separatore(i) = codEnt Then
                    result = separatore2(i)
                    Exit Try
                End If
            Next
        Catch ex As Exception
            result = ""
        End Try

        Return result

    End Function

    Public Shared Function Descriptions() As String()
        Dim entiDescription As String = My.Settings.EntiDescription
        entiDescription = entiDescription.Trim()
        If entiDescription.EndsWith(";") Then
            entiDescription = entiDescription.Substring(0, entiDescription.Length - 1)
        End If

        ' An empty setting splits into one empty element.
        Dim separatore2() As String = entiDescription.Split(";")

        Return separatore2
    End Function

    Public Shared Function GetDirectory(ByVal dataPath As String, ByVal entityType As String, ByVal entityCode As String) As String
        Dim result As String = dataPath
        ' The folder name always comes from the description for code A, whatever entity is passed.
        Dim strSearch As String = EntityDescription.GetDescription("A")

        'Gli enti, le contribuzioni e le eccedenze sono conservate su di un altra unità logica.
        result &= "\" & strSearch & "\" & entityCode & "\"
        Return result
    End Function

End Class

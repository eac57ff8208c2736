''' <summary>
''' Turns a date into a dash-grouped letter code and back, keyed by a user number given to the
''' constructor. Cripta offsets the date digits by a fixed constant and the user key, multiplies by
''' the two-digit year, spells the digits through two letter alphabets and appends the year through
''' a third. Decripta looks the letters up again and reverses the arithmetic, so both sides need the
''' same user key for a code to decode.
''' </summary>
Public Class LicenzaTemporanea

    ''' <summary>
    ''' key1 and key2 each map digit n to the character at index n.
    ''' </summary>
    Private key1 As String = "C0N1T2R8F9"
    Private key2 As String = "J5K6W7X3Z4"
    Private key3 As String = "AEIOUHCNT"
    Private pIVA As Long = 6990620723
    Private userKey As Long = 0


    Public Sub New(ByVal userKey As Integer)

        ' The user key becomes five digits written twice: 123456 gives 1234512345, 42 is
        ' left-padded with 1s to 11142 and gives 1114211142, and 10138 gives 1013810138.
        If userKey.ToString.Length > 5 Then
            Me.userKey = userKey.ToString.Substring(0, 5) & userKey.ToString.Substring(0, 5)
        ElseIf userKey.ToString.Length < 5 Then
            Me.userKey = userKey.ToString.PadLeft(5, "1") & userKey.ToString.PadLeft(5, "1")
        Else
            Me.userKey = userKey & userKey
        End If

    End Sub

    Public Function Cripta(ByVal data As Date) As String

        Dim d As Long = 0
        Dim s As String
        Dim t As Integer = 0

        ' For 15 March 2024 this gives "15032024"; "yyy" still yields the full four-digit year.
        s = Format(data, "ddMMyyy")

        d = Integer.Parse(s) + Me.pIVA
        d = d - Me.userKey

        ' t is the last two digits of the year, 24 in that example; the product is then padded to
        ' 12 digits.
        t = Integer.Parse(data.Year.ToString.Substring(2, 2))
        d = d * t

        s = d.ToString.PadLeft(12, "0")
        Dim result1 As String = ""
        For i As Integer = 0 To s.Length - 1
            result1 = result1 & Me.key1.Chars(Integer.Parse(s.Chars(i)))
        Next
        For i As Integer = 0 To s.Length - 1
            result1 = result1 & Me.key2.Chars(Integer.Parse(s.Chars(i)))
        Next
        ' Questo serve ad aggiungere il trattino ogni quattro caratteri
        Dim result2 As String = ""
        ' The 24 letters from the two passes become six four-letter groups, each followed by a
        ' dash, and the two year letters follow the last dash.
        For i As Integer = 0 To result1.Length - 1 Step 4
            result2 += result1.Substring(i, 4) & "-"
        Next
        result1 = result2

        ' Anno
        s = Format(t, "00")
        For i As Integer = 0 To s.Length - 1
            result1 = result1 & Me.key3.Chars(Integer.Parse(s.Chars(i)))
        Next

        Return result1

    End Function

    Public Function Decripta(ByVal code As String) As Date
        ' Only the first 12 letters (the key1 spelling) and the last two (the year) are read; the
        ' key2 half is ignored.
        code = code.Replace("-", "")
        Dim arrKey As String = ""
        Dim encoded As Long
        Dim data As String
        Dim result As Date
        Dim year As Integer
        Dim subC As String
        Dim dateC As String
        Try
            '
            ' Anno
            '
            subC = code.Substring(code.Length - 2, 2)
            year = 0
            Dim fnd As Boolean
            Dim k As Integer
            For i As Integer = 0 To subC.Length - 1
                fnd = False
                k = 0
                ' Linear search for the letter in key3, whose index is the decoded digit; any
                ' letter not found makes the whole code invalid and returns Date.MinValue.
                Do While Not fnd And k <= key3.Length - 1
                    If subC.Chars(i) = Me.key3.Chars(k) Then
                        fnd = True
                    Else
                        k = k + 1
                    End If
                Loop
                If fnd Then
                    arrKey = arrKey & k
                Else
                    Return Date.MinValue
                End If
            Next
            year = Integer.Parse(arrKey)

            '
            ' data
            '
            dateC = code.Substring(0, 12)
            encoded = 0
            arrKey = ""
            For i As Integer = 0 To dateC.Length - 1
                fnd = False
                k = 0
                Do While Not fnd And k <= key1.Length - 1
                    If dateC.Chars(i) = Me.key1.Chars(k) Then
                        fnd = True
                    Else
                        k = k + 1
                    End If
                Loop
                If fnd Then
                    arrKey = arrKey & k
                Else
                    Return Date.MinValue
                End If
            Next
            encoded = Long.Parse(arrKey)

            ' Reverses Cripta's steps in opposite order: divide by the year, add back the user
            ' key, subtract the constant, leaving the ddMMyyyy digits.
            encoded = encoded / year
            encoded = encoded + Me.userKey
            encoded = encoded - Me.pIVA

            data = encoded.ToString.PadLeft(8, "0")

            ' Day, month and year are read from positions 0, 2 and 4; an impossible date throws,
            ' and like any other error yields Date.MinValue.
            result = New Date(data.Substring(4, 4), data.Substring(2, 2), data.Substring(0, 2))

            Return result

        Catch ex As Exception
            Return Date.MinValue
        End Try

    End Function

End Class

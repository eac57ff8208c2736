Imports System.Security.Cryptography
Imports System.Text
Public Class Serial

    Public Shared Function GenerateSerial(ByVal startText As String) As String

        Return Md5Encrypt(startText)

    End Function

    Public Shared Function GenerateActivationCode(ByVal serial As String, ByVal indice As Integer) As String

        ' Dashes are stripped, so a serial typed with or without them gives the same code. For
        ' indice 3, the hashed text is the serial's 32 hex digits followed by -3.
        Return Md5Encrypt(serial.Replace("-", "") & "-" & indice)

    End Function

    Public Shared Function Validate(ByVal serial As String, ByVal indice As Integer, ByVal activationCode As String) As Boolean

        Dim control As String = GenerateActivationCode(serial, indice)
        ' Case is ignored because Md5Encrypt returns upper case, but dashes must still match
        ' exactly.
        Dim C = StringComparer.OrdinalIgnoreCase
        Dim ris = C.Compare(control, activationCode)
        If 0 = ris Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Shared Function Md5Encrypt(ByVal input As String) As String
        Dim b As Byte() = New UnicodeEncoding().GetBytes(input)
        Dim hashedValue As Byte() = New MD5CryptoServiceProvider().ComputeHash(b)

        Dim sb As StringBuilder = New StringBuilder()
        ' MD5 gives 16 bytes, so n runs from 0 to 14 in steps of 2. That makes eight groups of
        ' four hex digits, with a dash after each group except the last, 39 characters in all.
        For n As Integer = 0 To hashedValue.Length - 1 Step 2
            sb.Append(hashedValue(n).ToString("x2") & hashedValue(n + 1).ToString("x2"))
            If (n < hashedValue.Length - 2) Then
                sb.Append("-")
            End If
        Next
        Return sb.ToString().ToUpper()
    End Function
End Class

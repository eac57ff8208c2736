Imports System
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts text into a dash-grouped, uppercase hex string with AES, and turns such a string back
''' into text. The constructor derives the key and IV once, so one instance can encrypt and decrypt
''' repeatedly. Cripta turns the text into UTF-16 bytes, passes them through Encrypt and formats the
''' result as hex. Decripta strips the dashes, parses the hex with HexStringToByteArray, runs
''' Decrypt and decodes the bytes as UTF-16. Encrypt and Decrypt catch every exception and return
''' Nothing instead.
''' </summary>
Public Class AES

    Dim passPhrase As String = "PASSPHRASE_PLACEHOLDER"
    Dim Key As Byte()
    Dim CryptoEngine As New AesManaged
    Dim IV As Byte()


    ''' <summary>
    ''' MD5 always yields 16 bytes, so Key is a 128-bit AES key. IV points at the same 16-byte
    ''' array, which matches the AES block size.
    ''' </summary>
    Sub New()
        Dim objMD5CryptoService As New MD5CryptoServiceProvider
        'we use the MD5 hash for generating our key
        Key = objMD5CryptoService.ComputeHash(System.Text.Encoding.ASCII.GetBytes(passPhrase))
        'initialization vector is also equal to the key
        IV = Key
    End Sub

    ''' <summary>
    ''' Data is written through a CryptoStream into memory. FlushFinalBlock adds the padding and
    ''' writes the last block, so with AesManaged's default PKCS7 padding the output is the next
    ''' multiple of 16 above the input length: 10 bytes give 16, and 16 bytes give 32.
    ''' </summary>
    Private Function Encrypt(ByVal Data As Byte()) As Byte()
        Try
            Dim msEncrypted As New IO.MemoryStream
            Dim objICryptoTransform As ICryptoTransform = CryptoEngine.CreateEncryptor(Key, IV)
            Dim objCryptoStream As New CryptoStream(msEncrypted, objICryptoTransform, Security.Cryptography.CryptoStreamMode.Write)

            With objCryptoStream
                .Write(Data, 0, Data.Length)
                .FlushFinalBlock()
            End With

            msEncrypted.Close()
            objCryptoStream.Close()

            ' MemoryStream.ToArray still returns the contents after the stream has been closed.
            Return msEncrypted.ToArray
        Catch generatedExceptionName As Exception
            Return Nothing
        End Try
    End Function

    Private Function Decrypt(ByVal Data As Byte()) As Byte()
        Try
            ' Padding only removes bytes, so the ciphertext length is an upper bound for the
            ' plaintext. ReDim Preserve then trims Result to the byte count that Read returned.
            Dim Result(Data.Length - 1) As Byte
            Dim objEncryptedMemoryStream As New IO.MemoryStream(Data)
            Dim objICryptoTransform As ICryptoTransform = CryptoEngine.CreateDecryptor(Key, IV)
            Dim objCryptoStream As New CryptoStream(objEncryptedMemoryStream, objICryptoTransform, Security.Cryptography.CryptoStreamMode.Read)

            ReDim Preserve Result(objCryptoStream.Read(Result, 0, Result.Length) - 1)

            objEncryptedMemoryStream.Close()
            objCryptoStream.Close()

            Return Result
        Catch generatedExceptionName As Exception
            Return Nothing
        End Try
    End Function

    Public Function Cripta(ByVal Input As String) As String
        Dim objUnicodeEncoding As New UnicodeEncoding()
        ' UnicodeEncoding is UTF-16 little-endian, two bytes per character, so "AB" becomes 4
        ' bytes and encrypts to 16.
        Dim bytResult As Byte() = objUnicodeEncoding.GetBytes(Input)

        bytResult = Encrypt(bytResult)

        'make a string from our encrypted bytes so they can be parsed
        Dim strBuilder As New StringBuilder

        ' Bytes are taken in pairs, so each group holds four hex digits. With 16 bytes, i runs 0
        ' to 14, giving 8 groups and 7 dashes.
        For i As Integer = 0 To bytResult.Length - 1 Step 2
            strBuilder.Append(bytResult(i).ToString("x2") & bytResult(i + 1).ToString("x2"))
            If i < bytResult.Length - 2 Then strBuilder.Append("-")
        Next

        Return strBuilder.ToString.ToUpper()

    End Function

    Public Function Decripta(ByVal input As String) As String
        'parse input string to bytes for decryption
        input = input.Replace("-", "")

        'fill byte array with input string for decrypting
        Dim inputAsBytes As Byte() = HexStringToByteArray(input)

        ' Dashes were removed beforehand so that the parser sees only consecutive digit pairs.
        inputAsBytes = Decrypt(inputAsBytes)

        Dim objUnicode As New UnicodeEncoding()
        Dim chrReturnVal() As Char = objUnicode.GetChars(inputAsBytes)

        'and make a string of our original text
        Dim tmpString As New String(chrReturnVal)
        Return tmpString

    End Function

    ''' <summary>
    ''' Each two-character slice is parsed in base 16, so "1A2B" becomes {&amp;H1A, &amp;H2B}. The
    ''' array size of inputLength / 2 assumes an even number of digits.
    ''' </summary>
    Private Function HexStringToByteArray(ByVal HexInput As String) As Byte()
        Dim inputLength As Integer = HexInput.Length
        Dim tmpByte As Byte() = New Byte(CInt(inputLength / 2 - 1)) {}

        For i As Integer = 0 To inputLength - 1 Step 2
            tmpByte(CInt(i / 2)) = Convert.ToByte(HexInput.Substring(i, 2), 16)
        Next
        Return tmpByte

    End Function


End Class

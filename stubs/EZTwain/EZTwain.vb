' Stand-in for the EZTwain scanner library (a TWAIN device that can't be had here). Its "scanner" is
' the folder named by the environment variable TORMEZA_SCANNER_DIR: one source named after the folder,
' whose pages are the image files in it (sorted by name). With no folder set, or no images in it, there
' is no source and OpenSource fails. AcquireToFilename copies the next page to the caller's path,
' converted with System.Drawing when the path's extension names another image format.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

Public Enum BufferType
    BW
    GRAY
    COLOR
End Enum

Public NotInheritable Class EZTwain

    Private Const VariabileCartella As String = "TORMEZA_SCANNER_DIR"

    Private Shared ReadOnly estensioni As String() = {".bmp", ".png", ".jpg", ".jpeg", ".gif", ".tif", ".tiff"}
    Private Shared elencoSorgenti As String
    Private Shared pagine As New Queue(Of String)
    Private Shared aperta As Boolean
    Private Shared daTrasferire As Integer = -1
    Private Shared codiceErrore As Integer
    Private Shared testoErrore As String = ""
    Private Shared titolo As String = ""

    Private Sub New()
    End Sub

    Private Shared Function Cartella() As String
        Dim d = Environment.GetEnvironmentVariable(VariabileCartella)
        If String.IsNullOrEmpty(d) OrElse Not Directory.Exists(d) Then Return Nothing
        Return d
    End Function

    Private Shared Function Immagini(dir As String) As List(Of String)
        Dim files As New List(Of String)(Array.FindAll(Directory.GetFiles(dir), Function(f) Array.IndexOf(estensioni, Path.GetExtension(f).ToLowerInvariant()) >= 0))
        files.Sort(StringComparer.OrdinalIgnoreCase)
        Return files
    End Function

    ''' <summary>The only source's name, or Nothing when there is no folder or no image in it.</summary>
    Private Shared Function Sorgente() As String
        Dim d = Cartella()
        If d Is Nothing OrElse Immagini(d).Count = 0 Then Return Nothing
        Return New DirectoryInfo(d).Name
    End Function

    Private Shared Sub Errore(codice As Integer, testo As String)
        codiceErrore = codice
        testoErrore = testo
    End Sub

    Public Shared Sub SetVendorKey(vendor As String, key As Integer)
    End Sub

    Public Shared Sub SetAppTitle(title As String)
        titolo = title
    End Sub

    Public Shared Function GetSourceList() As Boolean
        elencoSorgenti = Sorgente()
        Return elencoSorgenti IsNot Nothing
    End Function

    Public Shared Function GetNextSourceName(name As StringBuilder) As Boolean
        name.Length = 0
        If elencoSorgenti Is Nothing Then Return False
        name.Append(elencoSorgenti)
        elencoSorgenti = Nothing
        Return True
    End Function

    Public Shared Function GetDefaultSourceName(name As StringBuilder) As Boolean
        name.Length = 0
        Dim s = Sorgente()
        If s IsNot Nothing Then name.Append(s)
        Return s IsNot Nothing
    End Function

    ' A folder of files has no user interface, duplex unit, feeder, paper size or colour mode to set.
    Public Shared Sub SetHideUI(hide As Boolean)
    End Sub

    Public Shared Sub SetFileAppendFlag(append As Boolean)
    End Sub

    Public Shared Sub EnableDuplex(enable As Boolean)
    End Sub

    Public Shared Sub SetAutoScan(enable As Boolean)
    End Sub

    Public Shared Sub SetMultiTransfer(enable As Boolean)
    End Sub

    Public Shared Sub SetPaperSize(size As Integer)
    End Sub

    Public Shared Sub SetPixelType(type As BufferType)
    End Sub

    ''' <summary>-1 transfers every page.</summary>
    Public Shared Sub SetXferCount(count As Integer)
        daTrasferire = count
    End Sub

    Public Shared Function OpenSource(name As Object) As Boolean
        codiceErrore = 0
        testoErrore = ""
        Dim s = Sorgente()
        If s Is Nothing OrElse (name IsNot Nothing AndAlso CStr(name) <> "" AndAlso CStr(name) <> s) Then
            Errore(1, "Sorgente non disponibile: " & If(name, "").ToString())
            Return False
        End If
        pagine = New Queue(Of String)(Immagini(Cartella()))
        daTrasferire = -1
        aperta = True
        Return True
    End Function

    ''' <summary>Writes the next page to filePath; 0 when done, non-zero when no page is left or it can't be written.</summary>
    Public Shared Function AcquireToFilename(hwnd As IntPtr, filePath As String) As Integer
        If Not aperta OrElse IsDone() Then
            Errore(2, "Nessuna pagina da acquisire.")
            Return 2
        End If
        Dim origine = pagine.Dequeue()
        Try
            Dim fmt = Formato(Path.GetExtension(filePath))
            If fmt Is Nothing OrElse fmt.Equals(Formato(Path.GetExtension(origine))) Then
                File.Copy(origine, filePath, True)
            Else
                Using img = Image.FromFile(origine)
                    img.Save(filePath, fmt)
                End Using
            End If
        Catch ex As Exception
            Errore(3, ex.Message)
            Return 3
        End Try
        If daTrasferire > 0 Then daTrasferire -= 1
        Return 0
    End Function

    Private Shared Function Formato(ext As String) As ImageFormat
        Select Case ext.ToLowerInvariant()
            Case ".bmp" : Return ImageFormat.Bmp
            Case ".png" : Return ImageFormat.Png
            Case ".jpg", ".jpeg" : Return ImageFormat.Jpeg
            Case ".gif" : Return ImageFormat.Gif
            Case ".tif", ".tiff" : Return ImageFormat.Tiff
        End Select
        Return Nothing
    End Function

    ''' <summary>True when the open source has no page left to transfer.</summary>
    Public Shared Function IsDone() As Boolean
        Return Not aperta OrElse pagine.Count = 0 OrElse daTrasferire = 0
    End Function

    Public Shared Sub CloseSource()
        aperta = False
        pagine.Clear()
    End Sub

    Public Shared Function LastErrorCode() As Integer
        Return codiceErrore
    End Function

    Public Shared Sub ReportLastError(message As String)
        MsgBox(message & vbCrLf & testoErrore, MsgBoxStyle.Exclamation, titolo)
    End Sub

End Class

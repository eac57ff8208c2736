' Stores documents as encrypted archives and gets them back. Open and Extract take a ';'-separated
' list of stored paths, re-root each under the current data folder with GetRealPath, and unpack
' each archive through Zipper into its own folder under the temp path. Open then launches the
' unpacked files, while Extract returns their paths. CreateFromFile encrypts a file as it is, and
' CreateFromScanner first builds or extends a PDF from scanned images.
Imports System.IO
Imports System.IO.Compression

Public Class AcquiredDocument

    Public Shared Extension As String = ".tech"

    Public Shared Sub Open(ByVal pathString As String)
        Dim lstPath As String() = pathString.Split(New Char() {";"c})
        ' The loop starts at Length - 2, so the piece after the last ';' is never used (it is
        ' empty when the list ends with ';'), and entries run from last to first. A missing file
        ' ends the whole call.
        For liIndex As Integer = lstPath.Length - 2 To 0 Step -1
            Dim file As String = lstPath(liIndex)
            file = GetRealPath(file)
            If Not System.IO.File.Exists(file) Then
                MsgBox("Impossibile trovare il file '" & file & "'", MsgBoxStyle.Exclamation) : Exit Sub
            End If
            If file.EndsWith(".tech") Then
                ' Each archive extracts to %TEMP%\Tormeza\<archive name>. The old folder is deleted
                ' first so stale files are not opened. A failed delete, such as a file still open,
                ' is ignored.
                Dim lDirectory As String = IO.Path.Combine(IO.Path.GetTempPath, "Tormeza")
                Dim lDirDest As String = IO.Path.Combine(lDirectory, IO.Path.GetFileName(file))
                If IO.Directory.Exists(lDirDest) Then
                    Try : IO.Directory.Delete(lDirDest, True) : Catch ex As Exception : End Try
                End If
                Zipper.DecompressEncrypt(file, lDirDest)
                Dim files As String() = IO.Directory.GetFiles(lDirDest)
                For Each sourceFile As String In files
                    ' The shell opens each unpacked file with its associated program; a failure is
                    ' shown and the next file is still tried.
                    Try : Process.Start(sourceFile) : Catch ex As Exception : MsgBox(ex.Message) : End Try
                Next
            Else
                Try : Process.Start(file) : Catch ex As Exception : MsgBox(ex.Message) : End Try
            End If
        Next
    End Sub

    Public Shared Sub CreateFromFile(ByVal source As String, ByVal dest As String)
        Zipper.CompressEncrypt(source, dest)
    End Sub

    Public Shared Sub CreateFromScanner(ByVal source As String, ByVal dest As String, ByVal imgList As List(Of String), ByVal append As Boolean)
        ' A new PDF, named like source but ending in .pdf, is built from imgList; after encryption
        ' into dest, it and the images are deleted.
        If Not append Then
            source = IO.Path.ChangeExtension(source, ".pdf")
            CreatePdf.Create(source, imgList)
            Zipper.CompressEncrypt(source, dest)
            IO.File.Delete(source)
            For Each li_file As String In imgList
                IO.File.Delete(IO.Path.GetFullPath(li_file))
            Next
        Else
            ' For an archive, the PDF to extend is the first file unpacked from it into the temp
            ' folder.
            If source.EndsWith(Extension) Then
                Dim lDirectory As String = IO.Path.Combine(IO.Path.GetTempPath, "Tormeza")
                Dim lDirDest As String = IO.Path.Combine(lDirectory, IO.Path.GetFileName(source))
                Zipper.DecompressEncrypt(source, lDirDest)
                source = IO.Directory.GetFiles(lDirDest)(0)
            End If
            CreatePdf.Append(source, imgList)
            Zipper.CompressEncrypt(source, dest)
            ' This deletes the working PDF, which is the unpacked copy for an archive and
            ' otherwise source itself, so only dest keeps the result.
            IO.File.Delete(source)
            For Each li_file As String In imgList
                IO.File.Delete(IO.Path.GetFullPath(li_file))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the part of a stored path from an entity description onward and puts it under
    ''' My.Settings.DataPath; when several descriptions occur, the last one in Descriptions() wins.
    ''' With a description "Docs", "C:\old\Docs\a.tech" becomes DataPath &amp; "\Docs\a.tech". No
    ''' match gives "", which File.Exists rejects, so callers report the file as missing.
    ''' </summary>
    Public Shared Function GetRealPath(ByVal docPath As String) As String
        Dim realSource As String = ""
        Dim lstDesc As String() = EntityDescription.Descriptions()
        For lIndex As Integer = 0 To lstDesc.Length - 1
            If docPath.Contains(lstDesc(lIndex)) Then realSource = lstDesc(lIndex)
        Next
        If realSource.Length > 0 Then
            Dim lstSeparator As String() = New String(0) {}
            lstSeparator(0) = realSource
            Dim lstPath As String() = docPath.Split(lstSeparator, StringSplitOptions.None)
            Return My.Settings.DataPath & IO.Path.DirectorySeparatorChar & realSource & lstPath(1)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Walks the list as Open does, but a missing file is reported and skipped, every entry is
    ''' unpacked whatever its extension, and the unpacked paths are collected instead of launched.
    ''' </summary>
    Public Shared Function Extract(ByVal pathString As String) As List(Of String)
        Dim lstFiles As New List(Of String)
        Dim lstPath As String() = pathString.Split(New Char() {";"c})
        For liIndex As Integer = lstPath.Length - 2 To 0 Step -1
            Dim file As String = lstPath(liIndex) : Dim ok As Boolean = True
            file = GetRealPath(file)
            If Not System.IO.File.Exists(file) Then
                MsgBox("Impossibile trovare il file '" & file & "'", MsgBoxStyle.Exclamation) : ok = False
            End If
            If ok Then
                Dim lDirectory As String = IO.Path.Combine(IO.Path.GetTempPath, "Tormeza")
                Dim lDirDest As String = IO.Path.Combine(lDirectory, IO.Path.GetFileName(file))
                If IO.Directory.Exists(lDirDest) Then
                    Try : IO.Directory.Delete(lDirDest, True) : Catch ex As Exception : End Try
                End If
                Zipper.DecompressEncrypt(file, lDirDest)
                Dim files As String() = IO.Directory.GetFiles(lDirDest)
                For Each sourceFile As String In files
                    If IO.File.Exists(sourceFile) Then
                        Try : lstFiles.Add(sourceFile) : Catch ex As Exception : MsgBox(ex.Message) : End Try
                    End If
                Next
            End If
        Next
        Return lstFiles
    End Function

End Class

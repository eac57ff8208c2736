Imports System.IO

''' <summary>
''' Copies templates from the "res" folder under the startup path into a "Tormeza" folder in the
''' user's temp path, unpacking ".dat" files as password-protected zip archives.
''' </summary>
Public Class InizializzaDocumento

	''' <summary>
	''' Removes every file and subfolder but keeps the "Tormeza" folder itself. Does nothing if the
	''' folder does not exist.
	''' </summary>
	Public Shared Sub SvuotaTemporanea()
        Dim pathTmp As String = Path.Combine(System.IO.Path.GetTempPath(), "Tormeza")

        If Directory.Exists(pathTmp) Then
            Dim tmpDir As DirectoryInfo = New DirectoryInfo(pathTmp)

            'PULISCO
            'Cancello tutti i file
            For Each currentFile As FileInfo In tmpDir.GetFiles()
                File.Delete(currentFile.FullName)
            Next

            'Cancello le sottodir
            For Each CurrentDir As DirectoryInfo In tmpDir.GetDirectories()
                Directory.Delete(CurrentDir.FullName, True)
            Next
        End If

	End Sub

	Public Shared Function Copia(ByVal docName As String) As String
        Return Copia(docName, -1)
    End Function

    ''' <summary>
    ''' A code above -1 adds "_code" to the name so copies of one template can exist side by side.
    ''' For example "Lettera.dat" with code 12 becomes "Lettera_12.doc". -1 adds no suffix.
    ''' </summary>
    Public Shared Function Copia(ByVal docName As String, ByVal code As Integer) As String
        Dim newName As String = ""

        'COSTRUISCO LE CARTELLE RELATIVE
        Dim tmpDir As String = Path.Combine(System.IO.Path.GetTempPath(), "Tormeza")

        If Not Directory.Exists(tmpDir) Then
            Directory.CreateDirectory(tmpDir)
        End If

        If Directory.Exists(tmpDir) Then
            ''***PREPARO LA STRINGA***
            Dim separatore1 As String() = {"\res\"}
            ' docName must contain "\res\", otherwise listaStringa(1) throws. Only the text after
            ' that marker is kept and rebased onto the startup folder.
            Dim listaStringa As String() = docName.Split(separatore1, StringSplitOptions.None)

            docName = Path.Combine(Application.StartupPath, "res\" & listaStringa(1))
            If File.Exists(docName) Then

                'SALVO L'ESTENSIONE ORIGINALE
                Dim ext As String = System.IO.Path.GetExtension(docName)

                'IMPOSTO IL NUOVO NOME
                newName = Path.GetFileNameWithoutExtension(docName)

                If code > -1 Then newName &= "_" & code

                ' The name always ends in ".doc" here. For a ".dat" source, Extract replaces it
                ' with the extension actually found in the archive.
                newName &= ".doc"

                'COSTRUISCO IL PERCORSO DI DESTINAZIONE
                Dim fullFileName As String = Path.Combine(tmpDir, newName)

                'CONTROLLO SE IL FILE è ENCRIPTATO. IN CASO POSITIVO LO ESTRAGGO
                'ALTRIMENTI LO COPIO
                If ext.Equals(".dat") Then
                    ' fullFileName is passed ByRef, so after extraction it may end in ".odt" or
                    ' ".pdf", and that path is what gets returned.
                    Extract(docName, fullFileName)
                Else
                    File.Copy(docName, fullFileName, True)
                End If

                newName = fullFileName

            Else
                MsgBox("Impossibile trovare il file: " & docName, MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Impossibile trovare la cartella temporanea, riavviare il software!", MsgBoxStyle.Exclamation)
        End If

        ' Returns "" when the template is missing.
        Return newName
    End Function

    Public Shared Function Esiste(ByVal docName As String) As Boolean

        'COSTRUISCO IL PERCORSO DI DESTINAZIONE
        Dim separatore1 As String() = {"\res\"}
        Dim listaStringa As String() = docName.Split(separatore1, StringSplitOptions.None)

        docName = Path.Combine(Application.StartupPath, "res\" & listaStringa(1))

        If File.Exists(docName) Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' destName is ByRef and is rewritten to the extracted file's path. The archive is expected to
    ''' hold a file named after the source with a ".doc", ".odt" or ".pdf" extension. Returns False
    ''' if any step throws.
    ''' </summary>
    Private Shared Function Extract(ByVal source As String, ByRef destName As String) As Boolean
        Dim result As Boolean = True

        Dim tmpDir As String = Path.Combine(System.IO.Path.GetTempPath(), "Tormeza")

        'CONTROLLO CHE IL FILE SORGENTE ESISTA
        If File.Exists(source) Then
            Dim zipExtractor As Ionic.Zip.ZipFile = ( _
              Ionic.Zip.ZipFile.Read(source))
            Try
                zipExtractor.Password = "ZIP_PASSWORD_PLACEHOLDER"
                zipExtractor.Encryption = Ionic.Zip.EncryptionAlgorithm.WinZipAes256

                For Each zipEntry As Ionic.Zip.ZipEntry In zipExtractor
                    ' extract each entry, overwriting an existing file of the same name
                    ' in the extraction directory, without prompting.
                    zipEntry.Extract(tmpDir, _
                      Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)

                    Dim tmpSource As String = Path.GetFileNameWithoutExtension(source)
                    Dim tmpDestName As String = Path.GetFileName(destName)
                    Dim ext As String = Path.GetExtension(tmpDestName)
                    Dim siExt As String = ""
                    ' ".doc" is checked before ".odt", and anything else is assumed to be ".pdf".
                    If File.Exists(Path.Combine(tmpDir, tmpSource & ".doc")) Then
                        siExt = ".doc"
                    ElseIf File.Exists(Path.Combine(tmpDir, tmpSource & ".odt")) Then
                        siExt = ".odt"
                    Else
                        siExt = ".pdf"
                    End If

                    Dim tmpName As String = tmpSource & siExt
                    tmpName = Path.Combine(tmpDir, tmpName)

                    tmpDestName = Path.Combine(tmpDir, tmpDestName)
                    tmpDestName = Path.ChangeExtension(tmpDestName, siExt)

                    ' An existing destination file is kept, and the freshly extracted file stays
                    ' under its archive name.
                    If Not File.Exists(tmpDestName) Then
                        File.Move(tmpName, tmpDestName)
                        File.Delete(tmpName)
                    End If

                    destName = tmpDestName

                Next
            Catch ex As Exception
                result = False
            End Try

            ' This runs after a caught failure too, so the archive file is released either way.
            zipExtractor.Dispose()
        End If

        Return result

    End Function

End Class

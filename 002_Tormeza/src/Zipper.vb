Imports System.IO

''' <summary>
''' Archivi cifrati ".tech" dei documenti acquisiti: un file compresso in un archivio zip con
''' password e cifratura WinZip AES-256, come i modelli letti da InizializzaDocumento.
''' </summary>
Public Class Zipper

    ''' <summary>
    ''' La stessa password dei modelli di InizializzaDocumento.Extract
    ''' </summary>
    Private Const ZipPassword As String = "ZIP_PASSWORD_PLACEHOLDER"

    ''' <summary>
    ''' Comprime e cifra sourceFile nell'archivio destArchive, conservandone il nome. Un archivio
    ''' già esistente viene sostituito.
    ''' </summary>
    ''' <param name="sourceFile">File da archiviare</param>
    ''' <param name="destArchive">Percorso dell'archivio da creare</param>
    Public Shared Sub CompressEncrypt(ByVal sourceFile As String, ByVal destArchive As String)
        Using zip As New Ionic.Zip.ZipFile()
            zip.Password = ZipPassword
            zip.Encryption = Ionic.Zip.EncryptionAlgorithm.WinZipAes256
            zip.AddFile(sourceFile, "")
            If File.Exists(destArchive) Then File.Delete(destArchive)
            zip.Save(destArchive)
        End Using
    End Sub

    ''' <summary>
    ''' Estrae i file dell'archivio nella cartella destDir, che viene creata se manca; i file
    ''' riprendono il loro nome originale e sostituiscono quelli già presenti.
    ''' </summary>
    ''' <param name="archive">Archivio da estrarre</param>
    ''' <param name="destDir">Cartella di destinazione</param>
    Public Shared Sub DecompressEncrypt(ByVal archive As String, ByVal destDir As String)
        Directory.CreateDirectory(destDir)
        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(archive)
            zip.Password = ZipPassword
            For Each zipEntry As Ionic.Zip.ZipEntry In zip
                zipEntry.Extract(destDir, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
            Next
        End Using
    End Sub

End Class

Imports System.Data.OleDb

Public Class AziendaDocumentiForm
    Private codAz As Integer
    Private opz As Opzioni
    Private dbCon As OleDbConnection

    ''' <summary>
    ''' Stays -1 until the constructor records the grid's designer width.
    ''' </summary>
    Private dgvDocumentiWidth As Integer = -1

    Public Sub New(ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.codAz = codAz
        Me.opz = opz
        Me.dbCon = dbCon

        InitializeComponent()

        ' Must follow InitializeComponent, since dgvDocumenti does not exist before it. This
        ' records the designer width that every later GridViewResizer call receives.
        dgvDocumentiWidth = dgvDocumenti.Size.Width

        ' Inserisce i documenti allegati all'azienda aperta al momento
        loadDocumenti()
    End Sub

    Private Sub loadDocumenti()
        ' Effettua il reload della lista dei documenti allegati all'azienda

        ' Pulisce la griglia
        dgvDocumenti.Rows.Clear()

        ' Carica i documenti allegati all'azienda
        Dim elencoDocumenti As List(Of DocumentoAllegato) = DocumentoAllegato.ListaDocumentiAllegati("A", codAz, dbCon)

        ' Li inserisce all'interno della griglia dei documenti allegati
        Dim x As Integer = 0
        ' x matches the index of the row just added because the grid was cleared above and
        ' AllowUserToAddRows is False, so there is no placeholder row.
        For Each d As DocumentoAllegato In elencoDocumenti
            dgvDocumenti.Rows.Add()
            dgvDocumenti.Rows(x).Cells("DocId").Value = d.Identificativo
            Dim doc As Documento = Documento.DettaglioDocumento(d.IdentificativoDocumento, dbCon)
            dgvDocumenti.Rows(x).Cells("DocDescr").Value = doc.Descrizione
            ' A Date left unset equals Nothing (DateTime.MinValue). Skipping it leaves the cell
            ' blank instead of showing the minimum date.
            If d.DataScadenza <> Nothing Then dgvDocumenti.Rows(x).Cells("DocScad").Value = d.DataScadenza
            dgvDocumenti.Rows(x).Cells("DocUbicaz").Value = d.Ubicazione
            dgvDocumenti.Rows(x).Cells("DocNote").Value = d.Note
            dgvDocumenti.Rows(x).Cells("DocFile").Value = d.Files

            x = x + 1
        Next

        ' Eventualmente abilita o disabilita i pulsanti per eliminazione o modifica del documento allegato
        If dgvDocumenti.RowCount > 0 Then
            buttonEliminaDoc.Enabled = True
            ButtonModDoc.Enabled = True
            ButtonSalva.Enabled = True
        Else
            buttonEliminaDoc.Enabled = False
            ButtonModDoc.Enabled = False
            ButtonSalva.Enabled = False
        End If

        ' Effettua il resize
        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
    End Sub

    Private Sub dgvDocumenti_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumenti.Resize
        ' Effettua il resize
        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
    End Sub

    Private Sub buttonAcquisisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAcquisisci.Click
        ' Metodo per l'associazione di un nuovo documento ad un'azienda
        Dim frm As New AcquisizioneDocumentiForm(My.Settings.DataPath, "A", codAz, opz, dbCon)
        ' ShowDialog blocks until the form closes, and the list is reloaded whatever the outcome.
        frm.Icon = Icon
        frm.ShowDialog()
        frm.Dispose()

        ' Effettua il reload dell'elenco dei documenti
        loadDocumenti()
    End Sub

    Private Sub buttonEliminaDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonEliminaDoc.Click
        ' Metodo per l'eliminazione di un documento dall'elenco dei documenti di un'azienda
        Dim risposta As Integer = MsgBox("Eliminare il documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If risposta = MsgBoxResult.Yes Then
            ' MultiSelect is False and SelectionMode is FullRowSelect, so exactly one row is
            ' selected.
            Dim indice As Integer = dgvDocumenti.SelectedCells(0).RowIndex
            ' Cells(0) is DocId only while DocId stays first in the designer's Columns.AddRange.
            Dim idDocAll As Integer = dgvDocumenti.Rows(indice).Cells(0).Value
            Dim document As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
            Dim doc As Documento = Documento.DettaglioDocumento(document.IdentificativoDocumento, dbCon)
            ' Effettua la cancellazione dal database
            If DocumentoAllegato.EliminaDocumentoAllegato(idDocAll, dbCon) Then
                loadDocumenti()
            End If
        End If
    End Sub

    Private Sub ButtonModDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModDoc.Click
        ' Richiama la finestra di modifica del documento allegato selezionato
        Dim indice As Integer = dgvDocumenti.SelectedCells(0).RowIndex
        Dim idDocAll As Integer = dgvDocumenti.Rows(indice).Cells("DocId").Value
        Dim document As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
        Dim frm As New DatiDocumentoAllegatoForm(document, opz, dbCon)
        frm.Icon = Icon
        frm.ShowDialog()
        ' Effettua il reload del dataGridView
        If frm.OperazioneConfermata Then loadDocumenti()
        frm.Dispose()
    End Sub

    Private Sub dgvDocumenti_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDocumenti.CellMouseDoubleClick
        ' Legge il file associato al documento ed apre il documento tramite il programma predefinito disponibile per il tipo di file
        If e.RowIndex >= 0 Then
            Dim idDocAll As Integer = dgvDocumenti.Rows(e.RowIndex).Cells("DocId").Value
            Dim document As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
            Dim doc As Documento = Documento.DettaglioDocumento(document.IdentificativoDocumento, dbCon)
            ' Nel caso di documento protetto, chiede la password
            If doc.Protetto Then
                Dim pwdForm As New ControlloPasswordForm(opz)
                pwdForm.Icon = Icon
                pwdForm.ShowDialog()
                Dim pwd As String = pwdForm.Password
                pwdForm.Dispose()
                ' A wrong password exits before the file is opened.
                If Not pwd.Equals(opz.OpzioniDiAcquisizione.PasswordDocumenti) Then
                    MsgBox("Password errata!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
            ' The hidden DocFile column holds d.Files, which is passed as-is to Open and Extract.
            Dim allegato As String = dgvDocumenti.Rows(e.RowIndex).Cells("DocFile").Value
            AcquiredDocument.Open(allegato)
        End If
    End Sub

    Private Sub ButtonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click
        ' Salva il documento nel percorso indicato
        Dim dlg As New FolderBrowserDialog
        dlg.Description = "Seleziona la cartella in cui salvare il documento"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim folder As String = dlg.SelectedPath
            ' Legge il file associato al documento
            Dim row As DataGridViewRow = dgvDocumenti.SelectedRows(0)
            Dim allegato As String = row.Cells("DocFile").Value
            Dim elencoFile As List(Of String) = AcquiredDocument.Extract(allegato)
            Dim errori As Boolean = False
            For Each nomeFile As String In elencoFile
                Try
                    ' Only the file name is kept, and copies overwrite existing files, so two
                    ' source files with the same name end as one file in the folder.
                    Dim newPath As String = System.IO.Path.Combine(folder, System.IO.Path.GetFileName(nomeFile))
                    System.IO.File.Copy(nomeFile, newPath, True)
                Catch ex As Exception
                    ' A failed copy is reported and the loop continues with the next file.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    errori = True
                End Try
            Next
            Dim msg As String = ""
            If elencoFile.Count = 1 Then
                msg = "Documento copiato correttamente!"
            Else
                msg = "Documenti copiati correttamente!"
            End If
            If Not errori Then MsgBox(msg, MsgBoxStyle.Information)
        End If
    End Sub

End Class

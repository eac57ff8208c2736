' Edits one legal representative of a company and manages the documents attached to it. The
' constructor stores the connection and options. A positive code loads the record and its
' documents; otherwise the documents tab stays disabled until the first confirm inserts the record
' and receives its code. loadDocumenti rebuilds the grid from the attached documents of kind "R"
' for the current code, and every document action (acquire, delete, modify, open, save) works on
' the grid rows, refreshing them through loadDocumenti where data changes. After the form closes,
' the caller reads the result through Codice and Nominativo.
Imports System.IO

Public Class RappresentanteLegaleForm

#Region "Variabili private"
    Private dbCon As OleDb.OleDbConnection
    Private opz As Opzioni
    Private codAz As Integer = -1
    ''' <summary>
    ''' -1 marks a record not yet saved; ButtonConferma_Click tests for exactly -1 to choose insert
    ''' over update.
    ''' </summary>
    Private codRappLeg As Integer = -1
    ''' <summary>
    ''' Set only after a load or a confirm, so Nominativo returns "" if the form closes without
    ''' either.
    ''' </summary>
    Private nome As String = ""
    ''' <summary>
    ''' Reference width handed to GridViewResizer on every refill and resize of the documents grid.
    ''' </summary>
    Private dgvDocumentiWidth As Integer = -1
#End Region

#Region "Proprietà"
    Public ReadOnly Property Codice() As Integer
        Get
            Return codRappLeg
        End Get
    End Property
    Public ReadOnly Property Nominativo() As String
        Get
            Return nome
        End Get
    End Property
#End Region

#Region "Metodi"
    Public Sub New(ByVal codRappLeg As Integer, ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbcon As OleDb.OleDbConnection)
        Me.codRappLeg = codRappLeg
        Me.codAz = codAz
        Me.opz = opz
        Me.dbCon = dbcon
        InitializeComponent()

        ' Captured right after InitializeComponent, so the designer width is the reference before
        ' any data or resize changes the grid.
        dgvDocumentiWidth = dgvDocumenti.Size.Width
        ' Zero or negative codes are treated as new; the tab is disabled so no document can be
        ' attached before the record has a key.
        If Me.codRappLeg > 0 Then
            LoadRappresentanteLegale()
        Else
            TabPageDocumenti.Enabled = False
        End If


    End Sub
    Private Sub LoadRappresentanteLegale()
        With RappresentanteLegale.DettaglioRappresentanteLegale(codRappLeg, dbCon)
            Me.txtAnag.Text = .Nominativo
            Me.txtLuogoNascita.Text = .LuogoNascita
            Me.txtDataNascita.Value = .DataNascita
            Me.txtTel.Text = .NumeroTelefono
            Me.txtCell.Text = .NumeroCellulare
            Me.txtMail.Text = .EMail
            ' Kept in sync with the loaded name so Nominativo is meaningful even if the user only
            ' views the record.
            nome = .Nominativo
        End With

        loadDocumenti()

    End Sub
    Private Sub loadDocumenti()

        ' Cleared first so repeated calls after each document action do not duplicate rows.
        Me.dgvDocumenti.Rows.Clear()
        Dim i As Integer
        Dim listaDocumenti As List(Of DocumentoAllegato)
        Dim DocAllegato As DocumentoAllegato
        Dim Doc As Documento

        ' Same kind code "R" and owner code that buttonAcquisisci passes to the acquisition form.
        listaDocumenti = DocumentoAllegato.ListaDocumentiAllegati("R", codRappLeg, dbCon)
        ' i follows the row just appended: the grid was cleared, so the third document goes to row
        ' index 2.
        i = 0
        For Each DocAllegato In listaDocumenti
            dgvDocumenti.Rows.Add()

            dgvDocumenti.Rows(i).Cells("DocId").Value = DocAllegato.Identificativo
            ' One extra lookup per row to show the document description rather than its
            ' identifier.
            Doc = Documento.DettaglioDocumento(DocAllegato.IdentificativoDocumento, dbCon)
            dgvDocumenti.Rows(i).Cells("DocDescr").Value = Doc.Descrizione
            ' An unset expiry leaves the cell empty instead of showing a default date.
            If DocAllegato.DataScadenza <> Nothing Then
                dgvDocumenti.Rows(i).Cells("DocScad").Value = DocAllegato.DataScadenza
            End If
            dgvDocumenti.Rows(i).Cells("DocUbicaz").Value = DocAllegato.Ubicazione
            dgvDocumenti.Rows(i).Cells("DocNote").Value = DocAllegato.Note
            dgvDocumenti.Rows(i).Cells("DocFile").Value = DocAllegato.Files
            i = i + 1
        Next
        ' Buttons that read a selected row are enabled only when rows exist, so their handlers do
        ' not index an empty selection.
        If dgvDocumenti.RowCount > 0 Then
            buttonEliminaDoc.Enabled = True
            ButtonModDoc.Enabled = True
            ButtonSalva.Enabled = True
        Else
            buttonEliminaDoc.Enabled = False
            ButtonModDoc.Enabled = False
            ButtonSalva.Enabled = False

        End If

        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)

    End Sub
#End Region

    Private Sub ButtonAnnulla_Click(sender As Object, e As EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub ButtonConferma_Click(sender As Object, e As EventArgs) Handles ButtonConferma.Click
        ' Only the name is mandatory; the other fields are saved as entered.
        If Me.txtAnag.Text.Length = 0 Then
            MsgBox("Inserisci il nominativo del rappresentante legale!", MsgBoxStyle.Exclamation)
            Me.txtAnag.Focus()
            Exit Sub
        End If


        Dim rappLeg As New RappresentanteLegale
        With rappLeg
            .CodiceAzienda = codAz
            .Nominativo = Me.txtAnag.Text
            .LuogoNascita = Me.txtLuogoNascita.Text
            .DataNascita = Me.txtDataNascita.Value
            .NumeroTelefono = Me.txtTel.Text
            .NumeroCellulare = Me.txtCell.Text
            .EMail = Me.txtMail.Text
        End With
        If codRappLeg = -1 Then
            ' Storing the returned key makes later clicks update this record instead of inserting
            ' again, and lets documents be attached.
            codRappLeg = RappresentanteLegale.InserisciRappresentanteLegale(rappLeg, dbCon)
            Me.TabPageDocumenti.Enabled = True
        Else
            rappLeg.Codice = codRappLeg
            RappresentanteLegale.ModificaRappresentanteLegale(rappLeg, dbCon)
        End If
        ' Refreshed after saving so the caller sees the name actually stored.
        nome = rappLeg.Nominativo

    End Sub

    Private Sub dgvDocumenti_Resize(sender As Object, e As EventArgs) Handles dgvDocumenti.Resize
        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
    End Sub


    Private Sub buttonAcquisisci_Click(sender As Object, e As EventArgs) Handles buttonAcquisisci.Click
        ' The grid is reloaded after the dialog closes whatever the user did there.
        Dim AcquisizioneForm As New AcquisizioneDocumentiForm(My.Settings.DataPath, "R", codRappLeg, opz, dbCon)
        AcquisizioneForm.Icon = Me.Icon
        AcquisizioneForm.ShowDialog()
        AcquisizioneForm.Dispose()
        loadDocumenti()
    End Sub
    Private Sub buttonEliminaDoc_Click(sender As Object, e As EventArgs) Handles buttonEliminaDoc.Click
        ' DefaultButton2 makes No the default answer.
        Dim rispostaInt As Integer = MsgBox("Eliminare il documento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If rispostaInt = MsgBoxResult.Yes Then
            ' Uses the row of the first selected cell; Cells(0) is the column ModDoc reads by the
            ' name DocId.
            Dim rowIndex As Integer = dgvDocumenti.SelectedCells(0).RowIndex
            Dim idDocAll As Integer = dgvDocumenti.Rows(rowIndex).Cells(0).Value
            ' Leggo il documento allegato
            Dim docAll As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
            'Leggo il documento
            Dim doc As Documento = Documento.DettaglioDocumento(docAll.IdentificativoDocumento, dbCon)

            ' The grid is reloaded only when the deletion reports success.
            If DocumentoAllegato.EliminaDocumentoAllegato(idDocAll, dbCon) Then
                loadDocumenti()
            End If
        End If
    End Sub
    Private Sub ButtonModDoc_Click(sender As Object, e As EventArgs) Handles ButtonModDoc.Click
        Dim rowIndex As Integer = dgvDocumenti.SelectedCells(0).RowIndex
        Dim idDocAll As Integer = dgvDocumenti.Rows(rowIndex).Cells("DocId").Value

        Dim docAll As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
        Dim docForm As New DatiDocumentoAllegatoForm(docAll, opz, dbCon)
        docForm.Icon = Me.Icon
        docForm.ShowDialog()
        ' Reload only on a confirmed edit; the form is disposed after its result is read.
        If docForm.OperazioneConfermata Then
            loadDocumenti()
        End If
        docForm.Dispose()
    End Sub

    Private Sub dgvDocumenti_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvDocumenti.CellMouseDoubleClick
        ' A negative RowIndex means the header was double-clicked, which opens nothing.
        If e.RowIndex >= 0 Then
            Dim docAllegato As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(dgvDocumenti.Rows(e.RowIndex).Cells("DocId").Value, dbCon)
            Dim doc As Documento = Documento.DettaglioDocumento(docAllegato.IdentificativoDocumento, dbCon)
            ' Protected documents require the password from the acquisition options before
            ' opening.
            If doc.Protetto Then
                'Devo chiedere la pwd
                Dim passForm As New ControlloPasswordForm(opz)
                passForm.Icon = Me.Icon
                passForm.ShowDialog()
                Dim pass As String = passForm.Password
                passForm.Dispose()
                ' String.Equals compares ordinally and case-sensitively; a mismatch aborts before
                ' the file is opened.
                If pass.Equals(opz.OpzioniDiAcquisizione.PasswordDocumenti) = False Then
                    MsgBox("Password errata!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            ' The DocFile cell holds the Files value written by loadDocumenti.
            Dim percorso As String = dgvDocumenti.Rows(e.RowIndex).Cells("DocFile").Value
            AcquiredDocument.Open(percorso)
        End If
    End Sub

    Private Sub ButtonSalva_Click(sender As Object, e As EventArgs) Handles ButtonSalva.Click
        Dim cercaCartella As New FolderBrowserDialog()
        cercaCartella.Description = "Seleziona la cartella in cui salvare il documento"
        If cercaCartella.ShowDialog() = DialogResult.OK Then
            Dim percorso As String = cercaCartella.SelectedPath
            ' Reads the first fully selected row, unlike the other handlers, which use
            ' SelectedCells.
            Dim row As DataGridViewRow = Me.dgvDocumenti.SelectedRows(0)
            Dim percFileCompleto As String = row.Cells("DocFile").Value
            Dim nomeDoc As String
            ' Extract yields one path per file; each is copied under its own file name into the
            ' chosen folder.
            Dim percorsiFiles As List(Of String) = AcquiredDocument.Extract(percFileCompleto)
            'Salvare i files
            Dim pathFile As String
            Dim copiaFallita As Boolean = False
            For Each percorsoFile As String In percorsiFiles
                ' The try is per file, so one failed copy reports its error and the loop continues
                ' with the rest; existing files are overwritten.
                Try
                    pathFile = System.IO.Path.Combine(percorso, Path.GetFileName(percorsoFile))
                    File.Copy(percorsoFile, pathFile, True)
                Catch exc As Exception
                    MsgBox(exc.Message, MsgBoxStyle.Critical)
                    copiaFallita = True
                End Try
            Next
            nomeDoc = ""
            ' Wording is singular for one file and plural otherwise, and the message appears only
            ' when no copy failed, since failures were already reported.
            If percorsiFiles.Count = 1 Then
                nomeDoc = "Documento copiato correttamente!"
            Else
                nomeDoc = "Documenti copiati correttamente!"
            End If
            If Not copiaFallita Then
                MsgBox(nomeDoc, MsgBoxStyle.Information)
            End If
        End If
    End Sub

End Class

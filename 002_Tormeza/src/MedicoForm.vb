' A form for creating or editing a Medico record that belongs to the company code codAz, and for
' managing the documents attached to it. The constructor sets the mode: a positive code loads the
' record and its document grid, while any other code leaves the documents tab disabled until the
' first confirm inserts the record. Acquiring, editing or deleting a document reloads the grid
' through loadDocumenti, which also sets which row-based buttons are enabled. Before a protected
' document is opened or saved, the user must enter a password that matches the one in the options.
Imports System.Data.OleDb

Public Class MedicoForm

	Private dbCon As OleDbConnection
	Private opz As Opzioni

    ''' <summary>
    ''' A codMed of -1 marks a record that has not been saved yet; ButtonConferma_Click inserts when
    ''' it is -1, and the constructor loads only when it is above zero.
    ''' </summary>
    Private codAz As Integer = -1
    Private codMed As Integer = -1
    ''' <summary>
    ''' Exposed through Nominativo and refreshed after loading and after each confirm, so the caller
    ''' can read the last saved name once the form closes.
    ''' </summary>
    Private nome As String = ""

	Public ReadOnly Property Codice() As Integer
		Get
			Codice = codMed
		End Get
	End Property

	Public ReadOnly Property Nominativo() As String
		Get
			Nominativo = nome
		End Get
	End Property

    ''' <summary>
    ''' InitializeComponent must run before LoadMedico, because LoadMedico fills controls that it
    ''' creates.
    ''' </summary>
    Public Sub New(ByVal codMed As Integer, ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbcon As OleDbConnection)
		Me.codMed = codMed
        Me.codAz = codAz
		Me.opz = opz
		Me.dbCon = dbcon

		InitializeComponent()

        If (Me.codMed > 0) Then
			LoadMedico()
		Else
			TabPageDocumenti.Enabled = False
		End If
    End Sub

    Private Sub LoadMedico()

        Dim m As Medico = Medico.DettaglioMedico(codMed, dbCon)

        With m
            txtAnag.Text = .Nominativo
            txtLuogoNascita.Text = .LuogoNascita
            txtDataNascita.Value = .DataNascita
            txtTel.Text = .NumeroTelefono
            txtCell.Text = .NumeroCellulare
            txtMail.Text = .EMail
            txtDataDesignazione.Value = .DataInizioIncarico
            txtDataFineIncarico.Value = .DataFineIncarico

        End With

        nome = m.Nominativo

		loadDocumenti()
	End Sub

	Private Sub loadDocumenti()
		' Clearing first keeps a reload from duplicating rows, and it lets n match each new row's
		' index.
		dgvDocumenti.Rows.Clear()

		' "M" selects the attachments for this kind of owner, and codMed picks the record.
		Dim lista As List(Of DocumentoAllegato) = DocumentoAllegato.ListaDocumentiAllegati("M", codMed, dbCon)
		Dim n As Integer = 0
		For Each da As DocumentoAllegato In lista
			dgvDocumenti.Rows.Add()
			dgvDocumenti.Rows(n).Cells("DocId").Value = da.Identificativo
			' Each row makes one more lookup to show the linked document's description.
			dgvDocumenti.Rows(n).Cells("DocDescr").Value = Documento.DettaglioDocumento(da.IdentificativoDocumento, dbCon).Descrizione
			' A Nothing expiry date leaves the cell empty, so no default date is shown.
			If (da.DataScadenza <> Nothing) Then
				dgvDocumenti.Rows(n).Cells("DocScad").Value = da.DataScadenza
			End If
			dgvDocumenti.Rows(n).Cells("DocUbicaz").Value = da.Ubicazione
			dgvDocumenti.Rows(n).Cells("DocNote").Value = da.Note
			dgvDocumenti.Rows(n).Cells("DocFile").Value = da.Files
			n += 1
		Next

		' Delete, modify and save read the selected row, so they are enabled only when the grid
		' has at least one row.
		If (dgvDocumenti.RowCount > 0) Then
			buttonEliminaDoc.Enabled = True
			ButtonModDoc.Enabled = True
			ButtonSalva.Enabled = True
		Else
			buttonEliminaDoc.Enabled = False
			ButtonModDoc.Enabled = False
			ButtonSalva.Enabled = False
		End If

		' This call and the Resize handler share dgvDocumentiWidth.
		GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
	End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click

		' An empty name is the only input that is rejected; focus goes back to that field.
		If (txtAnag.Text.Length = 0) Then
			MsgBox("Inserisci il nominativo del medico!", MsgBoxStyle.Exclamation)
            txtAnag.Focus()
        Else
            Dim m As New Medico
            With m
                .CodiceAzienda = codAz
                .Nominativo = txtAnag.Text
				.LuogoNascita = txtLuogoNascita.Text
				.DataNascita = txtDataNascita.Value
				.NumeroTelefono = txtTel.Text
				.NumeroCellulare = txtCell.Text
				.EMail = txtMail.Text
                .DataInizioIncarico = txtDataDesignazione.Value
                .DataFineIncarico = txtDataFineIncarico.Value

            End With

			' The insert path saves the new code, so later confirms update the record instead of
			' inserting it again. It also enables the documents tab, because attachments need that
			' code.
			If (codMed = -1) Then
				codMed = Medico.InserisciMedico(m, dbCon)
				TabPageDocumenti.Enabled = True
			Else
				m.Codice = codMed
                Medico.ModificaMedico(m, dbCon)
			End If

			nome = m.Nominativo

		End If
	End Sub

	''' <summary>
	''' Starts at -1 and is passed to each GridViewResizer.Resize call.
	''' </summary>
	Private dgvDocumentiWidth As Integer = -1
	Private Sub dgvDocumenti_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumenti.Resize
		GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
	End Sub

	Private Sub buttonAcquisisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAcquisisci.Click
		' The dialog is tied to this owner through "M" and codMed. The grid is reloaded afterwards
		' whatever the dialog returned.
		Dim acqForm As New AcquisizioneDocumentiForm(My.Settings.DataPath, "M", codMed, opz, dbCon)
		acqForm.Icon = Icon
		acqForm.ShowDialog()
		acqForm.Dispose()

		loadDocumenti()
	End Sub

	Private Sub buttonEliminaDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonEliminaDoc.Click
		' Chiedere conferma
		Dim n As Integer = MsgBox("Eliminare il documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
		' DefaultButton2 makes No the default, so pressing Enter does not delete.
		If (n = MsgBoxResult.Yes) Then
			' The row of the first selected cell is used, and its first column is read as the
			' attachment id.
			Dim row As Integer = dgvDocumenti.SelectedCells(0).RowIndex

			Dim idDocAll As Integer = dgvDocumenti.Rows(row).Cells(0).Value
			Dim da As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
			Dim d As Documento = Documento.DettaglioDocumento(da.IdentificativoDocumento, dbCon)

			' The grid is reloaded only when the delete reports success.
			If (DocumentoAllegato.EliminaDocumentoAllegato(idDocAll, dbCon)) Then
				loadDocumenti()
			End If
		End If
	End Sub

	Private Sub ButtonModDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModDoc.Click
		Dim row As Integer = dgvDocumenti.SelectedCells(0).RowIndex

		Dim idDocAll As Integer = dgvDocumenti.Rows(row).Cells("DocId").Value
		Dim da As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)

		Dim datiDoc As New DatiDocumentoAllegatoForm(da, opz, dbCon)
		datiDoc.Icon = Icon
		datiDoc.ShowDialog()

		' The grid is reloaded only if the dialog was confirmed; the form is disposed only after
		' that flag has been read.
		If (datiDoc.OperazioneConfermata = True) Then
			loadDocumenti()
		End If
		datiDoc.Dispose()
		
    End Sub

	Private Sub dgvDocumenti_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvDocumenti.CellMouseDoubleClick
		Dim row As Integer = e.RowIndex

		' Double-clicking a header gives RowIndex -1, which is ignored.
		If (row >= 0) Then
			Dim idDocAll As Integer = dgvDocumenti.Rows(row).Cells("DocId").Value
			Dim da As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
			Dim doc As Documento = Documento.DettaglioDocumento(da.IdentificativoDocumento, dbCon)

			If (doc.Protetto = True) Then
				' Il documento è protetto, quindi è necessario digitare la Password
				Dim passForm As New ControlloPasswordForm(opz)
				passForm.Icon = Icon
				passForm.ShowDialog()
				Dim pass As String = passForm.Password
				passForm.Dispose()

				' The entered password must match the configured one exactly; on a mismatch, the
				' handler stops before the file is opened.
				If (Not pass.Equals(opz.OpzioniDiAcquisizione.PasswordDocumenti)) Then
					MsgBox("Password errata!", MsgBoxStyle.Exclamation)
					Exit Sub
				End If

			End If

			Dim nf As String = dgvDocumenti.Rows(row).Cells("DocFile").Value
			AcquiredDocument.Open(nf)

		End If

	End Sub

	Private Sub ButtonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click

		' Visualizzare un dialog per ottenere il percorso in cui salvare
		' i documenti
		Dim chooser As New FolderBrowserDialog()
		chooser.Description = "Seleziona la cartella in cui salvare il documento"
		If (chooser.ShowDialog() = DialogResult.OK) Then
			Dim folder As String = chooser.SelectedPath

			' Prendere i documenti dal DB e salvarli nella cartella selezionata
			' Ottengo i dettagli di tutti i documenti allegati
			Dim row As DataGridViewRow = dgvDocumenti.SelectedRows(0)

			Dim idDocAll As Integer = row.Cells("DocId").Value
			Dim da As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idDocAll, dbCon)
			Dim doc As Documento = Documento.DettaglioDocumento(da.IdentificativoDocumento, dbCon)

			If (doc.Protetto = True) Then
				' Il documento è protetto, quindi è necessario digitare la Password
				Dim passForm As New ControlloPasswordForm(opz)
				passForm.Icon = Icon
				passForm.ShowDialog()
				Dim pass As String = passForm.Password
				passForm.Dispose()

				If (Not pass.Equals(opz.OpzioniDiAcquisizione.PasswordDocumenti)) Then
					MsgBox("Password errata!", MsgBoxStyle.Exclamation)
					Exit Sub
				End If

			End If

			Dim nomeFileDoc As String = CType(row.Cells("DocFile").Value, String)

			' Estraggo i documenti nella tmp
			Dim fileNames As List(Of String) = AcquiredDocument.Extract(nomeFileDoc)

			' Copio i documenti copiati nella tmp nella cartella scelta
			Dim errori As Boolean = False
			For Each fn As String In fileNames
				Try
					' Only the file name is kept in the destination path, and overwrite is True,
					' so a file with the same name in the folder is replaced.
					Dim dest As String = IO.Path.Combine(folder, IO.Path.GetFileName(fn))
					IO.File.Copy(fn, dest, True)
				Catch ex As Exception
					' A failing file reports its own error and the loop moves on to the rest. The
					' flag then suppresses the success message.
					MsgBox(ex.Message, MsgBoxStyle.Critical)
					errori = True
				End Try
			Next

			' Messaggio di conferma
			Dim msg As String = ""
			' The wording is singular only for exactly one file: for example, three extracted
			' files give the plural message.
			If (fileNames.Count = 1) Then
				msg = "Documento copiato correttamente!"
			Else
				msg = "Documenti copiati correttamente!"
			End If

			If Not errori Then MsgBox(msg, MsgBoxStyle.Information)
		End If

	End Sub

End Class

''' <summary>
''' Represents one row of the Documenti_Allegati table: an attachment that links a document record
''' to an entity, identified by a record type and an entity code, and supplies the shared functions
''' that read, insert, update and delete those rows over an OleDb connection the caller has already
''' opened. Every read is mapped into a new instance by CaricaDocumentoAllegato, which takes the
''' columns of a SELECT * by position. New keys come from GetId as the current maximum plus one. The
''' Files property holds semicolon-separated paths. Deletion compares them with the other
''' attachments of the same entity before removing files and an emptied folder from disk. The
''' connection is never opened or closed here, and each command is disposed after use.
''' </summary>
Public Class DocumentoAllegato
    Inherits Master

    ''' <summary>
    ''' The defaults -1 and empty string mark values that were never set. CaricaDocumentoAllegato
    ''' leaves a default in place whenever its column is null, so a loaded object still shows -1 or
    ''' "" for null columns.
    ''' </summary>
    Private id As Integer = -1
    Private type As String = ""
    Private entCod As Integer = -1
    Private idDocumento As Integer = -1
    Private tipoProt As String = ""
    Private numProt As Integer = -1
    Private year As Integer = -1
    ''' <summary>
    ''' Nothing for a Date is Date.MinValue. The insert and update functions treat that value as "no
    ''' due date" and write a SQL null instead of a parameter.
    ''' </summary>
    Private scadenza As Date = Nothing
    Private file As String = ""
    Private pwd As Boolean = False
    Private codMovim As Integer = -1
    Private ubicaz As String = ""
    Private nota As String = ""
    Private orig As String = ""


    Public Property Identificativo() As Integer
        Get
            Return id
        End Get
        Set(ByVal Value As Integer)
            id = Value
        End Set
    End Property

    Public Property Tipo() As String
        Get
            Return type
        End Get
        Set(ByVal Value As String)
            type = Value
        End Set
    End Property

	Public Property CodiceEntità() As Integer
		Get
			Return entCod
		End Get
		Set(ByVal Value As Integer)
			entCod = Value
		End Set
	End Property

    Public Property IdentificativoDocumento() As Integer
        Get
            Return idDocumento
        End Get
        Set(ByVal Value As Integer)
            idDocumento = Value
        End Set
    End Property

    Public Property DataScadenza() As Date
        Get
            Return scadenza
        End Get
        Set(ByVal Value As Date)
            scadenza = Value
        End Set
    End Property

    Public Property TipoProtocollo() As String
        Get
            Return tipoProt
        End Get
        Set(ByVal Value As String)
            tipoProt = Value
        End Set
    End Property

    Public Property NumeroProtocollo() As Integer
        Get
            Return numProt
        End Get
        Set(ByVal Value As Integer)
            numProt = Value
        End Set
    End Property

    Public Property Anno() As Integer
        Get
            Return year
        End Get
        Set(ByVal Value As Integer)
            year = Value
        End Set
    End Property

    Public Property Files() As String
        Get
            Return file
        End Get
        Set(ByVal Value As String)
            file = Value
        End Set
    End Property

    Public Property Protetto() As Boolean
        Get
            Return pwd
        End Get
        Set(ByVal Value As Boolean)
            pwd = Value
        End Set
    End Property

	Public Property CodiceMovimento() As Integer
		Get
			Return codMovim
		End Get
		Set(ByVal Value As Integer)
			codMovim = Value
		End Set
	End Property

    Public Property Ubicazione() As String
        Get
            Return ubicaz
        End Get
        Set(ByVal Value As String)
            ubicaz = Value
        End Set
    End Property

    Public Property Note() As String
        Get
            Return nota
        End Get
        Set(ByVal Value As String)
            nota = Value
        End Set
    End Property

    Public Property Origine() As String
        Get
            Return orig
        End Get
        Set(ByVal Value As String)
            orig = Value
        End Set
    End Property

    ''' <summary>
    ''' Query prefixes to which the caller appends a key value. The ones that end in an opening
    ''' quote expect a text value followed by a closing quote.
    ''' </summary>
    Private Shared queryDettaglioDocAllegato As String = "SELECT * FROM Documenti_Allegati WHERE DalllId = "
    Private Shared queryDocAllegatiAgenzia As String = "SELECT * FROM Documenti_Allegati WHERE DallTipoRec = 'A'"
    Private Shared queryDocAllegatiCliente As String = "SELECT * FROM Documenti_Allegati WHERE DallClieCod = "
    Private Shared queryDocAllegatiPolizza As String = "SELECT * FROM Documenti_Allegati WHERE DallNumPolizza = '"
    Private Shared queryDocAllegatiSinistro As String = "SELECT * FROM Documenti_Allegati WHERE DallNumSinistro = '"
    Private Shared queryDocAllegatiContatto As String = "SELECT * FROM Documenti_Allegati WHERE DallClicId = "
    Private Shared queryDocAllegatiTitolo As String = "SELECT * FROM Documenti_Allegati WHERE DallTitoNumero = "
    Private Shared queryEliminaDocAllegato As String = "DELETE FROM Documenti_Allegati WHERE DalllId = "
    Private Shared queryDocAllegatoPrivacy As String = "SELECT Count(*) FROM Documenti_Allegati, Documenti WHERE DocuId=DallDocuId AND DocuSwDocuPriv= True AND DallClieCod= "

    ''' <summary>
    ''' Binds the next positional "?" placeholder. A Nothing string is bound as an empty string, so
    ''' a property that was never set still supplies a value and the placeholder count stays
    ''' matched.
    ''' </summary>
    Private Shared Sub AggiungiParametroTesto(ByVal dbCmd As OleDb.OleDbCommand, ByVal valore As String)
        dbCmd.Parameters.AddWithValue("?", If(valore, ""))
    End Sub

    ''' <summary>
    ''' Returns the DalllId of the matching row, or -1 when no row matches. If several rows match,
    ''' the id read last is the one returned.
    ''' </summary>
    Public Shared Function EsisteDocumentoAllegato(ByVal entType As String, ByVal entCod As Integer, ByVal idDoc As Integer, ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim dbCmd As OleDb.OleDbCommand
        Dim id As Integer = -1
        Dim sqlString As String
        Dim dbReader As OleDb.OleDbDataReader

        ' OleDb parameters are positional. The record type is the only placeholder here, while the
        ' numeric codes are written into the text.
        sqlString = "SELECT DalllId FROM Documenti_Allegati WHERE DallTipoRec = ? AND DallEntCod = " & entCod _
                    & " AND DallDocuId = " & idDoc
        dbCmd = New OleDb.OleDbCommand(sqlString, dbCon)
        AggiungiParametroTesto(dbCmd, entType)
        dbReader = dbCmd.ExecuteReader()

        While dbReader.Read()
            id = dbReader.GetInt32(0)
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return id
    End Function

	''' <summary>
	''' Counts rows with this record type, entity code and origin text, and returns True when the
	''' count is above zero. The two text parameters must be added in the same order as their
	''' placeholders.
	''' </summary>
	Public Shared Function EsisteDocumentoAllegato(ByVal entType As String, ByVal entCod As Integer, ByVal orig As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
		Dim dbCmd As OleDb.OleDbCommand
		Dim q As String, result As Integer
		Dim dbReader As OleDb.OleDbDataReader

		result = 0

		q = "SELECT Count(*) FROM Documenti_Allegati WHERE DallTipoRec = ? AND DallEntCod = " & entCod & " AND DallOrig = ?"

		dbCmd = New OleDb.OleDbCommand(q, dbCon)
		AggiungiParametroTesto(dbCmd, entType)
		AggiungiParametroTesto(dbCmd, orig)
		dbReader = dbCmd.ExecuteReader()

		While dbReader.Read()
			result = dbReader.GetInt32(0)
		End While
		dbReader.Close()
		dbCmd.Dispose()

		If result = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Computes the next key as MAX(DalllId) plus one. On an empty table MAX returns null, id stays
	''' 0 and the result is 1. With a maximum of 41 the result is 42.
	''' </summary>
	Private Shared Function GetId(ByRef dbCon As OleDb.OleDbConnection) As Integer
		Dim dbCmd As OleDb.OleDbCommand
		Dim id As Integer = 0
		Dim sqlString As String
		Dim dbReader As OleDb.OleDbDataReader

		sqlString = "SELECT MAX(DalllId) FROM Documenti_Allegati"
		dbCmd = New OleDb.OleDbCommand(sqlString, dbCon)
		dbReader = dbCmd.ExecuteReader()

		While dbReader.Read()
			If Not dbReader.IsDBNull(0) Then
				id = dbReader.GetInt32(0)
			End If
		End While
		dbReader.Close()
		dbCmd.Dispose()

		Return id + 1
	End Function

	''' <summary>
	''' Inserts the attachment under a key from GetId and returns that key. If the command fails, it
	''' shows the error message and returns -1.
	''' </summary>
	Public Shared Function InserisciDocumentoAllegato(ByRef docAll As DocumentoAllegato, ByRef dbCon As OleDb.OleDbConnection) As Integer
		CheckPenDrive()

		Dim dbCmd As OleDb.OleDbCommand
		Dim result As Integer = -1
		Dim id As Integer = -1
		Dim sqlString As String
		Dim ex As Exception

		id = GetId(dbCon)

		With docAll
			' The two statements differ only in the DallDataScad value: a placeholder when a due
			' date is set, a literal null otherwise. That gives seven placeholders with a date and
			' six without.
			If .DataScadenza <> Nothing Then
				sqlString = "INSERT INTO Documenti_Allegati (DalllId, DallTipoRec, DallEntCod, DallDocuId, DallTipoProt, DallNumProt, DallAnno, DallDataScad, DallNomeFile, DallSwPassword, DallMoacId, DallUbicaz, DallNote, DallOrig) VALUES (" & _
				id & ",?," & .CodiceEntità & "," & .IdentificativoDocumento & ",?," & .NumeroProtocollo & "," & .Anno & ",?, ?," & _
				.Protetto & ", " & .CodiceMovimento & ",?,?,?)"
			Else
				sqlString = "INSERT INTO Documenti_Allegati (DalllId, DallTipoRec, DallEntCod, DallDocuId, DallTipoProt, DallNumProt, DallAnno, DallDataScad, DallNomeFile, DallSwPassword, DallMoacId, DallUbicaz, DallNote, DallOrig) VALUES (" & _
				id & ",?," & .CodiceEntità & "," & .IdentificativoDocumento & ",?," & .NumeroProtocollo & "," & .Anno & ", null, ?," & _
				.Protetto & ", " & .CodiceMovimento & ",?,?,?)"
			End If
		End With

		dbCmd = New OleDb.OleDbCommand(sqlString, dbCon)
		AggiungiParametroTesto(dbCmd, docAll.Tipo)
		AggiungiParametroTesto(dbCmd, docAll.TipoProtocollo)
		' The date parameter is added only when its placeholder exists. It must sit between
		' TipoProtocollo and Files so that each positional value lands in its column. Only the
		' date part is stored, so the time of day is dropped.
		If docAll.DataScadenza <> Nothing Then
			dbCmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = docAll.DataScadenza.Date
		End If
		AggiungiParametroTesto(dbCmd, docAll.Files)
		AggiungiParametroTesto(dbCmd, docAll.Ubicazione)
		AggiungiParametroTesto(dbCmd, docAll.Note)
		AggiungiParametroTesto(dbCmd, docAll.Origine)

		Try
			dbCmd.ExecuteNonQuery()
			' result takes the id only after the command runs without an exception, so callers can
			' test for -1.
			result = id
		Catch ex
			MsgBox(ex.Message, MsgBoxStyle.Critical)
		End Try

		dbCmd.Dispose()

		Return result
	End Function

	''' <summary>
	''' Updates only the file list, due date, location and note of the row keyed by Identificativo.
	''' Record type, entity, document, protocol data, movement and origin are not touched. Returns
	''' True on success; on failure it shows a message and returns False.
	''' </summary>
	Public Shared Function ModificaDocumentoAllegato(ByRef docAll As DocumentoAllegato, ByRef dbCon As OleDb.OleDbConnection)
		CheckPenDrive()

		Dim dbCmd As OleDb.OleDbCommand
		Dim update As Boolean = False
		Dim ex As Exception
		Dim q As String

		With docAll
			q = "UPDATE Documenti_Allegati SET DallNomeFile = ?"
			' The date clause ends with its own comma, because the text that follows starts with
			' DallUbicaz.
			If docAll.DataScadenza <> Nothing Then
				q += ", DallDataScad = ?,"
			Else
				q += ", DallDataScad = null,"
			End If
			q += " DallUbicaz = ?, DallNote = ? WHERE DalllId = " & .Identificativo
		End With

		dbCmd = New OleDb.OleDbCommand(q, dbCon)
		AggiungiParametroTesto(dbCmd, docAll.Files)
		' The date parameter is added only when its placeholder exists, between the file list and
		' the location, matching the order of the placeholders in q.
		If docAll.DataScadenza <> Nothing Then
			dbCmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = docAll.DataScadenza.Date
		End If
		AggiungiParametroTesto(dbCmd, docAll.Ubicazione)
		AggiungiParametroTesto(dbCmd, docAll.Note)

		Try
			dbCmd.ExecuteNonQuery()
			update = True
		Catch ex
			MsgBox("Problemi con la modifica del Documento Allegato!", MsgBoxStyle.Critical)
		End Try

		dbCmd.Dispose()

		Return update
	End Function

    ''' <summary>
    ''' Loads every attachment with this record type and entity code, in reader order. It returns an
    ''' empty list when none match.
    ''' </summary>
    Public Shared Function ListaDocumentiAllegati(ByVal entType As String, ByVal entCod As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of DocumentoAllegato)
        Dim listaDocAl As New List(Of DocumentoAllegato)
        Dim dbCmd As OleDb.OleDbCommand
        Dim dbReader As OleDb.OleDbDataReader
        Dim sqlString As String

		sqlString = "SELECT * FROM Documenti_Allegati WHERE DallTipoRec = ? AND DallEntCod = " & entCod

        dbCmd = New OleDb.OleDbCommand(sqlString, dbCon)
        AggiungiParametroTesto(dbCmd, entType)
        dbReader = dbCmd.ExecuteReader()

        While dbReader.Read()
            listaDocAl.Add(CaricaDocumentoAllegato(dbReader))
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return listaDocAl
    End Function

    ''' <summary>
    ''' Returns a new default instance, with id -1, when the id matches no row. If several rows
    ''' match, the last one read wins.
    ''' </summary>
    Public Shared Function DettaglioDocumentoAllegato(ByVal idDocAll As Integer, ByRef dbCon As OleDb.OleDbConnection) As DocumentoAllegato
        Dim docAll As New DocumentoAllegato
        Dim dbCmd As OleDb.OleDbCommand
        Dim dbReader As OleDb.OleDbDataReader

        dbCmd = New OleDb.OleDbCommand(queryDettaglioDocAllegato & idDocAll, dbCon)
        dbReader = dbCmd.ExecuteReader()

        While dbReader.Read()
            docAll = CaricaDocumentoAllegato(dbReader)
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return docAll
    End Function

    ''' <summary>
    ''' Looks up by record type, entity code and document id instead of by key. It returns a default
    ''' instance when nothing matches, and the last match when there are several.
    ''' </summary>
    Public Shared Function DettaglioDocumentoAllegato(entType As String, entCod As Integer, idDoc As Integer, ByRef dbCon As OleDb.OleDbConnection) As DocumentoAllegato
        Dim docAll As New DocumentoAllegato
        Dim dbCmd As OleDb.OleDbCommand
        Dim dbReader As OleDb.OleDbDataReader

        dbCmd = New OleDb.OleDbCommand("SELECT * FROM Documenti_Allegati WHERE DallTipoRec = ? " &
                                       "AND DallEntCod = " & entCod & " AND DallDocuId = " & idDoc, dbCon)
        AggiungiParametroTesto(dbCmd, entType)
        dbReader = dbCmd.ExecuteReader()

        While dbReader.Read()
            docAll = CaricaDocumentoAllegato(dbReader)
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return docAll
    End Function

    ''' <summary>
    ''' The ordinals 0 to 13 assume the table's columns are in the order of the INSERT column list:
    ''' id, record type, entity code, document id, protocol type, number, year, due date, file list,
    ''' password flag, movement, location, note, origin.
    ''' </summary>
    Private Shared Function CaricaDocumentoAllegato(ByVal reader As OleDb.OleDbDataReader) As DocumentoAllegato
        Dim docAll As New DocumentoAllegato

        With reader
            If Not .IsDBNull(0) Then
                docAll.id = .GetInt32(0)
            End If
            If Not .IsDBNull(1) Then
                docAll.type = .GetString(1)
            End If
			If Not .IsDBNull(2) Then
				docAll.entCod = .GetInt32(2)
			End If
            If Not .IsDBNull(3) Then
                docAll.idDocumento = .GetInt32(3)
            End If
            If Not .IsDBNull(4) Then
                docAll.tipoProt = .GetString(4)
            End If
            If Not .IsDBNull(5) Then
                docAll.numProt = .GetInt32(5)
            End If
            If Not .IsDBNull(6) Then
                docAll.Anno = .GetInt32(6)
            End If
            If Not .IsDBNull(7) Then
                docAll.DataScadenza = .GetDateTime(7)
            End If
            If Not .IsDBNull(8) Then
                docAll.Files = .GetString(8)
            End If
            If Not .IsDBNull(9) Then
                docAll.Protetto = .GetBoolean(9)
            End If
            If Not .IsDBNull(10) Then
                docAll.codMovim = .GetInt32(10)
            End If
            If Not .IsDBNull(11) Then
                docAll.ubicaz = .GetString(11)
            End If
			If Not .IsDBNull(12) Then
				docAll.nota = .GetString(12)
			End If
			If Not .IsDBNull(13) Then
				docAll.orig = .GetString(13)
			End If
        End With

        Return docAll
    End Function

	''' <summary>
	''' Reads the row before deleting it, because its file list, movement code, record type and
	''' entity code are still needed after the DELETE has removed it.
	''' </summary>
	Public Shared Function EliminaDocumentoAllegato(ByVal idDocAll As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
		Dim dbCmd As OleDb.OleDbCommand
		Dim deleted As Boolean = False
		Dim ex As Exception
        Dim docAll As DocumentoAllegato = DettaglioDocumentoAllegato(idDocAll, dbCon)
		'in files conserviamo il percorso dove si trova il file, ovvero la vecchia directory base dove era configurata l'applicazione
        Dim oldDirectory As String = docAll.Files
		'in codMovim conserviamo il codice del movimento da cancellare
		Dim codMovim As Integer = docAll.CodiceMovimento

		dbCmd = New OleDb.OleDbCommand(queryEliminaDocAllegato & idDocAll, dbCon)

		Try
			dbCmd.ExecuteNonQuery()

			' The linked movement is removed right after the row. If either call throws, the catch
			' shows the message and deleted stays False.
			MovimentoAcquisizione.EliminaMovimento(codMovim, dbCon)

			' deleted is set before the file cleanup, so an exception thrown while deleting files
			' or folders still shows the message, but the function returns True.
			deleted = True

			'cancelliamo tutti i file e successivamente le cartelle se devono essere eliminate
			Dim tipoRec As String = docAll.Tipo
			Dim entCod As Integer = docAll.CodiceEntità
			'ricerchiamo tutti gli allegati collegati all'entità che contiene questo documentoAllegato...
			Dim listaDocAl As List(Of DocumentoAllegato) = ListaDocumentiAllegati(tipoRec, entCod, dbCon)
			Dim listaAllFilesToDelete As String() = oldDirectory.Split(";"c)
			' The loops stop at Length - 2, so the element after the last semicolon is not
			' visited. For "a.pdf;b.pdf;" the split gives "a.pdf", "b.pdf" and "", and only the
			' two paths are compared.
			For i As Integer = 0 To listaAllFilesToDelete.Length - 2
				Dim fileFound As Boolean = False
				For Each docAlour As DocumentoAllegato In listaDocAl
					Dim listaVeriFiles As String() = docAlour.Files.Split(";"c)
					For j As Integer = 0 To listaVeriFiles.Length - 2
						' The comparison is an exact, case-sensitive string match on the stored
						' paths, before any path conversion.
						If listaAllFilesToDelete(i).Equals(listaVeriFiles(j)) Then
							'se troviamo un file identico, il file non va cancellato!
							fileFound = True
						End If
					Next
				Next
				'se non è mai stato trovato cancelliamo proprio il file!
				If Not fileFound Then
					' Only stored paths that no other attachment references reach this point. They
					' are converted by AcquiredDocument.GetRealPath before the existence check,
					' and a path that is already gone is skipped.
					Dim realPath As String = listaAllFilesToDelete(i)
					realPath = AcquiredDocument.GetRealPath(realPath)
					If IO.File.Exists(realPath) Then
						IO.File.Delete(realPath)
					End If
				End If
			Next
			'sistemiamo le directory
			Dim directory = IO.Path.GetDirectoryName(AcquiredDocument.GetRealPath(listaAllFilesToDelete(0)))
			If IO.Directory.Exists(directory) Then
				' GetFiles counts only files, not subfolders. A folder holding just subfolders
				' passes this check, and Directory.Delete then throws, which the empty catch
				' swallows, leaving the folder in place.
				If IO.Directory.GetFiles(directory).Length = 0 Then
					'se siamo nella situazione di non avere file nella directory la cancelliamo
					Try
						IO.Directory.Delete(directory)
					Catch ex2 As Exception

					End Try
				End If
			End If

		Catch ex
			MsgBox("Problemi con l'eliminazione del Documento Allegato!", MsgBoxStyle.Critical)
		End Try

		dbCmd.Dispose()

		Return deleted
	End Function

	''' <summary>
	''' Resolves the key from record type, entity code and document id, then delegates to the delete
	''' by id. It returns False without touching anything when EsisteDocumentoAllegato finds no row.
	''' </summary>
	Public Shared Function EliminaDocumentoAllegato(ByVal entType As String, ByVal entCod As Integer, ByVal idDoc As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
		Dim deleted As Boolean = False
		Dim dbCmd As OleDb.OleDbCommand
		Dim idAll As Integer
		Dim sqlString As String
		Dim dbReader As OleDb.OleDbDataReader

		If EsisteDocumentoAllegato(entType, entCod, idDoc, dbCon) > 0 Then

			sqlString = "SELECT DalllId FROM Documenti_Allegati WHERE DallTipoRec = ? AND DallEntCod = " & entCod _
						& " AND DallDocuId = " & idDoc
			dbCmd = New OleDb.OleDbCommand(sqlString, dbCon)
			AggiungiParametroTesto(dbCmd, entType)
			dbReader = dbCmd.ExecuteReader()

			' With several matching rows only the last id read is deleted, the same row
			' EsisteDocumentoAllegato reported.
			While dbReader.Read()
				idAll = dbReader.GetInt32(0)
			End While
			dbReader.Close()
			dbCmd.Dispose()

			deleted = EliminaDocumentoAllegato(idAll, dbCon)

		End If

		Return deleted
	End Function

    ''' <summary>
    ''' Returns True when the client has at least one attachment whose linked Documenti row has
    ''' DocuSwDocuPriv set. It filters on DallClieCod, not on the entity code used by the other
    ''' lookups.
    ''' </summary>
    Public Shared Function DocumentoPrivacyAcquisito(ByVal codCliente As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim dbCmd As OleDb.OleDbCommand
        Dim result As Integer = 0
        Dim dbReader As OleDb.OleDbDataReader

        dbCmd = New OleDb.OleDbCommand(queryDocAllegatoPrivacy & codCliente, dbCon)
        dbReader = dbCmd.ExecuteReader()

        While dbReader.Read()
            result = dbReader.GetInt32(0)
        End While
        dbReader.Close()
        dbCmd.Dispose()

		If result = 0 Then
			Return False
		Else
			Return True
		End If
    End Function

End Class

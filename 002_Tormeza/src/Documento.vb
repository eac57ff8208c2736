REM Oggetto del modello di business 'Documento'
Imports System.Data.OleDb

''' <summary>
''' Business object for a row of the Documenti table. All data access goes through Shared methods
''' that run commands on the OleDbConnection passed in, which must already be open.
''' </summary>
Public Class Documento
    Inherits Master

#Region " Attributi "

    ''' <summary>
    ''' The value -1 marks a Documento that was not loaded from a row. DettaglioDocumento returns
    ''' one with -1 when no row matches, and CaricaDocumento leaves it at -1 when DocuId is NULL.
    ''' </summary>
    Private id As Integer = -1
    Private cod As String = ""
    Private descr As String = ""
    Private pwd As Boolean = False
    Private scade As Boolean = False
    Private ricons As Boolean = False
    Private nota As String = ""
    Private gruppo As String = ""
    Private sottogruppo As String = ""
    Private dupl As Boolean = False
    Private richNote As Boolean = False
    Private ubicaz As Boolean = False

#End Region

#Region " Query "

    Private Shared queryNumeroDocumenti As String = "SELECT Count(*) FROM Documenti"
    Private Shared queryEsisteDocumento As String = "SELECT Count(*) FROM Documenti WHERE DocuCod = ?"
    Private Shared queryEsisteDescrizione As String = "SELECT Count(*) FROM Documenti WHERE DocuDes = ?"
    Private Shared queryEsisteDocumentoPrivacy As String = "SELECT Count(*) FROM Documenti WHERE DocuSwDocuPriv = true"
    ''' <summary>
    ''' Queries ending in "DocuId = " have the integer id appended as text. The others use "?"
    ''' placeholders that are filled by position.
    ''' </summary>
    Private Shared queryDettaglioDocumento As String = "SELECT * FROM Documenti WHERE DocuId = "
    Private Shared queryDettaglioDocumentoDescrizione As String = "SELECT * FROM Documenti WHERE DocuDes = ?"
    Private Shared queryDocumenti As String = "SELECT * FROM Documenti"
    Private Shared queryDocumentiEntità As String = "SELECT * FROM Documenti WHERE DocuDocuEnt = ?"
    ''' <summary>
    ''' The WHERE conditions on group and subgroup are appended by ListaDocumenti.
    ''' </summary>
    Private Shared queryDocumentiSottoGruppo As String = "SELECT * FROM Documenti WHERE "
    Private Shared queryEliminaDocumento As String = "DELETE FROM Documenti WHERE DocuId = "
    Private Shared queryNumDocAll As String = "SELECT Count(*) FROM Documenti_Allegati WHERE DallDocuId = "

#End Region

#Region " Proprietà "

    ''' <summary>
    ''' Identificativo Documento
    ''' </summary>
    Public Property Identificativo() As Integer
        Get
            Return id
        End Get
        Set(ByVal value As Integer)
            id = value
        End Set
    End Property

    ''' <summary>
    ''' Codice Documento
    ''' </summary>
    Public Property Codice() As String
        Get
            Return cod
        End Get
        Set(ByVal value As String)
            cod = value
        End Set
    End Property

    ''' <summary>
    ''' Descrizione Documento
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property

    ''' <summary>
    ''' Switch Protetto Documento (Si/No)
    ''' </summary>
    Public Property Protetto() As Boolean
        Get
            Return pwd
        End Get
        Set(ByVal value As Boolean)
            pwd = value
        End Set
    End Property

    ''' <summary>
    ''' Switch Abilitazione Scadeza Documento (Si/No)
    ''' </summary>
    Public Property Scadenza() As Boolean
        Get
            Return scade
        End Get
        Set(ByVal value As Boolean)
            scade = value
        End Set
    End Property

    ''' <summary>
    ''' Switch Abilitazione Riconsegna Documento (Si/No)
    ''' </summary>
    Public Property Riconsegna() As Boolean
        Get
            Return ricons
        End Get
        Set(ByVal value As Boolean)
            ricons = value
        End Set
    End Property

    ''' <summary>
    ''' Note per il Documento
    ''' </summary>
    Public Property Note() As String
        Get
            Return nota
        End Get
        Set(ByVal value As String)
            nota = value
        End Set
    End Property

    ''' <summary>
    ''' Gruppo di appartenenza per il Documento
    ''' </summary>
    Public Property CodiceGruppo() As String
        Get
            Return gruppo
        End Get
        Set(ByVal value As String)
            gruppo = value
        End Set
    End Property

    ''' <summary>
    ''' Sottogruppo di appartenenza per il Documento
    ''' </summary>
    Public Property CodiceSottoGruppo() As String
        Get
            Return sottogruppo
        End Get
        Set(ByVal value As String)
            sottogruppo = value
        End Set
    End Property

    ''' <summary>
    ''' Switch Consenti versioni multiple (Si/No)
    ''' </summary>
    Public Property ConsentiVersioniMultiple() As Boolean
        Get
            Return dupl
        End Get
        Set(ByVal value As Boolean)
            dupl = value
        End Set
    End Property

    ''' <summary>
    ''' Richiedi le note (Si/No)
    ''' </summary>
    Public Property RichiediNote() As String
        Get
            Return richNote
        End Get
        Set(ByVal value As String)
            richNote = value
        End Set
    End Property

    ''' <summary>
    ''' Richiedi l'ubicazione (Si/No)
    ''' </summary>
    Public Property RichiediUbicazione() As Boolean
        Get
            Return ubicaz
        End Get
        Set(ByVal value As Boolean)
            ubicaz = value
        End Set
    End Property

#End Region

#Region " Create, Read, Update, Delete (CRUD) "

    ''' <summary>
    ''' Calcolo Numero Documenti
    ''' </summary>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Numero Documenti</returns>
    Public Shared Function NumeroDocumenti(ByRef dbCon As OleDbConnection) As Integer
        ' Inizializzazione variabili
        Dim numDocu As Integer = 0
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryNumeroDocumenti, dbCon)
        ' Esecuzione query
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' Count(*) returns a single row, so this loop reads it once. With no rows at all, the
            ' result stays 0.
            numDocu = reader.GetInt32(0)
        End While
        ' Chiusura reader
        reader.Close()
        ' Dispose del command
        cmd.Dispose()
        Return numDocu
    End Function

    ''' <summary>
    ''' Verifica se esiste un Documento nel Database
    ''' </summary>
    ''' <param name="codDoc">Codice Documento</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>True o False</returns>
    Public Shared Function EsisteDocumento(ByVal codDoc As String, ByRef dbCon As OleDbConnection) As Boolean
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryEsisteDocumento, dbCon)
        ' A Nothing code is searched as an empty string, so the parameter always has a value.
        cmd.Parameters.AddWithValue("@DocuCod", If(codDoc, ""))
        ' Esecuzione query
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Inizializzazione contatore
        Dim count As Integer = 0
        ' Inizializzazione valore di ritorno della funzione
        Dim res As Boolean
        ' Conteggio numero di occorrenze
        While reader.Read()
            count = reader.GetInt32(0)
        End While
        ' Chiusura reader
        reader.Close()
        ' Dispose del command
        cmd.Dispose()
        ' Se count = 0 non esiste il Documento
        If count = 0 Then
            ' Any count above zero means the code already exists, including when more than one row
            ' shares it.
            res = False
        Else : res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' Verifica se esiste una Descrizione nel Database
    ''' </summary>
    ''' <param name="descriz">Descrizione</param>
    ''' <param name="dbcon">Connessione a Database</param>
    ''' <returns>True or False</returns>
    Public Shared Function EsisteDescrizione(ByVal descriz As String, ByRef dbcon As OleDbConnection) As Boolean
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryEsisteDescrizione, dbcon)
        ' A Nothing description is searched as an empty string.
        cmd.Parameters.AddWithValue("@DocuDes", If(descriz, ""))
        ' Esecuzione query
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Inizializzazione contatore
        Dim count As Integer = 0
        ' Inizializzazione valore di ritorno della funzione
        Dim res As Boolean
        ' Conteggio numero di occorrenze
        While reader.Read()
            count = reader.GetInt32(0)
        End While
        ' Chiusura reader
        reader.Close()
        'Dispose del command
        cmd.Dispose()
        ' Se count = 0 non esiste la descrizione
        If count = 0 Then
            res = False
        Else : res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' Elenco Documenti
    ''' </summary>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Lista Documenti</returns>
    Public Shared Function ListaDocumenti(ByRef dbCon As OleDbConnection) As List(Of Documento)
        ' Inizializzazione variabile come nuova Lista di Documento
        Dim listDocu As New List(Of Documento)
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryDocumenti, dbCon)
        ' Lettura dati
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' Carico l'id del Documento da leggere
            Dim idDocu As Integer = reader.GetInt32(0)
            ' Aggiunta Documento alla lista
            listDocu.Add(DettaglioDocumento(idDocu, dbCon))
        End While
        ' Chiusura reader
        reader.Close()
        ' Disposizione command
        cmd.Dispose()
        Return listDocu
    End Function

    ''' <summary>
    ''' Elenco Documenti Appartenenti ad una determinata entità
    ''' </summary>
    ''' <param name="ent">Codice Entità</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Lista Documenti</returns>
    Public Shared Function ListaDocumentiEntità(ByVal ent As String, ByRef dbCon As OleDbConnection) As List(Of Documento)
        ' Inizializzazione variabile come nuova Lista di Documento
        Dim listDocu As New List(Of Documento)
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryDocumentiEntità, dbCon)
        ' A Nothing entity code is searched as an empty string.
        cmd.Parameters.AddWithValue("@DocuDocuEnt", If(ent, ""))
        ' Lettura dati
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' Aggiunta Documento alla lista
            listDocu.Add(CaricaDocumento(reader))
        End While
        ' Chiusura reader
        reader.Close()
        ' Disposizione command
        cmd.Dispose()
        Return listDocu
    End Function

    ''' <summary>
    ''' Elenco Documenti appartenenti ad un SottoGruppo
    ''' </summary>
    ''' <param name="codGru">Codice Gruppo</param>
    ''' <param name="codSottoGru">Codice SottoGruppo</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Lista Documenti</returns>
    Public Shared Function ListaDocumenti(ByVal codGru As String, ByVal codSottoGru As String, ByRef dbCon As OleDbConnection) As List(Of Documento)
        ' Inizializzazione variabile come nuova Lista di Documento
        Dim listDocu As New List(Of Documento)
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryDocumentiSottoGruppo + "DocuGruCod = ? AND DocuSGruCod = ?", dbCon)
        ' Both codes must match. Nothing becomes an empty string for each parameter, added in the
        ' same order as the two placeholders.
        cmd.Parameters.AddWithValue("@DocuGruCod", If(codGru, ""))
        cmd.Parameters.AddWithValue("@DocuSGruCod", If(codSottoGru, ""))
        ' Lettura dati
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' Aggiunta Documento alla lista
            listDocu.Add(CaricaDocumento(reader))
        End While
        ' Chiusura reader
        reader.Close()
        ' Disposizione command
        cmd.Dispose()
        Return listDocu
    End Function

    ''' <summary>
    ''' Elenco Documenti ricercati
    ''' </summary>
    ''' <param name="searchQuery">Testo da ricercare</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Lista Documenti</returns>
    Public Shared Function CercaDocumenti(ByVal searchQuery As String, ByRef dbCon As OleDbConnection) As List(Of Documento)
        ' Inizializzazione variabile come nuova Lista di Documento
        Dim listDocu As New List(Of Documento)
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(searchQuery, dbCon)
        ' Lettura dati
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' Aggiunta Documento alla lista
            listDocu.Add(CaricaDocumento(reader))
        End While
        ' Chiusura reader
        reader.Close()
        ' Disposizione command
        cmd.Dispose()
        Return listDocu
    End Function

    ''' <summary>
    ''' Dettaglio di un singolo Documento
    ''' </summary>
    ''' <param name="idDoc">Identificativo Documento</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Documento</returns>
    Public Shared Function DettaglioDocumento(ByVal idDoc As Integer, ByRef dbCon As OleDbConnection) As Documento
        ' Inizializzazione oggetto
        Dim docu As New Documento
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryDettaglioDocumento + CStr(idDoc), dbCon)
        ' Lettura dati
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' If more than one row matches, the last one read is returned.
            docu = CaricaDocumento(reader)
        End While
        ' Chiusura reader
        reader.Close()
        ' Dispose del command
        cmd.Dispose()
        Return docu
    End Function

    ''' <summary>
    ''' Dettaglio di un singolo Documento per Descrizione
    ''' </summary>
    ''' <param name="descrDoc">Descrizione Documento</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Documento</returns>
    Public Shared Function DettaglioDocumento(ByVal descrDoc As String, ByRef dbCon As OleDbConnection) As Documento
        ' Inizializzazione oggetto
        Dim docu As New Documento
        ' Creazione comando SELECT
        Dim cmd As New OleDbCommand(queryDettaglioDocumentoDescrizione, dbCon)
        cmd.Parameters.AddWithValue("@DocuDes", descrDoc)
        ' Lettura dati
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' Descriptions are unique only when rows are added through InserisciDocumento. With
            ' duplicates, the last row read wins. When no row matches, the result is a blank
            ' Documento with id -1.
            docu = CaricaDocumento(reader)
        End While
        ' Chiusura reader
        reader.Close()
        ' Dispose del command
        cmd.Dispose()
        Return docu
    End Function

    ''' <summary>
    ''' Caricamento Documento da lettura dei dati
    ''' </summary>
    ''' <param name="reader">Reader OleDb</param>
    ''' <returns>Documento</returns>
    Private Shared Function CaricaDocumento(ByVal reader As OleDbDataReader) As Documento
        ' Inizializzazione oggetto
        Dim docu As New Documento
        ' Caricamento dati
        With reader
            ' Columns are read by name, so the reader must contain all twelve columns read below.
            ' Any NULL column keeps the default of the new object: -1, "" or False.
            If reader.Item("DocuId") IsNot DBNull.Value Then
                docu.Identificativo = .Item("DocuId")
            End If
            If reader.Item("DocuCod") IsNot DBNull.Value Then
                docu.Codice = .Item("DocuCod")
            End If
            If reader.Item("DocuDes") IsNot DBNull.Value Then
                docu.Descrizione = .Item("DocuDes")
            End If
            If reader.Item("DocuSwPassword") IsNot DBNull.Value Then
                docu.Protetto = .Item("DocuSwPassword")
            End If
            If reader.Item("DocuSwDataScad") IsNot DBNull.Value Then
                docu.Scadenza = .Item("DocuSwDataScad")
            End If
            If reader.Item("DocuSwRiconsegna") IsNot DBNull.Value Then
                docu.Riconsegna = .Item("DocuSwRiconsegna")
            End If
            If reader.Item("DocuNote") IsNot DBNull.Value Then
                docu.Note = .Item("DocuNote")
            End If
            If reader.Item("DocuGruCod") IsNot DBNull.Value Then
                docu.CodiceGruppo = .Item("DocuGruCod")
            End If
            If reader.Item("DocuSGruCod") IsNot DBNull.Value Then
                docu.CodiceSottoGruppo = .Item("DocuSGruCod")
            End If
            If reader.Item("DocuDupl") IsNot DBNull.Value Then
                docu.ConsentiVersioniMultiple = .Item("DocuDupl")
            End If
            If reader.Item("DocuRichNote") IsNot DBNull.Value Then
                docu.RichiediNote = .Item("DocuRichNote")
            End If
            If reader.Item("DocuUbicaz") IsNot DBNull.Value Then
                docu.RichiediUbicazione = .Item("DocuUbicaz")
            End If
        End With
        Return docu
    End Function

    ''' <summary>
    ''' Validazione Documento
    ''' </summary>
    ''' <param name="doc">Documento</param>
    ''' <param name="inserimento">True se inserimento, False se modifica</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>True o False</returns>
    Private Shared Function ValidaDocumento(ByRef doc As Documento, ByVal inserimento As Boolean, ByRef dbCon As OleDbConnection) As Boolean
        ' Stays False unless every check passes. Uniqueness of code and description is checked
        ' only on insert, so an edit is not compared against other rows.
        Dim valid As Boolean = False
        ' Se inserimento effettuo il controllo
        If inserimento = True Then
            ' Controllo esistenza codice
            If EsisteDocumento(doc.Codice, dbCon) Then
                MsgBox("Esiste già un Documento con lo stesso codice!", MsgBoxStyle.Exclamation)
                ' Exit Function returns the function's default value, False, so nothing is written
                ' after a duplicate is found.
                Exit Function
            End If
            ' Controllo esistenza descrizione
            If EsisteDescrizione(doc.Descrizione, dbCon) Then
                MsgBox("Esiste già un Documento con la stessa descrizione!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If
        ' Controllo caratteri non ammessi per il file system
        If doc.Descrizione.Contains("\") Or doc.Descrizione.Contains("/") Or doc.Descrizione.Contains(":") Or doc.Descrizione.Contains("*") Or _
        doc.Descrizione.Contains("?") Or doc.Descrizione.Contains(Chr(34)) Or doc.Descrizione.Contains("<") Or doc.Descrizione.Contains(">") Or doc.Descrizione.Contains("|") Then
            ' The description is checked for the characters that Windows does not allow in file
            ' names. This branch has no Return, so the function ends with its default value,
            ' False.
            MsgBox("La descrizione del documento non può contenere i seguenti caratteri:" + Environment.NewLine + "\ / : * ? chr(34) < > | !", MsgBoxStyle.Exclamation)
        Else
            ' Se il codice Documento non è valorizzato
            If doc.Codice.Length = 0 Then
                MsgBox("Inserisci un codice per il Documento!", MsgBoxStyle.Exclamation)
            ElseIf doc.Descrizione.Length = 0 Then ' Oppure la Descrizione non è valorizzata
                MsgBox("Inserisci una descrizione per il Documento!", MsgBoxStyle.Exclamation)
            ElseIf doc.CodiceGruppo.Length = 0 Then ' Mancata selezione del Gruppo di appartenenza
                MsgBox("Seleziona un gruppo di appartenenza per il Documento!", MsgBoxStyle.Exclamation)
            ElseIf doc.CodiceSottoGruppo.Length = 0 Then ' Mancata selezione del Sottogruppo di appartenenza
                MsgBox("Seleziona un sottogruppo di appartenenza per il Documento!", MsgBoxStyle.Exclamation)
            Else : valid = True
            End If
            Return valid
        End If

    End Function

    ''' <summary>
    ''' Calcolo identificatore per il nuovo Documento
    ''' </summary>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Identificatore Documento</returns>
    Private Shared Function GetId(ByRef dbCon As OleDbConnection) As Integer
        ' Inizializzazione variabili
        Dim idDocu As Integer = 0
        ' DocuId is computed here rather than generated by the database: the highest existing id
        ' plus one. For example, a maximum of 41 gives 42. On an empty table MAX returns NULL, the
        ' check below skips it, and the first id is 1.
        Dim q As String = "SELECT MAX(DocuId) FROM Documenti"
        ' Inserimento comando SQL
        Dim cmd As New OleDbCommand(q, dbCon)
        ' Lettura dati
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Caricamento risultato della select
        While reader.Read()
            ' Controllo valore NULL
            If Not reader.IsDBNull(0) Then
                idDocu = reader.GetInt32(0)
            End If
        End While
        ' Chiusura reader
        reader.Close()
        ' Dispose command
        cmd.Dispose()
        ' Incremento id
        Return idDocu + 1
    End Function

    ''' <summary>
    ''' Inserimento nuovo Documento nel Database
    ''' </summary>
    ''' <param name="doc">Documento</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>Identificatore Documento</returns>
    Public Shared Function InserisciDocumento(ByRef doc As Documento, ByRef dbCon As OleDbConnection) As Integer
        Master.CheckPenDrive()
        ' Inizializzazione variabili
        Dim idDoc As Integer = -1
        ' Validazione Documento
        If ValidaDocumento(doc, True, dbCon) Then
            ' The id is computed only after validation has passed, just before the INSERT that
            ' uses it.
            Dim id As Integer = GetId(dbCon)
            ' Inserimento comando SQL
            Dim q As String = "INSERT INTO Documenti (DocuId, DocuCod, DocuDes," + _
            " DocuSwPassword, DocuSwDataScad, DocuSwRiconsegna, DocuNote, DocuGruCod," + _
            " DocuSGruCod, DocuDupl, DocuRichNote, DocuUbicaz)" + _
            " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Dim cmd As New OleDbCommand(q, dbCon)
            ' OleDb binds "?" placeholders by position and ignores the parameter names, so these
            ' Add calls must follow the column order of the INSERT list exactly.
            cmd.Parameters.AddWithValue("@DocuId", id)
            cmd.Parameters.AddWithValue("@DocuCod", doc.Codice)
            cmd.Parameters.AddWithValue("@DocuDes", doc.Descrizione)
            cmd.Parameters.AddWithValue("@DocuSwPassword", doc.Protetto)
            cmd.Parameters.AddWithValue("@DocuSwDataScad", doc.Scadenza)
            cmd.Parameters.AddWithValue("@DocuSwRiconsegna", doc.Riconsegna)
            ' A Nothing note is stored as an empty string instead of being passed as a null
            ' parameter.
            cmd.Parameters.AddWithValue("@DocuNote", If(doc.Note, ""))
            cmd.Parameters.AddWithValue("@DocuGruCod", doc.CodiceGruppo)
            cmd.Parameters.AddWithValue("@DocuSGruCod", doc.CodiceSottoGruppo)
            cmd.Parameters.AddWithValue("@DocuDupl", doc.ConsentiVersioniMultiple)
            ' RichiediNote is exposed as a String, so it is converted back to Boolean for the
            ' Yes/No column.
            cmd.Parameters.AddWithValue("@DocuRichNote", CBool(doc.RichiediNote))
            cmd.Parameters.AddWithValue("@DocuUbicaz", doc.RichiediUbicazione)
            Try
                ' Esecuzione query
                cmd.ExecuteNonQuery()
                ' Calcolo dell'identificativo
                q = "SELECT MAX(DocuId) FROM Documenti"
                cmd = New OleDbCommand(q, dbCon)
                ' Lettura dati
                Dim reader As OleDbDataReader = cmd.ExecuteReader()
                ' Caricamento risultato della select
                While reader.Read()
                    idDoc = reader.GetInt32(0)
                End While
                ' Chiusura reader
                reader.Close()
            Catch ex As Exception
                ' On failure the function still returns -1, which callers can use to tell that
                ' nothing was inserted.
                MsgBox("Problemi con l'inserimento di un nuovo Documento!", MsgBoxStyle.Critical)
            End Try
            ' Dispose del command
            cmd.Dispose()
        End If
        Return idDoc
    End Function

    ''' <summary>
    ''' Modifica Documento
    ''' </summary>
    ''' <param name="doc">Documento</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>True o False</returns>
    Public Shared Function ModificaDocumento(ByRef doc As Documento, ByRef dbCon As OleDbConnection) As Boolean
        Master.CheckPenDrive()
        ' Inizializzazione variabili
        Dim edit As Boolean = False
        ' Validazione Documento
        If ValidaDocumento(doc, False, dbCon) Then
            Dim q As String = "UPDATE Documenti SET DocuDes = ?, DocuSwPassword = ?, DocuSwDataScad = ?, DocuSwRiconsegna = ?, DocuNote = ?, DocuGruCod = ?, " + _
                "DocuSGruCod = ?, DocuDupl = ?, DocuRichNote = ?, DocuUbicaz = ? WHERE DocuId = ?"
            ' Inserimento comando SQL
            Dim cmd As OleDbCommand
            ' Parameters are positional, so DocuId is added last to match the WHERE placeholder.
            ' DocuCod is not in the SET list, so an edit never changes the stored code.
            cmd = New OleDbCommand(q, dbCon)
            cmd.Parameters.AddWithValue("@DocuDes", doc.Descrizione)
            cmd.Parameters.AddWithValue("@DocuSwPassword", doc.Protetto)
            cmd.Parameters.AddWithValue("@DocuSwDataScad", doc.Scadenza)
            cmd.Parameters.AddWithValue("@DocuSwRiconsegna", doc.Riconsegna)
            cmd.Parameters.AddWithValue("@DocuNote", If(doc.Note, ""))
            cmd.Parameters.AddWithValue("@DocuGruCod", doc.CodiceGruppo)
            cmd.Parameters.AddWithValue("@DocuSGruCod", doc.CodiceSottoGruppo)
            cmd.Parameters.AddWithValue("@DocuDupl", doc.ConsentiVersioniMultiple)
            ' RichiediNote is converted back to Boolean here for the same reason as on insert.
            cmd.Parameters.AddWithValue("@DocuRichNote", CBool(doc.RichiediNote))
            cmd.Parameters.AddWithValue("@DocuUbicaz", doc.RichiediUbicazione)
            cmd.Parameters.AddWithValue("@DocuId", doc.Identificativo)
            Try
                ' Esecuzione query
                cmd.ExecuteNonQuery()
                ' Valorizzazione riuscita della modifica
                edit = True
            Catch ex As Exception
                ' On failure edit stays False.
                MsgBox("Problemi con la modifica del Documento!", MsgBoxStyle.Critical)
            End Try
            ' Dispose del command
            cmd.Dispose()
        End If
        Return edit
    End Function

    ''' <summary>
    ''' Eliminazione Documento
    ''' </summary>
    ''' <param name="idDoc">Identificativo Doc</param>
    ''' <param name="dbCon">Connessione a Database</param>
    ''' <returns>True or False</returns>
    Public Shared Function EliminaDocumento(ByVal idDoc As Integer, ByRef dbCon As OleDbConnection) As Boolean
        ' Inizializzazione variabile
        Dim edit As Boolean = False
        ' A document type that still has attachments in Documenti_Allegati is never deleted. The
        ' count decides between asking for confirmation and showing the warning.
        Dim docAll As Integer = 0
        Dim cmd As OleDbCommand
        ' Verifica n° Documenti Allegati associati al Documento
        cmd = New OleDbCommand(queryNumDocAll + CStr(idDoc), dbCon)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        While reader.Read()
            docAll = reader.GetInt32(0) ' Numero Documenti Allegati associati al Documento
        End While
        reader.Close()
        cmd.Dispose()
        If docAll = 0 Then
            ' Richiesta di conferma
            Dim answ As Integer = MsgBox("Eliminare il Documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If answ = vbYes Then
                ' Creazione comando delete
                cmd = New OleDbCommand(queryEliminaDocumento + CStr(idDoc), dbCon)
                Try
                    ' Esecuzione query
                    cmd.ExecuteNonQuery()
                    ' Valorizzazione riuscita della modifica
                    edit = True
                Catch ex As Exception
                    ' If the DELETE fails, edit stays False and the row is kept.
                    MsgBox("Problemi con l'eliminazione del Documento!", MsgBoxStyle.Critical)
                End Try
                ' Dispose del command
                cmd.Dispose()
            End If
        Else ' Avviso collegamenti
            Dim msgAvviso As String = "Impossibile eliminare il Documento! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            ' Lists the number of linked attachments. For example, 3 gives "- N° 3 Documenti
            ' Allegati".
            If docAll > 0 Then msgAvviso = msgAvviso + "- N° " + CStr(docAll) + " Documenti Allegati" + vbCr
            MsgBox(msgAvviso, MsgBoxStyle.Exclamation)
        End If
        Return edit
    End Function

#End Region

End Class

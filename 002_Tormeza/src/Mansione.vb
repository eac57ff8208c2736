' Maps rows of the Mansioni table to job-role objects and back, running every query on an open
' OleDbConnection passed in by the caller. Both the list read and the detail read build their
' objects through CaricaMansione, which runs once for each row of the reader. An insert takes its
' new key from GetCode, which returns the current maximum MansId plus one, so the caller gets the
' new identifier from the return value. A delete first scans Lavoratori and Fasi for
' semicolon-separated references to the role, and it removes the row only when none are found and
' the user confirms. Insert and update call Master.CheckPenDrive before writing.
Option Strict On
Option Explicit On

Imports System.Data.OleDb

''' -----------------------------------------------------------------------------
''' Project	 : Tormeza
''' Class	 : Mansione
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Classe che espone i dati relativi alla mansione
''' </summary>
''' -----------------------------------------------------------------------------
Public Class Mansione
    Inherits Tormeza.Master

    ''' <summary>
    ''' The key and company code start at -1, and the text fields start as empty strings.
    ''' CaricaMansione keeps these defaults for any column that reads DBNull, so -1 marks a code
    ''' that was never loaded or set.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1

    Private name As String = ""
    Private descr As String = ""

    ''' <summary>
    ''' The group code is also -1 until it is set or loaded. Inserts and updates write it into the
    ''' SQL as a bare number, so -1 is stored unchanged when no group was chosen.
    ''' </summary>
    Private codGru As Integer = -1

#Region "Proprieta'"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice della mansione
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal Value As Integer)
            cod = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice dell'azienda di appartenenza
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal Value As Integer)
            codAz = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Nome della mansione
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Nome() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Descrizione della mansione
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal Value As String)
            descr = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice del gruppo di mansioni al qale appartine
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property CodiceGruppo() As Integer
        Get
            Return codGru
        End Get
        Set(ByVal Value As Integer)
            codGru = Value
        End Set
    End Property
#End Region

#Region "Metodi Statici"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Restitusce la lista delle mansioni dell'azienda passata per paramentro
    ''' </summary>
    ''' <param name="codAz">Codice dell'azienda</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Lista di mansioni (List(of Mansione))</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ListaMansioni(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As List(Of Mansione)
        ' Returns an empty list, never Nothing, when the company has no roles. The company code is
        ' concatenated into the filter as a number.
        Dim listaM As New List(Of Mansione)
        Dim sql As String = "SELECT * FROM Mansioni WHERE MansAzieCod = " & codAz
        Dim dbCmd As New OleDbCommand(sql, dbCon)
        ' The connection must already be open, because ExecuteReader does not open it.
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()

        While reader.Read()
            ' CaricaMansione turns each row into a new object, and the list keeps the reader's row
            ' order.
            listaM.Add(CaricaMansione(reader))
        End While

        reader.Close()
        dbCmd.Dispose()

        Return listaM
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Restituisce una mansione specifica
    ''' </summary>
    ''' <param name="codMans">Codice della mansione</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Mansione richiesta</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function DettaglioMansione(ByVal codMans As Integer, ByRef dbCon As OleDbConnection) As Mansione
        ' Stays Nothing when no row has the requested MansId, so callers must handle a Nothing
        ' result.
        Dim mans As Mansione = Nothing
        Dim sql As String = "SELECT * FROM Mansioni WHERE MansId = " & codMans
        Dim dbCmd As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()

        ' If more than one row matched, each one overwrites the last, so the last row read is
        ' returned.
        While reader.Read()
            mans = CaricaMansione(reader)
        End While

        reader.Close()
        dbCmd.Dispose()

        Return mans
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Carica le informazioni della mansione sulla base dei valori del record corrente
    ''' del reader
    ''' </summary>
    ''' <param name="reader">Reader dal quale prelevare i valori</param>
    ''' <returns>Mansione</returns>
    ''' -----------------------------------------------------------------------------
    Private Shared Function CaricaMansione(ByVal reader As OleDbDataReader) As Mansione
        ' Starts from a new instance, so a DBNull column leaves its field at the default (-1 or an
        ' empty string) instead of failing a conversion.
        Dim mans As New Mansione

        With reader
            ' Columns are read by name, so the callers' SELECT * must return MansId, MansAzieCod,
            ' MansNome, MansDes and MansCodGru.
            If (reader("MansId") IsNot DBNull.Value) Then mans.Codice = CInt(reader("MansId"))
            If (reader("MansAzieCod") IsNot DBNull.Value) Then mans.CodiceAzienda = CInt(reader("MansAzieCod"))
            If (reader("MansNome") IsNot DBNull.Value) Then mans.Nome = CType(reader("MansNome"), String)
            If (reader("MansDes") IsNot DBNull.Value) Then mans.Descrizione = CType(reader("MansDes"), String)
            If (reader("MansCodGru") IsNot DBNull.Value) Then mans.CodiceGruppo = CInt(reader("MansCodGru"))
        End With

        Return mans
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inserisce la nuova mansione nel database
    ''' </summary>
    ''' <param name="mans">Mansione da inserire</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Codice della mansione inserita, -1 se si è verificato un errore</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function InserisciMansione(ByRef mans As Mansione, ByRef dbCon As OleDbConnection) As Integer
        ' Runs before the key is computed and before any write. Its return value is ignored.
        Master.CheckPenDrive()
        ' The key is MAX(MansId)+1, read at this moment. For example, with existing ids 1, 4 and 7
        ' the new role gets 8, and on an empty table it gets 1.
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""

        With mans
            ' Numeric fields are spliced into the text, while name and description go through ?
            ' placeholders. OleDb binds these by position, not by the @ names below, so the
            ' AddWithValue calls must follow the order of the question marks.
            sql = "INSERT INTO Mansioni(MansId, MansAzieCod, MansNome, MansDes, MansCodGru) " & _
                    "VALUES(" & cod & "," & .CodiceAzienda & ", ?,?," & .CodiceGruppo & ")"
        End With

        Dim dbCmd As New OleDbCommand(sql, dbCon)
        ' If(value, "") turns a Nothing name or description into an empty string, so each
        ' placeholder always receives a value.
        dbCmd.Parameters.AddWithValue("@MansNome", If(mans.Nome, ""))
        dbCmd.Parameters.AddWithValue("@MansDes", If(mans.Descrizione, ""))

        Try
            ' On failure the error text is shown to the user and -1 is returned instead of the
            ' computed key. The object passed in never has its Codice set here, whether the insert
            ' succeeds or fails.
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            cod = -1
        End Try

        dbCmd.Dispose()

        Return cod
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Aggiorna una mansione
    ''' </summary>
    ''' <param name="mans">Mansione da aggiornare</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Esito dell'operazione</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ModificaMansione(ByVal mans As Mansione, ByRef dbCon As OleDbConnection) As Boolean
        Master.CheckPenDrive()
        Dim esito As Boolean = False
        Dim sql As String = ""

        With mans
            ' Only name, description and group are rewritten, and MansAzieCod keeps its stored
            ' value. The row is chosen by the object's Codice, so an object still at -1 updates
            ' only a row whose MansId is -1.
            sql = "UPDATE Mansioni SET MansNome = ?" & _
                                    ", MansDes = ?" & _
                                    ", MansCodGru = " & .CodiceGruppo & _
                                        " WHERE MansId = " & .Codice
        End With

        Dim dbCmd As New OleDbCommand(sql, dbCon)
        dbCmd.Parameters.AddWithValue("@MansNome", If(mans.Nome, ""))
        dbCmd.Parameters.AddWithValue("@MansDes", If(mans.Descrizione, ""))

        Try
            ' Returns True whenever the statement runs without an exception, even if no row had
            ' that MansId, because the affected-row count is not checked.
            dbCmd.ExecuteNonQuery()
            esito = True
        Catch ex As Exception
            MsgBox(ex.Message)
            esito = False
        End Try

        dbCmd.Dispose()

        Return esito
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Elimina una mansione
    ''' </summary>
    ''' <param name="codMans">Codice della mansione da eliminare</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Esito dell'operazione</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function EliminaMansione(ByVal codMans As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim esito As Boolean = False
        Dim sql As String = ""
        Dim dbCmd As OleDbCommand

        Dim valori As String
        Dim numLav As Integer = 0
        Dim numFas As Integer = 0

        Dim reader As OleDbDataReader
        Dim elenco() As String
        Dim i As Integer
        Dim trov As Boolean

        ' First pass: counts workers whose LavoMans text lists this role. The LEN filter restricts
        ' the scan to rows with a non-empty value.
        sql = "SELECT LavoMans FROM Lavoratori WHERE LEN(LavoMans) > 0"
        dbCmd = New OleDbCommand(sql, dbCon)
        reader = dbCmd.ExecuteReader()
        ' Finally closes the reader and disposes the command even if a conversion below throws.
        ' The exception still reaches the caller.
        Try
        valori = ""
        While reader.Read()
            If reader("LavoMans") IsNot DBNull.Value Then
                valori = CType(reader("LavoMans"), String)
            End If
            trov = False
            ' LavoMans holds role codes separated by semicolons. For example, "3;12;5" splits into
            ' 3, 12 and 5, and with codMans = 12 the row is counted.
            elenco = valori.Split(";"c)
            For i = 0 To elenco.Length - 1
                ' Empty pieces, such as the one after a trailing semicolon, are skipped. The other
                ' pieces are compared numerically through CDbl, so "012" also matches 12, and each
                ' piece must be numeric for the conversion to succeed.
                If elenco(i).Length > 0 AndAlso CDbl(elenco(i)) = codMans Then
                    trov = True
                End If
            Next
            ' A row counts at most once, however many times the code appears in its list.
            If trov Then
                numLav = numLav + 1
            End If
        End While
        Finally
            reader.Close()
            dbCmd.Dispose()
        End Try

        ' Second pass: does the same over phases, counting Fasi rows whose FaMans list contains
        ' the role.
        sql = "SELECT FaMans FROM Fasi WHERE LEN(FaMans) > 0"
        dbCmd = New OleDbCommand(sql, dbCon)
        reader = dbCmd.ExecuteReader()
        Try
        valori = ""
        While reader.Read()
            If reader("FaMans") IsNot DBNull.Value Then
                valori = CType(reader("FaMans"), String)
            End If
            trov = False
            elenco = valori.Split(";"c)
            For i = 0 To elenco.Length - 1
                If elenco(i).Length > 0 AndAlso CDbl(elenco(i)) = codMans Then
                    trov = True
                End If
            Next
            If trov Then
                numFas = numFas + 1
            End If
        End While
        Finally
            reader.Close()
            dbCmd.Dispose()
        End Try

        ' Deletion is offered only when neither workers nor phases reference the role. The
        ' question defaults to No, and answering No returns False without touching the table.
        If numLav = 0 And numFas = 0 Then
            If MsgBox("Eliminare la mansione?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma") = MsgBoxResult.Yes Then
                sql = "DELETE FROM Mansioni WHERE MansId = " & codMans

                dbCmd = New OleDbCommand(sql, dbCon)

                ' A failed DELETE shows the error and returns False.
                Try
                    dbCmd.ExecuteNonQuery()
                    esito = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esito = False
                End Try

                dbCmd.Dispose()
            End If
        Else
            ' Otherwise nothing is deleted, and the user is told which references block it, with
            ' Chr(13) as the line break. For example, 2 workers and 0 phases produce only the
            ' workers line.
            Dim msg As String = "Impossibile eliminare la mansione! " & Chr(13) & Chr(13) & "Occorre eliminare/modificare i seguenti dati correlati:" & Chr(13)
            If numLav > 0 Then
                msg = msg & "- N° " & numLav & " lavoratori che svolgono la mansione" & Chr(13)
            End If
            If numFas > 0 Then
                msg = msg & "- N° " & numFas & " fasi" & Chr(13)
            End If
            MsgBox(msg, MsgBoxStyle.Exclamation)
        End If

        Return esito
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Recupera l'ultimo codice disponibile nella tabella
    ''' </summary>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Codice disponibile</returns>
    ''' -----------------------------------------------------------------------------
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        ' On an empty table MAX returns one row holding DBNull, which leaves cod at 0, so the
        ' first key is 1. GetInt32 requires MansId to be read as a 32-bit integer.
        Dim cod As Integer = 0
        Dim sql As String = "SELECT MAX(MansId) FROM Mansioni"
        Dim dbCmd As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()

        While reader.Read()
            If Not (reader.IsDBNull(0)) Then
                cod = reader.GetInt32(0)
            End If
        End While

        reader.Close()
        dbCmd.Dispose()

        ' The plus one makes the result one above the largest stored key.
        Return cod + 1
    End Function
#End Region


End Class

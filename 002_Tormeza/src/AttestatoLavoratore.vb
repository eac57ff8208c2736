''' <summary>
''' Stores and reads worker certificates in the Attestati_Lavoratori table, each linked to a worker
''' by AtlaLavoId and told apart by AtlaType. Listing and detail queries pass each row to
''' CaricaAttestatoLavoratore. Inserts take a new key from GetCode and put both dates into the SQL
''' text through ConvertiData.InserimentoDB, while the free-text columns travel as positional
''' parameters. Deletion works either on one certificate by its AtlaId or on every certificate of a
''' worker. The insert, update and delete methods show database errors in a message box and signal
''' failure through their return value instead of rethrowing.
''' </summary>
Public Class AttestatoLavoratore

#Region "Variabili"
    Private cod As Integer = -1
    ''' <summary>
    ''' Nothing for a Date field is its default value, DateTime.MinValue, which the properties
    ''' return until a date is loaded or set.
    ''' </summary>
    Private dataEmi As Date = Nothing
    Private enteEmi As String = ""
    Private dataScad As Date = Nothing
    ''' <summary>
    ''' Stays -1 until set or loaded; CaricaAttestatoLavoratore leaves the integer codes at -1 when
    ''' their columns are null.
    ''' </summary>
    Private lavoCod As Integer = -1
    Private type As String = ""
#End Region

#Region "Proprietà"
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(value As Integer)
            cod = value
        End Set
    End Property
    Public Property DataEmissione() As Date
        Get
            Return dataEmi
        End Get
        Set(value As Date)
            dataEmi = value
        End Set
    End Property
    Public Property EnteEmittente() As String
        Get
            Return enteEmi
        End Get
        Set(value As String)
            enteEmi = value
        End Set
    End Property
    Public Property DataScadenza() As Date
        Get
            Return dataScad
        End Get
        Set(value As Date)
            dataScad = value
        End Set
    End Property
    Public Property CodiceLavoratore() As Integer
        Get
            Return lavoCod
        End Get
        Set(value As Integer)
            lavoCod = value
        End Set
    End Property
    Public Property Tipologia() As String
        Get
            Return type
        End Get
        Set(value As String)
            type = value
        End Set
    End Property
#End Region

#Region "Metodi"

    ''' <summary>
    ''' Restituisce la collezione degli Attestati di un determinato Lavoratore
    ''' </summary>
    ''' <param name="codLavo">codice Lavoratore</param>
    ''' <param name="dbCon">connessione al database</param>
    ''' <returns>Lista degli elementi AttestatoLavoratore trovati</returns>
    Public Shared Function ListaAttestatiLavoratore(ByVal codLavo As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of AttestatoLavoratore)
        ' Returns every certificate of the worker in reader order, or an empty list when there are
        ' none.
        Dim attestati As New List(Of AttestatoLavoratore)
        Dim strSQL As String = "SELECT * FROM Attestati_Lavoratori" _
        & " WHERE AtlaLavoId = " & codLavo
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        Dim dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader
        While dbReader.Read
            attestati.Add(CaricaAttestatoLavoratore(dbReader))
        End While
        dbReader.Close()
        dbCmd.Dispose()
        Return attestati
    End Function

    ''' <summary>
    ''' Dettaglio dell'Attestato del Lavoratore selezionato
    ''' </summary>
    ''' <param name="codLavo">codice Lavoratore</param>
    ''' <param name="dbCon">connessione al database</param>
    Public Shared Function DettaglioAttestatoLavoratore(ByVal codLavo As Integer, ByRef dbCon As OleDb.OleDbConnection) As AttestatoLavoratore
        ' Filters only by worker. When the worker has several certificates, each row overwrites
        ' the previous and the last one read is returned; with none, the result is Nothing.
        Dim att As AttestatoLavoratore = Nothing
        Dim strSQL As String = "SELECT * FROM Attestati_Lavoratori" _
        & " WHERE AtlaLavoId = " & codLavo
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        Dim dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader
        While dbReader.Read
            att = CaricaAttestatoLavoratore(dbReader)
        End While
        dbReader.Close()
        dbCmd.Dispose()
        Return att
    End Function

    ''' <summary>
    ''' Estrae i Dati dell'Attestato di un Lavoratore in base alla tipologia di attestato.
    ''' </summary>
    ''' <param name="codLavo">codice Lavoratore</param>
    ''' <param name="type">tipologia dell'Attestato richiesto</param>
    ''' <param name="dbCon">connessione al database</param>
    Public Shared Function DettaglioAttestatoLavoratore(ByVal codLavo As Integer, ByVal type As String, ByRef dbCon As OleDb.OleDbConnection) As AttestatoLavoratore
        ' Same lookup narrowed by certificate type: the type is bound to the ? placeholder, while
        ' the worker code is joined into the text.
        Dim att As AttestatoLavoratore = Nothing
        Dim strSQL As String = "SELECT * FROM Attestati_Lavoratori" _
        & " WHERE AtlaLavoId = " & codLavo _
        & " AND AtlaType = ?"
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        ' Nothing becomes an empty string, which matches only rows whose AtlaType is stored as an
        ' empty string.
        dbCmd.Parameters.AddWithValue("@AtlaType", If(type, ""))
        Dim dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader
        While dbReader.Read
            att = CaricaAttestatoLavoratore(dbReader)
        End While
        dbReader.Close()
        dbCmd.Dispose()
        Return att
    End Function

    ''' <summary>
    ''' Carica una classe AttestatoLavoratore dal DataReader con i Dati.
    ''' </summary>
    ''' <param name="reader">datareader sulla connessione al DB</param>
    Private Shared Function CaricaAttestatoLavoratore(ByVal reader As OleDb.OleDbDataReader) As AttestatoLavoratore
        ' Each column is copied only when it is not DBNull; null dates stay at the Date default
        ' and null codes at -1.
        Dim r As New AttestatoLavoratore
        With reader
            If Not .Item("AtlaId") Is DBNull.Value Then
                r.Codice = CInt(.Item("AtlaId"))
            End If
            If Not .Item("AtlaDataEmi") Is DBNull.Value Then
                r.DataEmissione = CDate(.Item("AtlaDataEmi"))
            End If
            If Not .Item("AtlaEnteEmi") Is DBNull.Value Then
                r.EnteEmittente = CStr(.Item("AtlaEnteEmi"))
            End If
            If Not .Item("AtlaDataScad") Is DBNull.Value Then
                r.DataScadenza = CDate(.Item("AtlaDataScad"))
            End If
            If Not .Item("AtlaLavoId") Is DBNull.Value Then
                r.CodiceLavoratore = CInt(.Item("AtlaLavoId"))
            End If
            If Not .Item("AtlaType") Is DBNull.Value Then
                r.Tipologia = CStr(.Item("AtlaType"))
            End If
        End With
        Return r
    End Function

    ''' <summary>
    ''' Inserisce un nuovo Attestato
    ''' </summary>
    ''' <param name="att">Oggetto Attestato da inserire</param>
    ''' <param name="dbCon">connessione al database</param>
    Public Shared Function InserisciAttestatoLavoratore(ByRef att As AttestatoLavoratore, ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' The new key is MAX(AtlaId) + 1, and 1 when the table is empty.
        Dim newID As Integer = GetCode(dbCon)
        Dim dbCmd As OleDb.OleDbCommand
        Dim strSQL As String = ""
        With att
            ' Both dates are written as whatever text ConvertiData.InserimentoDB returns, joined
            ' here without quotes, so that method decides the date literal format. The two ?
            ' placeholders are filled in order: issuing body first, then type.
            strSQL = "INSERT INTO Attestati_Lavoratori(" _
            & "AtlaId, AtlaDataEmi, AtlaEnteEmi, " _
            & "AtlaDataScad, AtlaLavoId, AtlaType" _
            & ") VALUES(" _
            & newID & "," _
            & ConvertiData.InserimentoDB(.DataEmissione) & ",?," _
            & ConvertiData.InserimentoDB(.DataScadenza) & "," _
            & .CodiceLavoratore & ",?)"
        End With
        dbCmd = New OleDb.OleDbCommand(strSQL, dbCon)
        dbCmd.Parameters.AddWithValue("@AtlaEnteEmi", If(att.EnteEmittente, ""))
        dbCmd.Parameters.AddWithValue("@AtlaType", If(att.Tipologia, ""))
        ' Returns the new key on success, or -1 after showing the error; att.Codice is left
        ' unchanged either way.
        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            newID = -1
        End Try
        dbCmd.Dispose()
        Return newID
    End Function

    ''' <summary>
    ''' Modifica i dati dell'attestato
    ''' </summary>
    ''' <param name="att">Oggetto Attestato da modificare</param>
    ''' <param name="dbCon">connessione al database</param>
    Public Shared Function ModificaAttestatoLavoratore(ByVal att As AttestatoLavoratore, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim dbCmd As OleDb.OleDbCommand
        Dim modOK As Boolean = False
        Dim strSQL As String = ""
        With att
            ' Rewrites the dates, issuing body and worker link of the row with this AtlaId.
            ' AtlaType is not part of the update and keeps its stored value, and only the issuing
            ' body goes through a parameter.
            strSQL = "UPDATE Attestati_Lavoratori SET AtlaDataEmi = " & ConvertiData.InserimentoDB(.DataEmissione) _
            & ", AtlaEnteEmi = ?" _
            & ", AtlaDataScad = " & ConvertiData.InserimentoDB(.DataScadenza) _
            & ", AtlaLavoId = " & .CodiceLavoratore _
            & " WHERE AtlaId = " & .Codice
        End With
        dbCmd = New OleDb.OleDbCommand(strSQL, dbCon)
        dbCmd.Parameters.AddWithValue("@AtlaEnteEmi", If(att.EnteEmittente, ""))
        Try
            ' True means only that no exception occurred; an AtlaId with no matching row still
            ' yields True.
            dbCmd.ExecuteNonQuery()
            modOK = True
        Catch ex As Exception
            MsgBox(ex.Message)
            modOK = False
        End Try
        dbCmd.Dispose()
        Return modOK
    End Function

    ''' <summary>
    ''' elimina l'attestato
    ''' </summary>
    ''' <param name="codAtt">codice attestato da eliminare</param>
    ''' <param name="dbCon">connessione al database</param>
    Public Shared Function EliminaAttestatoLavoratore(ByVal codAtt As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim dbCmd As OleDb.OleDbCommand
        Dim delOK As Boolean = False
        ' Removes at most the one certificate whose key matches; the worker's other certificates
        ' stay.
        Dim strSQL As String = "DELETE FROM Attestati_Lavoratori WHERE AtlaId = " & codAtt
        dbCmd = New OleDb.OleDbCommand(strSQL, dbCon)
        Try
            dbCmd.ExecuteNonQuery()
            delOK = True
        Catch ex As Exception
            MsgBox(ex.Message)
            delOK = False
        End Try
        dbCmd.Dispose()
        Return delOK
    End Function

    ''' <summary>
    ''' Cancella tutti gli Attestati del Lavoratore selezionato
    ''' </summary>
    ''' <param name="codLavo">codice Lavoratore</param>
    ''' <param name="dbCon">connessione al database</param>
    Public Shared Function EliminaAttestatiLavoratore(ByVal codLavo As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim dbCmd As OleDb.OleDbCommand
        Dim delOK As Boolean = False
        ' Removes every certificate of the worker in one statement; a worker with none still
        ' yields True.
        Dim strSQL As String = "DELETE FROM Attestati_Lavoratori WHERE AtlaLavoId = " & codLavo
        dbCmd = New OleDb.OleDbCommand(strSQL, dbCon)
        Try
            dbCmd.ExecuteNonQuery()
            delOK = True
        Catch ex As Exception
            MsgBox(ex.Message)
            delOK = False
        End Try
        dbCmd.Dispose()
        Return delOK
    End Function


    ''' <summary>
    ''' Ricerca il Codice massimo raggiunto dalla tabella Attestati_Lavoratori
    ''' e lo incrementa di 1.
    ''' </summary>
    ''' <param name="dbCon">Connessione al DBase</param>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' Same MAX + 1 scheme as Area.GetCode: NULL from an empty table leaves 0 and returns 1,
        ' and a highest AtlaId of 41 returns 42.
        Dim newID As Integer = 0
        Dim strSQL As String = "SELECT MAX(AtlaId) FROM Attestati_Lavoratori"
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        With dbCmd.ExecuteReader
            While .Read()
                If Not .IsDBNull(0) Then newID = .GetInt32(0)
            End While
            .Close()
        End With
        dbCmd.Dispose()
        Return newID + 1
    End Function


#End Region

End Class

''' <summary>
''' Classe che gestisce le tipologie contrattuali
''' </summary>
Public Class TipologiaContrattuale
    Inherits Master

    Private cod As Integer
    Private descr As String
    Private file As String

    ''' <summary>
    ''' -1 marks a type not yet read from or written to the database.
    ''' </summary>
    Public Sub New()
        ' Valori di default
        Me.cod = -1
        Me.descr = ""
        Me.file = ""
    End Sub

    Property Codice() As Integer
        Get
            Return Me.cod
        End Get
        Set(ByVal value As Integer)
            Me.cod = value
        End Set
    End Property

    Property Descrizione() As String
        Get
            Return Me.descr
        End Get
        Set(ByVal value As String)
            Me.descr = value
        End Set
    End Property

    Property FileAllegato() As String
        Get
            Return Me.file
        End Get
        Set(ByVal value As String)
            Me.file = value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce l'elenco delle Tipologie Contrattuali presenti
    ''' </summary>
    ''' <returns>
    ''' List(Of TipologiaContrattuale): Lista di oggetti TipologiaContratutale
    ''' </returns>
    Public Shared Function ListaTipologiaContrattuale(ByRef dbCon As OleDb.OleDbConnection) As List(Of TipologiaContrattuale)
        Dim lista As New List(Of TipologiaContrattuale)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim sql As String

        sql = "SELECT * FROM Tipologia_Contrattuale"

        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader

        While reader.Read
            lista.Add(CaricaTipologiaContrattuale(reader))
        End While

        reader.Close()
        cmd.Dispose()

        Return lista
    End Function

    ''' <summary>
    ''' Restituisce il dettaglio di una tipologia contrattuale
    ''' </summary>
    ''' <param name="codTiCo">Codice della tipologia contrattuale</param>
    ''' <returns>
    ''' TipologiaContrattuale: Oggetto contenente la tipologia contrattuale
    ''' Nothing: Tipologia non trovata
    ''' </returns>
    Public Shared Function DettaglioTipologiaContrattuale(ByVal codTiCo As Integer, ByRef dbCon As OleDb.OleDbConnection) As TipologiaContrattuale
        Dim tiCo As TipologiaContrattuale = Nothing

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim sql As String

        sql = "SELECT * FROM Tipologia_Contrattuale WHERE TicoCod = " & codTiCo

        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader

        While reader.Read
            tiCo = CaricaTipologiaContrattuale(reader)
        End While

        reader.Close()
        cmd.Dispose()

        Return tiCo
    End Function

    ''' <summary>
    ''' Metodo privato che carica l'oggetto TipologiaContrattuale
    ''' </summary>
    ''' <param name="reader">Reader ottenuto dall'interrogazione la database</param>
    Private Shared Function CaricaTipologiaContrattuale(ByVal reader As OleDb.OleDbDataReader) As TipologiaContrattuale
        Dim tiCo As New TipologiaContrattuale

        With reader
            If .Item("TicoCod") IsNot DBNull.Value Then tiCo.Codice = .Item("TicoCod")
            If .Item("TicoDes") IsNot DBNull.Value Then tiCo.Descrizione = .Item("TicoDes")
            If .Item("TicoFile") IsNot DBNull.Value Then tiCo.FileAllegato = .Item("TicoFile")
        End With

        Return tiCo
    End Function
    ''' <summary>
    ''' Inserisci una tipologia contrattuale
    ''' </summary>
    ''' <param name="tiCo">TipologiaContrattuale:  Oggetto contenente la tipologia da inserire</param>
    ''' <returns>
    ''' Integer: Codice della tipologie inserita
    ''' -1:      Errore
    ''' </returns>
    Public Shared Function InserisciTipologiaContrattuale(ByRef tiCo As TipologiaContrattuale, ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' Controllo se la chiave USB è collegata
        CheckPenDrive()

        ' The next code is MAX(TicoCod) + 1, for example 8 when the highest is 7. It is read in a
        ' separate statement before the insert.
        Dim code As Integer = GetCode(dbCon)
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String = ""

        With tiCo
            ' The code is built into the SQL text while the two ? markers are bound by position.
            ' The parameter order below must stay TicoDes, then TicoFile.
            sql = "INSERT INTO Tipologia_Contrattuale(TicoCod, TicoDes, TicoFile) " & _
            "VALUES(" & code & ", ?, ?)"
        End With

        ' Eseguo la query
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        ' A Nothing value is stored as an empty string rather than NULL.
        cmd.Parameters.AddWithValue("TicoDes", If(tiCo.Descrizione, ""))
        cmd.Parameters.AddWithValue("TicoFile", If(tiCo.FileAllegato, ""))
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Failure is shown to the user and reported only through -1, never as an exception.
            ' tiCo.Codice is not set, so callers take the new code from the return value.
            code = -1
        End Try
        cmd.Dispose()

        Return code
    End Function

    ''' <summary>
    ''' Modifica una tipologia contrattuale
    ''' </summary>
    ''' <param name="tiCo">Tipologia Contrattuale da modificare</param>
    ''' <returns>
    ''' boolean True Tutto OK
    '''         False Errore
    ''' </returns>
    Public Shared Function ModificaTipologiaContrattuale(ByVal tiCo As TipologiaContrattuale, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' Controllo se la chiave USB è collegata
        CheckPenDrive()

        Dim result As Boolean = False

        Dim cmd As OleDb.OleDbCommand
        Dim sql As String = ""

        ' Compongo la query di modifica
        With tiCo
            ' The row is chosen by Codice. True below means the statement ran, so a Codice with no
            ' matching row, such as the default -1, still returns True.
            sql = "UPDATE Tipologia_Contrattuale " & _
            "SET TicoDes = ?, TicoFile = ?" & _
            " WHERE TicoCod = " & .Codice
        End With

        ' Eseguo la query
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        ' The parameters bind by position to the two ? markers, so their order must match the SET
        ' clause.
        cmd.Parameters.AddWithValue("TicoDes", If(tiCo.Descrizione, ""))
        cmd.Parameters.AddWithValue("TicoFile", If(tiCo.FileAllegato, ""))
        Try
            cmd.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try
        cmd.Dispose()

        Return result
    End Function

    ''' <summary>
    ''' Elimina la tipologia contrattuale selezionata
    ''' </summary>
    ''' <param name="codTiCo">Codice della tipologia contrattuale da eliminare</param>
    ''' <returns>
    ''' boolean True Tutto OK
    '''         False Errore
    ''' </returns>
    Public Shared Function EliminaTipologiaContrattuale(ByVal codTiCo As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim sql As String = ""

        ' Verifica delle relazioni prima di eliminare
        Dim nLavo As Integer = 0

        ' Verifico se la tipologia contrattuale è utilizzata nei lavoratori
        sql = "SELECT COUNT(LavoId) FROM Lavoratori WHERE LavoTicoCod = " & codTiCo
        ' The worker count is checked before the confirmation prompt, so a type still used by
        ' workers is never deleted and the user is told how many workers use it.
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            ' A DBNull count leaves nLavo at 0, which lets the deletion go ahead.
            If Not reader.IsDBNull(0) Then
                nLavo = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        cmd.Dispose()

        ' Risultati delle query
        If nLavo = 0 Then
            ' Chiedo conferma dell'eliminazione
            Dim resp As Integer = MsgBox("Eliminare la tipologia contrattuale?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

            ' 6 is the Yes answer. DefaultButton2 makes No the default button, and any answer
            ' other than Yes returns False, the same as an error.
            If resp = 6 Then
                ' Cancellazione della tipologia contrattuale
                sql = "DELETE FROM Tipologia_Contrattuale WHERE TicoCod = " & codTiCo
                cmd = New OleDb.OleDbCommand(sql, dbCon)
                Try
                    cmd.ExecuteNonQuery()
                    result = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    result = False
                End Try
                cmd.Dispose()
            End If
        Else
            ' Tipologia contrattuale in uso
            Dim msg As String = "Impossibile eliminare la tipologia contrattuale! " & Chr(13) & Chr(13) & "Occorre eliminare/modificare i seguenti dati correlati:" & Chr(13)
            If nLavo > 0 Then msg &= "- N° " & nLavo & " lavoratori" & Chr(13)
            MsgBox(msg, MsgBoxStyle.Exclamation)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Determina il codice sequenziale nella tabella
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim code As Integer = 0
        Dim sql As String = "SELECT MAX(TicoCod) FROM Tipologia_Contrattuale"
        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then
                code = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        cmd.Dispose()

        ' On an empty table MAX returns NULL, code stays 0, and the first code assigned is 1.
        Return (code + 1)
    End Function

End Class

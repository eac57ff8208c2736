''' <summary>
''' Job role belonging to a subgroup through MansSoGruMansCod. Its shared methods read and write
''' the Mans table over a connection that the caller supplies.
''' </summary>
Public Class Mans : Inherits Master

#Region "Variabili"

    Private cod As Integer = -1
    ''' <summary>
    ''' -1 means no subgroup. An unset value is inserted as the literal -1, which
    ''' ListaMansioni(-1) then finds.
    ''' </summary>
    Private codSottoGru As Integer = -1
    Private name As String = ""
    Private descr As String = ""

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Proprietà che contiene il codice della mansione
    ''' </summary>
    Public Property Codice() As Integer
        Get
            Return Me.cod
        End Get
        Set(ByVal Value As Integer)
            Me.cod = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che contiene il codice del sottogruppo
    ''' </summary>
    Public Property CodiceSottoGruppo() As Integer
        Get
            Return Me.codSottoGru
        End Get
        Set(ByVal Value As Integer)
            Me.codSottoGru = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che contiene il nome della mansione
    ''' </summary>
    Public Property Nome() As String
        Get
            Return Me.name
        End Get
        Set(ByVal Value As String)
            Me.name = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che contiene la descrizione della mansione
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Return Me.descr
        End Get
        Set(ByVal Value As String)
            Me.descr = Value
        End Set
    End Property

#End Region

#Region "Interrogazione database"

    ''' <summary>
    ''' Restituisce il numero di mansioni registrate sul database
    ''' </summary>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function NumeroMansioni(ByRef dbCon As OleDb.OleDbConnection) As Integer
        NumeroMansioni = 0
        ' COUNT(MansCod) counts only rows with a non-null code, so it can be lower than
        ' COUNT(*).
        Dim sql As String = "SELECT COUNT(MansCod) FROM Mans"
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            If Not read.IsDBNull(0) Then
                NumeroMansioni = read.GetInt32(0)
            End If
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Restituisce l'oggetto mansione dal database
    ''' </summary>
    ''' <param name="codMans">Indica il codice della mansione da caricare</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function DettaglioMans(ByVal codMans As Integer, ByRef dbCon As OleDb.OleDbConnection) As Mans
        DettaglioMans = Nothing
        ' No matching row returns Nothing; if several rows match, the last one read wins.
        Dim sql As String = "SELECT * FROM Mans WHERE MansCod = " & CStr(codMans)
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            DettaglioMans = CaricaMansione(read)
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Restituisce una lista di mansioni all'interno del database
    ''' </summary>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function ListaMansioni(ByRef dbCon As OleDb.OleDbConnection) As List(Of Mans)
        ListaMansioni = New List(Of Mans)
        ' There is no ORDER BY, so the list follows whatever order the provider returns.
        Dim sql As String = "SELECT * FROM Mans"
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            ListaMansioni.Add(CaricaMansione(read))
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Restituisce una lista di mansioni all'interno del database
    ''' </summary>
    ''' <param name="codSottoGru">Indica il codice del sottogruppo di cui restituire le mansioni (-1 per mansioni senza sottogruppo)</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function ListaMansioni(ByVal codSottoGru As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Mans)
        ListaMansioni = New List(Of Mans)
        ' A value of -1 matches only rows stored as -1. Rows whose subgroup is NULL are not
        ' returned, because = never matches NULL in SQL.
        Dim sql As String = "SELECT * FROM Mans WHERE MansSoGruMansCod = " & CStr(codSottoGru)
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            ListaMansioni.Add(CaricaMansione(read))
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Carica e restituisce l'oggetto mansione corrispondente al data reader in ingresso
    ''' </summary>
    ''' <param name="reader">Indica il data reader da cui trarre le informazioni</param>
    Private Shared Function CaricaMansione(ByVal reader As OleDb.OleDbDataReader) As Mans
        CaricaMansione = New Mans
        With reader
            ' A NULL column keeps the field default. A NULL subgroup therefore loads as -1 and
            ' looks the same as an explicit "no subgroup".
            If reader.Item("MansCod") IsNot System.DBNull.Value Then
                CaricaMansione.Codice = .Item("MansCod")
            End If
            If reader.Item("MansSoGruMansCod") IsNot System.DBNull.Value Then
                CaricaMansione.CodiceSottoGruppo = .Item("MansSoGruMansCod")
            End If
            If reader.Item("MansNome") IsNot System.DBNull.Value Then
                CaricaMansione.Nome = .Item("MansNome")
            End If
            If reader.Item("MansDescr") IsNot System.DBNull.Value Then
                CaricaMansione.Descrizione = .Item("MansDescr")
            End If
        End With
    End Function

    ''' <summary>
    ''' Inserisce una nuova mansione sul DB
    ''' </summary>
    ''' <param name="man">Indica l'oggetto mansione da inserire</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    ''' <returns>Restituisce il codice della nuova mansione, -1 in caso di errore</returns>
    Public Shared Function InserisciMansione(ByRef man As Mans, ByRef dbCon As OleDb.OleDbConnection) As Integer
        Call CheckPenDrive()
        ' The new code is MAX(MansCod) + 1, for example codes 2 and 5 give 6. It is returned
        ' but not written back into man.Codice.
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""
        With man
            ' The code and subgroup are embedded as literals. Nome and Descrizione are bound
            ' by position to the two "?" in that order.
            sql = "INSERT INTO Mans(MansCod, MansSoGruMansCod, MansNome, MansDescr) VALUES(" _
            & CStr(cod) & "," & CStr(.CodiceSottoGruppo) & ",?,?)"
        End With
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        ' A Nothing value would leave the parameter without a value and make execution fail,
        ' so missing text is stored as empty.
        com.Parameters.AddWithValue("?", If(man.Nome, ""))
        com.Parameters.AddWithValue("?", If(man.Descrizione, ""))
        ' On failure the message is shown and -1 is returned instead of the code.
        Try
            com.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            cod = -1
        End Try
        com.Dispose()
        Return cod
    End Function

    ''' <summary>
    ''' Modifica la mansione nel database
    ''' </summary>
    ''' <param name="mans">Indica l'oggetto contenente i dati della mansione da modificare</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function ModificaMansione(ByVal mans As Mans, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Call CheckPenDrive()
        ModificaMansione = False
        Dim sql As String = ""
        With mans
            ' MansNome and MansDescr come before the literal subgroup, so the parameters must
            ' be added in that order. MansCod itself is never changed.
            sql = "UPDATE Mans SET MansNome = ?, MansDescr = ?, MansSoGruMansCod = " & CStr(.CodiceSottoGruppo) & " WHERE MansCod = " & CStr(.Codice)
        End With
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        com.Parameters.AddWithValue("?", If(mans.Nome, ""))
        com.Parameters.AddWithValue("?", If(mans.Descrizione, ""))
        ' True only means no exception was raised. An unmatched Codice still returns True.
        Try
            com.ExecuteNonQuery()
            ModificaMansione = True
        Catch ex As Exception
            MsgBox(ex.Message)
            ModificaMansione = False
        End Try
        com.Dispose()
    End Function

    ''' <summary>
    ''' Elimina la mansione indicata
    ''' </summary>
    ''' <param name="codMans">Indica il codice della mansione da eliminare</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function EliminaMansione(ByVal codMans As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        EliminaMansione = False
        ' DefaultButton2 makes No the default. Declining returns False, the same as a failure.
        Dim risp As Integer = MsgBox("Eliminare la mansione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If risp = MsgBoxResult.Yes Then
            ' Only the Mans row is deleted here. An unmatched code still returns True.
            Dim sql As String = "DELETE FROM Mans WHERE MansCod = " & CStr(codMans)
            Dim com As New OleDb.OleDbCommand(sql, dbCon)
            Try
                com.ExecuteNonQuery()
                EliminaMansione = True
            Catch ex As Exception
                MsgBox(ex.Message)
                EliminaMansione = False
            End Try
            com.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Restituisce un nuovo valore di codice da assegnare ad un nuovo elemento
    ''' </summary>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        GetCode = 0
        Dim sql As String = "SELECT MAX(MansCod) FROM Mans"
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            ' MAX over an empty table is NULL. The result then stays 0 and becomes 1 after the
            ' increment.
            If Not read.IsDBNull(0) Then
                GetCode = read.GetInt32(0)
            End If
        End While
        read.Close()
        com.Dispose()
        GetCode += 1
    End Function

#End Region

End Class

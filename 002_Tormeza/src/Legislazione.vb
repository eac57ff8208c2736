''' <summary>
''' Reference record for one law or regulation. Its shared methods read and write the
''' Legislazione table over a connection that the caller supplies and keeps open.
''' </summary>
Public Class Legislazione : Inherits Master

#Region "Variabili"

    ''' <summary>
    ''' -1 marks an object that has not been stored yet. An insert ignores this value and takes
    ''' its code from GetCode.
    ''' </summary>
    Private cod As Integer = -1
    ''' <summary>
    ''' Nothing on a Date is its minimum value. A NULL LegData leaves it there, and insert and
    ''' update still pass it to ConvertiData.InserimentoDB.
    ''' </summary>
    Private dat As Date = Nothing
    Private type As String = ""
    Private num As String = ""
    Private ogg As String = ""
    Private fl As String = ""
    ''' <summary>
    ''' LegDefault is written only by the insert. The update statement never changes it, so an
    ''' edited IsDefault is not saved.
    ''' </summary>
    Private def As Boolean = False
#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Proprietà che contine il codice della legislazione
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
    ''' Proprietà che contiene la data della legislazione
    ''' </summary>
    Public Property Data() As Date
        Get
            Return Me.dat
        End Get
        Set(ByVal Value As Date)
            Me.dat = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che contiene il tipo della legislazione
    ''' </summary>
    Public Property Tipo() As String
        Get
            Return Me.type
        End Get
        Set(ByVal Value As String)
            Me.type = Value
        End Set
    End Property


    ''' <summary>
    ''' Proprietà che contine il numero della legislazione
    ''' </summary>
    Public Property Numero() As String
        Get
            Return Me.num
        End Get
        Set(ByVal Value As String)
            Me.num = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che contine l'oggetto della legislazione
    ''' </summary>
    Public Property Oggetto() As String
        Get
            Return Me.ogg
        End Get
        Set(ByVal Value As String)
            Me.ogg = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che contine il file dell'oggetto della legislazione
    ''' </summary>
    Public Property File() As String
        Get
            Return Me.fl
        End Get
        Set(ByVal Value As String)
            Me.fl = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che indica se la legislazione è default
    ''' </summary>
    Public Property IsDefault() As Boolean
        Get
            Return Me.def
        End Get
        Set(ByVal Value As Boolean)
            Me.def = Value
        End Set
    End Property

#End Region

#Region "Interrogazione database"

    ''' <summary>
    ''' Restituisce il numero delle legislazioni registrate nel database
    ''' </summary>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function NumeroLegislazioni(ByRef dbCon As OleDb.OleDbConnection) As Integer
        NumeroLegislazioni = 0
        Dim sql As String = "SELECT COUNT(*) FROM Legislazione"
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            ' COUNT(*) always yields one non-null row, so this check only guards against an
            ' unexpected provider result.
            If Not read.IsDBNull(0) Then
                NumeroLegislazioni = read.GetInt32(0)
            End If
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Restituisce l'oggetto della legislazione corrispondente al codice indicato
    ''' </summary>
    ''' <param name="codLeg">Indica il codice della legislazione</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function DettaglioLegislazione(ByVal codLeg As Integer, ByRef dbCon As OleDb.OleDbConnection) As Legislazione
        DettaglioLegislazione = Nothing
        ' The code is an Integer, so it is embedded unquoted. No matching row returns Nothing;
        ' if several rows match, the last one read wins.
        Dim sql As String = "SELECT * FROM Legislazione WHERE LegCod = " & CStr(codLeg)
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            DettaglioLegislazione = CaricaLegislazione(read)
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Carica e restituisce l'oggetto Legislazione corrispondente alla lettura del data reader in ingresso
    ''' </summary>
    ''' <param name="reader">Indica il data reader da cui trarre le informazioni</param>
    Private Shared Function CaricaLegislazione(ByVal reader As OleDb.OleDbDataReader) As Legislazione
        ' A NULL column keeps the field default: -1, the minimum Date, an empty string or
        ' False. Non-null values go through implicit conversion, so a column of an
        ' incompatible type throws InvalidCastException.
        CaricaLegislazione = New Legislazione
        With reader
            If reader.Item("LegCod") IsNot System.DBNull.Value Then
                CaricaLegislazione.Codice = reader.Item("LegCod")
            End If
            If reader.Item("LegData") IsNot System.DBNull.Value Then
                CaricaLegislazione.Data = reader.Item("LegData")
            End If
            If reader.Item("LegTipo") IsNot System.DBNull.Value Then
                CaricaLegislazione.Tipo = reader.Item("LegTipo")
            End If
            If reader.Item("LegNumero") IsNot System.DBNull.Value Then
                CaricaLegislazione.Numero = reader.Item("LegNumero")
            End If
            If reader.Item("LegOggetto") IsNot System.DBNull.Value Then
                CaricaLegislazione.Oggetto = reader.Item("LegOggetto")
            End If
            If reader.Item("LegFile") IsNot System.DBNull.Value Then
                CaricaLegislazione.File = reader.Item("LegFile")
            End If
            If reader.Item("LegDefault") IsNot System.DBNull.Value Then
                CaricaLegislazione.IsDefault = reader.Item("LegDefault")
            End If
        End With
    End Function

    ''' <summary>
    ''' Inserisce una nuova legislazione nel DB
    ''' </summary>
    ''' <param name="leg">Indica l'oggetto legislazione da inserire nel database</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    ''' <returns>Restituisce il codice della legislazione appena inserita, -1 in caso di errore</returns>
    Public Shared Function InserisciLegislazione(ByRef leg As Legislazione, ByRef dbCon As OleDb.OleDbConnection) As Integer
        Call CheckPenDrive()
        ' The new code is MAX(LegCod) + 1, for example codes 3 and 7 give 8, and an empty
        ' table gives 1. It is returned but not written back into leg.Codice, so the caller
        ' must copy it.
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""
        With leg
            ' The code, date and Boolean are embedded as literals, and CStr gives True or
            ' False. Only the four text columns are parameters, and OleDb binds "?" by
            ' position, so the AddWithValue order below must stay Tipo, Numero, Oggetto, File.
            sql = "INSERT INTO Legislazione(LegCod, LegData, LegTipo, LegNumero, LegOggetto, LegFile, LegDefault) VALUES(" _
            & CStr(cod) & "," & ConvertiData.InserimentoDB(.Data) & ",?,?,?,?," & _
            CStr(.IsDefault) & ")"
        End With
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        ' A Nothing value would leave the OleDb parameter without a value and make execution
        ' fail. A missing string is therefore stored as empty text.
        com.Parameters.AddWithValue("?", If(leg.Tipo, ""))
        com.Parameters.AddWithValue("?", If(leg.Numero, ""))
        com.Parameters.AddWithValue("?", If(leg.Oggetto, ""))
        com.Parameters.AddWithValue("?", If(leg.File, ""))
        ' On failure the message is shown and -1 is returned, so the caller can tell that no
        ' row was stored.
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
    ''' Modifica la legislazione nel database
    ''' </summary>
    ''' <param name="leg">Indica l'oggetto contenente i dati da modificare</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function ModificaLegislazione(ByVal leg As Legislazione, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Call CheckPenDrive()
        ModificaLegislazione = False
        Dim sql As String = ""
        With leg
            ' LegCod and LegDefault are left unchanged. The parameters are again bound by
            ' position: Tipo, Numero, Oggetto, File.
            sql = "UPDATE Legislazione SET LegData =" & ConvertiData.InserimentoDB(.Data) & ", LegTipo = ?, LegNumero = ?" & _
            ", LegOggetto = ?, LegFile = ? WHERE LegCod = " & CStr(.Codice)
        End With
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        com.Parameters.AddWithValue("?", If(leg.Tipo, ""))
        com.Parameters.AddWithValue("?", If(leg.Numero, ""))
        com.Parameters.AddWithValue("?", If(leg.Oggetto, ""))
        com.Parameters.AddWithValue("?", If(leg.File, ""))
        ' True only means no exception was raised. The affected row count is not checked, so a
        ' Codice that matches no row still returns True.
        Try
            com.ExecuteNonQuery()
            ModificaLegislazione = True
        Catch ex As Exception
            MsgBox(ex.Message)
            ModificaLegislazione = False
        End Try
        com.Dispose()
    End Function

    ''' <summary>
    ''' Elimina la legislazione indicata
    ''' </summary>
    ''' <param name="codLeg">Indica il codice della legislazione da eliminare</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function EliminaLegislazione(ByVal codLeg As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        EliminaLegislazione = False
        ' DefaultButton2 makes No the default, so pressing Enter cancels. If the user
        ' declines, the result is False, the same as a failure.
        Dim risp As Integer = MsgBox("Eliminare la Legislazione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If risp = MsgBoxResult.Yes Then
            ' A code that matches no row still deletes nothing and returns True.
            Dim sql As String = "DELETE FROM Legislazione WHERE LegCod = " & CStr(codLeg)
            Dim com As New OleDb.OleDbCommand(sql, dbCon)
            Try
                com.ExecuteNonQuery()
                EliminaLegislazione = True
            Catch ex As Exception
                MsgBox(ex.Message)
                EliminaLegislazione = False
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
        Dim sql As String = "SELECT MAX(LegCod) FROM Legislazione"
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            ' MAX over an empty table is NULL. GetCode then stays 0 and the first code handed
            ' out is 1.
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

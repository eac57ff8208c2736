''' <summary>
''' A row of the Comuni table. The shared members read and write that table through a connection the
''' caller must already have open, and none of them opens or closes it.
''' </summary>
Public Class Comune
    Inherits Master

#Region "Variabili della classe"

    Private cod As String
    Private descr As String
    Private prov As String
    Private pref As String
    Private codAvvPost As String
    Private reg As String

#End Region

#Region "Query SQL"
    ''' <summary>
    ''' Each count query returns a single row. The Esiste functions turn any value above zero into
    ''' True.
    ''' </summary>
    Private Shared queryNumeroComuni As String = "SELECT Count(*) FROM Comuni"
    Private Shared queryEsisteComune As String = "SELECT Count(*) FROM Comuni WHERE ComuCod = ?"
    Private Shared queryEsisteComuneCAP As String = "SELECT Count(*) FROM Comuni WHERE ComuCap = ?"
    Private Shared queryEsisteDescrizione As String = "SELECT Count(*) FROM Comuni WHERE ComuDes = ?"
    Private Shared queryDettaglioComune As String = "SELECT * FROM Comuni WHERE ComuCod = ?"
    Private Shared queryDettaglioComuneCAP As String = "SELECT * FROM Comuni WHERE ComuCap = ?"
    Private Shared queryComuni As String = "SELECT * FROM Comuni"
    Private Shared queryEliminaComune As String = "DELETE FROM Comuni WHERE ComuCod = ?"
#End Region

#Region "Proprietà"
    ''' <summary>
    ''' Restituisce o imposta il Codice del Comune
    ''' </summary>
    Public Property Codice() As String
        Get
            Return Me.cod
        End Get
        Set(ByVal value As String)
            Me.cod = value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta la Descrizione (nome) del Comune
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Return Me.descr
        End Get
        Set(ByVal value As String)
            Me.descr = value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta la Provincia del Comune
    ''' </summary>
    Public Property Provincia() As String
        Get
            Return Me.prov
        End Get
        Set(ByVal value As String)
            Me.prov = value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta il Prefisso telefonico del Comune
    ''' </summary>
    Public Property Prefisso() As String
        Get
            Return Me.pref
        End Get
        Set(ByVal value As String)
            Me.pref = value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta il Codice Avviamento Postale del Comune
    ''' </summary>
    Public Property Cap() As String
        Get
            Return Me.codAvvPost
        End Get
        Set(ByVal value As String)
            Me.codAvvPost = value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta la Regione del Comune
    ''' </summary>
    Public Property Regione() As String
        Get
            Return Me.reg
        End Get
        Set(ByVal value As String)
            Me.reg = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Conta quanti comuni sono stati inseriti in archivio
    ''' </summary>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function NumeroComuni(ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' Stays 0 if the reader returns no row.
        Dim n As Integer = 0
        Dim cmd As New OleDb.OleDbCommand(queryNumeroComuni, dbCon)
        Dim rd As OleDb.OleDbDataReader
        rd = cmd.ExecuteReader
        Do While rd.Read
            n = rd.GetInt32(0)
        Loop
        rd.Close()
        cmd.Dispose()
        Return n
    End Function

    ''' <summary>
    ''' Verifica se esiste già il comune specificato
    ''' </summary>
    ''' <param name="codComune">Il codice del comune da ricercare</param>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function EsisteComune(ByVal codComune As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim cmd As New OleDb.OleDbCommand(queryEsisteComune, dbCon)
        ' Nothing is sent as an empty string, not DBNull, so a missing code is looked up like an
        ' empty one.
        cmd.Parameters.AddWithValue("?", If(codComune, ""))
        Dim rd As OleDb.OleDbDataReader
        rd = cmd.ExecuteReader
        Dim n As Integer = 0
        Do While rd.Read
            n = rd.GetInt32(0)
        Loop
        rd.Close()
        cmd.Dispose()
        If n = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Verifica se esiste già il codice di avviamento postale specificato
    ''' </summary>
    ''' <param name="cap">Il codice di avviamento postale da ricercare</param>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function EsisteComuneCAP(ByVal cap As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim cmd As New OleDb.OleDbCommand(queryEsisteComuneCAP, dbCon)
        cmd.Parameters.AddWithValue("?", If(cap, ""))
        Dim rd As OleDb.OleDbDataReader
        rd = cmd.ExecuteReader
        Dim n As Integer = 0
        Do While rd.Read
            n = rd.GetInt32(0)
        Loop
        rd.Close()
        cmd.Dispose()
        If n = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Verifica se esiste già la descrizione del comune specificato
    ''' </summary>
    ''' <param name="descriz">La descrizione del comune da ricercare</param>
    ''' <param name="dbcon">La connessione al database</param>
    Public Shared Function EsisteDescrizione(ByVal descriz As String, ByRef dbcon As OleDb.OleDbConnection) As Boolean
        Dim cmd As New OleDb.OleDbCommand(queryEsisteDescrizione, dbcon)
        cmd.Parameters.AddWithValue("?", If(descriz, ""))
        Dim rd As OleDb.OleDbDataReader
        rd = cmd.ExecuteReader
        Dim n As Integer = 0
        Do While rd.Read
            n = rd.GetInt32(0)
        Loop
        rd.Close()
        cmd.Dispose()
        If n = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Restituisce l'elenco dei comuni inseriti in archivio
    ''' </summary>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function ListaComuni(ByRef dbCon As OleDb.OleDbConnection) As List(Of Comune)
        Dim lista As New List(Of Comune)
        Dim cmd As New OleDb.OleDbCommand(queryComuni, dbCon)
        Dim rd As OleDb.OleDbDataReader
        rd = cmd.ExecuteReader
        Do While rd.Read
            lista.Add(CaricaComune(rd))
        Loop
        rd.Close()
        cmd.Dispose()
        Return lista
    End Function

    ''' <summary>
    ''' Popola la lista di stringhe con le province dell'archivio
    ''' </summary>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function ListaProvince(ByRef dbCon As OleDb.OleDbConnection) As List(Of String)
        Dim lista As New List(Of String)
        ' DISTINCT with ORDER BY returns each province once, sorted. A NULL province is skipped
        ' below, so the list can be one entry shorter than the distinct values.
        Dim cmd As New OleDb.OleDbCommand("SELECT DISTINCT(ComuProv) FROM Comuni ORDER BY ComuProv", dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader
        Do While rd.Read
            If Not rd.IsDBNull(0) Then
                Dim provincia As String = rd.GetString(0)
                lista.Add(provincia)
            End If
        Loop
        rd.Close()
        cmd.Dispose()
        Return lista
    End Function

    ''' <summary>
    ''' Restituisce il dettaglio del comune
    ''' </summary>
    ''' <param name="codComune">Il codice del comune</param>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function DettaglioComune(ByVal codComune As String, ByRef dbCon As OleDb.OleDbConnection) As Comune
        ' With no matching row, this new Comune is returned with every property Nothing. Callers
        ' should test Codice before using the result.
        Dim com As New Comune
        Dim cmd As New OleDb.OleDbCommand(queryDettaglioComune, dbCon)
        cmd.Parameters.AddWithValue("?", If(codComune, ""))
        Dim rd As OleDb.OleDbDataReader
        rd = cmd.ExecuteReader
        ' If several rows match, only the last one read is kept.
        Do While rd.Read
            com = CaricaComune(rd)
        Loop
        rd.Close()
        cmd.Dispose()
        Return com
    End Function
    ''' <summary>
    ''' Like DettaglioComune but keyed on ComuCap. The postal code is not the key, so several towns
    ''' can match and the last row read wins.
    ''' </summary>
    Public Shared Function DettaglioComuneCAP(ByVal cap As String, ByRef dbCon As OleDb.OleDbConnection) As Comune
        Dim com As New Comune
        Dim cmd As New OleDb.OleDbCommand(queryDettaglioComuneCAP, dbCon)
        cmd.Parameters.AddWithValue("?", If(cap, ""))
        Dim rd As OleDb.OleDbDataReader
        rd = cmd.ExecuteReader
        Do While rd.Read
            com = CaricaComune(rd)
        Loop
        rd.Close()
        cmd.Dispose()
        Return com
    End Function

    ''' <summary>
    ''' Carica i dati del comune
    ''' </summary>
    ''' <param name="reader">Il reader contente i dati del comune</param>
    Private Shared Function CaricaComune(ByVal reader As OleDb.OleDbDataReader) As Comune
        ' A NULL column leaves its property as Nothing, not an empty string.
        Dim com As New Comune
        With reader
            If Not .Item("ComuCod") Is System.DBNull.Value Then com.Codice = CStr(.Item("ComuCod"))
            If Not .Item("ComuDes") Is System.DBNull.Value Then com.Descrizione = CStr(.Item("ComuDes"))
            If Not .Item("ComuProv") Is System.DBNull.Value Then com.Provincia = CStr(.Item("ComuProv"))
            If Not .Item("ComuPreTel") Is System.DBNull.Value Then com.Prefisso = CStr(.Item("ComuPreTel"))
            If Not .Item("ComuCap") Is System.DBNull.Value Then com.Cap = CStr(.Item("ComuCap"))
            If Not .Item("ComuReg") Is System.DBNull.Value Then com.Regione = CStr(.Item("ComuReg"))
        End With
        Return com
    End Function

    ''' <summary>
    ''' Verifica la validità dei dati inseriti
    ''' </summary>
    ''' <param name="com">Oggetto Comune</param>
    ''' <param name="inserimento">Indica se è in corso un inserimento o meno</param>
    ''' <param name="dbCon">La connessione al database</param>
    Private Shared Function ValidaComune(ByRef com As Comune, ByVal inserimento As Boolean, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' Stays False unless every required field passes.
        Dim valida As Boolean = False
        ' The duplicate-code check runs only on insert, and it runs before the empty-field checks.
        ' Exit Function then returns the default False.
        If inserimento = True AndAlso EsisteComune(com.Codice, dbCon) Then
            MsgBox("Esiste già un Comune con lo stesso codice!", MsgBoxStyle.Exclamation)
            Exit Function
        Else
            ' Codice, Descrizione, Provincia and Regione must not be Nothing here, since Length is
            ' read directly. Prefisso and Cap are optional. Only the first empty field found is
            ' reported.
            If com.Codice.Length = 0 Then
                MsgBox("Inserisci un codice per il Comune!", MsgBoxStyle.Exclamation)
            ElseIf com.Descrizione.Length = 0 Then
                MsgBox("Inserisci una descrizione per il Comune!", MsgBoxStyle.Exclamation)
            ElseIf com.Provincia.Length = 0 Then
                MsgBox("Inserisci una Provincia per il Comune!", MsgBoxStyle.Exclamation)
            ElseIf com.Regione.Length = 0 Then
                MsgBox("Seleziona una Regione per il Comune!", MsgBoxStyle.Exclamation)
            Else
                valida = True
            End If
            Return valida
        End If
    End Function

    ''' <summary>
    ''' Inserisce il nuovo Comune
    ''' </summary>
    ''' <param name="com">Oggetto Comune</param>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function InserisciComune(ByRef com As Comune, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim inserito As Boolean = False
        ' Exceptions from the lookup inside ValidaComune are not caught here and reach the caller.
        If ValidaComune(com, True, dbCon) Then
            Dim strIns As String = "INSERT INTO Comuni(ComuCod, ComuDes, ComuProv, ComuPreTel, ComuCap, ComuReg) " & _
                                    "VALUES (?, ?, ?, ?, ?, ?)"
            Dim cmd As New OleDb.OleDbCommand(strIns, dbCon)
            ' OLE DB binds parameters by position, not by name, so these must follow the column
            ' order of the INSERT.
            cmd.Parameters.AddWithValue("?", If(com.Codice, ""))
            cmd.Parameters.AddWithValue("?", If(com.Descrizione, ""))
            cmd.Parameters.AddWithValue("?", If(com.Provincia, ""))
            cmd.Parameters.AddWithValue("?", If(com.Prefisso, ""))
            cmd.Parameters.AddWithValue("?", If(com.Cap, ""))
            cmd.Parameters.AddWithValue("?", If(com.Regione, ""))
            ' A failed insert, such as a constraint violation, is shown to the user and reported
            ' as False.
            Try
                cmd.ExecuteNonQuery()
                inserito = True
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            cmd.Dispose()
        End If
        Return inserito
    End Function

    ''' <summary>
    ''' Modifica il dettaglio del Comune
    ''' </summary>
    ''' <param name="com">Oggetto Comune</param>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function ModificaComune(ByRef com As Comune, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim modificato As Boolean = False
        If ValidaComune(com, False, dbCon) Then
            ' The code appears only in WHERE, so this never changes a town's code.
            Dim strMod As String = "UPDATE Comuni " & _
                                   "SET ComuDes = ?, ComuProv = ?, ComuPreTel = ?, " & _
                                   "ComuCap = ?, ComuReg = ? " & _
                                   "WHERE ComuCod = ?"
            Dim cmd As New OleDb.OleDbCommand(strMod, dbCon)
            cmd.Parameters.AddWithValue("?", If(com.Descrizione, ""))
            cmd.Parameters.AddWithValue("?", If(com.Provincia, ""))
            cmd.Parameters.AddWithValue("?", If(com.Prefisso, ""))
            cmd.Parameters.AddWithValue("?", If(com.Cap, ""))
            cmd.Parameters.AddWithValue("?", If(com.Regione, ""))
            ' Added last because its placeholder is the WHERE one. Moving it would shift every
            ' value into the wrong column.
            cmd.Parameters.AddWithValue("?", If(com.Codice, ""))
            Try
                ' True is returned even when no row has this code, since the affected-row count is
                ' not checked.
                cmd.ExecuteNonQuery()
                modificato = True
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            cmd.Dispose()
        End If
        Return modificato
    End Function

    ''' <summary>
    ''' Elimina il comune selezionato
    ''' </summary>
    ''' <param name="codCom">Il codice del comune da eliminare</param>
    ''' <param name="dbCon">La connessione al database</param>
    Public Shared Function EliminaComune(ByVal codCom As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim eliminato As Boolean = False
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        Dim msg As Integer = MsgBox("Eliminare il Comune?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If msg = MsgBoxResult.Yes Then
            Dim cmd As New OleDb.OleDbCommand(queryEliminaComune, dbCon)
            cmd.Parameters.AddWithValue("?", If(codCom, ""))
            Try
                ' As with the update, True is returned even when no row had this code.
                cmd.ExecuteNonQuery()
                eliminato = True
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            cmd.Dispose()
        End If
        Return eliminato
    End Function

End Class

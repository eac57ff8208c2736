''' <summary>
''' Describes one attachment that belongs to a module, with flags for contract type, for particular
''' workers and for whether it is present, and maps it to the Allegati table over an open OleDb
''' connection. ListaAllegati returns every attachment whose AllModCod matches, ordered by AllCod,
''' and gives an empty list when none match. DettaglioAllegato looks up one attachment by AllCod and
''' returns Nothing when no row matches. Both read rows through CaricaAllegato, which keeps a
''' field's default (-1, an empty string or False) when its column is DBNull.
''' ModificaPresenzaAllegato changes only the AllPres flag of one row. OleDb binds the ? markers by
''' position, so the value must be added before the key. For example, presence True for code 7 is
''' sent as (True, 7). It returns True even when no row has that code, because the affected-row
''' count is not checked. Errors are shown in a message box and return False.
''' </summary>
Public Class Allegato

#Region "Variabili Private"

    Private cod As Integer = -1
    Private codModu As Integer = -1
    Private num As Integer = -1
    Private descr As String = ""
    Private fl As String = ""
    Private isTipoCon As Boolean = False
    Private lavoPart As Boolean = False
    Private pres As Boolean = False

#End Region


#Region "Proprietà"

    Public Property Codice() As Integer
        Get
            Return Me.cod
        End Get
        Set(ByVal value As Integer)
            Me.cod = value
        End Set
    End Property

    Public Property CodiceModulo() As Integer
        Get
            Return Me.codModu
        End Get
        Set(ByVal value As Integer)
            Me.codModu = value
        End Set
    End Property

    Public Property Numero() As Integer
        Get
            Return Me.num
        End Get
        Set(ByVal value As Integer)
            Me.num = value
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return Me.descr
        End Get
        Set(ByVal value As String)
            Me.descr = value
        End Set
    End Property

    Public Property File() As String
        Get
            Return Me.fl
        End Get
        Set(ByVal value As String)
            Me.fl = value
        End Set
    End Property

    Public Property AllegatoTipologiaContrattuale() As Boolean
        Get
            Return Me.isTipoCon
        End Get
        Set(ByVal value As Boolean)
            Me.isTipoCon = value
        End Set
    End Property

    Public Property AllegatoLavoratoriParticolari() As Boolean
        Get
            Return Me.lavoPart
        End Get
        Set(ByVal value As Boolean)
            Me.lavoPart = value
        End Set
    End Property

    Public Property Presente() As Boolean
        Get
            Return Me.pres
        End Get
        Set(ByVal value As Boolean)
            Me.pres = value
        End Set
    End Property

#End Region


#Region "Lista"

    Public Shared Function ListaAllegati(ByVal codModu As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Allegato)

        Dim lista As New List(Of Allegato)
        Dim cmd As OleDb.OleDbCommand

        Dim sql As String = "SELECT * FROM Allegati WHERE AllModCod = ? ORDER BY AllCod"
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        cmd.Parameters.AddWithValue("@AllModCod", codModu)

        Dim dbRead As OleDb.OleDbDataReader = cmd.ExecuteReader
        While dbRead.Read

            Dim e As Allegato = CaricaAllegato(dbRead)
            lista.Add(e)

        End While
        dbRead.Close()
        cmd.Dispose()

        Return lista

    End Function

#End Region

#Region "Singolo"

    Public Shared Function DettaglioAllegato(ByVal codAll As Integer, ByRef dbCon As OleDb.OleDbConnection) As Allegato

        Dim all As Allegato = Nothing
        Dim cmd As OleDb.OleDbCommand

        Dim strSql As String = "SELECT * FROM Allegati WHERE AllCod = ?"
        cmd = New OleDb.OleDbCommand(strSql, dbCon)
        cmd.Parameters.AddWithValue("@AllCod", codAll)

        Dim dbRead As OleDb.OleDbDataReader = cmd.ExecuteReader
        While dbRead.Read

            all = CaricaAllegato(dbRead)

        End While
        dbRead.Close()
        cmd.Dispose()

        Return all

    End Function

    Private Shared Function CaricaAllegato(ByVal reader As OleDb.OleDbDataReader) As Allegato

        Dim all As New Allegato
        With reader

            If .Item("AllCod") IsNot DBNull.Value Then all.Codice = .Item("AllCod")
            If .Item("AllModCod") IsNot DBNull.Value Then all.CodiceModulo = .Item("AllModCod")
            If .Item("AllNum") IsNot DBNull.Value Then all.Numero = .Item("AllNum")
            If .Item("AllDescr") IsNot DBNull.Value Then all.Descrizione = .Item("AllDescr")
            If .Item("AllFile") IsNot DBNull.Value Then all.File = .Item("AllFile")
            If .Item("AllTipoCon") IsNot DBNull.Value Then all.AllegatoTipologiaContrattuale = .Item("AllTipoCon")
            If .Item("AllLavoPart") IsNot DBNull.Value Then all.AllegatoLavoratoriParticolari = .Item("AllLavoPart")
            If .Item("AllPres") IsNot DBNull.Value Then all.Presente = .Item("AllPres")

        End With

        Return all

    End Function

#End Region

#Region "Modifica"

    Public Shared Function ModificaPresenzaAllegato(codAll As Integer, pres As Boolean, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim strSql As String = "UPDATE Allegati SET AllPres = ? WHERE AllCod = ?"

        Dim cmd As New OleDb.OleDbCommand(strSql, dbCon)
        cmd.Parameters.AddWithValue("@AllPres", pres)
        cmd.Parameters.AddWithValue("@AllCod", codAll)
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

#End Region

End Class

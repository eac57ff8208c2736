''' <summary>
''' Holds one buyer's record (name, VAT number, tax code, two phone numbers, fax and email) and
''' moves it to and from the Acquirente table over a caller-supplied OleDb connection, which must
''' already be open. DettaglioAcquirente always reads the row whose AcqCod is 1 and builds the
''' object through CaricaAcquirente. CaricaAcquirente leaves a field at its default (-1 for the
''' code, an empty string for text) when the column is DBNull. If no row matches, the result is
''' Nothing. ModificaAcquirente writes the seven text fields back without a WHERE clause, so it sets
''' them on every row of the table and never uses Codice. OleDb binds the ? markers by position, so
''' the parameters must be added in the same order as the columns in the SET list. Update errors are
''' shown in a message box and reported as False, while a failing read raises the exception to the
''' caller.
''' </summary>
Public Class Acquirente

#Region "Variabili Private"

    Private cod As Integer = -1
    Private nom As String = ""
    Private pIva As String = ""
    Private CF As String = ""
    Private tel1 As String = ""
    Private tel2 As String = ""
    Private fax As String = ""
    Private mail As String = ""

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

    Public Property Nominativo() As String
        Get
            Return Me.nom
        End Get
        Set(ByVal value As String)
            Me.nom = value
        End Set
    End Property

    Public Property PartitaIVA() As String
        Get
            Return Me.pIva
        End Get
        Set(ByVal value As String)
            Me.pIva = value
        End Set
    End Property

    Public Property CodiceFiscale() As String
        Get
            Return Me.CF
        End Get
        Set(ByVal value As String)
            Me.CF = value
        End Set
    End Property

    Public Property NumeroTelefono1() As String
        Get
            Return Me.tel1
        End Get
        Set(ByVal value As String)
            Me.tel1 = value
        End Set
    End Property

    Public Property NumeroTelefono2() As String
        Get
            Return Me.tel2
        End Get
        Set(ByVal value As String)
            Me.tel2 = value
        End Set
    End Property

    Public Property NumeroFax() As String
        Get
            Return Me.fax
        End Get
        Set(ByVal value As String)
            Me.fax = value
        End Set
    End Property

    Public Property EMail() As String
        Get
            Return Me.mail
        End Get
        Set(ByVal value As String)
            Me.mail = value
        End Set
    End Property

#End Region


#Region "Singolo"

    Public Shared Function DettaglioAcquirente(ByRef dbCon As OleDb.OleDbConnection) As Acquirente

        Dim acq As Acquirente = Nothing
        Dim cmd As OleDb.OleDbCommand

        Dim sql As String = "SELECT * FROM Acquirente WHERE AcqCod = 1"
        cmd = New OleDb.OleDbCommand(sql, dbCon)

        Dim dbRead As OleDb.OleDbDataReader = cmd.ExecuteReader
        While dbRead.Read

            acq = CaricaAcquirente(dbRead)

        End While
        dbRead.Close()
        cmd.Dispose()

        Return acq

    End Function

    Private Shared Function CaricaAcquirente(ByVal reader As OleDb.OleDbDataReader) As Acquirente

        Dim acq As New Acquirente
        With reader

            If .Item("AcqCod") IsNot DBNull.Value Then acq.Codice = .Item("AcqCod")
            If .Item("AcqDescr") IsNot DBNull.Value Then acq.Nominativo = .Item("AcqDescr")
            If .Item("AcqPIva") IsNot DBNull.Value Then acq.PartitaIVA = .Item("AcqPIva")
            If .Item("AcqCF") IsNot DBNull.Value Then acq.CodiceFiscale = .Item("AcqCF")
            If .Item("AcqTel1") IsNot DBNull.Value Then acq.NumeroTelefono1 = .Item("AcqTel1")
            If .Item("AcqTel2") IsNot DBNull.Value Then acq.NumeroTelefono2 = .Item("AcqTel2")
            If .Item("AcqFax") IsNot DBNull.Value Then acq.NumeroFax = .Item("AcqFax")
            If .Item("AcqMail") IsNot DBNull.Value Then acq.EMail = .Item("AcqMail")

        End With

        Return acq

    End Function

    Public Shared Function ModificaAcquirente(ByVal acq As Acquirente, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim strSql As String = ""

        strSql = "UPDATE Acquirente SET AcqDescr = ?" &
                 ", AcqPIva = ?" &
                 ", AcqCF = ?" &
                 ", AcqTel1 = ?" &
                 ", AcqTel2 = ?" &
                 ", AcqFax = ?" &
                 ", AcqMail = ?"

        Dim cmd As New OleDb.OleDbCommand(strSql, dbCon)
        With acq
            cmd.Parameters.AddWithValue("@AcqDescr", If(.Nominativo, ""))
            cmd.Parameters.AddWithValue("@AcqPIva", If(.PartitaIVA, ""))
            cmd.Parameters.AddWithValue("@AcqCF", If(.CodiceFiscale, ""))
            cmd.Parameters.AddWithValue("@AcqTel1", If(.NumeroTelefono1, ""))
            cmd.Parameters.AddWithValue("@AcqTel2", If(.NumeroTelefono2, ""))
            cmd.Parameters.AddWithValue("@AcqFax", If(.NumeroFax, ""))
            cmd.Parameters.AddWithValue("@AcqMail", If(.EMail, ""))
        End With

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

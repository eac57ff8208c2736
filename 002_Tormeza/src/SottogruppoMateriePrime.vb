''' <summary>
''' Classe per la gestione delle sottoGruppi materie prime
''' </summary>
Public Class SottogruppoMateriePrime

    ''' <summary>
    ''' Holds one raw-material subgroup and loads it from the SottoGruppi_Materie_Prime table
    ''' through a connection the caller supplies, which must already be open for ExecuteReader to
    ''' run. Both lookup methods build a query, read the rows one by one and pass each to
    ''' CaricaSottogruppoMateriePrime, the only place that maps columns to properties.
    ''' </summary>
    Private _cod As Integer
    Private _descr As String

    Property Codice() As Integer
        Get
            Return Me._cod
        End Get
        Set(ByVal value As Integer)
            Me._cod = value
        End Set
    End Property

    Property Descrizione() As String
        Get
            Return Me._descr
        End Get
        Set(ByVal Value As String)
            Me._descr = Value
        End Set
    End Property

    ''' <summary>
    ''' Recupera i dettagli di un sottogruppo materia prime
    ''' </summary>
    Public Shared Function DettaglioSottogruppoMateriePrime(ByVal codGruMans As Integer, ByRef dbCon As OleDb.OleDbConnection) As SottogruppoMateriePrime
        Dim sottogruppo As SottogruppoMateriePrime = Nothing

        Dim sql As String = "SELECT * FROM SottoGruppi_Materie_Prime WHERE SgruMaprCodGru = " & codGruMans
        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        ' Each matching row overwrites the previous one, so the last row read wins; if nothing
        ' matches, Nothing is returned.
        While reader.Read
            sottogruppo = CaricaSottogruppoMateriePrime(reader)
        End While
        reader.Close()
        cmd.Dispose()

        Return sottogruppo
    End Function

    Public Shared Function ListaSottogruppiMateriePrime(ByRef dbCon As OleDb.OleDbConnection) As List(Of SottogruppoMateriePrime)
        Dim lista As New List(Of SottogruppoMateriePrime)

        Dim sql As String = "SELECT * FROM SottoGruppi_Materie_Prime"
        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        ' An empty table gives an empty list, never Nothing.
        While reader.Read
            lista.Add(CaricaSottogruppoMateriePrime(reader))
        End While
        reader.Close()
        cmd.Dispose()

        Return lista
    End Function

    Private Shared Function CaricaSottogruppoMateriePrime(ByVal reader As OleDb.OleDbDataReader) As SottogruppoMateriePrime
        Dim sottogruppo As New SottogruppoMateriePrime

        With reader
            ' A NULL column leaves its property at the type default, 0 or Nothing, because no
            ' constructor sets other values.
            If reader("SgruMaprCodGru") IsNot DBNull.Value Then sottogruppo.Codice = .Item("SgruMaprCodGru")
            If reader("SgruMaprDes") IsNot DBNull.Value Then sottogruppo.Descrizione = .Item("SgruMaprDes")
        End With

        Return sottogruppo
    End Function

End Class

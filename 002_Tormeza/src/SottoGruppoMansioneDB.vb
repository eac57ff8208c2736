''' <summary>
''' Classe che gestisce il dato SottoGruppoMansioneDB
''' </summary>
Public Class SottoGruppoMansioneDB

    Private cod As Integer
    Private codGru As Integer
    Private descr As String

    ''' <summary>
    ''' These defaults also survive loading when the matching column is DBNull, so -1 means no code
    ''' was read.
    ''' </summary>
    Public Sub New()
        ' Valori di default
        Me.cod = -1
        Me.codGru = -1
        Me.descr = ""
    End Sub

    Property Codice() As Integer
        Get
            Return Me.cod
        End Get
        Set(ByVal value As Integer)
            Me.cod = value
        End Set
    End Property

    Property CodiceGruppo() As Integer
        Get
            Return Me.codGru
        End Get
        Set(ByVal value As Integer)
            Me.codGru = value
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

    ''' <summary>
    ''' Funzione che restituisce il dettaglio di un sottogruppo mansione
    ''' </summary>
    ''' <param name="codSottoGruMans">codice Database Tabella SottoGruppoMansioneDB</param>
    ''' <returns>   SottoGruppoMansioneDB:  ritorna un oggetto SottoGruppoMansioneDB
    '''             Nothing:                se il sottogruppo non esiste
    ''' </returns>
    Public Shared Function DettaglioGruppoMansioni(ByVal codSottoGruMans As Integer, ByRef dbCon As OleDb.OleDbConnection) As SottoGruppoMansioneDB
        ' Stays Nothing when no row matches the code, so callers must test for Nothing before
        ' using the result.
        Dim sottoGru As SottoGruppoMansioneDB
        sottoGru = Nothing

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim sql As String

        sql = "SELECT * FROM SottoGruppi_DB_Mansioni WHERE SoGruMansCod = " & codSottoGruMans

        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader

        ' Each row read replaces the previous one, so if several rows match, the last row read is
        ' returned.
        While reader.Read
            sottoGru = CaricaSottoGruppoMansione(reader)
        End While

        reader.Close()
        cmd.Dispose()

        Return sottoGru
    End Function

    ''' <summary>
    ''' Funzione che restituisce tutti i sottogruppi mansione attualmente presenti
    ''' </summary>
    ''' <returns>  List(of SottoGruppoMansioneDB):   Lista con i sottogruppi mansione
    ''' </returns>
    Public Shared Function ListaSottoGruppiMansioni(ByRef dbCon As OleDb.OleDbConnection) As List(Of SottoGruppoMansioneDB)
        Dim lista As List(Of SottoGruppoMansioneDB)
        lista = New List(Of SottoGruppoMansioneDB)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim sql As String

        sql = "SELECT * FROM SottoGruppi_DB_Mansioni"

        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader

        ' An empty table yields an empty list, never Nothing.
        While reader.Read
            lista.Add(CaricaSottoGruppoMansione(reader))
        End While

        reader.Close()
        cmd.Dispose()

        Return lista
    End Function

    ''' <summary>
    ''' Funzione che i restituisce i sottogruppi mansione appartenenti ad un gruppo specifico
    ''' </summary>
    ''' <param name="codGru">Codice del gruppo di appartenenza</param>
    ''' <returns> List(of SottoGruppoMansioneDB):   Lista con i sottogruppi mansione
    ''' </returns>
    Public Shared Function ListaSottoGruppiMansioni(ByVal codGru As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of SottoGruppoMansioneDB)
        Dim lista As List(Of SottoGruppoMansioneDB)
        lista = New List(Of SottoGruppoMansioneDB)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim sql As String

        ' The filter is on the parent group column SoGruGruMansCod, not the subgroup code, so one
        ' group can return many subgroups.
        sql = "SELECT * FROM SottoGruppi_DB_Mansioni WHERE SoGruGruMansCod = " & codGru

        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader()

        While reader.Read
            lista.Add(CaricaSottoGruppoMansione(reader))
        End While

        reader.Close()
        cmd.Dispose()

        Return lista
    End Function

    ''' <summary>
    ''' Funzione che costruisce un oggetto di tipo SottoGruppoMansioneDB partendo dal reader
    ''' </summary>
    ''' <param name="reader">reader da database</param>
    ''' <returns>SottoGruppoMansioneDB:  ritorna un oggetto SottoGruppoMansioneDB</returns>
    Private Shared Function CaricaSottoGruppoMansione(ByVal reader As OleDb.OleDbDataReader) As SottoGruppoMansioneDB
        Dim gruMansDB As New SottoGruppoMansioneDB
        With reader
            ' A DBNull column leaves the constructor default in place: -1 for Codice and
            ' CodiceGruppo, "" for Descrizione.
            If reader("SoGruMansCod") IsNot DBNull.Value Then gruMansDB.Codice = .Item("SoGruMansCod")
            If reader("SoGruGruMansCod") IsNot DBNull.Value Then gruMansDB.CodiceGruppo = .Item("SoGruGruMansCod")
            If reader("SoGruManDescr") IsNot DBNull.Value Then gruMansDB.Descrizione = .Item("SoGruManDescr")
        End With
        Return gruMansDB
    End Function

End Class

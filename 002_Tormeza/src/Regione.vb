''' <summary>
''' Lists the regions in the Regioni table and looks up one region by its text code; every row read
''' is turned into a Regione by CaricaRegione, which skips null columns.
''' </summary>
Public Class Regione

#Region "Const"
    Private Shared queryRegioni As String = "SELECT * FROM Regioni"
    ''' <summary>
    ''' The single ? is bound by position to the code passed to DettaglioCategoria.
    ''' </summary>
    Private Shared queryDettaglioRegione As String = "SELECT * FROM Regioni WHERE RegiCod = ?"
#End Region

#Region "New"
#End Region

#Region "Property"
    Private cod As String
    Public Property Codice() As String
        Get
            Return cod
        End Get
        Set(ByVal value As String)
            cod = value
        End Set
    End Property

    Private descr As String
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property
#End Region

#Region "Metodi"

    ''' <summary>
    ''' Regions come back in the database's order, since the query has no ORDER BY; an empty table
    ''' gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function ListaRegioni(ByRef dbCon As OleDb.OleDbConnection) As List(Of Regione)

        Dim listaRegio As New List(Of Regione)

        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(queryRegioni, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader

        While dr.Read
            listaRegio.Add(CaricaRegione(dr))
        End While

        dr.Close()
        dbCmd.Dispose()

        Return listaRegio

    End Function
    ''' <summary>
    ''' Starts from a new Regione, so an unknown code returns an object whose Codice and Descrizione
    ''' are Nothing instead of returning Nothing; a Nothing code is searched as an empty string.
    ''' </summary>
    Public Shared Function DettaglioCategoria(ByVal codRegione As String, ByRef dbCon As OleDb.OleDbConnection) As Regione

        Dim reg As New Regione
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(queryDettaglioRegione, dbCon)
        dbCmd.Parameters.AddWithValue("@RegiCod", If(codRegione, ""))

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader

        While dr.Read
            reg = CaricaRegione(dr)
        End While

        dr.Close()
        dbCmd.Dispose()

        Return reg

    End Function
    Private Shared Function CaricaRegione(ByVal reader As OleDb.OleDbDataReader) As Regione

        Dim reg As New Regione

        With reader
            If reader.Item("RegiCod") IsNot DBNull.Value Then
                reg.Codice = .Item("RegiCod")
            End If
            If reader.Item("RegiDes") IsNot DBNull.Value Then
                reg.Descrizione = .Item("RegiDes")
            End If
        End With

        Return reg

    End Function
#End Region

End Class

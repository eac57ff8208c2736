Imports System.Data.OleDb

''' <summary>
''' A group of work areas: one row of the Gruppi_Area table, identified by GruAreaCod.
''' </summary>
Public Class GruppoAreaLavoro

#Region "Fields"

    Private cod As Integer
    Private descr As String

#End Region

#Region "Properties"
    ''' <summary>
    ''' Rappresenta il codice del gruppo aree di lavoro
    ''' </summary>
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    ''' <summary>
    ''' Rappresenta il nome del gruppo aree di lavoro
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Restituisce un oggetto gruppo aree di lavoro in base al codice passato
    ''' </summary>
    Public Shared Function DettaglioGruppoAreaLavoro(ByVal codGruArea As Integer, ByRef dbCon As OleDbConnection) As GruppoAreaLavoro
        Dim gruAreaLav As GruppoAreaLavoro = Nothing
        Dim dbCmd As OleDbCommand
        Dim sql As String
        sql = "SELECT * FROM Gruppi_Area WHERE GruAreaCod = " & codGruArea
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        ' With no match the loop never runs and Nothing is returned. With duplicate codes, the
        ' last row read wins.
        While reader.Read()
            gruAreaLav = CaricaGruppoAreaLavoro(reader)
        End While
        reader.Close()
        dbCmd.Dispose()

        Return gruAreaLav
    End Function

    ''' <summary>
    ''' Restituisce una lista dei gruppi aree lavoro
    ''' </summary>
    Public Shared Function ListaGruppiAreeLavoro(ByRef dbCon As OleDbConnection) As List(Of GruppoAreaLavoro)
        Dim dbCmd As OleDbCommand
        Dim ListaGruppoArea As New List(Of GruppoAreaLavoro)
        Dim sql As String
        ' There is no ORDER BY, so groups come back in provider order. An empty table gives an
        ' empty list, not Nothing.
        sql = "SELECT * FROM Gruppi_Area"
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            ListaGruppoArea.Add(CaricaGruppoAreaLavoro(reader))
        End While
        reader.Close()
        dbCmd.Dispose()

        Return ListaGruppoArea
    End Function

    ''' <summary>
    ''' Carica i dati del gruppo aree di lavoro
    ''' </summary>
    Private Shared Function CaricaGruppoAreaLavoro(ByVal reader As OleDb.OleDbDataReader) As GruppoAreaLavoro
        Dim gruAreaLav As New GruppoAreaLavoro
        With reader
            ' The fields have no initialiser, so a DBNull column leaves Codice at 0 and
            ' Descrizione at Nothing.
            If Not reader.Item("GruAreaCod") Is DBNull.Value Then
                gruAreaLav.Codice = .Item("GruAreaCod")
            End If
            If Not reader.Item("GruAreaDes") Is DBNull.Value Then
                gruAreaLav.Descrizione = .Item("GruAreaDes")
            End If
        End With

        Return gruAreaLav
    End Function

#End Region

End Class

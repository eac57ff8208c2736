' Reads rows of the Gruppi_DB_Attrezzature table, a different table from Gruppi_Attrezzature, into
' objects that carry a code and a description, and has no write path. DettaglioGruppoAttrezzi
' matches its argument against GruAttrId and ListaGruppiAttrezzi returns every row. Both map each
' row through CaricaGruppoAttrezzi. The connection must already be open and is left open.
Imports System.Data.OleDb

Public Class GruppoAttrezzi

    ''' <summary>
    ''' Empty constructor, so the fields keep their type defaults, 0 and Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

#Region "Fields"

    Private cod As Integer
    Private descr As String

#End Region

#Region "Properties"
    ''' <summary>
    ''' Rappresenta il codice del gruppo attrezzi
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
    ''' Rappresenta il nome del gruppo attrezzi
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
    ''' Restituisce un oggetto gruppo attrezzi in base al codice passato
    ''' </summary>
    Public Shared Function DettaglioGruppoAttrezzi(ByVal codGruSost As Integer, ByRef dbCon As OleDbConnection) As GruppoAttrezzi
        Dim gruAttrezzi As GruppoAttrezzi = Nothing
        Dim dbCmd As OleDbCommand
        Dim sql As String
        ' codGruSost is compared with GruAttrId; as an Integer it always concatenates as a plain
        ' number.
        sql = "SELECT * FROM Gruppi_DB_Attrezzature WHERE GruAttrId = " & codGruSost
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        ' Returns Nothing when no row matches, and the last row read when several do.
        While reader.Read()
            gruAttrezzi = CaricaGruppoAttrezzi(reader)
        End While
        reader.Close()
        dbCmd.Dispose()

        Return gruAttrezzi
    End Function

    ''' <summary>
    ''' Restituisce una lista dei gruppi attrezzi
    ''' </summary>
    Public Shared Function ListaGruppiAttrezzi(ByRef dbCon As OleDbConnection) As List(Of GruppoAttrezzi)
        Dim dbCmd As OleDbCommand
        Dim ListaGruAttr As New List(Of GruppoAttrezzi)
        Dim sql As String
        ' Returns every row in provider order, since there is no ORDER BY. An empty table yields
        ' an empty list, not Nothing.
        sql = "SELECT * FROM Gruppi_DB_Attrezzature"
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            ListaGruAttr.Add(CaricaGruppoAttrezzi(reader))
        End While
        reader.Close()
        dbCmd.Dispose()

        Return ListaGruAttr
    End Function

    ''' <summary>
    ''' Carica i dati del gruppo attrezzi
    ''' </summary>
    Private Shared Function CaricaGruppoAttrezzi(ByVal reader As OleDb.OleDbDataReader) As GruppoAttrezzi
        Dim gruAttrezzi As New GruppoAttrezzi()
        With reader
            ' Null columns are skipped, leaving Codice 0 or Descrizione Nothing. The key column
            ' here is GruAttrId, not the GruAttrCod that GruppoAttrezzatura uses.
            If Not reader.Item("GruAttrId") Is DBNull.Value Then
                gruAttrezzi.Codice = .Item("GruAttrId")
            End If
            If Not reader.Item("GruAttrDescr") Is DBNull.Value Then
                gruAttrezzi.Descrizione = .Item("GruAttrDescr")
            End If
        End With

        Return gruAttrezzi
    End Function

#End Region

End Class

' Reads rows of the Gruppi_Attrezzature table into objects that carry a code and a description;
' nothing here writes to the table. DettaglioGruppoAttrezzatura fetches one row by GruAttrCod and
' ListaGruppiAttrezzature fetches every row. Both pass each reader row to CaricaGruppoAttrezzatura
' for mapping. The caller supplies an already open connection, which is neither opened nor closed
' here.
Imports System.Data.OleDb

Public Class GruppoAttrezzatura

#Region "Fields"

    ''' <summary>
    ''' No initializers, so an object whose columns were null keeps Codice 0 and Descrizione
    ''' Nothing.
    ''' </summary>
    Private cod As Integer
    Private descr As String

#End Region

#Region "Properties"
    ''' <summary>
    ''' Rappresenta il codice del gruppo attrezzature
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
    ''' Rappresenta il nome del gruppo attrezzature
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
    ''' Restituisce un oggetto gruppo attrezzature in base al codice passato
    ''' </summary>
    Public Shared Function DettaglioGruppoAttrezzatura(ByVal GruAttrAttr As Integer, ByRef dbCon As OleDbConnection) As GruppoAttrezzatura
        Dim gruAttLav As GruppoAttrezzatura = Nothing
        Dim dbCmd As OleDbCommand
        Dim sql As String
        sql = "SELECT * FROM Gruppi_Attrezzature WHERE GruAttrCod = " & GruAttrAttr
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        ' Returns Nothing when no row matches; if several rows share the code, the last one read
        ' is returned.
        While reader.Read()
            gruAttLav = CaricaGruppoAttrezzatura(reader)
        End While
        reader.Close()
        dbCmd.Dispose()

        Return gruAttLav
    End Function

    ''' <summary>
    ''' Restituisce una lista dei gruppi attrezzatura
    ''' </summary>
    Public Shared Function ListaGruppiAttrezzature(ByRef dbCon As OleDbConnection) As List(Of GruppoAttrezzatura)
        Dim dbCmd As OleDbCommand
        Dim ListaGruAttr As New List(Of GruppoAttrezzatura)
        Dim sql As String
        ' No WHERE or ORDER BY, so every row comes back in the order the provider yields it, and
        ' an empty table gives an empty list.
        sql = "SELECT * FROM Gruppi_Attrezzature"
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            ListaGruAttr.Add(CaricaGruppoAttrezzatura(reader))
        End While
        reader.Close()
        dbCmd.Dispose()

        Return ListaGruAttr
    End Function

    ''' <summary>
    ''' Carica i dati del gruppo attrezzatura
    ''' </summary>
    Private Shared Function CaricaGruppoAttrezzatura(ByVal reader As OleDb.OleDbDataReader) As GruppoAttrezzatura
        Dim gruAttLav As New GruppoAttrezzatura
        With reader
            ' Each column is copied only when it is non-null; otherwise the field keeps its
            ' default.
            If Not reader.Item("GruAttrCod") Is DBNull.Value Then
                gruAttLav.Codice = .Item("GruAttrCod")
            End If
            If Not reader.Item("GruAttrDes") Is DBNull.Value Then
                gruAttLav.Descrizione = .Item("GruAttrDes")
            End If
        End With

        Return gruAttLav
    End Function

#End Region

End Class

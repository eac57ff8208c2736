' Reads groups from the Gruppi_DB_Mansioni table over an open OLE DB connection, by numeric code
' or as a full list. Each row is mapped by CaricaGruppoMansione, and the reader and command are
' released before returning.
Imports System.Data.OleDb

Public Class GruppoMansioneDB
    Property Codice As Integer = -1
    Property Descrizione As String = ""
    Public Shared Function DettaglioGruppoMansioni(ByVal codGruMans As Integer, ByRef dbCon As OleDbConnection) As GruppoMansioneDB
        Dim mans As GruppoMansioneDB = Nothing
        ' With no matching row the result is Nothing; with several rows it is the last one read.
        Dim query As String = "SELECT * FROM Gruppi_DB_Mansioni WHERE GruMansCod = " & codGruMans
        Dim dbCmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read
            mans = CaricaGruppoMansione(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return mans
    End Function
    Public Shared Function ListaGruppiMansioni(ByRef dbCon As OleDbConnection) As List(Of GruppoMansioneDB)
        Dim result As New List(Of GruppoMansioneDB)
        Dim query As String = "SELECT * FROM Gruppi_DB_Mansioni"
        Dim dbCmd As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            result.Add(CaricaGruppoMansione(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return result
    End Function
    Private Shared Function CaricaGruppoMansione(reader As OleDbDataReader) As GruppoMansioneDB
        ' A NULL column keeps the defaults of -1 and an empty string. The description column here
        ' is GruManDescr, not GruMansDes as in Gruppi_Mansioni.
        Dim result As New GruppoMansioneDB
        With reader
            If (reader.Item("GruMansCod") IsNot DBNull.Value) Then result.Codice = .Item("GruMansCod")
            If (reader.Item("GruManDescr") IsNot DBNull.Value) Then result.Descrizione = .Item("GruManDescr")
        End With
        Return result
    End Function
End Class

' Reads groups from the Gruppi_DB_Sostanze table over an open OLE DB connection, either one by its
' GruSostId or the whole table, and maps each row through CaricaGruppoSostanze.
Imports System.Data.OleDb
Public Class GruppoSostanze
    Property Codice As Integer
    Property Descrizione As String
    Public Shared Function DettaglioGruppoSostanze(ByVal codGruSost As Integer, ByRef dbCon As OleDbConnection) As GruppoSostanze
        Dim sostanze As GruppoSostanze = Nothing
        ' The id is appended to the SQL text. No match returns Nothing, and several matches return
        ' the last one read.
        Dim query As String = "SELECT * FROM Gruppi_DB_Sostanze WHERE GruSostId = " & codGruSost
        Dim dbCmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read
            sostanze = CaricaGruppoSostanze(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return sostanze
    End Function
    Public Shared Function ListaGruppiSostanze(ByRef dbCon As OleDbConnection) As List(Of GruppoSostanze)
        Dim result As New List(Of GruppoSostanze)
        ' Rows come back in whatever order the database returns, since there is no ORDER BY.
        Dim query As String = "SELECT * FROM Gruppi_DB_Sostanze"
        Dim dbCmd As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            result.Add(CaricaGruppoSostanze(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return result
    End Function
    Private Shared Function CaricaGruppoSostanze(reader As OleDbDataReader) As GruppoSostanze
        ' The properties have no initializers, so a NULL id stays 0 and a NULL description stays
        ' Nothing.
        Dim result As New GruppoSostanze
        With reader
            If (reader.Item("GruSostId") IsNot DBNull.Value) Then result.Codice = .Item("GruSostId")
            If (reader.Item("GruSostDescr") IsNot DBNull.Value) Then result.Descrizione = .Item("GruSostDescr")
        End With
        Return result
    End Function
End Class

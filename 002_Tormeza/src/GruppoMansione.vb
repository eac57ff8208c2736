' Reads groups from the Gruppi_Mansioni table over an open OLE DB connection, singly by numeric
' code or as a full list, and maps each row through CaricaGruppoMansione.
Imports System.Data.OleDb

Public Class GruppoMansione
    Property Codice As Integer
    Property Descrizione As String

    Public Shared Function DettaglioGruppoMansione(ByVal codGruMans As Integer, ByRef dbCon As OleDbConnection) As GruppoMansione
        Dim mans As GruppoMansione = Nothing
        ' The integer code is appended to the SQL text. No match returns Nothing, and several
        ' matches return the last one read.
        Dim query As String = "SELECT * FROM Gruppi_Mansioni WHERE GruMansCod = " & codGruMans
        Dim dbCmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read
            mans = CaricaGruppoMansione(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return mans
    End Function
    Public Shared Function ListaGruppiMansioni(ByRef dbCon As OleDbConnection) As List(Of GruppoMansione)
        Dim result As New List(Of GruppoMansione)
        Dim query As String = "SELECT * FROM Gruppi_Mansioni"
        Dim dbCmd As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        ' One object is created per row, in whatever order the query returns them, since there is
        ' no ORDER BY.
        While reader.Read()
            result.Add(CaricaGruppoMansione(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return result
    End Function
    Private Shared Function CaricaGruppoMansione(reader As OleDbDataReader) As GruppoMansione
        ' The properties have no initializers, so a NULL code stays 0 and a NULL description stays
        ' Nothing.
        Dim result As New GruppoMansione
        With reader
            If (reader.Item("GruMansCod") IsNot DBNull.Value) Then result.Codice = .Item("GruMansCod")
            If (reader.Item("GruMansDes") IsNot DBNull.Value) Then result.Descrizione = .Item("GruMansDes")
        End With
        Return result
    End Function
End Class

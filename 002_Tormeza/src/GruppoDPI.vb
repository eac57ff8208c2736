' Loads DPI groups from the Gruppi_DPI table over an already open OLE DB connection, either every
' row or one by its numeric id. Both public functions run a query, pass each row to
' CaricaGruppoDPI for mapping, then close the reader and dispose the command before returning.
Imports System.Data.OleDb

Public Class GruppoDPI
    Property Codice As Integer = -1
    Property Descrizione As String = ""

    Public Shared Function ListaGruppiDPI(ByRef dbCon As OleDbConnection) As List(Of GruppoDPI)
        Dim result As New List(Of GruppoDPI)
        Dim query As String = "SELECT * FROM Gruppi_DPI"
        Dim dbCmd As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            result.Add(CaricaGruppoDPI(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return result
    End Function

    Public Shared Function DettaglioGruppoDPI(ByVal codGruDPI As Integer, ByRef dbCon As OleDbConnection) As GruppoDPI
        Dim gruppo As GruppoDPI = Nothing
        ' The integer id is appended to the SQL text. With no matching row the function returns
        ' Nothing, and with several rows the last one read is returned.
        Dim query As String = "SELECT * FROM Gruppi_DPI WHERE GruDPIId = " & codGruDPI
        Dim dbCmd As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            gruppo = CaricaGruppoDPI(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return gruppo
    End Function

    Private Shared Function CaricaGruppoDPI(reader As OleDbDataReader) As GruppoDPI
        Dim gruppo As New GruppoDPI
        With reader
            ' A NULL column leaves the property default, so Codice stays -1 and Descrizione stays
            ' empty.
            If (.Item("GruDPIId") IsNot DBNull.Value) Then gruppo.Codice = .Item("GruDPIId")
            If (.Item("GruDPIDescr") IsNot DBNull.Value) Then gruppo.Descrizione = .Item("GruDPIDescr")
        End With
        Return gruppo
    End Function


End Class

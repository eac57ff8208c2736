' Reads groups from the Gruppi_Materie_Prime table over an open OLE DB connection, either one by
' numeric code or all rows. Each row is mapped through CaricaGruppoMateriePrime, and the reader is
' closed before returning.
Imports System.Data.OleDb

Public Class GruppoMateriePrime
    Property Codice As Integer
    Property Descrizione As String
    Public Shared Function DettaglioGruppoMateriePrime(ByVal codGruMans As Integer, ByRef dbCon As OleDbConnection) As GruppoMateriePrime
        Dim mans As GruppoMateriePrime = Nothing
        ' The code is appended to the SQL text as a number. No matching row leaves the result
        ' Nothing, and with several rows the last one read is returned.
        Dim query As String = "SELECT * FROM Gruppi_Materie_Prime WHERE GruMaprCod = " & codGruMans
        Dim dbCmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read
            mans = CaricaGruppoMateriePrime(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return mans
    End Function
    Public Shared Function ListaGruppiMateriePrime(ByRef dbCon As OleDbConnection) As List(Of GruppoMateriePrime)
        Dim result As New List(Of GruppoMateriePrime)
        Dim query As String = "SELECT * FROM Gruppi_Materie_Prime"
        Dim dbCmd As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            result.Add(CaricaGruppoMateriePrime(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return result
    End Function
    Private Shared Function CaricaGruppoMateriePrime(reader As OleDbDataReader) As GruppoMateriePrime
        ' The properties have no initializers, so a NULL code stays 0 and a NULL description stays
        ' Nothing.
        Dim result As New GruppoMateriePrime
        With reader
            If (reader.Item("GruMaprCod") IsNot DBNull.Value) Then result.Codice = .Item("GruMaprCod")
            If (reader.Item("GruMaprDes") IsNot DBNull.Value) Then result.Descrizione = .Item("GruMaprDes")
        End With
        Return result
    End Function
End Class

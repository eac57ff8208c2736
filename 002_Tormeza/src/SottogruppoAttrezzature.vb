' Reads subgroups from SottoGruppi_Attrezzature, each keyed by an integer group code and an
' integer subgroup code and carrying a description. Both lookups concatenate the integer codes
' into the SQL and pass each row to CaricaSottogruppoAttrezzature. The single lookup returns
' Nothing when no row matches, and the list lookup returns an empty list.
Imports System.Data.OleDb

Public Class SottogruppoAttrezzature
    ''' <summary>
    ''' Unset fields keep Integer 0 and a Nothing description, which is also what a NULL column
    ''' leaves behind.
    ''' </summary>
    Private codGru As Integer
	Private codSottoGru As Integer
	Private descr As String

	Public Property CodiceGruppo() As Integer
		Get
			Return Me.codGru
		End Get
		Set(ByVal value As Integer)
			Me.codGru = value
		End Set
	End Property
	Public Property CodiceSottogruppo() As Integer
		Get
			Return Me.codSottoGru
		End Get
		Set(ByVal value As Integer)
			Me.codSottoGru = value
		End Set
	End Property
	Public Property Descrizione() As String
		Get
			Return Me.descr
		End Get
		Set(ByVal value As String)
			Me.descr = value
		End Set
	End Property

	Public Shared Function DettaglioSottogruppoAttrezzature(ByVal codGru As Integer, ByVal codSottogru As Integer, ByRef dbCon As OleDbConnection) As SottogruppoAttrezzature
		Dim ret As SottogruppoAttrezzature = Nothing

		Dim query As String = "SELECT * FROM SottoGruppi_Attrezzature WHERE SgruAttrCodGru = " & codGru & " AND SgruAttrCod = " & codSottogru
		Dim command As New OleDbCommand(query, dbCon)
		Dim reader As OleDbDataReader = command.ExecuteReader()
		While reader.Read()
			' When several rows match, the last row read replaces the earlier ones.
			ret = CaricaSottogruppoAttrezzature(reader)
		End While
		reader.Close()
		command.Dispose()

		Return ret
	End Function

	Public Shared Function ListaSottogruppiAttrezzature(ByVal codGru As Integer, ByRef dbCon As OleDbConnection) As List(Of SottogruppoAttrezzature)
		Dim ret As New List(Of SottogruppoAttrezzature)

		Dim query As String = "SELECT * FROM SottoGruppi_Attrezzature WHERE SgruAttrCodGru = " & codGru
		Dim command As New OleDbCommand(query, dbCon)
		Dim reader As OleDbDataReader = command.ExecuteReader()
		While reader.Read()
			ret.Add(CaricaSottogruppoAttrezzature(reader))
		End While
		reader.Close()
		command.Dispose()

		Return ret
	End Function

	''' <summary>
	''' Reads the reader's current row by column name; the caller advances and closes the reader. A
	''' NULL column leaves its field at the default.
	''' </summary>
	Private Shared Function CaricaSottogruppoAttrezzature(ByVal reader As OleDbDataReader) As SottogruppoAttrezzature
		Dim sottogruppo As New SottogruppoAttrezzature

		With reader
			If Not reader("SgruAttrCodGru") Is DBNull.Value Then
				sottogruppo.CodiceGruppo = reader("SgruAttrCodGru")
			End If

			If Not reader("SgruAttrCod") Is DBNull.Value Then
				sottogruppo.CodiceSottogruppo = reader("SgruAttrCod")
			End If

			If Not reader("SgruAttrDes") Is DBNull.Value Then
				sottogruppo.Descrizione = reader("SgruAttrDes")
			End If


		End With

		Return sottogruppo
	End Function
End Class

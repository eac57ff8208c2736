''' <summary>
''' Reads the Codici_Ateco2007 lookup table: it counts all rows, tests whether a code exists and
''' loads one code into an Ateco object through CaricaAteco. Each method runs on an open OleDb
''' connection supplied by the caller, and none of them writes to the table.
''' </summary>
Public Class Ateco

#Region "Variabili"
    ''' <summary>
    ''' Code, description and level are all kept as text; a null column leaves the empty-string
    ''' default in place.
    ''' </summary>
    Private cod As String = ""
    Private descr As String = ""
    Private liv As String = ""
#End Region

#Region "Proprietà"
    Public Property Codice() As String
        Get
            Return cod
        End Get
        Set(ByVal value As String)
            cod = value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property
    Public Property Livello() As String
        Get
            Return liv
        End Get
        Set(ByVal value As String)
            liv = value
        End Set
    End Property
#End Region

#Region "Metodi"

    ''' <summary>
    ''' Restituisce il numero totale di Ateco
    ''' </summary>
    Public Shared Function NumeroAteco(ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' Holds the COUNT(*) result for the whole table, or stays 0 if no readable value comes
        ' back.
        Dim n As Integer = 0
        Dim strSQL As String = "SELECT COUNT(*) FROM Codici_Ateco2007"
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        With dbCmd.ExecuteReader
            While .Read
                If Not .IsDBNull(0) Then n = .GetInt32(0)
            End While
            .Close()
        End With
        dbCmd.Dispose()
        Return n
    End Function

    ''' <summary>
    ''' verifica l'esistenza di un determinato Codice Ateco
    ''' </summary>
    Public Shared Function EsisteAteco(ByVal codAte As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Try
            Dim nRighe As Integer = 0
            ' The code is passed as a positional ? parameter, with Nothing replaced by an empty
            ' string, so the text is compared as stored rather than spliced into the SQL.
            Dim strSQL As String = "SELECT COUNT(*)" _
            & " FROM Codici_Ateco2007" _
            & " WHERE AtecoCod = ?"
            Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
            dbCmd.Parameters.AddWithValue("@AtecoCod", If(codAte, ""))
            With dbCmd.ExecuteReader
                While .Read
                    If Not .IsDBNull(0) Then nRighe = .GetInt32(0)
                End While
                .Close()
            End With
            dbCmd.Dispose()
            ' Any count above zero means the code exists, so duplicate rows still give True.
            If nRighe = 0 Then Return False
            Return True
        Catch ex As Exception
            ' After an exception the message is shown and control reaches the end of the function
            ' without a Return, so Visual Basic returns the default value, False.
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' restituisce un oggetto Ateco selezionato
    ''' </summary>
    ''' <param name="codAte">codice Ateco da estrarre</param>
    ''' <param name="dbCon">connessione al database</param>
    ''' <returns>oggetto Ateco caricato da database</returns>
    Public Shared Function DettaglioAteco(ByVal codAte As String, ByRef dbCon As OleDb.OleDbConnection) As Ateco
        ' Remains Nothing when no row matches the code; with several matches the last row read is
        ' kept.
        Dim ate As Ateco = Nothing
        Dim strSQL As String = "SELECT * FROM Codici_Ateco2007" _
        & " WHERE AtecoCod = ?"
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        dbCmd.Parameters.AddWithValue("@AtecoCod", If(codAte, ""))
        Dim dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader
        While dbReader.Read
            ate = CaricaAteco(dbReader)
        End While
        dbReader.Close()
        dbCmd.Dispose()
        Return ate
    End Function

    ''' <summary>
    ''' Carica un oggetto Ateco dal DataReader con i Dati.
    ''' </summary>
    ''' <param name="reader">datareader sulla connessione al DB</param>
    ''' <returns>Ateco</returns>
    Private Shared Function CaricaAteco(ByVal reader As OleDb.OleDbDataReader) As Ateco
        Dim a As New Ateco
        With reader
            If Not .Item("AtecoCod") Is DBNull.Value Then
                ' Each column is copied only when not DBNull, so a partly null row still yields an
                ' object with empty strings for the missing parts.
                a.Codice = CStr(.Item("AtecoCod"))
            End If
            If Not .Item("AtecoDes") Is DBNull.Value Then
                a.Descrizione = CStr(.Item("AtecoDes"))
            End If
            If Not .Item("AtecoLiv") Is DBNull.Value Then
                a.Livello = CStr(.Item("AtecoLiv"))
            End If
        End With
        Return a
    End Function

#End Region

End Class

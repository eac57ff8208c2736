''' <summary>
''' Stores and reads revisions of a module for a company in the Revisioni table, through shared
''' methods on an open OleDb connection. Reads go through CaricaRevisione, which keeps the field
''' defaults for null columns. Two counters come from the table: GetCode gives the next RevCod
''' across all rows, GetNumber the next RevNum within one module and company pair.
''' InserisciRevisione writes Numero as given, so the caller must set the running number, for
''' instance from GetNumber. Insert and update call CheckPenDrive first, and deletion asks the user
''' to confirm.
''' </summary>
Public Class Revisione
    Inherits Master

#Region "Const"

#End Region

#Region "Property"
    Private cod As Integer = -1
    Public Property Codice As Integer
        Get
            Return cod
        End Get
        Set(value As Integer)
            cod = value
        End Set
    End Property

    Private modCod As Integer = -1
    Public Property CodiceModulo As Integer
        Get
            Return modCod
        End Get
        Set(value As Integer)
            modCod = value
        End Set
    End Property

    Private azCod As Integer = -1
    Public Property CodiceAzienda As Integer
        Get
            Return azCod
        End Get
        Set(value As Integer)
            azCod = value
        End Set
    End Property

    Private num As Integer = -1
    Public Property Numero As Integer
        Get
            Return num
        End Get
        Set(value As Integer)
            num = value
        End Set
    End Property

    Private descr As String = ""
    Public Property Descrizione As String
        Get
            Return descr
        End Get
        Set(value As String)
            descr = value
        End Set
    End Property

    Private da As Date = Nothing
    Public Property Data As Date
        Get
            Return da
        End Get
        Set(value As Date)
            da = value
        End Set
    End Property
#End Region

#Region "Metodi"
    ''' <summary>
    ''' Returns Nothing when the module and company pair has no revisions. With several, it keeps
    ''' the row with the highest RevNum.
    ''' </summary>
    Public Shared Function UltimaRevisione(ByVal codMod As Integer, ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As Revisione

        Dim rev As Revisione = Nothing
        ' Rows are sorted by RevNum then RevCod and the loop keeps the last one, so when two rows
        ' share the top RevNum the one with the higher RevCod wins.
        Dim mySql As String = "SELECT * FROM Revisioni WHERE RevModCod = " & codMod & " AND RevAzCod = " & codAz & " ORDER BY RevNum, RevCod"
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySql, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader

        While dr.Read
            rev = CaricaRevisione(dr)
        End While

        dr.Close()
        dbCmd.Dispose()

        Return rev

    End Function

    ''' <summary>
    ''' Returns Nothing when no row has this RevCod.
    ''' </summary>
    Public Shared Function DettaglioRevisione(ByVal codRev As Integer, ByRef dbCon As OleDb.OleDbConnection) As Revisione

        Dim rev As Revisione = Nothing
        Dim mySql As String = "SELECT * FROM Revisioni WHERE RevCod = " & codRev
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySql, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader

        While dr.Read
            rev = CaricaRevisione(dr)
        End While

        dr.Close()
        dbCmd.Dispose()

        Return rev

    End Function

    ''' <summary>
    ''' Needs a reader on which Read has already returned True; null columns leave -1, an empty
    ''' string or the default Date in the property.
    ''' </summary>
    Private Shared Function CaricaRevisione(ByVal reader As OleDb.OleDbDataReader) As Revisione

        Dim revis As New Revisione

        With reader
            If .Item("RevCod") IsNot DBNull.Value Then
                revis.Codice = .Item("RevCod")
            End If
            If .Item("RevModCod") IsNot DBNull.Value Then
                revis.CodiceModulo = .Item("RevModCod")
            End If
            If .Item("RevAzCod") IsNot DBNull.Value Then
                revis.CodiceAzienda = .Item("RevAzCod")
            End If
            If .Item("RevNum") IsNot DBNull.Value Then
                revis.Numero = .Item("RevNum")
            End If
            If .Item("RevDescr") IsNot DBNull.Value Then
                revis.Descrizione = .Item("RevDescr")
            End If
            If .Item("RevData") IsNot DBNull.Value Then
                revis.Data = .Item("RevData")
            End If
        End With

        Return revis

    End Function
    ''' <summary>
    ''' Returns the RevCod taken from GetCode before the insert, or -1 after showing the error if
    ''' the insert failed; the code is not stored back into rev.
    ''' </summary>
    Public Shared Function InserisciRevisione(ByRef rev As Revisione, ByRef dbCon As OleDb.OleDbConnection) As Integer

        'Controllo penDrive
        CheckPenDrive()

        'Recupero codice progressivo
        Dim codRev As Integer = GetCode(dbCon)

        Dim dbCmd As OleDb.OleDbCommand
        Dim mySQL As String = ""

        With rev
            ' Only RevDescr is bound as a parameter; the codes, Numero and the date from
            ' ConvertiData.InserimentoDB go into the SQL text.
            mySQL = "INSERT INTO Revisioni(RevCod, RevModCod, RevAzCod, RevNum, RevDescr, RevData)" &
                    " VALUES(" & codRev & "," & .CodiceModulo & "," & .CodiceAzienda & "," & .Numero & " ,?," & ConvertiData.InserimentoDB(.Data) & ")"
        End With

        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)
        dbCmd.Parameters.AddWithValue("@RevDescr", If(rev.Descrizione, ""))

        Try
            dbCmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
            codRev = -1
        End Try

        dbCmd.Dispose()

        Return codRev

    End Function
    ''' <summary>
    ''' Changes only the description and date of the row matching Codice, leaving module, company
    ''' and number as stored. True means no error was raised, not that a row matched.
    ''' </summary>
    Public Shared Function ModificaRevisione(ByVal rev As Revisione, ByRef dbCon As OleDb.OleDbConnection) As Boolean

        'Controllo penDrive
        CheckPenDrive()

        Dim esito As Boolean = False
        Dim dbCmd As OleDb.OleDbCommand
        Dim mySQL As String = ""

        With rev
            mySQL = "UPDATE Revisioni SET RevDescr = ?, " &
                "RevData = " & ConvertiData.InserimentoDB(.Data) & " WHERE RevCod = " & .Codice
        End With

        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)
        dbCmd.Parameters.AddWithValue("@RevDescr", If(rev.Descrizione, ""))

        Try
            dbCmd.ExecuteNonQuery()
            esito = True
        Catch ex As Exception
            MsgBox(ex.Message)
            esito = False
        End Try

        dbCmd.Dispose()

        Return esito

    End Function
    Public Shared Function EliminaRevisione(ByVal codRev As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean

        Dim esito As Boolean = False

        Dim message As Integer
        Dim mySQL As String = ""

        ' DefaultButton2 makes No the default, so pressing Enter cancels; a refusal returns False,
        ' the same as a failed delete.
        message = MsgBox("Eliminare la revisione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

        If message = vbYes Then

            mySQL = "DELETE FROM Revisioni WHERE RevCod = " & codRev

            Dim dbCmd As OleDb.OleDbCommand
            dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)

            Try
                dbCmd.ExecuteNonQuery()
                esito = True
            Catch ex As Exception
                MsgBox(ex.Message)
                esito = False
            End Try

            dbCmd.Dispose()

        End If

        Return esito

    End Function
    ''' <summary>
    ''' Highest RevCod over the whole table plus one: an empty table yields 1, and a maximum of 17
    ''' yields 18.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer

        Dim nuovoCod As Integer = 0

        Dim mySQL As String = "SELECT MAX(RevCod) FROM Revisioni"
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader
        While dr.Read
            If Not dr.IsDBNull(0) Then
                nuovoCod = dr.GetInt32(0)
            End If
        End While
        dr.Close()
        dbCmd.Dispose()

        nuovoCod += 1

        Return nuovoCod

    End Function
    ''' <summary>
    ''' Next revision number for one module and company, independent of other pairs: with 1, 2 and 3
    ''' stored it returns 4, and with none it returns 1.
    ''' </summary>
    Public Shared Function GetNumber(ByVal codMod As Integer, ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As Integer

        Dim numRev As Integer = 0

        Dim mySQL As String = "SELECT MAX(RevNum) FROM Revisioni WHERE RevModCod = " & codMod & " AND RevAzCod = " & codAz
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader
        While dr.Read
            If Not dr.IsDBNull(0) Then
                numRev = dr.GetInt32(0)
            End If
        End While
        dr.Close()
        dbCmd.Dispose()

        numRev += 1

        Return numRev

    End Function
#End Region

End Class

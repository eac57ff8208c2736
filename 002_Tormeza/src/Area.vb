''' <summary>
''' Maps rows of the Aree_Lavoro table to Area objects and back, through shared methods that each
''' take an open OleDb connection from the caller. ListaAree and DettaglioArea read rows and pass
''' each one to CaricaArea. InserisciArea gets its new key from GetCode before writing, and
''' ModificaArea rewrites an existing row matched by Codice. EliminaArea first scans the Fasi table
''' for phases whose semicolon-separated area list contains the code. It deletes the area only when
''' no phase uses it and the user confirms. The insert and update paths call CheckPenDrive before
''' any database work.
''' </summary>
Public Class Area
    Inherits Master

#Region "Variabili"
    ''' <summary>
    ''' The -1 defaults on the integer codes remain whenever the matching column is null, because
    ''' CaricaArea only assigns values that are not DBNull.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1
    Private name As String = ""
    Private descr As String = ""
    Private codGru As Integer = -1
#End Region

#Region "Proprietà"
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(value As Integer)
            cod = value
        End Set
    End Property
    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(value As Integer)
            codAz = value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Return name
        End Get
        Set(value As String)
            name = value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(value As String)
            descr = value
        End Set
    End Property
    Public Property CodiceGruppo() As Integer
        Get
            Return codGru
        End Get
        Set(value As Integer)
            codGru = value
        End Set
    End Property
#End Region

#Region "Metodi"

    ''' <summary>
    ''' restituisce la collezione delle Aree dell'Azienda selezionata
    ''' </summary>
    ''' <param name="codAz">codice Azienda a cui sono collegate le Aree</param>
    ''' <param name="dbCon">connessione al DB</param>
    ''' <returns>Lista generica degli elementi Area trovati</returns>
    Public Shared Function ListaAree(ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Area)
        ' Each row with a matching company code is added in reader order; when nothing matches,
        ' the result is an empty list, not Nothing.
        Dim aree As New List(Of Area)
        Dim strSQL As String = "SELECT * FROM Aree_Lavoro" _
        & " WHERE AreAzieCod = " & codAz
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        ' The reader runs on the caller's connection, which must already be open. It is closed
        ' before returning so the connection can serve the next command.
        Dim dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader
        While dbReader.Read
            aree.Add(CaricaArea(dbReader))
        End While
        dbReader.Close()
        dbCmd.Dispose()
        Return aree
    End Function

    ''' <summary>
    ''' Dettaglio dell'Area selezionata.
    ''' </summary>
    ''' <param name="codArea">codice dell'Area da estrarre</param>
    ''' <param name="dbCon">oggetto connessione al database</param>
    ''' <returns>istanza della classe Area con i dati dell'area estratta</returns>
    Public Shared Function DettaglioArea(ByVal codArea As Integer, ByRef dbCon As OleDb.OleDbConnection) As Area
        ' Stays Nothing when no row has this AreaId, so callers must check the result before using
        ' it.
        Dim are As Area = Nothing
        Dim strSQL As String = "SELECT * FROM Aree_Lavoro" _
        & " WHERE AreaId = " & codArea
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        Dim dbReader As OleDb.OleDbDataReader = dbCmd.ExecuteReader
        ' If more than one row matched, each one overwrites the previous and the last row read is
        ' returned.
        While dbReader.Read
            are = CaricaArea(dbReader)
        End While
        dbReader.Close()
        dbCmd.Dispose()
        Return are
    End Function

    ''' <summary>
    ''' Carica una classe Area dal Reader con i Dati.
    ''' </summary>
    ''' <param name="reader">datareader sulla connessione al DB</param>
    ''' <returns>Area</returns>
    Private Shared Function CaricaArea(ByVal reader As OleDb.OleDbDataReader) As Area
        ' Each column is copied only when it is not DBNull, so null columns keep the field
        ' defaults: -1 for codes and an empty string for texts.
        Dim r As New Area
        With reader
            If Not .Item("AreaId") Is DBNull.Value Then
                r.Codice = CInt(.Item("AreaId"))
            End If
            If Not .Item("AreAzieCod") Is DBNull.Value Then
                r.CodiceAzienda = CInt(.Item("AreAzieCod"))
            End If
            If Not .Item("AreaNome") Is DBNull.Value Then
                r.Nome = CStr(.Item("AreaNome"))
            End If
            If Not .Item("AreaDes") Is DBNull.Value Then
                r.Descrizione = CStr(.Item("AreaDes"))
            End If
            If Not .Item("AreaCodGru") Is DBNull.Value Then
                r.CodiceGruppo = CInt(.Item("AreaCodGru"))
            End If
        End With
        Return r
    End Function

    ''' <summary>
    ''' Inserisce una nuova Area.
    ''' </summary>
    ''' <param name="ar">Area da inserire</param>
    ''' <param name="dbCon">oggetto connessione al database</param>
    ''' <returns>Integer, valore dell'ID della nuova Area</returns>
    Public Shared Function InserisciArea(ByRef ar As Area, _
                                            ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' Runs before any database work in this method, ahead of computing the key.
        CheckPenDrive()
        ' The key is read as MAX(AreaId) + 1 just before the insert, so the application assigns it
        ' rather than the database.
        Dim newID As Integer = GetCode(dbCon)
        Dim dbCmd As OleDb.OleDbCommand
        Dim strSQL As String = ""
        With ar
            ' Only the numeric codes are joined into the SQL text. Name and description go through
            ' the two ? placeholders, which OleDb binds by position in the order the parameters
            ' are added below.
            strSQL = "INSERT INTO Aree_Lavoro(" _
            & "AreaId, AreAzieCod, AreaNome, " _
            & "AreaDes, AreaCodGru" _
            & ") VALUES(" _
            & newID & "," _
            & .CodiceAzienda & ",?,?," _
            & .CodiceGruppo & ")"
        End With
        dbCmd = New OleDb.OleDbCommand(strSQL, dbCon)
        ' If(..., "") sends an empty string instead of Nothing when the text is unset. OleDb
        ' ignores the parameter names given here and uses only their order.
        dbCmd.Parameters.AddWithValue("@AreaNome", If(ar.Nome, ""))
        dbCmd.Parameters.AddWithValue("@AreaDes", If(ar.Descrizione, ""))
        Try
            ' On failure the message is shown and -1 is returned instead of the key. On success
            ' ar.Codice is still not set, so the caller must take the returned key.
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            newID = -1
        End Try
        dbCmd.Dispose()
        Return newID
    End Function

    ''' <summary>
    ''' Modifica i dati dell'Area.
    ''' </summary>
    ''' <param name="ar">Area da modificare</param>
    ''' <param name="dbCon">oggetto connessione al database</param>
    ''' <returns>Boolean, TRUE = modifica avvenuta</returns>
    Public Shared Function ModificaArea(ByVal ar As Area, _
                                            ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim dbCmd As OleDb.OleDbCommand
        Dim modOK As Boolean = False
        Dim strSQL As String = ""
        With ar
            ' Only name, description and group are rewritten; AreAzieCod and AreaId keep their
            ' stored values.
            strSQL = "UPDATE Aree_Lavoro SET " _
            & "AreaNome = ?, " _
            & "AreaDes = ?, " _
            & "AreaCodGru = " & .CodiceGruppo _
            & " WHERE AreaId = " & .Codice
        End With
        dbCmd = New OleDb.OleDbCommand(strSQL, dbCon)
        dbCmd.Parameters.AddWithValue("@AreaNome", If(ar.Nome, ""))
        dbCmd.Parameters.AddWithValue("@AreaDes", If(ar.Descrizione, ""))
        Try
            ' Success means only that no exception was raised. An AreaId that matches no row still
            ' returns True, because zero affected rows is not an error.
            dbCmd.ExecuteNonQuery()
            modOK = True
        Catch ex As Exception
            MsgBox(ex.Message)
            modOK = False
        End Try
        dbCmd.Dispose()
        Return modOK
    End Function

    ''' <summary>
    ''' Elimina l'Area selezionata.
    ''' </summary>
    ''' <param name="codArea">codice Area da eliminare</param>
    ''' <param name="dbCon">oggetto connessione al database</param>
    ''' <returns>Boolean, valore TRUE = eliminazione effettuata</returns>
    Public Shared Function EliminaArea(ByVal codArea As Integer, _
                                         ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim delOK As Boolean = False
        Dim strSQL As String = ""
        Dim numRighe As Integer = 0
        ' A Fasi row keeps the areas it uses as one text column of codes separated by semicolons;
        ' only rows with a non-empty list are read.
        strSQL = "SELECT FaAree FROM Fasi WHERE LEN(FaAree) > 0"
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        With dbCmd.ExecuteReader
            Dim strFasi As String = ""
            While .Read
                If Not .Item("FaAree") Is DBNull.Value Then strFasi = CStr(.Item("FaAree"))
                Dim presente As Boolean = False
                ' Example: "3;12;" splits into "3", "12" and "". The empty token is skipped, and
                ' with codArea = 12 the row counts as one referencing phase. Tokens are compared
                ' as numbers, so "012" also matches 12.
                Dim sAree() As String = strFasi.Split(";"c)
                For s = 0 To sAree.Length - 1
                    If sAree(s).Length > 0 Then
                        If CDbl(sAree(s)) = codArea Then presente = True
                    End If
                Next
                If presente Then
                    numRighe += 1
                End If
            End While
            .Close()
        End With
        ' Deletion is attempted only when no phase references the area, and then only after the
        ' user answers Yes. Answering No returns False without touching the table.
        If numRighe = 0 Then
            If MsgBox("Eliminare l'area di lavoro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma") = MsgBoxResult.Yes Then
                strSQL = "DELETE FROM Aree_Lavoro WHERE AreaId = " & codArea
                dbCmd = New OleDb.OleDbCommand(strSQL, dbCon)

                Try
                    dbCmd.ExecuteNonQuery()
                    delOK = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    delOK = False
                End Try
                dbCmd.Dispose()
            End If
        Else
            ' When references exist nothing is deleted; the user sees how many phases block the
            ' deletion, and False is returned.
            Dim msg As String = "Impossibile eliminare l'area! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            If numRighe > 0 Then msg &= "- N° " & numRighe & " fasi" & vbCr
            MsgBox(msg, MsgBoxStyle.Exclamation)
        End If
        Return delOK
    End Function

    ''' <summary>
    ''' Ricerca il Codice massimo raggiunto dalla tabella Aree_Lavoro
    ''' e lo incrementa di 1.
    ''' </summary>
    ''' <param name="dbCon">Connessione al DBase</param>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' On an empty table MAX returns NULL, newID stays 0 and 1 is returned; with a highest
        ' AreaId of 7 the result is 8.
        Dim newID As Integer = 0
        Dim strSQL As String = "SELECT MAX(AreaId) FROM Aree_Lavoro"
        Dim dbCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        With dbCmd.ExecuteReader
            While .Read()
                If Not .IsDBNull(0) Then newID = .GetInt32(0)
            End While
            .Close()
        End With
        dbCmd.Dispose()
        Return newID + 1
    End Function

#End Region

End Class

''' <summary>
''' Holds one doctor record from the Anagrafica_Medici table, together with shared routines that
''' read, insert, update and delete such records over an OleDb connection the caller opens and
''' passes in. Both lookup functions run a SELECT and pass each row to CaricaMedico, which maps
''' columns onto properties. The write routines build SQL text from the properties, doubling single
''' quotes in strings and formatting dates through ConvertiData.InserimentoDB. Insert and update
''' call the inherited CheckPenDrive first. The insert takes its new key from GetCode, so the key is
''' assigned here rather than by the database.
''' </summary>
Public Class Medico
    Inherits Master

    ''' <summary>
    ''' Fields start at -1, an empty string or Nothing (Date.MinValue for Date). CaricaMedico leaves
    ''' them at these defaults when a column is DBNull, and insert and update write them back as
    ''' they stand.
    ''' </summary>
    Private cod As Integer = -1
    Private azCod As Integer = -1
    Private name As String = ""
    Private luogoNasc As String = ""
    Private dataNasc As Date = Nothing
    Private tel As String = ""
    Private cell As String = ""
    Private mail As String = ""
    Private inInc As Date = Nothing
    Private fiInc As Date = Nothing

    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(v As Integer)
            cod = v
        End Set
    End Property

    Public Property CodiceAzienda() As Integer
        Get
            Return azCod
        End Get
        Set(v As Integer)
            azCod = v
        End Set
    End Property

    Public Property Nominativo() As String
        Get
            Return name
        End Get
        Set(v As String)
            name = v
        End Set
    End Property

    Public Property LuogoNascita() As String
        Get
            Return luogoNasc
        End Get
        Set(v As String)
            luogoNasc = v
        End Set
    End Property

    Public Property DataNascita() As Date
        Get
            Return dataNasc
        End Get
        Set(v As Date)
            dataNasc = v
        End Set
    End Property

    Public Property NumeroTelefono() As String
        Get
            Return tel
        End Get
        Set(v As String)
            tel = v
        End Set
    End Property

    Public Property NumeroCellulare() As String
        Get
            Return cell
        End Get
        Set(v As String)
            cell = v
        End Set
    End Property

    Public Property EMail() As String
        Get
            Return mail
        End Get
        Set(v As String)
            mail = v
        End Set
    End Property

    Public Property DataInizioIncarico() As Date
        Get
            Return inInc
        End Get
        Set(v As Date)
            inInc = v
        End Set
    End Property

    Public Property DataFineIncarico() As Date
        Get
            Return fiInc
        End Get
        Set(v As Date)
            fiInc = v
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when no row has this MediId; if several rows matched, the loop would keep
    ''' the last one read.
    ''' </summary>
    Public Shared Function DettaglioMedico(codMed As Integer, ByRef dbCon As OleDb.OleDbConnection) As Medico
        Dim medico As Medico = Nothing
        Dim query As String = "SELECT * FROM Anagrafica_Medici WHERE MediId = " & codMed
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        While (reader.Read())
            medico = CaricaMedico(reader)
        End While
        reader.Close()
        cmd.Dispose()
        Return medico
    End Function

    ''' <summary>
    ''' Looks up by company code rather than doctor id. If two doctors share the same MediAzieCod,
    ''' only the one read last is returned, and Nothing is returned if none match.
    ''' </summary>
    Public Shared Function DettaglioMedicoAzienda(codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As Medico
        Dim medico As Medico = Nothing
        Dim query As String = "SELECT * FROM Anagrafica_Medici WHERE MediAzieCod = " & codAz
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        While (reader.Read())
            medico = CaricaMedico(reader)
        End While
        reader.Close()
        cmd.Dispose()
        Return medico
    End Function

    ''' <summary>
    ''' Reads columns by name, so it works with any SELECT that returns all ten Medi columns. Each
    ''' value is assigned through implicit conversion from Object, so a column whose type cannot
    ''' convert to the property type throws here.
    ''' </summary>
    Private Shared Function CaricaMedico(reader As OleDb.OleDbDataReader) As Medico
        Dim med As New Medico
        With reader
            If (reader("MediId") IsNot DBNull.Value) Then
                med.Codice = reader("MediId")
            End If
            If (reader("MediAzieCod") IsNot DBNull.Value) Then
                med.CodiceAzienda = reader("MediAzieCod")
            End If
            If (reader("MediNome") IsNot DBNull.Value) Then
                med.Nominativo = reader("MediNome")
            End If
            If (reader("MediCittaNasc") IsNot DBNull.Value) Then
                med.LuogoNascita = reader("MediCittaNasc")
            End If
            If (reader("MediDataNasc") IsNot DBNull.Value) Then
                med.DataNascita = reader("MediDataNasc")
            End If
            If (reader("MediTel") IsNot DBNull.Value) Then
                med.NumeroTelefono = reader("MediTel")
            End If
            If (reader("MediCell") IsNot DBNull.Value) Then
                med.NumeroCellulare = reader("MediCell")
            End If
            If (reader("MediEmail") IsNot DBNull.Value) Then
                med.EMail = reader("MediEmail")
            End If
            If (reader("MediDataInizio") IsNot DBNull.Value) Then
                med.DataInizioIncarico = reader("MediDataInizio")
            End If
            If (reader("MediDataFine") IsNot DBNull.Value) Then
                med.DataFineIncarico = reader("MediDataFine")
            End If
        End With
        Return med
    End Function

    ''' <summary>
    ''' Returns the new MediId on success, or -1 when the INSERT throws after showing the error
    ''' text. med.Codice is not updated, so the caller must take the id from the return value.
    ''' </summary>
    Public Shared Function InserisciMedico(ByRef med As Medico, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        ' The key is computed before the INSERT is built: with MAX(MediId) at 41 the row is
        ' written with 42, and an empty table gives 1.
        Dim result As Integer = GetCode(dbCon)
        Dim query As String = ""
        With med
            ' Strings go in quoted with each ' doubled, so a birthplace such as l'Aquila becomes
            ' 'l''Aquila'. Dates are spliced in unquoted as whatever ConvertiData.InserimentoDB
            ' returns, including for the Nothing dates of fields never set.
            query = "INSERT INTO Anagrafica_Medici(MediId, MediAzieCod, MediNome, MediCittaNasc, MediDataNasc, MediTel, MediCell, MediEmail, MediDataInizio, MediDataFine) VALUES(" & result & "," &
                .CodiceAzienda & ",'" & Replace(.Nominativo, "'", "''") & "','" & Replace(.LuogoNascita, "'", "''") & "'," & ConvertiData.InserimentoDB(.DataNascita) &
                ", '" & Replace(.NumeroTelefono, "'", "''") & "','" & Replace(.NumeroCellulare, "'", "''") & "', '" & Replace(.EMail, "'", "''") & "'," & ConvertiData.InserimentoDB(.DataInizioIncarico) & "," &
                ConvertiData.InserimentoDB(.DataFineIncarico) & ")"
        End With
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            result = -1
        End Try
        cmd.Dispose()
        Return result
    End Function

    ''' <summary>
    ''' MediAzieCod is not in the SET list, so a changed CodiceAzienda is not saved. True means only
    ''' that no exception was raised, so a Codice matching no row (such as the default -1) still
    ''' returns True.
    ''' </summary>
    Public Shared Function ModificaMedico(med As Medico, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim res As Boolean = False
        Dim query As String = ""
        With med
            query = "UPDATE Anagrafica_Medici SET MediNome = '" & Replace(.Nominativo, "'", "''") & "', MediCittaNasc = '" & .LuogoNascita.Replace("'", "''") & "', MediDataNasc = " &
                ConvertiData.InserimentoDB(.DataNascita) & ", MediTel = '" & .NumeroTelefono.Replace("'", "''") & "', MediCell = '" & .NumeroCellulare.Replace("'", "''") &
                "', MediEmail = '" & .EMail.Replace("'", "''") & "', MediDataInizio = " & ConvertiData.InserimentoDB(.DataInizioIncarico) & ", MediDataFine = " &
                ConvertiData.InserimentoDB(.DataFineIncarico) & " WHERE MediId = " & .Codice
        End With
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
            res = True
        Catch ex As Exception
            MsgBox(ex.Message)
            res = False
        End Try
        cmd.Dispose()
        Return res
    End Function

    ''' <summary>
    ''' Deletes by id with no confirmation prompt, and unlike insert and update it does not call
    ''' CheckPenDrive. False follows a failed command whose message has already been shown.
    ''' </summary>
    Public Shared Function EliminaMedico(codMed As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim res As Boolean = False
        Dim query As String = "DELETE FROM Anagrafica_Medici WHERE MediId = " & codMed
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
            res = True
        Catch ex As Exception
            MsgBox(ex.Message)
            res = False
        End Try
        cmd.Dispose()
        Return res
    End Function

    ''' <summary>
    ''' MAX over an empty table yields one row holding NULL, so code stays 0 and the result is 1.
    ''' GetInt32 expects MediId to be a 32-bit integer column.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim code As Integer = 0
        Dim query As String = "SELECT MAX(MediId) FROM Anagrafica_Medici"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        While reader.Read()
            If Not reader.IsDBNull(0) Then
                code = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        cmd.Dispose()
        Return code + 1
    End Function
End Class

''' <summary>
''' Models one row of Movimenti_Acquisizione, linking an operator, a date and a time, an anagrafica
''' type and code, group, subgroup and document codes, and a causale code with its description.
''' InserisciMovimento takes the next MoacId from GetId and writes a row built as SQL text from the
''' properties. DettaglioMovimento reads a row back through CaricaMovimento, which maps columns by
''' position, and EliminaMovimento removes a row by id. The two shared query prefixes are completed
''' by appending the numeric id.
''' </summary>
Public Class MovimentoAcquisizione
    Inherits Master
    ''' <summary>
    ''' Both prefixes end at the equals sign and expect an integer id appended, as
    ''' DettaglioMovimento and EliminaMovimento do.
    ''' </summary>
    Private Shared queryDettaglioMovimento As String = "SELECT * FROM Movimenti_Acquisizione WHERE MoacId = "
    Private Shared queryEliminaMovimento As String = "DELETE FROM Movimenti_Acquisizione WHERE MoacId = "

    Private cod As Integer = -1
    Private operat As String = ""
    Private data As Date = Nothing
    ''' <summary>
    ''' A full Date is held here, but InserisciMovimento writes only its time part, via
    ''' ToShortTimeString.
    ''' </summary>
    Private ora As Date = Nothing
    Private anagraficaTipo As String = ""
    Private anagraficaCod As Integer = -1
    Private gruppoCod As String = ""
    Private sottoGruppoCod As String = ""
    Private docuCod As String = ""
    Private causCod As String = ""
    Private causDescr As String = ""
    Private acquisizioneTipo As String = ""

    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(v As Integer)
            cod = v
        End Set
    End Property

    Public Property Operatore() As String
        Get
            Return operat
        End Get
        Set(v As String)
            operat = v
        End Set
    End Property

    Public Property DataAcquisizione() As Date
        Get
            Return data
        End Get
        Set(v As Date)
            data = v
        End Set
    End Property

    Public Property OraAcquisizione() As Date
        Get
            Return ora
        End Get
        Set(v As Date)
            ora = v
        End Set
    End Property

    Public Property TipoAnagrafica() As String
        Get
            Return anagraficaTipo
        End Get
        Set(v As String)
            anagraficaTipo = v
        End Set
    End Property

    Public Property CodiceAnagrafica() As Integer
        Get
            Return anagraficaCod
        End Get
        Set(v As Integer)
            anagraficaCod = v
        End Set
    End Property

    Public Property CodiceGruppoDocumento() As String
        Get
            Return gruppoCod
        End Get
        Set(v As String)
            gruppoCod = v
        End Set
    End Property

    Public Property CodiceSottoGruppoDocumento() As String
        Get
            Return sottoGruppoCod
        End Get
        Set(v As String)
            sottoGruppoCod = v
        End Set
    End Property

    Public Property CodiceDocumento() As String
        Get
            Return docuCod
        End Get
        Set(v As String)
            docuCod = v
        End Set
    End Property

    Public Property CodiceCausale() As String
        Get
            Return causCod
        End Get
        Set(v As String)
            causCod = v
        End Set
    End Property

    Public Property DescrizioneCausale() As String
        Get
            Return causDescr
        End Get
        Set(v As String)
            causDescr = v
        End Set
    End Property

    Public Property TipoAcquisizione() As String
        Get
            Return acquisizioneTipo
        End Get
        Set(v As String)
            acquisizioneTipo = v
        End Set
    End Property

    ''' <summary>
    ''' Uses the same scheme as Medico.GetCode, MAX(MoacId) + 1, which gives 1 on an empty table
    ''' because MAX returns a single NULL row.
    ''' </summary>
    Private Shared Function GetId(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim id As Integer = 0
        Dim query As String = "SELECT MAX(MoacId) FROM Movimenti_Acquisizione"
        Dim com As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = com.ExecuteReader
        While (reader.Read())
            If Not reader.IsDBNull(0) Then
                id = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        com.Dispose()
        Return id + 1
    End Function

    ''' <summary>
    ''' Returns the new MoacId, or -1 if the INSERT throws, since resultId is set only after
    ''' ExecuteNonQuery succeeds. movAcq.Codice is left unchanged, so the caller must use the return
    ''' value.
    ''' </summary>
    Public Shared Function InserisciMovimento(ByRef movAcq As MovimentoAcquisizione, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        Dim resultId As Integer = -1
        Dim newId As Integer = GetId(dbCon)
        Dim query As String = ""
        With movAcq
            ' Date and time go in as quoted text from ToShortDateString and ToShortTimeString, so
            ' their format follows the current culture and the database must parse it, unlike
            ' Medico, which goes through ConvertiData.InserimentoDB. Other strings have ' doubled,
            ' and CodiceAnagrafica is written as a bare number.
            query = "INSERT INTO Movimenti_Acquisizione(MoacId, MoacOpeCod, MoacDataAdoc, MoacOraAdoc, MoacTipoAnag, MoacAnagCod, MoacGruCod, MoacSGruCod, MoacDocuCod, " &
                " MoacCausCod, MoacDes, MoacTipoAcq) VALUES (" & newId & ",'" & Replace(.Operatore, "'", "''") & "', '" & .DataAcquisizione.ToShortDateString & "', '" &
            .OraAcquisizione.ToShortTimeString & "','" & Replace(.TipoAnagrafica, "'", "''") & "', " & .CodiceAnagrafica & ", '" & Replace(.CodiceGruppoDocumento, "'", "''") & "','" &
            Replace(.CodiceSottoGruppoDocumento, "'", "''") & "','" & Replace(.CodiceDocumento, "'", "''") & "', '" & Replace(.CodiceCausale, "'", "''") & "', '" &
            Replace(.DescrizioneCausale, "'", "''") & "', '" & Replace(.TipoAcquisizione, "'", "''") & "')"
        End With
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
            resultId = newId
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        cmd.Dispose()
        Return resultId
    End Function

    ''' <summary>
    ''' When no row matches, the fresh instance created first is returned, so the caller gets an
    ''' object with Codice -1 instead of Nothing.
    ''' </summary>
    Public Shared Function DettaglioMovimento(codMovimento As Integer, ByRef dbCon As OleDb.OleDbConnection) As MovimentoAcquisizione
        Dim movimento As New MovimentoAcquisizione
        Dim command As New OleDb.OleDbCommand(queryDettaglioMovimento & codMovimento, dbCon)
        Dim reader As OleDb.OleDbDataReader = command.ExecuteReader
        While (reader.Read())
            movimento = CaricaMovimento(reader)
        End While
        reader.Close()
        command.Dispose()
        Return movimento
    End Function

    ''' <summary>
    ''' Columns are read by ordinal 0 to 11, so the table's column order must match the INSERT list
    ''' in InserisciMovimento. The typed getters throw if a column is not the expected Int32, String
    ''' or DateTime, while DBNull columns keep the field defaults.
    ''' </summary>
    Private Shared Function CaricaMovimento(reader As OleDb.OleDbDataReader) As MovimentoAcquisizione
        Dim movimento As New MovimentoAcquisizione
        With reader
            If Not .IsDBNull(0) Then
                movimento.Codice = .GetInt32(0)
            End If
            If Not .IsDBNull(1) Then
                movimento.Operatore = .GetString(1)
            End If
            If Not .IsDBNull(2) Then
                movimento.DataAcquisizione = .GetDateTime(2)
            End If
            If Not .IsDBNull(3) Then
                movimento.OraAcquisizione = .GetDateTime(3)
            End If
            If Not .IsDBNull(4) Then
                movimento.TipoAnagrafica = .GetString(4)
            End If
            If Not .IsDBNull(5) Then
                movimento.CodiceAnagrafica = .GetInt32(5)
            End If
            If Not .IsDBNull(6) Then
                movimento.CodiceGruppoDocumento = .GetString(6)
            End If
            If Not .IsDBNull(7) Then
                movimento.CodiceSottoGruppoDocumento = .GetString(7)
            End If
            If Not .IsDBNull(8) Then
                movimento.CodiceDocumento = .GetString(8)
            End If
            If Not .IsDBNull(9) Then
                movimento.CodiceCausale = .GetString(9)
            End If
            If Not .IsDBNull(10) Then
                movimento.DescrizioneCausale = .GetString(10)
            End If
            If Not .IsDBNull(11) Then
                movimento.TipoAcquisizione = .GetString(11)
            End If
        End With
        Return movimento
    End Function

    ''' <summary>
    ''' Any failure shows a fixed message instead of the exception text and returns False. A MoacId
    ''' matching no row still returns True, because ExecuteNonQuery does not throw when zero rows
    ''' are affected.
    ''' </summary>
    Public Shared Function EliminaMovimento(idMov As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim response As Boolean = False
        Dim cmd As New OleDb.OleDbCommand(queryEliminaMovimento & idMov, dbCon)
        Try
            cmd.ExecuteNonQuery()
            response = True
        Catch ex As Exception
            MsgBox("Problemi con l'eliminazione del Movimento!", MsgBoxStyle.Critical)
        End Try
        cmd.Dispose()
        Return response
    End Function

End Class

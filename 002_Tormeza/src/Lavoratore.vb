''' <summary>
''' Represents one row of the Lavoratori table and holds the shared methods that read, list, insert,
''' update and delete such rows through an OleDbConnection the caller passes in, which must already
''' be open for the commands to run. An instance is a plain holder of fields, and their defaults
''' (-1, empty string, False, Nothing) stay in place for any column that comes back as DBNull. Every
''' read goes through CaricaLavoratore, which maps one reader row onto a new instance. Writes build
''' one SQL string from the properties, doubling apostrophes in text and splicing in
''' ConvertiData.InserimentoDB output for dates. Insert takes its key from GetCode first, and
''' deletion also removes the worker's certificates and attached documents, with errors during
''' execution shown by MsgBox and reported through the return value.
''' </summary>
Public Class Lavoratore
    Inherits Master
#Region "Membri Classe"
    'Codice
    Private cod As Integer = -1
    'Codice Azienda
    Private codAz As Integer = -1
    'Nominativo
    Private name As String = ""
    'Luogo di nascita
    Private luogoNasc As String = ""
    'Data di Nascita
    Private dataNasc As Date = Nothing
    'Telefono
    Private tel As String = ""
    'Cell
    Private cell As String = ""
    'eMail
    Private mail As String = ""
    'SwDatore
    Private isdat As Boolean = False
    ''' <summary>
    ''' Each role below follows the same pattern: a Boolean flag, then a start and end date where
    ''' the role has them. RSPP has no dates of its own, so RSPP and ASPP share the single RASPP
    ''' date pair.
    ''' </summary>
    Private isrspp As Boolean = False
    Private isaspp As Boolean = False
    ''' <summary>
    ''' A Date initialised to Nothing holds Date.MinValue (1 January of year 1), not a null. A
    ''' DBNull column leaves that value in place, and the same value is then passed to
    ''' ConvertiData.InserimentoDB on the next insert or update.
    ''' </summary>
    Private inizioRAspp As Date = Nothing
    Private fineRAspp As Date = Nothing
    Private isdirig As Boolean = False
    Private inizioDirig As Date = Nothing
    Private fineDirig As Date = Nothing
    Private isprep As Boolean = False
    Private inizioPrep As Date = Nothing
    Private finePrep As Date = Nothing
    Private isproSocc As Boolean = False
    Private inizioProSocc As Date = Nothing
    Private fineProSocc As Date = Nothing
    Private isantinc As Boolean = False
    Private inizioAntinc As Date = Nothing
    Private fineAntinc As Date = Nothing
    'RLST
    Private isRls As Boolean = False
    ''' <summary>
    ''' RLST carries a third date, the INPS communication date, besides its start and end pair.
    ''' </summary>
    Private inizioRlst As Date = Nothing
    Private fineRlst As Date = Nothing
    Private comInpsRlst As Date = Nothing
    ''' <summary>
    ''' Separate from isRls. èRlst maps to column LavoRLSTIs, while isRls maps to LavoRLST. Only
    ''' LavoRLST is tested by the "RS" code in ListaLavoratori.
    ''' </summary>
    Private èRlst As Boolean = False
    Private sex As String = ""
    ''' <summary>
    ''' Integer codes default to -1 and are written to the database as that number if never set.
    ''' Nothing here checks them against another table.
    ''' </summary>
    Private nazCod As Integer = -1
    ''' <summary>
    ''' Stored as Integer rather than Boolean, so any value, not only 0 and 1, passes unchanged to
    ''' LavoParlaIT and LavoScriveIT.
    ''' </summary>
    Private parlaIt As Integer = -1
    Private scriveIt As Integer = -1
    Private contrCod As Integer = -1
    Private gravid As Boolean = False
    Private mans As String = ""
    ''' <summary>
    ''' Maps to LavoRSPPEst. The one-argument ListaLavoratori overload leaves out every row where
    ''' this column is True.
    ''' </summary>
    Private rsppEst As Boolean = False
#End Region

#Region "Proprietà"
    'Codice
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            ' CaricaLavoratore sets this from LavoId, and ModificaLavoratore uses it as the WHERE
            ' key. InserisciLavoratore does not write the new key back here, so an object that was
            ' only inserted still holds its earlier value, -1 by default.
            cod = value
        End Set
    End Property
    'Codice Azienda
    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal value As Integer)
            ' Written to LavoAzieCod, the column both ListaLavoratori overloads filter on.
            ' ModificaLavoratore never rewrites it.
            codAz = value
        End Set
    End Property
    'Nominativo
    Public Property Nominativo() As String
        Get
            Return name
        End Get
        Set(ByVal value As String)
            ' Written to LavoNome, which is the sort key of both list methods.
            name = value
        End Set
    End Property
    'Luogo di Nascita
    Public Property LuogoNascita() As String
        Get
            Return luogoNasc
        End Get
        Set(ByVal value As String)
            luogoNasc = value
        End Set
    End Property
    'Data Nascita
    Public Property DataNascita() As Date
        Get
            Return dataNasc
        End Get
        Set(ByVal value As Date)
            dataNasc = value
        End Set
    End Property
    'Telefono
    Public Property NumeroTelefono() As String
        Get
            Return tel
        End Get
        Set(ByVal value As String)
            tel = value
        End Set
    End Property
    'Cellulare
    Public Property NumeroCellulare() As String
        Get
            Return cell
        End Get
        Set(ByVal value As String)
            cell = value
        End Set
    End Property
    'eMail
    Public Property EMail() As String
        Get
            Return mail
        End Get
        Set(ByVal value As String)
            mail = value
        End Set
    End Property
    'Datore di Lavoro
    Public Property Datore() As Boolean
        Get
            Return isdat
        End Get
        Set(ByVal value As Boolean)
            ' Matched by the "DL" code in the filtered ListaLavoratori through column
            ' LavoSwDatore.
            isdat = value
        End Set
    End Property
    'RSPP
    Public Property RSPP() As Boolean
        Get
            Return isrspp
        End Get
        Set(ByVal value As Boolean)
            isrspp = value
        End Set
    End Property
    'RSPP Esterno
    Public Property RSPPEsterno() As Boolean
        Get
            Return rsppEst
        End Get
        Set(ByVal value As Boolean)
            rsppEst = value
        End Set
    End Property
    'ASPP
    Public Property ASPP() As Boolean
        Get
            Return isaspp
        End Get
        Set(ByVal value As Boolean)
            isaspp = value
        End Set
    End Property
    'Data Inizio Rischio
    Public Property DataInizioRASPP() As Date
        Get
            Return inizioRAspp
        End Get
        Set(ByVal value As Date)
            inizioRAspp = value
        End Set
    End Property
    'Data Fine Rischio
    Public Property DataFineRASPP() As Date
        Get
            Return fineRAspp
        End Get
        Set(ByVal value As Date)
            fineRAspp = value
        End Set
    End Property
    'Dirigente
    Public Property Dirigente() As Boolean
        Get
            Return isdirig
        End Get
        Set(ByVal value As Boolean)
            isdirig = value
        End Set
    End Property
    'Data Inizio Dirigente
    Public Property DataInizioDirigente() As Date
        Get
            Return inizioDirig
        End Get
        Set(ByVal value As Date)
            inizioDirig = value
        End Set
    End Property
    'Data Fine Dirigente
    Public Property DataFineDirigente() As Date
        Get
            Return fineDirig
        End Get
        Set(ByVal value As Date)
            fineDirig = value
        End Set
    End Property
    'Preposto
    Public Property Preposto() As Boolean
        Get
            Return isprep
        End Get
        Set(ByVal value As Boolean)
            isprep = value
        End Set
    End Property
    'Data Inizio Preposto
    Public Property DataInizioPreposto() As Date
        Get
            Return inizioPrep
        End Get
        Set(ByVal value As Date)
            inizioPrep = value
        End Set
    End Property
    'Data Fine Preposto
    Public Property DataFinePreposto() As Date
        Get
            Return finePrep
        End Get
        Set(ByVal value As Date)
            finePrep = value
        End Set
    End Property
    'Pronto Soccorso
    Public Property ProntoSoccorso() As Boolean
        Get
            Return isproSocc
        End Get
        Set(ByVal value As Boolean)
            isproSocc = value
        End Set
    End Property
    'Data Inizio Pronto Soccorso
    Public Property DataInizioProntoSoccorso() As Date
        Get
            Return inizioProSocc
        End Get
        Set(ByVal value As Date)
            inizioProSocc = value
        End Set
    End Property
    'Data Fine Pronto Soccorso
    Public Property DataFineProntoSoccorso() As Date
        Get
            Return fineProSocc
        End Get
        Set(ByVal value As Date)
            fineProSocc = value
        End Set
    End Property
    'Antincendio 
    Public Property Antincendio() As Boolean
        Get
            Return isantinc
        End Get
        Set(ByVal value As Boolean)
            isantinc = value
        End Set
    End Property
    'Data Inizio Antincendio
    Public Property DataInizioAntincendio() As Date
        Get
            Return inizioAntinc
        End Get
        Set(ByVal value As Date)
            inizioAntinc = value
        End Set
    End Property
    'Data Fine Antincendio
    Public Property DataFineAntincendio() As Date
        Get
            Return fineAntinc
        End Get
        Set(ByVal value As Date)
            fineAntinc = value
        End Set
    End Property
    'RLST
    Public Property RLST() As Boolean
        Get
            Return isRls
        End Get
        Set(ByVal value As Boolean)
            isRls = value
        End Set
    End Property
    'Data Inizio RLST
    Public Property DataInizioRLST() As Date
        Get
            Return inizioRlst
        End Get
        Set(ByVal value As Date)
            inizioRlst = value
        End Set
    End Property
    'Data Fine RLST
    Public Property DataFineRLST() As Date
        Get
            Return fineRlst
        End Get
        Set(ByVal value As Date)
            fineRlst = value
        End Set
    End Property
    'Data Comunicazione Inps RLST
    Public Property DataComunicazioneInpsRLST() As Date
        Get
            Return comInpsRlst
        End Get
        Set(ByVal value As Date)
            comInpsRlst = value
        End Set
    End Property
    'Is RLST
    Public Property IsRLST() As Boolean
        Get
            Return èRlst
        End Get
        Set(ByVal value As Boolean)
            èRlst = value
        End Set
    End Property
    'Sesso
    Public Property Sesso() As String
        Get
            Return sex
        End Get
        Set(ByVal value As String)
            ' Free text written quoted to LavoSesso with apostrophes doubled. No set of allowed
            ' values is enforced here.
            sex = value
        End Set
    End Property
    'Codice Nazione
    Public Property CodiceNazione() As Integer
        Get
            Return nazCod
        End Get
        Set(ByVal value As Integer)
            nazCod = value
        End Set
    End Property
    'Italiano Parlato
    Public Property ItalianoParlato() As Integer
        Get
            Return parlaIt
        End Get
        Set(ByVal value As Integer)
            parlaIt = value
        End Set
    End Property
    'Italiano Scritto
    Public Property ItalianoScritto() As Integer
        Get
            Return scriveIt
        End Get
        Set(ByVal value As Integer)
            scriveIt = value
        End Set
    End Property
    'Codice Tipologia Contrattuale
    Public Property CodiceTipologiaContrattuale() As Integer
        Get
            Return contrCod
        End Get
        Set(ByVal value As Integer)
            contrCod = value
        End Set
    End Property
    'Gravidanza
    Public Property Gravidanza() As Boolean
        Get
            Return gravid
        End Get
        Set(ByVal value As Boolean)
            gravid = value
        End Set
    End Property
    'Mansioni
    Public Property Mansioni() As String
        Get
            Return mans
        End Get
        Set(ByVal value As String)
            mans = value
        End Set
    End Property
#End Region

#Region "Metodi Statici"
#Region "Metodi Pubblici"
    ''' <summary>
    ''' Ritorna l'oggetto Lavoratore con il relativo ID
    ''' </summary>
    ''' <param name="codLavo">Integer - ID Lavoratore</param>
    ''' <param name="dbcon">OleDbConnection - Riferimento al DB</param>
    ''' <returns>Lavoratore</returns>
    Public Shared Function DettaglioLavoratore(ByVal codLavo As Integer, ByRef dbCon As OleDb.OleDbConnection) As Lavoratore
        ' Stays Nothing when no row has this id, so an unknown code gives Nothing to the caller
        ' rather than an exception.
        Dim lavo As Lavoratore = Nothing
        'In base al code si estra il lavoratore
        Dim strSql As String = "SELECT * FROM Lavoratori WHERE LavoId = " & codLavo

        ' The id is concatenated as an Integer, so the SQL text always carries plain digits after
        ' the equals sign.
        Dim cmd As New OleDb.OleDbCommand(strSql, dbcon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        ' The loop keeps whatever the last row read produced. With one row per LavoId that is the
        ' only row, and with duplicates the last one would win.
        Do While reader.Read
            lavo = CaricaLavoratore(reader)
        Loop
        ' The reader is closed before returning, because an OleDbConnection with an open reader
        ' cannot run another command. The command is disposed afterwards.
        reader.Close()
        cmd.Dispose()
        Return lavo
    End Function
    ''' <summary>
    ''' Ritorna la lista del Lavoratori appartecnenti all'azienda
    ''' </summary>
    ''' <param name="type">String - Variabile per la gestione della partizione di lavoratori (Valori ammissibili: vuoto - Tutti i lavoratori </param>
    ''' <param name="codAz">Integer - Codice Azienda</param>
    ''' <param name="dbCon">OleDbConnection - Riferimento al DB</param>
    ''' <returns>List (Of Lavoratore())</returns>
    Public Shared Function ListaLavoratori(ByVal type As String, ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Lavoratore)
        ' Each row becomes a new object. When no row matches, the list comes back empty and is
        ' never Nothing.
        Dim lista As New List(Of Lavoratore)
        'Compongo la SQL in base al parametro che riceve
        Dim strSql As String = "SELECT * FROM Lavoratori WHERE LavoAzieCod = " & codAz

        ' type must not be Nothing, since Length is read directly. An empty string keeps only the
        ' company filter and returns every worker of that company.
        If type.Length > 0 Then
            ' Each two-letter code adds one Boolean column test. For example, type "PS" with codAz
            ' 7 yields "SELECT * FROM Lavoratori WHERE LavoAzieCod = 7 AND LavoSwPrimoSoccorso =
            ' True ORDER BY LavoNome". A code that matches no Case adds nothing and behaves like
            ' the empty string.
            Select Case type
                Case "DL"
                    strSql &= " AND LavoSwDatore = True"
                Case "AP"
                    strSql &= " AND LavoSwASPP = True"
                Case "RP"
                    strSql &= " AND LavoSwRSPP = True"
                Case "DI"
                    strSql &= " AND LavoSwDirigente = True"
                Case "PR"
                    strSql &= " AND LavoSwPreposto = True"
                Case "PS"
                    strSql &= " AND LavoSwPrimoSoccorso = True"
                Case "AI"
                    ' The Antincendio and RLST columns have no LavoSw prefix, matching the names
                    ' used by insert, update and CaricaLavoratore.
                    strSql &= " AND LavoAntincendio = True"
                Case "RS"
                    strSql &= " AND LavoRLST = True"
            End Select
        End If

        ' ORDER BY is appended after any filter so the WHERE clause stays complete and valid.
        strSql &= " ORDER BY LavoNome"
        Dim cmd As New Oledb.OleDbCommand(strSql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader

        ' Rows arrive already sorted by name, and the list keeps that order.
        Do While reader.Read
            lista.Add(CaricaLavoratore(reader))
        Loop

        reader.Close()
        cmd.Dispose()
        Return lista
    End Function
    ''' <summary>
    ''' Ritorna uan lista di lavoratori in base all'azienda
    ''' </summary>
    ''' <param name="codAz">Codice Azienda</param>
    ''' <param name="dbCon">Riferimento al DB (OleDbConnection)</param>
    ''' <returns>List(Of Lavoratore)</returns>
    Public Shared Function ListaLavoratori(ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Lavoratore)
        ' Unlike the filtered overload, this one takes no role code and always leaves out rows
        ' whose LavoRSPPEst is True. It sorts by LavoNome the same way.
        Dim lista As New List(Of Lavoratore)
        'Compongo la SQL in base al parametro che riceve
        Dim strSql As String = "SELECT * FROM Lavoratori WHERE LavoRSPPEst = false AND LavoAzieCod = " & codAz
        strSql &= " ORDER BY LavoNome"
        Dim cmd As New Oledb.OleDbCommand(strSql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader

        ' Mapping and cleanup are the same as in the other overload: one object per row, then the
        ' reader is closed and the command disposed.
        Do While reader.Read
            lista.Add(CaricaLavoratore(reader))
        Loop

        reader.Close()
        cmd.Dispose()
        Return lista
    End Function
    ''' <summary>
    ''' Inserisce un nuovo lavoratore
    ''' </summary>
    ''' <param name="lavo">Oggetto Lavoratore - Lavoratore da inserire</param>
    ''' <param name="dbCon">OleDbConnection - Riferimento al DB</param>
    ''' <returns>Integer (Codice del lavoratore inserito</returns>
    Public Shared Function InserisciLavoratore(ByRef lavo As Lavoratore, ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' CheckPenDrive is called before any database work, as in ModificaLavoratore. The delete
        ' methods do not call it.
        CheckPenDrive()
        'Ottengo il codice
        Dim newCode As Integer = GetCode(dbCon)

        ' newCode comes from GetCode as MAX(LavoId) + 1, read in a separate query before the
        ' INSERT. It is the key written to LavoId and the value returned on success.
        Dim strSql As String = ""

        With lavo
            ' The column list and the VALUES list are matched by position, so a new field must go
            ' in the same place in both. Text is quoted with apostrophes doubled ("l'ufficio"
            ' becomes 'l''ufficio'). Booleans concatenate as True or False, Integers as digits,
            ' and dates as whatever ConvertiData.InserimentoDB returns, with no added quotes.
            strSql = "INSERT INTO Lavoratori(LavoId, LavoAzieCod, LavoNome, LavoCittaNasc, LavoDataNasc, LavoTel, LavoCell, LavoEmail, " & _
                    "LavoSwDatore, LavoSwRSPP, LavoSwASPP, LavoDataDesignaRASPP, LavoDataFineRASPP, LavoSwDirigente, LavoDataDesignaDirigente, " & _
                    "LavoDataFineDirigente, LavoSwPreposto, LavoDataDesignaPreposto, LavoDataFinePreposto, LavoSwPrimoSoccorso, LavoDataDesignaSoccorso, " & _
                    "LavoDataFineSoccorso, LavoAntincendio, LavoDataDesignaAntincendio, LavoDataFineAntincendio, LavoRLST, LavoDataDesignaRLST, LavoDataFineRLST, " & _
                    "LavoDataComInpsRLST, LavoRLSTIs, LavoSesso, LavoNazCod, LavoParlaIT, LavoScriveIT, LavoTicoCod, LavoGravid, LavoMans, LavoRSPPEst) " & _
                    "VALUES(" & newCode & "," & .CodiceAzienda & ",'" & Replace(.Nominativo, "'", "''") & "','" & Replace(.LuogoNascita, "'", "''") & "'," & _
                                ConvertiData.InserimentoDB(.DataNascita) & ", '" & Replace(.NumeroTelefono, "'", "''") & "','" & Replace(.NumeroCellulare, "'", "''") & "','" & Replace(.EMail, "'", "''") & "'," & _
                                .Datore & "," & .RSPP & "," & .ASPP & "," & ConvertiData.InserimentoDB(.DataInizioRASPP) & "," & ConvertiData.InserimentoDB(.DataFineRASPP) & ", " & _
                                .Dirigente & "," & ConvertiData.InserimentoDB(.DataInizioDirigente) & "," & ConvertiData.InserimentoDB(.DataFineDirigente) & "," & _
                                .Preposto & "," & ConvertiData.InserimentoDB(.DataInizioPreposto) & "," & ConvertiData.InserimentoDB(.DataFinePreposto) & "," & _
                                .ProntoSoccorso & "," & ConvertiData.InserimentoDB(.DataInizioProntoSoccorso) & "," & ConvertiData.InserimentoDB(.DataFineProntoSoccorso) & ", " & _
                                .Antincendio & "," & ConvertiData.InserimentoDB(.DataInizioAntincendio) & "," & ConvertiData.InserimentoDB(.DataFineAntincendio) & "," & _
                                .RLST & "," & ConvertiData.InserimentoDB(.DataInizioRLST) & "," & ConvertiData.InserimentoDB(.DataFineRLST) & "," & _
                                ConvertiData.InserimentoDB(.DataComunicazioneInpsRLST) & "," & .IsRLST & ",'" & Replace(.Sesso, "'", "''") & "'," & .CodiceNazione & "," & _
                                .ItalianoParlato & "," & .ItalianoScritto & "," & .CodiceTipologiaContrattuale & "," & .Gravidanza & ",'" & Replace(.Mansioni, "'", "''") & "'," & .RSPPEsterno & ")"
        End With

        Dim cmd As New OleDb.OleDbCommand(strSql, dbCon)
        ' Only execution is guarded. A failure is shown to the user and becomes -1, so callers
        ' test the result for -1 instead of catching an exception.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            newCode = -1
        End Try
        cmd.Dispose()

        ' Returns the new id, or -1 on failure. lavo is passed ByRef but is neither replaced nor
        ' changed; its Codice keeps its previous value.
        Return newCode
    End Function
    ''' <summary>
    ''' Modifica un lavoratore
    ''' </summary>
    ''' <param name="lavo">Oggetto Lavoratore - Lavoratore da Modificare</param>
    ''' <param name="dbCon">OleDbConnection - Riferimento</param>
    ''' <returns>Boolean</returns>
    Public Shared Function ModificaLavoratore(ByVal lavo As Lavoratore, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' CheckPenDrive runs first here too, before the statement is built.
        CheckPenDrive()
        Dim result As Boolean = False
        Dim strSql As String = ""

        With lavo
            ' Every column except LavoId and LavoAzieCod is overwritten, so the object must carry
            ' the worker's full current state, not only the changed fields. LuogoNascita,
            ' NumeroTelefono, NumeroCellulare and EMail are escaped with String.Replace, which
            ' needs them to be non-Nothing. The other text fields use the VB Replace function.
            ' Building the string happens outside the Try, so an exception here reaches the
            ' caller.
            strSql = "UPDATE Lavoratori SET LavoNome = '" & Replace(.Nominativo, "'", "''") & _
                                            "', LavoCittaNasc = '" & .LuogoNascita.Replace("'", "''") & _
                                            "', LavoDataNasc = " & ConvertiData.InserimentoDB(.DataNascita) & _
                                            ", LavoTel = '" & .NumeroTelefono.Replace("'", "''") & "', LavoCell = '" & .NumeroCellulare.Replace("'", "''") & _
                                            "', LavoEmail = '" & .EMail.Replace("'", "''") & _
                                            "', LavoSwDatore = " & .Datore & _
                                            ", LavoSwRSPP = " & .RSPP & ", LavoSwASPP = " & .ASPP & _
                                            ",  LavoDataDesignaRASPP = " & ConvertiData.InserimentoDB(.DataInizioRASPP) & ", LavoDataFineRASPP = " & ConvertiData.InserimentoDB(.DataFineRASPP) & _
                                            ", LavoSwDirigente = " & .Dirigente & ", LavoDataDesignaDirigente = " & ConvertiData.InserimentoDB(.DataInizioDirigente) & ", LavoDataFineDirigente = " & ConvertiData.InserimentoDB(.DataFineDirigente) & _
                                            ", LavoSwPreposto = " & .Preposto & ", LavoDataDesignaPreposto = " & ConvertiData.InserimentoDB(.DataInizioPreposto) & ", LavoDataFinePreposto = " & ConvertiData.InserimentoDB(.DataFinePreposto) & _
                                            ", LavoSwPrimoSoccorso = " & .ProntoSoccorso & ", LavoDataDesignaSoccorso = " & ConvertiData.InserimentoDB(.DataInizioProntoSoccorso) & ", LavoDataFineSoccorso = " & ConvertiData.InserimentoDB(.DataFineProntoSoccorso) & _
                                            ", LavoAntincendio = " & .Antincendio & ", LavoDataDesignaAntincendio = " & ConvertiData.InserimentoDB(.DataInizioAntincendio) & ", LavoDataFineAntincendio = " & ConvertiData.InserimentoDB(.DataFineAntincendio) & _
                                            ", LavoRLST = " & .RLST & ", LavoDataDesignaRLST = " & ConvertiData.InserimentoDB(.DataInizioRLST) & ", LavoDataFineRLST = " & ConvertiData.InserimentoDB(.DataFineRLST) & _
                                            ", LavoDataComInpsRLST = " & ConvertiData.InserimentoDB(.DataComunicazioneInpsRLST) & ", LavoRLSTIs = " & .IsRLST & _
                                            ", LavoSesso = '" & Replace(.Sesso, "'", "''") & "', LavoNazCod = " & .CodiceNazione & ", LavoParlaIT = " & .ItalianoParlato & ", LavoScriveIT = " & .ItalianoScritto & _
                                            ", LavoTicoCod = " & .CodiceTipologiaContrattuale & ", LavoGravid = " & .Gravidanza & ", LavoMans = '" & Replace(.Mansioni, "'", "''") & "'" & ", LavoRSPPEst = " & .RSPPEsterno & " WHERE LavoId = " & .Codice
        End With

        ' The WHERE clause uses .Codice, so the object must come from CaricaLavoratore or have its
        ' Codice set to a stored LavoId.
        Dim cmd As New OleDb.OleDbCommand(strSql, dbCon)
        Try
            cmd.ExecuteNonQuery()
            ' True means only that the statement ran. The affected-row count is not read, so a
            ' Codice matching no row, such as the default -1, still returns True.
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try
        cmd.Dispose()

        Return result
    End Function
    ''' <summary>
    ''' Elimina il lavoratore
    ''' </summary>
    ''' <param name="codLavo">Integer - Codice Lavoratore</param>
    ''' <param name="dbCon">OleDbConnection - Riferimento al DB</param>
    ''' <returns>Boolean</returns>
    Public Shared Function EliminaLavoratore(ByVal codLavo As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim conf As Integer
        ' DefaultButton2 makes No the default button, so pressing Enter cancels. Any answer other
        ' than Yes returns False and leaves the database untouched.
        conf = MsgBox("Eliminare il lavoratore?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If conf = vbYes Then
            result = EliminaLavoratoreBackground(codLavo, dbCon)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Metodo utilizzato per eliminare liberamente un Lavoratore, senza chiedere conferma all'utente
    ''' </summary>
    ''' <param name="codLavo">Codice Del Lavoartore</param>
    ''' <param name="dbCon">Connessione al Dababase</param>
    ''' <remarks>Aggiunto per la procedura automatizzata</remarks>
    Public Shared Function EliminaLavoratoreBackground(ByVal codLavo As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        ' Called by EliminaLavoratore after confirmation, and directly wherever a worker must be
        ' removed without a prompt. It returns True only if the worker row and all its dependants
        ' were deleted without an exception.
        Dim strSql As String = "DELETE FROM Lavoratori WHERE LavoId = " & codLavo

        Dim cmd As New OleDb.OleDbCommand(strSql, dbCon)
        Try
            ' The worker row is deleted first and its dependants afterwards, with no transaction.
            ' If listing or deleting a certificate or attachment throws, the worker is already
            ' gone, the dependants not yet reached stay, and the method returns False.
            cmd.ExecuteNonQuery()
            'Elimino gli eventuali Attestati legati a questo lavoratore
            Dim listaAttestati As List(Of AttestatoLavoratore) = AttestatoLavoratore.ListaAttestatiLavoratore(codLavo, dbCon)
            For Each singAtt As AttestatoLavoratore In listaAttestati
                AttestatoLavoratore.EliminaAttestatiLavoratore(singAtt.Codice, dbCon)
            Next
            'Elimino gli Allegati eventualmente presenti
            Dim listaAllegati As List(Of DocumentoAllegato) = DocumentoAllegato.ListaDocumentiAllegati("L", codLavo, dbCon)
            For Each singoloAllegato As DocumentoAllegato In listaAllegati
                DocumentoAllegato.EliminaDocumentoAllegato(singoloAllegato.Identificativo, dbCon)
            Next

            ' Reached only after the worker row and every listed certificate and attachment were
            ' deleted without an exception.
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try
        cmd.Dispose()
        Return result
    End Function
#End Region
#Region "Metodi Privati"
#Region "Utility"
    ''' <summary>
    ''' Ritorna un oggetto Lavoratore da un insieme di record
    ''' </summary>
    ''' <param name="reader">Reader da cui carica l'oggetto</param>
    ''' <returns>Oggetto Lavoratore</returns>
    Private Shared Function CaricaLavoratore(ByVal reader As OleDb.OleDbDataReader) As Lavoratore
        ' A new object starts with the field defaults. Each column below overwrites its field only
        ' when it is not DBNull, so a NULL column leaves -1, "", False or Date.MinValue.
        Dim lavo As New Lavoratore()

        With reader
            ' Columns are read by name, so every query that feeds this method must return all of
            ' them, as SELECT * on Lavoratori does. Assigning the Object from the reader to a
            ' typed property relies on VB's implicit conversion.
            If Not reader("LavoId") Is DBNull.Value Then
                lavo.Codice = reader("LavoId")
            End If
            If Not reader("LavoAzieCod") Is DBNull.Value Then
                lavo.CodiceAzienda = reader("LavoAzieCod")
            End If
            If Not reader("LavoNome") Is DBNull.Value Then
                lavo.Nominativo = reader("LavoNome")
            End If
            If Not reader("LavoCittaNasc") Is DBNull.Value Then
                lavo.LuogoNascita = reader("LavoCittaNasc")
            End If
            If Not reader("LavoDataNasc") Is DBNull.Value Then
                lavo.DataNascita = reader("LavoDataNasc")
            End If
            If Not reader("LavoTel") Is DBNull.Value Then
                lavo.NumeroTelefono = reader("LavoTel")
            End If
            If Not reader("LavoCell") Is DBNull.Value Then
                lavo.NumeroCellulare = reader("LavoCell")
            End If
            If Not reader("LavoEmail") Is DBNull.Value Then
                lavo.EMail = reader("LavoEmail")
            End If
            If Not reader("LavoSwDatore") Is DBNull.Value Then
                lavo.Datore = reader("LavoSwDatore")
            End If
            If Not reader("LavoSwRSPP") Is DBNull.Value Then
                lavo.RSPP = reader("LavoSwRSPP")
            End If
            If Not reader("LavoSwASPP") Is DBNull.Value Then
                lavo.ASPP = reader("LavoSwASPP")
            End If
            If Not reader("LavoDataDesignaRASPP") Is DBNull.Value Then
                lavo.DataInizioRASPP = reader("LavoDataDesignaRASPP")
            End If
            If Not reader("LavoDataFineRASPP") Is DBNull.Value Then
                lavo.DataFineRASPP = reader("LavoDataFineRASPP")
            End If
            If Not reader("LavoSwDirigente") Is DBNull.Value Then
                lavo.Dirigente = reader("LavoSwDirigente")
            End If
            If Not reader("LavoDataDesignaDirigente") Is DBNull.Value Then
                lavo.DataInizioDirigente = reader("LavoDataDesignaDirigente")
            End If
            If Not reader("LavoDataFineDirigente") Is DBNull.Value Then
                lavo.DataFineDirigente = reader("LavoDataFineDirigente")
            End If
            If Not reader("LavoSwPreposto") Is DBNull.Value Then
                lavo.Preposto = reader("LavoSwPreposto")
            End If
            If Not reader("LavoDataDesignaPreposto") Is DBNull.Value Then
                lavo.DataInizioPreposto = reader("LavoDataDesignaPreposto")
            End If
            If Not reader("LavoDataFinePreposto") Is DBNull.Value Then
                lavo.DataFinePreposto = reader("LavoDataFinePreposto")
            End If
            If Not reader("LavoSwPrimoSoccorso") Is DBNull.Value Then
                lavo.ProntoSoccorso = reader("LavoSwPrimoSoccorso")
            End If
            If Not reader("LavoDataDesignaSoccorso") Is DBNull.Value Then
                lavo.DataInizioProntoSoccorso = reader("LavoDataDesignaSoccorso")
            End If
            If Not reader("LavoDataFineSoccorso") Is DBNull.Value Then
                lavo.DataFineProntoSoccorso = reader("LavoDataFineSoccorso")
            End If
            If Not reader("LavoAntincendio") Is DBNull.Value Then
                lavo.Antincendio = reader("LavoAntincendio")
            End If
            If Not reader("LavoDataDesignaAntincendio") Is DBNull.Value Then
                lavo.DataInizioAntincendio = reader("LavoDataDesignaAntincendio")
            End If
            If Not reader("LavoDataFineAntincendio") Is DBNull.Value Then
                lavo.DataFineAntincendio = reader("LavoDataFineAntincendio")
            End If
            If Not reader("LavoRLST") Is DBNull.Value Then
                lavo.RLST = reader("LavoRLST")
            End If
            If Not reader("LavoDataDesignaRLST") Is DBNull.Value Then
                lavo.DataInizioRLST = reader("LavoDataDesignaRLST")
            End If
            If Not reader("LavoDataFineRLST") Is DBNull.Value Then
                lavo.DataFineRLST = reader("LavoDataFineRLST")
            End If
            If Not reader("LavoDataComInpsRLST") Is DBNull.Value Then
                lavo.DataComunicazioneInpsRLST = reader("LavoDataComInpsRLST")
            End If
            ' LavoRLSTIs fills IsRLST, which is kept apart from the LavoRLST flag read just above.
            If Not reader("LavoRLSTIs") Is DBNull.Value Then
                lavo.IsRLST = reader("LavoRLSTIs")
            End If
            If Not reader("LavoSesso") Is DBNull.Value Then
                lavo.Sesso = reader("LavoSesso")
            End If
            If Not reader("LavoNazCod") Is DBNull.Value Then
                lavo.CodiceNazione = reader("LavoNazCod")
            End If
            If Not reader("LavoParlaIT") Is DBNull.Value Then
                lavo.ItalianoParlato = reader("LavoParlaIT")
            End If
            If Not reader("LavoScriveIT") Is DBNull.Value Then
                lavo.ItalianoScritto = reader("LavoScriveIT")
            End If
            If Not reader("LavoTicoCod") Is DBNull.Value Then
                lavo.CodiceTipologiaContrattuale = reader("LavoTicoCod")
            End If
            If Not reader("LavoGravid") Is DBNull.Value Then
                lavo.Gravidanza = reader("LavoGravid")
            End If
            If Not reader("LavoMans") Is DBNull.Value Then
                lavo.Mansioni = reader("LavoMans")
            End If
            ' LavoRSPPEst is read last, matching its place as the last column in both the INSERT
            ' and the UPDATE.
            If Not reader("LavoRSPPEst") Is DBNull.Value Then
                lavo.RSPPEsterno = reader("LavoRSPPEst")
            End If
        End With
        ' The object is fully set from the current row. The caller advances the reader and closes
        ' it afterwards.
        Return lavo
    End Function
    ''' <summary>
    ''' Ottiene il nuovo codice lavoratore 
    ''' </summary>
    ''' <returns>Integer</returns>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' code starts at 0, so an empty table, where MAX returns NULL, gives 1 as the first id.
        Dim code As Integer = 0
        Dim strSql As String = "SELECT MAX(LavoId) FROM Lavoratori"
        Dim cmd As New OleDb.OleDbCommand(strSql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        ' MAX returns a single row. For example, with a highest LavoId of 41 the method returns
        ' 42. GetInt32 requires the value to be a 32-bit integer.
        Do While reader.Read
            If Not reader.IsDBNull(0) Then
                code = reader.GetInt32(0)
            End If
        Loop
        reader.Close()
        cmd.Dispose()
        ' The value is computed from the rows present at the time of the call and is not reserved.
        ' InserisciLavoratore uses it directly as the new LavoId.
        Return code + 1
    End Function
#End Region
#End Region
#End Region

End Class

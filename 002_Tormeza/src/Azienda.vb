' Maps rows of the Aziende table to Azienda objects and runs the database work for them over an
' OleDbConnection supplied by the caller. An instance only holds one row's columns in private
' fields. All database work is done by shared functions: they read rows through CaricaAzienda and
' write them with INSERT or UPDATE statements that mix literal integer codes with positional ?
' parameters. GetCode proposes the next code, and InserisciAzienda refuses any code that
' EsisteAzienda already finds. EliminaAzienda removes a company together with its related and
' attached data, while TravasaDatiCorrelati moves child rows to another company instead. No method
' opens or closes the connection, so callers must pass it already open.
Imports System.Data.OleDb

Public Class Azienda
    Inherits Master

#Region "Variabili Private"
    ''' <summary>
    ''' Company code; -1 means not set or not loaded, and it stays -1 if the row's AzieCod is NULL.
    ''' </summary>
    Private cod As Integer = -1
    ''' <summary>
    ''' The string fields start empty; the write methods also store an empty string for any property
    ''' that is Nothing, so these columns are never written as NULL.
    ''' </summary>
    Private ragSoc As String = ""
    Private ind As String = ""
    Private comuCod As String = ""
    Private codAvvPost As String = ""
    Private fraz As String = ""
    Private city As String = ""
    Private prov As String = ""
    Private attEcon As String = ""
    Private atecoCod As String = ""
    ''' <summary>
    ''' Kept as an Integer although its property is a String; until it is set it is -1, and that -1
    ''' is what insert and update write into AzieSeOpId.
    ''' </summary>
    Private sedeCod As Integer = -1
    Private pIVA As String = ""
    Private codFisc As String = ""
    Private tel As String = ""
    Private fax As String = ""
    Private planFile As String = ""
#End Region

#Region "Metodi di accesso"
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property
    Public Property RagioneSociale() As String
        Get
            Return ragSoc
        End Get
        Set(ByVal value As String)
            ragSoc = value
        End Set
    End Property
    Public Property Indirizzo() As String
        Get
            Return ind
        End Get
        Set(ByVal value As String)
            ind = value
        End Set
    End Property
    Public Property CodiceComune() As String
        Get
            Return comuCod
        End Get
        Set(ByVal value As String)
            comuCod = value
        End Set
    End Property
    Public Property CAP() As String
        Get
            Return codAvvPost
        End Get
        Set(ByVal value As String)
            codAvvPost = value
        End Set
    End Property
    Public Property Frazione() As String
        Get
            Return fraz
        End Get
        Set(ByVal value As String)
            fraz = value
        End Set
    End Property
    Public Property Comune() As String
        Get
            Return city
        End Get
        Set(ByVal value As String)
            city = value
        End Set
    End Property
    Public Property Provincia() As String
        Get
            Return prov
        End Get
        Set(ByVal value As String)
            prov = value
        End Set
    End Property
    Public Property AttivitàEconomica() As String
        Get
            Return attEcon
        End Get
        Set(ByVal value As String)
            attEcon = value
        End Set
    End Property
    Public Property CodiceATECO() As String
        Get
            Return atecoCod
        End Get
        Set(ByVal value As String)
            atecoCod = value
        End Set
    End Property
    ''' <summary>
    ''' Exposed as String but backed by the Integer field: the setter uses VB's implicit conversion,
    ''' so "7" is stored as 7, and the getter returns the number as text ("-1" by default). Text
    ''' that is not numeric makes the setter throw an InvalidCastException.
    ''' </summary>
    Public Property CodiceSedeOperativa() As String
        Get
            Return sedeCod
        End Get
        Set(ByVal value As String)
            sedeCod = value
        End Set
    End Property
    Public Property PartitaIVA() As String
        Get
            Return pIVA
        End Get
        Set(ByVal value As String)
            pIVA = value
        End Set
    End Property
    Public Property CodiceFiscale() As String
        Get
            Return codFisc
        End Get
        Set(ByVal value As String)
            codFisc = value
        End Set
    End Property
    Public Property NumeroTelefono() As String
        Get
            Return tel
        End Get
        Set(ByVal value As String)
            tel = value
        End Set
    End Property
    Public Property NumeroFax() As String
        Get
            Return fax
        End Get
        Set(ByVal value As String)
            fax = value
        End Set
    End Property
    ''' <summary>
    ''' Path saved in AziePlanFile; ModificaPlanimetria can update this column on its own without
    ''' loading the whole object.
    ''' </summary>
    Public Property FilePlanimetria() As String
        Get
            Return planFile
        End Get
        Set(ByVal value As String)
            planFile = value
        End Set
    End Property
#End Region

#Region "Metodi Pubblici"

    ''' <summary>
    ''' Restituisce il numero delle aziende
    ''' </summary>
    ''' <param name="dbCon">Variabile di connessione al database.</param>
    Public Shared Function NumeroAziende(ByRef dbCon As OleDbConnection) As Integer
        ' COUNT returns exactly one row; the NULL check keeps 0 in that case, and GetInt32 expects
        ' the count as a 32-bit integer.
        Dim numAzi As Integer = 0
        Dim comm As OleDbCommand
        Dim query As String = "SELECT COUNT(AzieCod) FROM Aziende"
        comm = New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = comm.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then
                numAzi = reader.GetInt32(0)
            End If
        End While
        ' The reader is closed before returning because an OleDbConnection serves one open data
        ' reader at a time, and callers reuse the same connection for the next command.
        reader.Close()
        comm.Dispose()
        Return numAzi
    End Function
    ''' <summary>
    ''' Verifica se esiste o meno un'azienda corrispondente al codice "codAz"; se
    ''' presente restituisce il valore "True", "False" se non presente.
    ''' </summary>
    ''' <param name="codAz">Codice dell'azienda da verificare.</param>
    ''' <param name="dbCon">Variabile di connessione al database.</param>
    ''' <returns>Valore booleano.</returns>
    Public Shared Function EsisteAzienda(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim numAzi As Integer = 0
        Dim comm As OleDbCommand
        ' The code is appended as a number, e.g. WHERE AzieCod = 42; any count above zero,
        ' including duplicates, gives True.
        Dim query As String = "SELECT COUNT(AzieCod) FROM Aziende WHERE AzieCod = " & codAz
        comm = New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = comm.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then
                numAzi = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        comm.Dispose()
        If numAzi = 0 Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Restituisce l'oggetto "Azienda" corrispondente al codice fornito.
    ''' </summary>
    ''' <param name="codAz">Codice dell'azienda</param>
    ''' <param name="dbCon">Variabile di connessione al database.</param>
    ''' <returns>Oggetto "Azienda".</returns>
    Public Shared Function DettaglioAzienda(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As Azienda
        Dim az As Azienda = Nothing
        Dim comm As OleDbCommand
        ' If no row matches, az stays Nothing and is returned as is, so callers must test for it.
        ' If several rows matched, the loop would keep only the last one read.
        Dim query As String = "SELECT * FROM Aziende WHERE AzieCod = " & codAz
        comm = New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = comm.ExecuteReader
        While reader.Read()
            az = CaricaAzienda(reader)
        End While
        reader.Close()
        comm.Dispose()
        Return az
    End Function
    ''' <summary>
    ''' Inserisce un'azienda nel database; restituisce il valore "True" se correttamente
    ''' inserita, "False" se ci sono stati problemi
    ''' </summary>
    ''' <param name="az">oggetto Azienda che rappresenta il record da inserire;</param>
    ''' <param name="dbCon">variabile di connessione al database.</param>
    ''' <returns>valore Boolean</returns>
    Public Shared Function InserisciAzienda(ByRef az As Azienda, ByRef dbCon As OleDbConnection) As Boolean
        CheckPenDrive()
        ' isIns starts True and is cleared only if the statement fails to execute.
        Dim isIns As Boolean = True
        ' prima verifico l'esistenza dell'azienda
        If (EsisteAzienda(az.Codice, dbCon)) Then
            ' A duplicate code is reported to the user and nothing is written.
            MsgBox("Esiste già un'azienda corrispondente al codice " & az.Codice & "!", MsgBoxStyle.Exclamation)
            Return False
        End If
        Dim query As String = ""
        With az
            ' Codice and CodiceSedeOperativa are concatenated as literal numbers; the other
            ' fourteen columns are ? placeholders. For example, code 5 with the default site gives
            ' VALUES(5, ?, ... , ?, -1, ?, ...).
            query = "INSERT INTO Aziende(AzieCod, AzieRaso, AzieInd, AzieComuCod, AzieCap, AzieFraz, " _
            & "AzieCitta, AzieProv, AzieAttEconomica, AzieAtecoCod , " _
            & "AzieSeOpId, AziePIva, AzieCofi, AzieTel, AzieFax, AziePlanFile) VALUES(" _
            & .Codice & ", ?, ?, ?, ?, ?, ?, ?, ?, ?, " & .CodiceSedeOperativa & ", ?, ?, ?, ?, ?)"
        End With

        Dim comm As OleDbCommand
        comm = New OleDbCommand(query, dbCon)
        ' OleDb binds ? placeholders by position, not by name, so these fourteen additions must
        ' follow the column order of the statement above. If(x, "") writes an empty string in
        ' place of Nothing.
        With comm.Parameters
            .AddWithValue("@AzieRaso", If(az.RagioneSociale, ""))
            .AddWithValue("@AzieInd", If(az.Indirizzo, ""))
            .AddWithValue("@AzieComuCod", If(az.CodiceComune, ""))
            .AddWithValue("@AzieCap", If(az.CAP, ""))
            .AddWithValue("@AzieFraz", If(az.Frazione, ""))
            .AddWithValue("@AzieCitta", If(az.Comune, ""))
            .AddWithValue("@AzieProv", If(az.Provincia, ""))
            .AddWithValue("@AzieAttEconomica", If(az.AttivitàEconomica, ""))
            .AddWithValue("@AzieAtecoCod", If(az.CodiceATECO, ""))
            .AddWithValue("@AziePIva", If(az.PartitaIVA, ""))
            .AddWithValue("@AzieCofi", If(az.CodiceFiscale, ""))
            .AddWithValue("@AzieTel", If(az.NumeroTelefono, ""))
            .AddWithValue("@AzieFax", If(az.NumeroFax, ""))
            .AddWithValue("@AziePlanFile", If(az.FilePlanimetria, ""))
        End With
        ' A failed insert, such as a constraint violation, is shown to the user and returned as
        ' False instead of being raised.
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            isIns = False
        End Try
        comm.Dispose()
        Return isIns
    End Function
    ''' <summary>
    ''' Modifica un'azienda nel database
    ''' </summary>
    ''' <param name="az">oggetto Azienda che rappresenta il record da inserire;</param>
    ''' <param name="dbCon">variabile di connessione al database.</param>
    ''' <returns>valore Boolean</returns>
    Public Shared Function ModificaAzienda(ByVal az As Azienda, ByRef dbCon As OleDbConnection) As Boolean
        CheckPenDrive()
        ' Starts False and becomes True only after ExecuteNonQuery returns without an exception.
        Dim isIns As Boolean = False   ' Flag in inserimento
        Dim query As String = ""
        With az
            ' The WHERE clause uses Codice, so the object must carry the code of the existing
            ' company. Nothing checks that the row exists: if no row matches, nothing changes and
            ' True is still returned. AzieSeOpId is again concatenated as a number.
            query = "UPDATE Aziende SET AzieRaso = ?, AzieInd = ?, AzieComuCod = ?, AzieCap = ?" _
                & ", AzieFraz = ?, AzieCitta = ?, AzieProv = ?, AzieAttEconomica = ?" _
                & ", AzieAtecoCod = ?, AzieSeOpId = " & .CodiceSedeOperativa _
                & ", AziePIva = ?, AzieCofi = ?, AzieTel = ?, AzieFax = ?, AziePlanFile = ?" _
                & " WHERE AzieCod = " & .Codice
        End With

        Dim comm As OleDbCommand
        comm = New OleDbCommand(query, dbCon)
        ' Same positional order as the SET list; the parameter names play no part in binding.
        With comm.Parameters
            .AddWithValue("@AzieRaso", If(az.RagioneSociale, ""))
            .AddWithValue("@AzieInd", If(az.Indirizzo, ""))
            .AddWithValue("@AzieComuCod", If(az.CodiceComune, ""))
            .AddWithValue("@AzieCap", If(az.CAP, ""))
            .AddWithValue("@AzieFraz", If(az.Frazione, ""))
            .AddWithValue("@AzieCitta", If(az.Comune, ""))
            .AddWithValue("@AzieProv", If(az.Provincia, ""))
            .AddWithValue("@AzieAttEconomica", If(az.AttivitàEconomica, ""))
            .AddWithValue("@AzieAtecoCod", If(az.CodiceATECO, ""))
            .AddWithValue("@AziePIva", If(az.PartitaIVA, ""))
            .AddWithValue("@AzieCofi", If(az.CodiceFiscale, ""))
            .AddWithValue("@AzieTel", If(az.NumeroTelefono, ""))
            .AddWithValue("@AzieFax", If(az.NumeroFax, ""))
            .AddWithValue("@AziePlanFile", If(az.FilePlanimetria, ""))
        End With
        Try
            comm.ExecuteNonQuery()
            isIns = True
        Catch ex As Exception
            MsgBox(ex.Message)
            isIns = False
        End Try
        comm.Dispose()
        Return isIns
    End Function
    ''' <summary>
    ''' Modifica path della planimetria all'interno del database
    ''' </summary>
    ''' <param name="codAz">variabile Integer con il codice dell'azienda.</param>
    ''' <param name="planFileName">variabile String con il path della planimetria.</param>
    ''' <param name="dbCon">variabile di connessione al database.</param>
    ''' <returns>valore Boolean</returns>
    Public Shared Function ModificaPlanimetria(ByVal codAz As Integer, ByVal planFileName As String, ByRef dbCon As OleDbConnection) As Boolean
        Dim isIns As Boolean = False
        ' Changes only the plan-file column and leaves every other field of the row as it is;
        ' Nothing is stored as an empty string.
        Dim query As String = "UPDATE Aziende SET AziePlanFile = ?" _
                & " WHERE AzieCod = " & codAz
        Dim comm As OleDbCommand
        comm = New OleDbCommand(query, dbCon)
        comm.Parameters.AddWithValue("@AziePlanFile", If(planFileName, ""))
        ' A failure gives False without any message to the user, unlike the other write methods.
        Try
            comm.ExecuteNonQuery()
            isIns = True
        Catch ex As Exception
            isIns = False
        End Try
        Return isIns
    End Function
    ''' <summary>
    ''' Elimina un'azienda e tutti i dati ad essa correlati.
    ''' </summary>
    ''' <param name="codAz">Codice dell'azienda da eliminare.</param>
    ''' <param name="dbCon">Variabile di connessione al database.</param>
    ''' <returns>Valore Boolean.</returns>
    Public Shared Function EliminaAzienda(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim resEli As Boolean = False
        ' DefaultButton2 preselects No; any answer other than Yes returns False without touching
        ' the database.
        Dim resp As Integer = MsgBox("Eliminare l'azienda?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If resp = MsgBoxResult.Yes Then
            Dim query As String = "DELETE FROM Aziende WHERE AzieCod = " & codAz
            Dim comm As OleDbCommand
            comm = New OleDbCommand(query, dbCon)
            Try
                ' The company row is deleted first, and if that throws, nothing else runs. If a
                ' later step throws, the row is already gone, the remaining steps are skipped, and
                ' False is returned.
                comm.ExecuteNonQuery()
                EliminaDatiCorrelati(codAz, dbCon)
                ' Eliminazione documenti allegati
                Dim listaDoc As List(Of DocumentoAllegato) = DocumentoAllegato.ListaDocumentiAllegati("A", codAz, dbCon)
                For Each doc As DocumentoAllegato In listaDoc
                    DocumentoAllegato.EliminaDocumentoAllegato(doc.Identificativo, dbCon)
                Next

                resEli = True
            Catch ex As Exception
                MsgBox(ex.Message)
                resEli = False
            End Try
            comm.Dispose()
        End If
        Return resEli
    End Function
    ''' <summary>
    ''' Elimina tutti i dati correlati ad un'azienda.
    ''' </summary>
    ''' <param name="codAz">Codice dell'azienda cui fa riferimento l'informazione.</param>
    ''' <param name="dbCon">Variabile di connessione al database.</param>
    ''' <returns>Valore Boolean.</returns>
    Public Shared Function EliminaDatiCorrelati(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim resEli As Boolean = False
        Dim query As String

        ' Eliminazione seid aziendali
        Dim listaSedi As List(Of Sede) = Sede.ListaSedi(codAz, dbCon)
        ' None of the helper calls in this method is inside a Try, so any exception they raise
        ' reaches the caller; when called from EliminaAzienda, it is caught by that method's
        ' handler.
        For Each s As Sede In listaSedi
            Sede.EliminaSedeBackground(s.Codice, dbCon)
        Next

        ' Eliminazione lavoratori
        Dim listaLavo As List(Of Lavoratore) = Lavoratore.ListaLavoratori("", codAz, dbCon)
        ' Workers are listed with an empty first argument and this company code, then deleted one
        ' by one.
        For Each l As Lavoratore In listaLavo
            Lavoratore.EliminaLavoratoreBackground(l.Codice, dbCon)
        Next

        ' Eliminazione rappresentanti legali
        Dim rale As RappresentanteLegale = RappresentanteLegale.DettaglioRappresentanteLegaleAzienda(codAz, dbCon)
        ' Only the single legal representative returned for the company is removed; Nothing means
        ' there is none to delete.
        If rale IsNot Nothing Then
            RappresentanteLegale.EliminaRappresentanteLegale(rale.Codice, dbCon)
        End If

        ' Eliminazione medici
        Dim med As Medico = Medico.DettaglioMedicoAzienda(codAz, dbCon)
        ' As above, only the one doctor returned for the company is deleted.
        If med IsNot Nothing Then
            Medico.EliminaMedico(med.Codice, dbCon)
        End If

        ' The table deletions below run only for codes greater than 1, so for code 1 or lower
        ' those rows are left in place.
        If codAz > 1 Then
            ' Eliminazione Aree Lavoro
            query = "DELETE FROM Aree_Lavoro WHERE AreAzieCod = " & codAz
            Dim comm As New OleDbCommand(query, dbCon)
            ' Each DELETE has an empty handler, so a failure is ignored silently and the next
            ' table is still processed; the deletion order is the order written here.
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Eliminazione Attrezzature
            query = "DELETE FROM Attrezzature WHERE AttrAzieCod = " & codAz
            comm = New OleDbCommand(query, dbCon)
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Eliminazione Materie Prime
            query = "DELETE FROM Materie_Prime WHERE MaprAzieCod = " & codAz
            comm = New OleDbCommand(query, dbCon)
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Eliminazione Mansioni
            query = "DELETE FROM Mansioni WHERE MansAzieCod = " & codAz
            comm = New OleDbCommand(query, dbCon)
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Eliminazione Attività
            query = "DELETE FROM Attività WHERE AttAzieCod = " & codAz
            comm = New OleDbCommand(query, dbCon)
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Eliminazione Fasi
            query = "DELETE FROM Fasi WHERE FaAzieCod = " & codAz
            comm = New OleDbCommand(query, dbCon)
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Eliminazione Pericoli Fasi
            query = "DELETE FROM Pericoli_Fasi WHERE PerFaAzieCod = " & codAz
            comm = New OleDbCommand(query, dbCon)
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Eliminazione Rischi Fasi
            query = "DELETE FROM Rischi_Fasi WHERE RisFaAzieCod = " & codAz
            comm = New OleDbCommand(query, dbCon)
            Try
                comm.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End If

        ' Every call that reaches this line returns True, whatever happened to the ignored DELETE
        ' statements.
        resEli = True
        Return resEli
    End Function

    ''' <summary>
    ''' Trasferite i "figli" dell'azienda esistente all'azienza esistente mantedendo gli "altri parenti"
    ''' </summary>
    ''' <param name="codAzOld">codice dell'azienda da unire.</param>
    ''' <param name="codAzNew">codice dell'azienda accorpante.</param>
    ''' <param name="dbCon">Variabile di connessione al database.</param>
    ''' <returns>Valore Boolean.</returns>
    Public Shared Function TravasaDatiCorrelati(ByVal codAzOld As Integer, ByVal codAzNew As Integer, ByRef dbCon As OleDbConnection) As Boolean
        ' Starts True and turns False if any of the four updates fails; each later step still runs
        ' after a failure, and every failure is shown to the user.
        Dim resEli As Boolean = True
        Dim query As String = ""
        ' 1. Travasamento sedi Operative
        query = "UPDATE Sedi_Operative SET SeopAzieCod = " & codAzNew _
        & " WHERE SeopAzieCod = " & codAzOld
        ' Each update rewrites the company foreign key in place; for example, with codAzOld 3 and
        ' codAzNew 7, every row with SeopAzieCod = 3 becomes 7.
        Dim comm As New OleDbCommand(query, dbCon)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            resEli = False
        End Try
        ' 2. Travasamento Lavoratori
        query = "UPDATE Lavoratori SET LavoAzieCod = " & codAzNew _
            & " WHERE LavoAzieCod = " & codAzOld
        comm = New OleDbCommand(query, dbCon)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            resEli = False
        End Try
        ' 3. Travasamento rappresentanti legali
        query = "UPDATE Anagrafica_Rapp_Legali SET RaleAzieCod = " & codAzNew _
            & " WHERE RaleAzieCod = " & codAzOld
        comm = New OleDbCommand(query, dbCon)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            resEli = False
        End Try
        ' 4. Travasamento medici
        query = "UPDATE Anagrafica_Medici SET MediAzieCod = " & codAzNew _
            & " WHERE MediAzieCod = " & codAzOld
        comm = New OleDbCommand(query, dbCon)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            resEli = False
        End Try
        ' Only these four tables are reassigned. The Aziende row for codAzOld, and the rows in the
        ' tables cleared by EliminaDatiCorrelati, still carry the old code.
        Return resEli
    End Function

    ''' <summary>
    ''' Restituisce un codice valido di azienda.
    ''' </summary>
    ''' <param name="dbCon">Variabile di connessione al databsa.</param>
    ''' <returns>Valore Integer.</returns>
    Public Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        Dim codLav As Integer = 0
        Dim comm As OleDbCommand
        ' MAX over an empty table gives NULL, which leaves 0 and makes the first code 1; with a
        ' highest code of 12, the result is 13.
        Dim query As String = "SELECT MAX(AzieCod) FROM Aziende"
        comm = New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = comm.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then
                codLav = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        comm.Dispose()
        ' The code is not reserved: it is taken only once InserisciAzienda stores it, and a second
        ' insert with the same code is rejected by the existence check.
        Return codLav + 1
    End Function


#End Region


#Region "Metodi Privati"

    ''' <summary>
    ''' Carica Asienda informazione estratte da database nella classe;
    ''' </summary>
    ''' <param name="reader">Reader di informazioni.</param>
    ''' <returns>Oggetto Azienda.</returns>
    Private Shared Function CaricaAzienda(ByVal reader As OleDbDataReader) As Azienda
        ' Reads the reader's current row by column name, so the query must return all these
        ' columns (DettaglioAzienda uses SELECT *). A NULL column leaves the field default of -1
        ' or an empty string.
        Dim az As New Azienda
        With reader
            If Not .Item("AzieCod") Is DBNull.Value Then                    '1. Codice
                ' Each value comes back as Object and is converted implicitly to the property's
                ' type.
                az.Codice = .Item("AzieCod")
            End If
            If Not .Item("AzieRaso") Is DBNull.Value Then                    '2. Ragione Sociale
                az.RagioneSociale = .Item("AzieRaso")
            End If
            If Not .Item("AzieInd") Is DBNull.Value Then                    '3. Indirizzo
                az.Indirizzo = .Item("AzieInd")
            End If
            If Not .Item("AzieComuCod") Is DBNull.Value Then                    '4. Codice comune
                az.CodiceComune = .Item("AzieComuCod")
            End If
            If Not .Item("AzieCap") Is DBNull.Value Then                    '5. CAP
                az.CAP = .Item("AzieCap")
            End If
            If Not .Item("AzieFraz") Is DBNull.Value Then                    '6. Frazione
                az.Frazione = .Item("AzieFraz")
            End If
            If Not .Item("AzieCitta") Is DBNull.Value Then                    '7. Città
                az.Comune = .Item("AzieCitta")
            End If
            If Not .Item("AzieProv") Is DBNull.Value Then                    '8. Provincia
                az.Provincia = .Item("AzieProv")
            End If
            If Not .Item("AzieAttEconomica") Is DBNull.Value Then                    '9. Attività economica
                az.AttivitàEconomica = .Item("AzieAttEconomica")
            End If
            If Not .Item("AzieAtecoCod") Is DBNull.Value Then                    '10. Codice ATECO
                az.CodiceATECO = .Item("AzieAtecoCod")
            End If
            If Not .Item("AzieSeOpId") Is DBNull.Value Then                    '11. Sede operativa
                ' Passes through the String property, so the numeric column becomes text and is
                ' then converted back into the Integer field.
                az.CodiceSedeOperativa = .Item("AzieSeOpId")
            End If
            If Not .Item("AziePIva") Is DBNull.Value Then                    '12. Partita IVA
                az.PartitaIVA = .Item("AziePIva")
            End If
            If Not .Item("AzieCofi") Is DBNull.Value Then                    '13. Codice fiscale
                az.CodiceFiscale = .Item("AzieCofi")
            End If
            If Not .Item("AzieTel") Is DBNull.Value Then                    '14. Telefono
                az.NumeroTelefono = .Item("AzieTel")
            End If
            If Not .Item("AzieFax") Is DBNull.Value Then                    '15. Fax
                az.NumeroFax = .Item("AzieFax")
            End If
            If Not .Item("AziePlanFile") Is DBNull.Value Then                    '16. File planimetria
                az.FilePlanimetria = .Item("AziePlanFile")
            End If
        End With
        Return az
    End Function

#End Region

End Class

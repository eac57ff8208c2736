''' <summary>
''' Maps rows of the Fasi table to Fase objects and keeps that table in step with its linked tables:
''' Pericoli_Fasi, Rischi_Fasi and Dpi_Fasi. The list and detail queries all build objects through
''' CaricaFase. The set of equipment, raw materials, areas and tasks is stored as
''' semicolon-separated code strings, which GetElemCodes parses into integer sets. ModificaFase
''' reads the saved row before updating it. It compares the old and new equipment and raw-material
''' sets to add or remove linked hazards. InserisciFase and DuplicaFase take new ids from GetCode
''' (MAX(FaId) + 1) and cascade the linked rows; EliminaFase deletes the phase and its linked rows.
''' </summary>
Public Class Fase
    Inherits Master

#Region "Campi"
    ''' <summary>
    ''' The integer codes start at -1. They keep that value when the matching column is DBNull or
    ''' the object is built with New and never set.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1
    Private codAtt As Integer = -1
    ''' <summary>
    ''' The text fields start as empty strings, so Equals in ModificaFase and Length in GetElemCodes
    ''' do not meet Nothing on a newly built Fase.
    ''' </summary>
    Private fa As String = ""
    Private descr As String = ""
    Private ar As String = ""
    Private attr As String = ""
    Private matPrim As String = ""
    Private mans As String = ""
    Private nota As String = ""
#End Region

    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property

    ''' <summary>
    ''' The property is typed String but stores into an Integer field, so every get and set goes
    ''' through an implicit conversion. A non-numeric string fails in the setter.
    ''' </summary>
    Public Property CodiceAttività() As String
        Get
            Return codAtt
        End Get
        Set(ByVal value As String)
            codAtt = value
        End Set
    End Property

    Public Property NomeFase() As String
        Get
            Return fa
        End Get
        Set(ByVal value As String)
            fa = value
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

    Public Property Aree() As String
        Get
            Return ar
        End Get
        Set(ByVal value As String)
            ar = value
        End Set
    End Property

    Public Property Attrezzature() As String
        Get
            Return attr
        End Get
        Set(ByVal value As String)
            attr = value
        End Set
    End Property

    Public Property MateriePrime() As String
        Get
            Return matPrim
        End Get
        Set(ByVal value As String)
            matPrim = value
        End Set
    End Property

    Public Property Mansioni() As String
        Get
            Return mans
        End Get
        Set(ByVal value As String)
            mans = value
        End Set
    End Property

    Public Property Note() As String
        Get
            Return nota
        End Get
        Set(ByVal value As String)
            nota = value
        End Set
    End Property

    ''' <summary>
    ''' Returns every phase whose FaAttId equals codAtt, in reader order. The list is empty when
    ''' none match. The caller must pass an already open connection.
    ''' </summary>
    Public Shared Function ListaFasi(ByVal codAtt As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Fase)
        Dim faList As New List(Of Fase)
        Dim sqlText As String = "SELECT * FROM Fasi WHERE FaAttId = " & codAtt
        Dim dbCmd As New OleDb.OleDbCommand(sqlText, dbCon)
        Dim dbReader As OleDb.OleDbDataReader

        dbReader = dbCmd.ExecuteReader
        While dbReader.Read()
            faList.Add(CaricaFase(dbReader))
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return faList
    End Function

    ''' <summary>
    ''' Same pattern as ListaFasi, filtered on the company code FaAzieCod instead of the activity.
    ''' </summary>
    Public Shared Function ListaFasiAzienda(ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Fase)
        Dim faList As New List(Of Fase)
        Dim sqlText As String = "SELECT * FROM Fasi WHERE FaAzieCod = " & codAz
        Dim dbCmd As New OleDb.OleDbCommand(sqlText, dbCon)
        Dim dbReader As OleDb.OleDbDataReader

        dbReader = dbCmd.ExecuteReader
        While dbReader.Read()
            faList.Add(CaricaFase(dbReader))
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return faList
    End Function

    ''' <summary>
    ''' The subquery collects the distinct phase ids that have a Pericoli_Fasi row for this
    ''' equipment code. The result is therefore only phases with at least one hazard linked to that
    ''' equipment.
    ''' </summary>
    Public Shared Function ListaFasiAttrezzatura(ByVal codAttr As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Fase)
        Dim faList As New List(Of Fase)
        Dim sqlText As String = "SELECT * FROM Fasi WHERE FaId IN (" & _
                                "SELECT DISTINCT(PerFaFaId) FROM Pericoli_Fasi " & _
                                "WHERE PerFaAttrId = " & codAttr & ")"
        Dim dbCmd As New OleDb.OleDbCommand(sqlText, dbCon)
        Dim dbReader As OleDb.OleDbDataReader

        dbReader = dbCmd.ExecuteReader
        While dbReader.Read()
            faList.Add(CaricaFase(dbReader))
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return faList
    End Function

    ''' <summary>
    ''' Same as ListaFasiAttrezzatura, but the link is made through the raw-material column
    ''' PerFaMaprId.
    ''' </summary>
    Public Shared Function ListaFasiMateriaPrima(ByVal codMP As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Fase)
        Dim faList As New List(Of Fase)
        Dim sqlText As String = "SELECT * FROM Fasi WHERE FaId IN (" & _
                                "SELECT DISTINCT(PerFaFaId) FROM Pericoli_Fasi " & _
                                "WHERE PerFaMaprId = " & codMP & ")"
        Dim dbCmd As New OleDb.OleDbCommand(sqlText, dbCon)
        Dim dbReader As OleDb.OleDbDataReader

        dbReader = dbCmd.ExecuteReader
        While dbReader.Read()
            faList.Add(CaricaFase(dbReader))
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return faList
    End Function

    ''' <summary>
    ''' The loop overwrites fa on each row, so the last row read wins. When no row has this FaId,
    ''' Nothing is returned.
    ''' </summary>
    Public Shared Function DettaglioFase(ByVal codFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As Fase
        Dim fa As Fase = Nothing
        Dim sqlText As String = "SELECT * FROM Fasi WHERE FaId = " & codFa
        Dim dbCmd As New OleDb.OleDbCommand(sqlText, dbCon)
        Dim dbReader As OleDb.OleDbDataReader

        dbReader = dbCmd.ExecuteReader
        While dbReader.Read()
            fa = CaricaFase(dbReader)
        End While
        dbReader.Close()
        dbCmd.Dispose()

        Return fa
    End Function

    ''' <summary>
    ''' Columns are read by name, so the query feeding this reader must include all ten Fasi
    ''' columns. A DBNull column leaves the field at its default of -1 or "".
    ''' </summary>
    Private Shared Function CaricaFase(ByVal reader As OleDb.OleDbDataReader) As Fase
        Dim fase As New Fase
        With reader
            If Not .Item("FaId") Is DBNull.Value Then fase.Codice = .Item("FaId")
            If Not .Item("FaAzieCod") Is DBNull.Value Then fase.CodiceAzienda = .Item("FaAzieCod")
            If Not .Item("FaAttId") Is DBNull.Value Then fase.CodiceAttività = .Item("FaAttId")
            If Not .Item("FaFase") Is DBNull.Value Then fase.NomeFase = .Item("FaFase")
            If Not .Item("FaDescr") Is DBNull.Value Then fase.Descrizione = .Item("FaDescr")
            If Not .Item("FaAree") Is DBNull.Value Then fase.Aree = .Item("FaAree")
            If Not .Item("FaAttr") Is DBNull.Value Then fase.Attrezzature = .Item("FaAttr")
            If Not .Item("FaMatPri") Is DBNull.Value Then fase.MateriePrime = .Item("FaMatPri")
            If Not .Item("FaMans") Is DBNull.Value Then fase.Mansioni = .Item("FaMans")
            If Not .Item("FaNote") Is DBNull.Value Then fase.Note = .Item("FaNote")
        End With

        Return fase
    End Function

    ''' <summary>
    ''' Returns the new FaId, or -1 on any failure. When insPericoli is True, the hazard rows are
    ''' also created for the new phase.
    ''' </summary>
    Public Shared Function InserisciFase(ByRef fa As Fase, ByVal insPericoli As Boolean, ByRef dbCon As OleDb.OleDbConnection) As Integer
        Master.CheckPenDrive()
        ' The id is taken before the INSERT. It is MAX(FaId) + 1 at the moment of this read.
        Dim codFa As Integer = GetCode(dbCon)
        Dim sqlText As String = ""
        Dim dbCmd As OleDb.OleDbCommand

        ' OleDb uses positional ? markers, so the AddWithValue calls below must stay in exactly
        ' this column order; the parameter names are ignored.
        sqlText &= "INSERT INTO Fasi(FaId, FaAzieCod, FaAttId, FaFase, FaDescr, FaAree, FaAttr, " & _
                    "FaMatPri, FaMans, FaNote) VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        dbCmd = New OleDb.OleDbCommand(sqlText, dbCon)
        With dbCmd.Parameters
            .AddWithValue("@FaId", codFa)
            .AddWithValue("@FaAzieCod", fa.CodiceAzienda)
            .AddWithValue("@FaAttId", fa.codAtt)
            .AddWithValue("@FaFase", fa.NomeFase)
            .AddWithValue("@FaDescr", fa.Descrizione)
            .AddWithValue("@FaAree", fa.Aree)
            .AddWithValue("@FaAttr", fa.Attrezzature)
            .AddWithValue("@FaMatPri", fa.MateriePrime)
            .AddWithValue("@FaMans", fa.Mansioni)
            .AddWithValue("@FaNote", fa.Note)
        End With

        ' inserita separates an INSERT that failed from a failure while inserting hazards. Only
        ' the second case has rows to delete.
        Dim inserita As Boolean = False
        Try
            dbCmd.ExecuteNonQuery()
            inserita = True
            If insPericoli Then
                ' Codice is set only here, so InserisciPericoli sees the new id. Because fa is
                ' ByRef, the caller's object keeps it.
                fa.Codice = codFa
                PericoloFase.InserisciPericoli(fa, dbCon)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            If inserita Then
                '' rimuovo la fase appena scritta e i dati ad essa associati
                Try
                    ' Rollback in dependency order: the DPI, risk and hazard rows for the new id
                    ' are deleted first, then the phase row itself. If one delete throws, the
                    ' later ones are skipped.
                    For Each delSql As String In New String() { _
                            "DELETE FROM Dpi_Fasi WHERE DPIFaFaId = ?", _
                            "DELETE FROM Rischi_Fasi WHERE RisFaFaId = ?", _
                            "DELETE FROM Pericoli_Fasi WHERE PerFaFaId = ?", _
                            "DELETE FROM Fasi WHERE FaId = ?"}
                        Using delCmd As New OleDb.OleDbCommand(delSql, dbCon)
                            delCmd.Parameters.AddWithValue("@FaId", codFa)
                            delCmd.ExecuteNonQuery()
                        End Using
                    Next
                Catch exDel As Exception
                    MsgBox(exDel.Message)
                End Try
            End If
            ' -1 reports failure in both cases: the INSERT failed, or the phase was removed again.
            codFa = -1
        End Try
        dbCmd.Dispose()

        Return codFa
    End Function

    ''' <summary>
    ''' restituisce un array composto da due elementi
    ''' 0: se l'aggiornamento è riuscito
    ''' 1: se le attrezzature o le materie prime sono state variate
    ''' </summary>
    Public Shared Function ModificaFase(ByVal fa As Fase, ByRef dbCon As OleDb.OleDbConnection) As Boolean()
        ' Element 0 tells whether the update and the hazard sync finished without an exception.
        ' Element 1 is True only when the equipment or raw-material code sets really gained or
        ' lost a code.
        Master.CheckPenDrive()
        Dim dbCmd As OleDb.OleDbCommand
        Dim [return] As Boolean = False
        Dim oldFa As Fase
        Dim sqlText As String
        Dim hasWarnings As Boolean = False

        ' The stored row must be read before the UPDATE, because the diff below compares against
        ' it.
        oldFa = DettaglioFase(fa.Codice, dbCon)
        sqlText = ""

        ' The UPDATE leaves FaAzieCod and FaAttId as they are, so this method cannot move a phase
        ' to another company or activity.
        sqlText &= "UPDATE Fasi SET FaFase = ?, " & _
                    "FaDescr = ?, " & _
                    "FaAree = ?, " & _
                    "FaAttr = ?, " & _
                    "FaMatPri = ?, " & _
                    "FaMans = ?, " & _
                    "FaNote = ? " & _
                    "WHERE FaId = ?"

        dbCmd = New OleDb.OleDbCommand(sqlText, dbCon)
        With dbCmd.Parameters
            .AddWithValue("@FaFase", fa.NomeFase)
            .AddWithValue("@FaDescr", fa.Descrizione)
            .AddWithValue("@FaAree", fa.Aree)
            .AddWithValue("@FaAttr", fa.Attrezzature)
            .AddWithValue("@FaMatPri", fa.MateriePrime)
            .AddWithValue("@FaMans", fa.Mansioni)
            .AddWithValue("@FaNote", fa.Note)
            .AddWithValue("@FaId", fa.Codice)
        End With

        Try
            dbCmd.ExecuteNonQuery()

            '' se le attrezzature hanno subito variazioni
            '' registro le opportune modifiche nella DB
            If Not (fa.Attrezzature.Equals(oldFa.Attrezzature)) Then
                Dim oldAttrCodes As HashSet(Of Integer)
                Dim newAttrCodes As HashSet(Of Integer)
                Dim codesToDel As HashSet(Of Integer)
                Dim codesToAdd As HashSet(Of Integer)
                Dim attr As Attrezzatura

                oldAttrCodes = GetAttrezzature(oldFa)
                newAttrCodes = GetAttrezzature(fa)
                codesToDel = New HashSet(Of Integer)
                codesToAdd = New HashSet(Of Integer)

                ' Set difference old minus new gives the codes to remove. For old "1;2;3" and new
                ' "2;3;4", codesToDel is {1} and codesToAdd is {4}.
                For Each code As Integer In oldAttrCodes
                    If Not newAttrCodes.Contains(code) Then
                        codesToDel.Add(code)
                    End If
                Next

                For Each code As Integer In newAttrCodes
                    If Not oldAttrCodes.Contains(code) Then
                        codesToAdd.Add(code)
                    End If
                Next

                If codesToAdd.Count > 0 Or codesToDel.Count > 0 Then
                    hasWarnings = True
                End If

                '' aggiungo i nuovi pericoli
                For Each attrCode As Integer In codesToAdd
                    ' Each added code is loaded as a full Attrezzatura, so its hazards can be
                    ' inserted for this phase.
                    attr = Attrezzatura.DettaglioAttrezzatura(attrCode, dbCon)
                    PericoloFase.InserisciPericoliAttrezzatura(attr, fa, dbCon)
                Next

                '' elimino i pericoli vecchi
                For Each attrCode As Integer In codesToDel
                    ' Removal goes by equipment code and phase id, dropping the hazard rows that
                    ' equipment brought in.
                    PericoloFase.EliminaPericoloFaseAttrezzatura(attrCode, fa.Codice, dbCon)
                Next
            End If

            '' se le materie prime hanno subito variazioni
            '' registro le opportune modifiche nella DB
            If Not (fa.MateriePrime.Equals(oldFa.MateriePrime)) Then
                Dim oldMPCodes As HashSet(Of Integer)
                Dim newMPCodes As HashSet(Of Integer)
                Dim codesToDel As HashSet(Of Integer)
                Dim codesToAdd As HashSet(Of Integer)
                Dim mp As MateriaPrima

                oldMPCodes = GetMateriePrime(oldFa)
                newMPCodes = GetMateriePrime(fa)
                codesToDel = New HashSet(Of Integer)
                codesToAdd = New HashSet(Of Integer)

                For Each code As Integer In oldMPCodes
                    If Not newMPCodes.Contains(code) Then
                        codesToDel.Add(code)
                    End If
                Next

                For Each code As Integer In newMPCodes
                    If Not oldMPCodes.Contains(code) Then
                        codesToAdd.Add(code)
                    End If
                Next

                If codesToAdd.Count > 0 Or codesToDel.Count > 0 Then
                    hasWarnings = True
                End If

                '' aggiungo i nuovi pericoli
                For Each mpCode As Integer In codesToAdd
                    ' Each new raw-material code is loaded in full before its hazards are inserted
                    ' for this phase.
                    mp = MateriaPrima.DettaglioMateriaPrima(mpCode, dbCon)
                    PericoloFase.InserisciPericoliMateriaPrima(mp, fa, dbCon)
                Next

                '' elimino i pericoli vecchi
                For Each mpCode As Integer In codesToDel
                    ' Only the hazard rows tied to this raw-material code and phase id are
                    ' removed.
                    PericoloFase.EliminaPericoloFaseMateriaPrima(mpCode, fa.Codice, dbCon)
                Next
            End If

            [return] = True
        Catch ex As Exception
            MsgBox(ex.Message)
            [return] = False
        End Try

        dbCmd.Dispose()

        ' The warning flag is returned even when [return] is False, if the diff was reached before
        ' the exception.
        Return New Boolean() {[return], hasWarnings}
    End Function

    ''' <summary>
    ''' Asks the user first. It returns False without touching the database if the answer is not
    ''' Yes.
    ''' </summary>
    Public Shared Function EliminaFase(ByVal codFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim res As Integer
        Dim [return] As Boolean = False

        ' DefaultButton2 makes No the preselected answer, so pressing Enter does not delete.
        res = MsgBox("Eliminare la fase?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If res = MsgBoxResult.Yes Then
            Dim sqlText As String
            Dim dbCmd As OleDb.OleDbCommand

            '' elimino la fase
            sqlText = "DELETE FROM Fasi WHERE FaId = " & codFa
            dbCmd = New OleDb.OleDbCommand(sqlText, dbCon)
            Try
                dbCmd.ExecuteNonQuery()
                '' elimino i pericoli, rischi e DPI associati alla fase
                sqlText = "DELETE FROM Pericoli_Fasi WHERE PerFaFaId = " & codFa
                ' Each step builds a new command on the same variable. Only the last one is
                ' disposed after the Try.
                dbCmd = New OleDb.OleDbCommand(sqlText, dbCon)
                dbCmd.ExecuteNonQuery()
                sqlText = "DELETE FROM Rischi_Fasi WHERE RisFaFaId = " & codFa
                dbCmd = New OleDb.OleDbCommand(sqlText, dbCon)
                dbCmd.ExecuteNonQuery()
                sqlText = "DELETE FROM Dpi_Fasi WHERE DPIFaFaId = " & codFa
                dbCmd = New OleDb.OleDbCommand(sqlText, dbCon)
                dbCmd.ExecuteNonQuery()

                [return] = True
            Catch ex As Exception
                MsgBox(ex.Message)
                [return] = False
            End Try
            dbCmd.Dispose()
        End If

        Return [return]
    End Function

    ''' <summary>
    ''' The next id is MAX(FaId) + 1. An empty table yields DBNull, which keeps maxCode at 0, so the
    ''' first id is 1. With a maximum of 41 the result is 42.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim maxCode As Integer = 0
        Dim sqlText As String
        Dim dbCmd As OleDb.OleDbCommand
        Dim dbReader As OleDb.OleDbDataReader

        sqlText = "SELECT MAX(FaId) FROM Fasi"
        dbCmd = New OleDb.OleDbCommand(sqlText, dbCon)
        dbReader = dbCmd.ExecuteReader

        While dbReader.Read
            ' An aggregate query returns one row, so the loop runs once. The DBNull check covers
            ' the empty-table case.
            If Not dbReader.IsDBNull(0) Then maxCode = dbReader.GetInt32(0)
        End While

        dbReader.Close()
        dbCmd.Dispose()

        Return maxCode + 1
    End Function

    ''' <summary>
    ''' restituisce un HashSet contenente una lista di codici
    ''' </summary>
    ''' <param name="type">tipo di elemento</param>
    ''' <param name="fa">fase</param>
    Private Shared Function GetElemCodes(ByVal type As String, ByVal fa As Fase) As HashSet(Of Integer)
        Dim code As New HashSet(Of Integer)
        Dim elemList As String = ""
        Dim vett() As String

        Select Case type
            Case "AR" : elemList = fa.Aree
            Case "AT" : elemList = fa.Attrezzature
            Case "MP" : elemList = fa.MateriePrime
            Case "MA" : elemList = fa.Mansioni
        End Select

        If elemList.Length > 0 Then
            ' The list is split on ';' and empty pieces are skipped. For example, "3;;x;7;3" gives
            ' the set {3, 7}.
            vett = elemList.Split(";")
            For i As Integer = 0 To vett.Length - 1
                If vett(i).Length > 0 Then
                    Try
                        ' Integer.Parse only tests that the piece is numeric; its result is
                        ' discarded. On failure the Catch drops the piece.
                        Integer.Parse(vett(i))
                        ' The string is converted implicitly to Integer when added. Being a
                        ' HashSet, repeated codes are kept once.
                        code.Add(vett(i))
                    Catch ex As Exception
                        '' il codice estratto non è un numero
                        '' lo ignoro
                    End Try
                End If
            Next
        End If

        Return code
    End Function

    ''' <summary>
    ''' restituisce un HashSet contente i codici delle aree
    ''' </summary>
    ''' <param name="fa">fase</param>
    Public Shared Function GetAree(ByVal fa As Fase) As HashSet(Of Integer)
        Dim code As HashSet(Of Integer) = Nothing

        code = GetElemCodes("AR", fa)

        Return code
    End Function

    ''' <summary>
    ''' restituisce un HashSet contente i codici delle attrezzature
    ''' </summary>
    ''' <param name="fa">fase</param>
    Public Shared Function GetAttrezzature(ByVal fa As Fase) As HashSet(Of Integer)
        Dim code As HashSet(Of Integer) = Nothing

        code = GetElemCodes("AT", fa)

        Return code
    End Function

    ''' <summary>
    ''' restituisce un HashSet contente i codici delle materie prime
    ''' </summary>
    ''' <param name="fa">fase</param>
    Public Shared Function GetMateriePrime(ByVal fa As Fase) As HashSet(Of Integer)
        Dim code As HashSet(Of Integer) = Nothing

        code = GetElemCodes("MP", fa)

        Return code
    End Function

    ''' <summary>
    ''' restituisce un HashSet contente i codici delle mansioni
    ''' </summary>
    ''' <param name="fa">fase</param>
    Public Shared Function GetMansioni(ByVal fa As Fase) As HashSet(Of Integer)
        Dim code As HashSet(Of Integer) = Nothing

        code = GetElemCodes("MA", fa)

        Return code
    End Function

    ''' <summary>
    ''' attenzione: per confermare la copia è necessario
    ''' controllare il valore di ritorno:
    ''' <= 0 -> la copia è fallita
    ''' > 0 -> la copia ha avuto successo
    ''' </summary>
    ''' <param name="codFa">codice fase</param>
    ''' <param name="codAtt">codice attività</param>
    ''' <returns>codice nuova fase</returns>
    Public Shared Function DuplicaFase(ByVal codFa As Integer, _
                                           ByVal codAtt As Integer, _
                                           ByVal codAz As Integer, _
                                           ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' The source phase is loaded and then changed in memory. It becomes the new phase once
        ' InserisciFase gives it a new id.
        Dim nFa As Fase = DettaglioFase(codFa, dbCon)
        Dim codNFa As Integer

        With nFa
            ' A codAtt of -1 means the copy stays in the same activity, so the name gets the
            ' "Copia di " prefix to tell it apart. Otherwise the copy moves to activity codAtt and
            ' keeps its name.
            If codAtt = -1 Then
                .NomeFase = "Copia di " & nFa.NomeFase
            End If
            If codAtt <> -1 Then .CodiceAttività = codAtt
            ' A codAz of -1 keeps the source company code; any other value assigns the copy to
            ' that company.
            If codAz <> -1 Then nFa.CodiceAzienda = codAz
        End With

        '' inserisco la nuova fase
        codNFa = InserisciFase(nFa, False, dbCon)

        ' Only a positive id means the insert worked, as the summary above requires; on -1 nothing
        ' is copied.
        If codNFa > 0 Then
            Dim pfList As List(Of PericoloFase)
            Dim codNPf As Integer
            Dim rfList As List(Of RischioFase)
            Dim codNRf As Integer
            Dim dfList As List(Of DPIFase)

            ' Hazards are read by the source id codFa, while the copies get codNFa. Each copy's
            ' new id is kept, so its risks can point to it.
            pfList = PericoloFase.ListaPericoliFase(codFa, dbCon)
            For Each pf As PericoloFase In pfList
                With pf
                    .CodiceFase = codNFa
                    .CodiceAzienda = nFa.CodiceAzienda
                End With
                codNPf = PericoloFase.InserisciPericoloFase(pf, dbCon)

                ' Risks are looked up by the source hazard's own Codice. They are re-parented to
                ' the new phase and the new hazard id codNPf.
                rfList = RischioFase.ListaRischioFase(pf.Codice, dbCon)
                For Each rf As RischioFase In rfList
                    With rf
                        .CodiceFase = codNFa
                        .CodiceAzienda = nFa.CodiceAzienda
                        .CodicePericoloFase = codNPf
                    End With
                    codNRf = RischioFase.InserisciRischioFase(rf, dbCon)
                    ' DPIs are read by the source risk's code and linked to the new phase, hazard
                    ' and risk ids, which copies the three-level tree of links.
                    dfList = DPIFase.ListaDPIFase(rf.Codice, dbCon)
                    For Each df As DPIFase In dfList
                        With df
                            .CodiceFase = codNFa
                            .CodiceAzienda = nFa.CodiceAzienda
                            .CodicePericoloFase = codNPf
                            .CodiceRischioFase = codNRf
                            .Descrizione = df.Descrizione
                        End With
                        DPIFase.InserisciDPIFase(df, dbCon)
                    Next
                Next
            Next
        End If

        ' Returns the new phase id, or a value of 0 or less when the copy failed.
        Return codNFa
    End Function

End Class

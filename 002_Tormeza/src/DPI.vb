''' <summary>
''' Maps rows of the DPI table to DPI objects and back over the caller's OleDb connection, which
''' must already be open because no method opens or closes it. Every read query passes each row to
''' CaricaDPI, so a null column keeps the constructor default of -1 or an empty string. InserisciDPI
''' asks GetCode for the next key before it inserts, and ModificaDPI rewrites every column of the
''' row whose DPIId equals Codice. EliminaDPI deletes only after four link-table counts are all zero
''' and the user confirms. Errors from insert, update and delete are shown in a message box and
''' returned as -1 or False, not thrown.
''' </summary>
Public Class DPI
    Inherits Master

#Region " Variabili "
    Private cod As Integer
    Private codGru As Integer
    Private name As String
    Private descr As String
    Private req As String
    Private dur As Integer
    Private unMis As String
#End Region

#Region " Costruttore "
    ''' <summary>
    ''' The -1 and empty-string values mean "not set". CaricaDPI leaves them in place for null
    ''' columns, and the insert and update statements write them as they are, so saving an object
    ''' without setting Durata stores -1.
    ''' </summary>
    Public Sub New()
        cod = -1
        codGru = -1
        name = ""
        descr = ""
        req = ""
        dur = -1
        unMis = ""
    End Sub
#End Region

#Region " Proprietà "
    Public Property Codice As Integer
        Set(value As Integer)
            cod = value
        End Set
        Get
            Codice = cod
        End Get
    End Property
    Public Property CodiceGruppo As Integer
        Set(value As Integer)
            codGru = value
        End Set
        Get
            CodiceGruppo = codGru
        End Get
    End Property
    Public Property Nome As String
        Set(value As String)
            name = value
        End Set
        Get
            Nome = name
        End Get
    End Property
    Public Property Descrizione As String
        Set(value As String)
            descr = value
        End Set
        Get
            Descrizione = descr
        End Get
    End Property
    Public Property Requisiti As String
        Set(value As String)
            req = value
        End Set
        Get
            Requisiti = req
        End Get
    End Property
    Public Property Durata As Integer
        Set(value As Integer)
            dur = value
        End Set
        Get
            Durata = dur
        End Get
    End Property
    Public Property UnitàMisura As String
        Set(value As String)
            unMis = value
        End Set
        Get
            UnitàMisura = unMis
        End Get
    End Property
#End Region

#Region " Funzioni "
    ''' <summary>
    ''' Returns the DPI rows linked through DPI_Fasi to any phase of company codAz whose task list
    ''' contains codMans. A link counts only when its Pericoli_Fasi row has PerFaPres = True. If no
    ''' phase matches, no query runs and the list comes back empty.
    ''' </summary>
    Public Shared Function ListaDPIMansione(ByVal codMans As Integer, ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of DPI)
        Dim listaDPI As New List(Of DPI)
        Dim listaFasi As New HashSet(Of Integer) ' Uso HashSet invece di List (evito duplicati)
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        ' Recupero le fasi associate alla mansione
        Dim fasi As List(Of Fase) = Fase.ListaFasiAzienda(codAz, dbCon)
        For Each f As Fase In fasi
            ' Adding to the HashSet ignores a phase code already present, so each phase appears
            ' only once in the IN list built below.
            If Fase.GetMansioni(f).Contains(codMans) Then listaFasi.Add(f.Codice)
        Next

        ' RIcavo i DPI associati alle fasi con pericolo presente
        If listaFasi.Count > 0 Then
            ' The inner IN list is made by appending "code," for each phase and then cutting off
            ' the last comma. For example, phases 4 and 9 give "DPIFaFaId IN (4,9))". The outer IN
            ' on DPIId returns each DPI once even when several phases link to it.
            sql = "SELECT * FROM DPI " &
                "WHERE DPIId IN (" & _
                    "SELECT DISTINCT(DPIFaDPIId) FROM DPI_Fasi, Pericoli_Fasi " & _
                    "WHERE PerFaId = DPIFaPerFaId " & _
                        "AND PerFaPres = True " & _
                        "AND DPIFaFaId IN ("

            For Each f As Integer In listaFasi
                sql &= f & ","
            Next

            ' Rimuovo l'ultima virgola e chiudo le parentesi
            sql = sql.Substring(0, sql.Length - 1) & "))"

            ' Carico la lista dei DPI
            cmd = New OleDb.OleDbCommand(sql, dbCon)
            ' The reader must be closed before the connection runs another command, which is why
            ' Close comes right after the loop.
            reader = cmd.ExecuteReader
            While reader.Read
                listaDPI.Add(CaricaDPI(reader))
            End While
            reader.Close()
            cmd.Dispose()
        End If

        Return listaDPI
    End Function
    ''' <summary>
    ''' Returns every DPI whose group is codGruDPI, or an empty list when the group has none.
    ''' </summary>
    Public Shared Function ListaDPI(ByVal codGruDPI As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of DPI)
        Dim lista As New List(Of DPI)
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        sql = "SELECT * FROM DPI " & _
                "WHERE DPIGruDPIId = " & codGruDPI
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            lista.Add(CaricaDPI(reader))
        End While
        reader.Close()
        cmd.Dispose()

        Return lista
    End Function
    ''' <summary>
    ''' Returns Nothing when no row has DPIId = codDPI. The loop overwrites dp on each row, so if
    ''' there were several matches the last one read would win.
    ''' </summary>
    Public Shared Function DettaglioDPI(ByVal codDPI As Integer, ByRef dbCon As OleDb.OleDbConnection) As DPI
        Dim dp As DPI = Nothing
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        sql = "SELECT * FROM DPI " & _
                "WHERE DPIId = " & codDPI
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            dp = CaricaDPI(reader)
        End While
        reader.Close()
        cmd.Dispose()

        Return dp
    End Function
    ''' <summary>
    ''' Reads the current row by column name, so the reader's query must return all seven DPI
    ''' columns. SELECT * in the callers does this.
    ''' </summary>
    Private Shared Function CaricaDPI(ByVal reader As OleDb.OleDbDataReader) As DPI
        Dim dp As New DPI

        With reader
            If .Item("DPIId") IsNot DBNull.Value Then dp.Codice = CInt(.Item("DPIId"))
            If .Item("DPIGruDPIId") IsNot DBNull.Value Then dp.CodiceGruppo = CInt(.Item("DPIGruDPIId"))
            If .Item("DPINome") IsNot DBNull.Value Then dp.Nome = CStr(.Item("DPINome"))
            If .Item("DPIDescr") IsNot DBNull.Value Then dp.Descrizione = CStr(.Item("DPIDescr"))
            If .Item("DPIReq") IsNot DBNull.Value Then dp.Requisiti = CStr(.Item("DPIReq"))
            If .Item("DPIDur") IsNot DBNull.Value Then dp.Durata = CInt(.Item("DPIDur"))
            If .Item("DPIUM") IsNot DBNull.Value Then dp.UnitàMisura = CStr(.Item("DPIUM"))
        End With

        Return dp
    End Function
    ''' <summary>
    ''' The key is taken from GetCode before the insert and returned to the caller. It is not
    ''' written back into dp.Codice, so callers must use the return value. On failure the error is
    ''' shown and -1 comes back.
    ''' </summary>
    Public Shared Function InserisciDPI(ByRef dp As DPI, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""
        Dim cmd As OleDb.OleDbCommand

        With dp
            sql = "INSERT INTO DPI(DPIId, DPIGruDPIId, DPINome, DPIDescr, DPIReq, DPIDur, DPIUM) " & _
                "VALUES(" & cod & "," & .CodiceGruppo & ",?,?,?," & .Durata & ",?)"
        End With

        cmd = New OleDb.OleDbCommand(sql, dbCon)
        With dp
            ' OleDb binds "?" placeholders by position, not by name. These four calls must stay in
            ' the order Nome, Descrizione, Requisiti, UnitàMisura to match the VALUES list. If()
            ' turns a Nothing string into "".
            cmd.Parameters.AddWithValue("?", If(.Nome, ""))
            cmd.Parameters.AddWithValue("?", If(.Descrizione, ""))
            cmd.Parameters.AddWithValue("?", If(.Requisiti, ""))
            cmd.Parameters.AddWithValue("?", If(.UnitàMisura, ""))
        End With
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            cod = -1
        End Try
        cmd.Dispose()

        Return cod
    End Function
    ''' <summary>
    ''' Returns True whenever the statement runs without an exception, even when no row matches. For
    ''' example, Codice = -1 changes nothing and still reports True.
    ''' </summary>
    Public Shared Function ModificaDPI(ByVal dp As DPI, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim esito As Boolean = False
        Dim sql As String = ""
        Dim cmd As OleDb.OleDbCommand

        With dp
            sql = "UPDATE DPI " & _
                "SET DPINome = ?, DPIDescr = ?, DPIGruDPIId = " & .CodiceGruppo & ", DPIReq = ?" & _
                ", DPIDur = " & .Durata & ", DPIUM = ? " & _
                "WHERE DPIId = " & .Codice
        End With

        cmd = New OleDb.OleDbCommand(sql, dbCon)
        With dp
            ' The positional order matches the SET clause: the group and duration values between
            ' the placeholders are inlined as literals, so only these four strings take
            ' parameters.
            cmd.Parameters.AddWithValue("?", If(.Nome, ""))
            cmd.Parameters.AddWithValue("?", If(.Descrizione, ""))
            cmd.Parameters.AddWithValue("?", If(.Requisiti, ""))
            cmd.Parameters.AddWithValue("?", If(.UnitàMisura, ""))
        End With
        Try
            cmd.ExecuteNonQuery()
            esito = True
        Catch ex As Exception
            MsgBox(ex.Message)
            esito = False
        End Try
        cmd.Dispose()

        Return esito
    End Function
    ''' <summary>
    ''' Counts references to codDPI in four link tables. If any count is above zero, a message lists
    ''' the nonzero ones and False is returned without asking the user. Otherwise the user is asked
    ''' to confirm, and answering No also returns False.
    ''' </summary>
    Public Shared Function EliminaDPI(ByVal codDPI As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim esito As Boolean = False
        Dim sql As String = ""
        Dim cmd As OleDb.OleDbCommand
        Dim risp, resDPI_Pe, resDPI_Fa, resDPI_Macc, resDPI_Sost As Integer

        resDPI_Pe = 0
        resDPI_Fa = 0
        resDPI_Macc = 0
        resDPI_Sost = 0

        ' Verifico che il DPI non sia usato
        sql = "SELECT COUNT(DPIRIId) FROM DPI_Rischi WHERE DPIDPIId = " & codDPI
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            ' COUNT returns a single row. The IsDBNull guard keeps the preset 0 if the value is
            ' null.
            If Not reader.IsDBNull(0) Then resDPI_Pe = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()

        sql = "SELECT COUNT(DPIFaRisFaId) FROM DPI_Fasi WHERE DPIFaDPIId = " & codDPI
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then resDPI_Fa = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()

        sql = "SELECT COUNT(DPIRiAttrId) FROM DPI_Rischi_Attrezzi WHERE DPIRiAttrDPIId = " & codDPI
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then resDPI_Macc = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()

        sql = "SELECT COUNT(DPIRiSostId) FROM DPI_Rischi_Sostanze WHERE DPIRiSostDPIId = " & codDPI
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then resDPI_Sost = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()

        ' Deletion is offered only when all four counts are zero.
        If resDPI_Pe = 0 And _
            resDPI_Fa = 0 And _
            resDPI_Macc = 0 And _
            resDPI_Sost = 0 _
        Then
            ' DefaultButton2 makes No the preselected answer, so pressing Enter does not delete.
            risp = MsgBox("Eliminare il DPI?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If risp = vbYes Then
                sql = "DELETE FROM DPI WHERE DPIId = " & codDPI
                cmd = New OleDb.OleDbCommand(sql, dbCon)
                Try
                    cmd.ExecuteNonQuery()
                    esito = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esito = False
                End Try
                cmd.Dispose()
            End If
        Else
            ' Only nonzero counts add a line. For example, 2 phase links and 1 substance link give
            ' the header plus two lines.
            Dim msg As String = _
                "Impossibile eliminare il DPI! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            If resDPI_Pe > 0 Then msg &= "- N° " & resDPI_Pe & " rischi associati ai pericoli" & vbCr
            If resDPI_Fa > 0 Then msg &= "- N° " & resDPI_Fa & " rischi associati alle fasi" & vbCr
            If resDPI_Macc > 0 Then msg &= "- N° " & resDPI_Macc & " rischi associati alle attrezzature" & vbCr
            If resDPI_Sost > 0 Then msg &= "- N° " & resDPI_Sost & " rischi associati alle sostanze" & vbCr
            MsgBox(msg, MsgBoxStyle.Exclamation)
        End If
        Return esito
    End Function
    ''' <summary>
    ''' Next key is the highest DPIId plus one. A max of 41 gives 42. On an empty table MAX returns
    ''' null, so numRec stays 0 and the result is 1.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim numRec As Integer = 0
        Dim sql As String = "SELECT MAX(DPIId) FROM DPI"
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then numRec = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()
        GetCode = numRec + 1
    End Function
#End Region

End Class

''' <summary>
''' Loads, adds and deletes rows of the DPI_Fasi link table. Each row ties one DPI to a company,
''' phase, family, hazard and risk, plus the phase-hazard, phase-risk and risk-DPI link codes. Every
''' read goes through CaricaDPIFase, so null columns keep the constructor defaults. Inserts take
''' their key from this class's own GetCode (highest DPIFaId plus one) and show any error instead of
''' throwing it. Deletion asks the user first but, unlike DPI deletion, checks for no dependent
''' rows. All calls use a connection the caller has already opened.
''' </summary>
Public Class DPIFase
    Inherits Master

#Region " Variabili "
    Private cod As Integer
    Private codAz As Integer
    Private codFa As Integer
    Private codFam As Integer
    Private codPer As Integer
    Private codRi As Integer
    Private codPerFa As Integer
    Private codRisFa As Integer
    Private codRisDPI As Integer
    Private codDPI As Integer
    Private descr As String
#End Region

#Region " Costruttore "
    ''' <summary>
    ''' Every code starts at -1, and InserisciDPIFase writes the codes as they are. A link saved
    ''' without setting, say, CodiceFamiglia stores -1 in DPIFaFamId.
    ''' </summary>
    Public Sub New()
        cod = -1
        codAz = -1
        codFa = -1
        codFam = -1
        codPer = -1
        codRi = -1
        codPerFa = -1
        codRisFa = -1
        codRisDPI = -1
        codDPI = -1
        descr = ""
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
    Public Property CodiceAzienda As Integer
        Set(value As Integer)
            codAz = value
        End Set
        Get
            CodiceAzienda = codAz
        End Get
    End Property
    Public Property CodiceFase As Integer
        Set(value As Integer)
            codFa = value
        End Set
        Get
            CodiceFase = codFa
        End Get
    End Property
    Public Property CodiceFamiglia As Integer
        Set(value As Integer)
            codFam = value
        End Set
        Get
            CodiceFamiglia = codFam
        End Get
    End Property
    Public Property CodicePericolo As Integer
        Set(value As Integer)
            codPer = value
        End Set
        Get
            CodicePericolo = codPer
        End Get
    End Property
    Public Property CodiceRischio As Integer
        Set(value As Integer)
            codRi = value
        End Set
        Get
            CodiceRischio = codRi
        End Get
    End Property
    Public Property CodicePericoloFase As Integer
        Set(value As Integer)
            codPerFa = value
        End Set
        Get
            CodicePericoloFase = codPerFa
        End Get
    End Property
    Public Property CodiceRischioFase As Integer
        Set(value As Integer)
            codRisFa = value
        End Set
        Get
            CodiceRischioFase = codRisFa
        End Get
    End Property
    Public Property CodiceRischioDPI As Integer
        Set(value As Integer)
            codRisDPI = value
        End Set
        Get
            CodiceRischioDPI = codRisDPI
        End Get
    End Property
    Public Property CodiceDPI As Integer
        Set(value As Integer)
            codDPI = value
        End Set
        Get
            CodiceDPI = codDPI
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
#End Region

#Region " Funzioni "
    ''' <summary>
    ''' Returns all links whose phase-risk code DPIFaRisFaId equals codRisFa, or an empty list when
    ''' there are none.
    ''' </summary>
    Public Shared Function ListaDPIFase(ByVal codRisFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of DPIFase)
        Dim lista As New List(Of DPIFase)
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        sql = "SELECT * FROM DPI_Fasi " & _
                "WHERE DPIFaRisFaId = " & codRisFa
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            lista.Add(CaricaDPIFase(reader))
        End While
        reader.Close()
        cmd.Dispose()

        Return lista
    End Function
    ''' <summary>
    ''' Returns Nothing when no row has DPIFaId = codDpiFa. If there were several rows, the last one
    ''' read would be kept.
    ''' </summary>
    Public Shared Function DettaglioDPIFase(ByVal codDpiFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As DPIFase
        Dim dpiFa As DPIFase = Nothing
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        sql = "SELECT * FROM DPI_Fasi " & _
                "WHERE DPIFaId = " & codDpiFa
        cmd = New OleDb.OleDbCommand(sql, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            dpiFa = CaricaDPIFase(reader)
        End While
        reader.Close()
        cmd.Dispose()

        Return dpiFa
    End Function
    ''' <summary>
    ''' Reads the current row by column name, so the query must return all eleven DPI_Fasi columns.
    ''' SELECT * in both readers does this.
    ''' </summary>
    Private Shared Function CaricaDPIFase(ByVal reader As OleDb.OleDbDataReader) As DPIFase
        Dim dpiFa As New DPIFase

        With reader
            If .Item("DPIFaId") IsNot DBNull.Value Then dpiFa.Codice = CInt(.Item("DPIFaId"))
            If .Item("DPIFaAzieCod") IsNot DBNull.Value Then dpiFa.CodiceAzienda = CInt(.Item("DPIFaAzieCod"))
            If .Item("DPIFaFaId") IsNot DBNull.Value Then dpiFa.CodiceFase = CInt(.Item("DPIFaFaId"))
            If .Item("DPIFaFamId") IsNot DBNull.Value Then dpiFa.CodiceFamiglia = CInt(.Item("DPIFaFamId"))
            If .Item("DPIFaPerId") IsNot DBNull.Value Then dpiFa.CodicePericolo = CInt(.Item("DPIFaPerId"))
            If .Item("DPIFaRisId") IsNot DBNull.Value Then dpiFa.CodiceRischio = CInt(.Item("DPIFaRisId"))
            If .Item("DPIFaPerFaId") IsNot DBNull.Value Then dpiFa.CodicePericoloFase = CInt(.Item("DPIFaPerFaId"))
            If .Item("DPIFaRisFaId") IsNot DBNull.Value Then dpiFa.CodiceRischioFase = CInt(.Item("DPIFaRisFaId"))
            If .Item("DPIFaDPIRIId") IsNot DBNull.Value Then dpiFa.CodiceRischioDPI = CInt(.Item("DPIFaDPIRIId"))
            If .Item("DPIFaDPIId") IsNot DBNull.Value Then dpiFa.CodiceDPI = CInt(.Item("DPIFaDPIId"))
            If .Item("DPIFaDescr") IsNot DBNull.Value Then dpiFa.Descrizione = CStr(.Item("DPIFaDescr"))
        End With

        Return dpiFa
    End Function
    ''' <summary>
    ''' Returns the new DPIFaId, or -1 if the insert fails. The key is not stored back into
    ''' dpiFa.Codice.
    ''' </summary>
    Public Shared Function InserisciDPIFase(ByRef dpiFa As DPIFase, ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""
        Dim cmd As OleDb.OleDbCommand

        With dpiFa
            sql = "INSERT INTO DPI_Fasi(DPIFaId, DPIFaAzieCod, DPIFaFaId, DPIFaFamId, DPIFaPerId, DPIFaRisId, " & _
                "DPIFaPerFaId, DPIFaRisFaId, DPIFaDPIRIId, DPIFaDPIId, DPIFaDescr) " & _
                "VALUES(" & cod & "," & .CodiceAzienda & ", " & .CodiceFase & "," & .CodiceFamiglia & "," & .CodicePericolo & _
                "," & .CodiceRischio & "," & .CodicePericoloFase & "," & .CodiceRischioFase & "," & .CodiceRischioDPI & "," & .CodiceDPI & _
                ",'" & .Descrizione.Replace("'", "''") & "')"
        End With

        cmd = New OleDb.OleDbCommand(sql, dbCon)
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
    ''' Deletes one link row after a Yes/No prompt where No is the default. It returns False if the
    ''' user answers No or the delete fails.
    ''' </summary>
    Public Shared Function EliminaDPIFase(ByVal codDpiFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim esito As Boolean = False
        Dim risp As Integer
        Dim sql As String = ""
        Dim cmd As OleDb.OleDbCommand

        risp = MsgBox("Eliminare il DPI?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If risp = vbYes Then
            sql = "DELETE FROM DPI_Fasi WHERE DPIFaId = " & codDpiFa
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
        Return esito
    End Function
    ''' <summary>
    ''' Next key is the highest DPIFaId plus one. An empty table yields null, so numRec stays 0 and
    ''' the first key is 1.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim numRec As Integer = 0
        Dim sql As String = "SELECT MAX(DPIFaId) FROM DPI_Fasi"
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

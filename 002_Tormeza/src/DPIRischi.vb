' Maps rows of the DPI_Rischi table, each linking a DPI code and a description to a risk code,
' onto DPIRischi objects and back. The shared list and detail functions run a SELECT on the
' caller's open connection and hand each row to CaricaDPIRischi. Insertion takes its key from
' GetCode before writing. Deletion first counts referencing rows in DPI_Fasi and asks the user for
' confirmation only when there are none. Objects hold no connection of their own, so every shared
' call needs an already open OleDbConnection.
Imports System.Data.OleDb

Public Class DPIRischi
    Inherits Master

#Region "Variabili e proprietà"

    Private cod As Integer
    Private codRisc As Integer
    Private descr As String
    Private codDpi As Integer

    ''' <summary>
    ''' Sets every field to -1 or an empty string, so a loaded object keeps these markers for any
    ''' column that comes back as DBNull.
    ''' </summary>
    Sub New()
        cod = -1
        codRisc = -1
        descr = ""
        codDpi = -1
    End Sub

    ''' <summary>
    ''' Codice
    ''' </summary>
    Public Property Codice() As Integer
        Get
            Codice = cod
        End Get
        Set(value As Integer)
            cod = value
        End Set
    End Property

    ''' <summary>
    ''' Codice del rischio
    ''' </summary>
    Public Property CodiceRischio() As Integer
        Get
            CodiceRischio = codRisc
        End Get
        Set(value As Integer)
            codRisc = value
        End Set
    End Property

    ''' <summary>
    ''' Descrizione
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Descrizione = descr
        End Get
        Set(value As String)
            descr = value
        End Set
    End Property

    ''' <summary>
    ''' Codice dpi
    ''' </summary>
    Public Property CodiceDPI() As Integer
        Get
            CodiceDPI = codDpi
        End Get
        Set(value As Integer)
            codDpi = value
        End Set
    End Property

#End Region

#Region "Metodi"

    ''' <summary>
    ''' Restituisce una lista contenente i dispositivi di protezione individuale associati al rischio
    ''' </summary>
    Public Shared Function ListaDPIRischi(ByVal codRis As Integer, ByRef dbCon As OleDbConnection) As List(Of DPIRischi)
        ' Filters on the risk column DPIRisId, so one call returns every DPI linked to that risk;
        ' an unknown code gives an empty list, not Nothing.
        Dim ListaDPI As New List(Of DPIRischi)
        Dim cmd As OleDbCommand
        Dim SQL As String

        SQL = "SELECT * FROM DPI_Rischi WHERE DPIRisId = " & codRis
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader
        While reader.Read
            ListaDPI.Add(CaricaDPIRischi(reader))
        End While
        reader.Close()
        cmd.Dispose()

        Return ListaDPI
    End Function

    ''' <summary>
    ''' Restituisce un oggetto DPIRischi contenente le informazioni del DPI associate al rischio
    ''' </summary>
    Public Shared Function DettaglioDPIRischi(ByVal codRisDPI As Integer, ByRef dbCon As OleDbConnection) As DPIRischi
        Dim cmd As OleDbCommand
        Dim SQL As String
        ' Stays Nothing when no row has this DPIRIId, which is how a caller can tell that the
        ' record is missing.
        Dim dpi As DPIRischi = Nothing

        SQL = "SELECT * FROM DPI_Rischi WHERE DPIRIId = " & codRisDPI
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader
        ' If more than one row matched, each one overwrites the previous object, so the last row
        ' read is the one returned.
        While reader.Read
            dpi = CaricaDPIRischi(reader)
        End While
        reader.Close()
        cmd.Dispose()

        Return dpi
    End Function

    ''' <summary>
    ''' Carica l'oggetto DPIRischi
    ''' </summary>
    Private Shared Function CaricaDPIRischi(ByVal reader As OleDbDataReader) As DPIRischi
        Dim dpiRis As New DPIRischi
        With reader
            ' Each column is copied only when it is not DBNull, with implicit conversion to the
            ' property type; for example, a NULL DPIDescr leaves Descrizione as "".
            If Not (.Item("DPIRIId") Is DBNull.Value) Then dpiRis.Codice = .Item("DPIRIId")
            If Not (.Item("DPIRisId") Is DBNull.Value) Then dpiRis.CodiceRischio = .Item("DPIRisId")
            If Not (.Item("DPIDescr") Is DBNull.Value) Then dpiRis.Descrizione = .Item("DPIDescr")
            If Not (.Item("DPIDPIId") Is DBNull.Value) Then dpiRis.CodiceDPI = .Item("DPIDPIId")
        End With
        Return dpiRis
    End Function

    ''' <summary>
    ''' Inserisce un nuovo DPI associato al rischio. Restituisce il
    ''' codice generato e -1 in caso di errore
    ''' </summary>
    Public Shared Function InserisciDPIRischio(ByRef dpiRis As DPIRischi, ByRef dbCon As OleDbConnection) As Integer
        CheckPenDrive()

        ' The new key is computed before the INSERT and returned on success, but it is never
        ' written back to dpiRis.Codice; callers get it only from the return value.
        Dim codice As Integer = GetCode(dbCon)
        Dim cmd As OleDbCommand
        Dim SQL As String = ""

        With dpiRis
            ' The two codes are concatenated as integers, while the free-text description goes
            ' through the ? placeholder, so quotes in it need no escaping.
            SQL = "INSERT INTO DPI_Rischi(DPIRIId, DPIRisId, DPIDescr, DPIDPIId) " & _
                  "VALUES(" & codice & "," & .CodiceRischio & ", ?," & .CodiceDPI & ")"
        End With

        cmd = New OleDbCommand(SQL, dbCon)
        ' OleDb binds parameters by position, so this single value fills the only ?; If(...) turns
        ' a Nothing description into an empty string.
        cmd.Parameters.AddWithValue("?", If(dpiRis.Descrizione, ""))
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed insert is shown to the user and reported as -1 instead of being propagated
            ' to the caller.
            MsgBox(ex.Message)
            codice = -1
        End Try
        cmd.Dispose()

        Return codice
    End Function

    ''' <summary>
    ''' Elimina un DPI dal rischio. Restituisce True se l'eliminazione è andata a buon fine
    ''' </summary>
    Public Shared Function EliminaDPIRischio(ByVal codDPI As Integer, ByRef dbCon As OleDbConnection) As Boolean
        ' Stays False unless a confirmed DELETE runs without error; an answer of No, blocking
        ' dependent rows and a failed delete all return False.
        Dim resOp As Boolean = False
        Dim SQL As String = ""

        'Verifico la presenza di altri dati che fanno riferimento al rischio
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim datiTrovati As Integer = 0

        ' Any DPI_Fasi row pointing at this link blocks the delete, so phase data is never left
        ' referring to a removed link.
        SQL = "SELECT COUNT(DPIFaDPIRIId) FROM DPI_Fasi WHERE DPIFaDPIRIId = " & codDPI
        cmd = New OleDbCommand(SQL, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            ' COUNT yields one row; the IsDBNull guard keeps the count at 0 if no value comes
            ' back.
            If Not (reader.IsDBNull(0)) Then datiTrovati = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()

        If datiTrovati = 0 Then
            'Nessun dato collegato, posso proseguire con la cancellazione
            Dim reply As Integer
            ' DefaultButton2 makes No the default choice, so pressing Enter does not delete.
            reply = MsgBox("Eliminare il DPI?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If reply = MsgBoxResult.Yes Then
                SQL = "DELETE FROM DPI_Rischi WHERE DPIRIId = " & codDPI
                cmd = New OleDbCommand(SQL, dbCon)
                Try
                    cmd.ExecuteNonQuery()
                    resOp = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    resOp = False
                End Try
                cmd.Dispose()
            End If

        Else
            'Nel caso fossero presenti dati correlati, impedisco la cancellazione
            Dim msg As String = "Impossibile eliminare il DPI dal Rischio! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            ' Example: with 3 referencing phase rows, the message ends with a line reporting N° 3.
            If datiTrovati > 0 Then msg = msg & "- N° " & datiTrovati & " rischi in cui compare il DPI nelle fasi" & vbCr

            MsgBox(msg, MsgBoxStyle.Exclamation)
        End If

        Return resOp
    End Function

    ''' <summary>
    ''' Restituisce il prossimo codice disponibile
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        Dim maxCode As Integer = 0
        Dim SQL As String
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader

        ' An empty table makes MAX return NULL, so maxCode stays 0 and the first key is 1; if the
        ' highest key is 41, the next one is 42.
        SQL = "SELECT MAX(DPIRIId) FROM DPI_Rischi"
        cmd = New OleDbCommand(SQL, dbCon)
        reader = cmd.ExecuteReader
        While reader.Read
            If Not reader.IsDBNull(0) Then maxCode = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()

        Return maxCode + 1
    End Function

#End Region

End Class

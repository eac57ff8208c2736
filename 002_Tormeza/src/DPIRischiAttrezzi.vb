' Maps rows of DPI_Rischi_Attrezzi, which link a DPI code and a description to an equipment-risk
' code, onto DPIRischiAttrezzi objects and back. The list and detail functions read through the
' caller's open connection and build each object in CaricaDPIRischiAttrezzi. Insertion gets the
' next key from GetCode and then writes the row. Unlike the plain risk links, deletion checks no
' dependent table and goes straight to a user confirmation before the DELETE.
Imports System.Data.OleDb

Public Class DPIRischiAttrezzi
    Inherits Master

#Region "Variabili e proprietà"

    Private cod As Integer
    Private codRiscAttr As Integer
    Private descr As String
    Private codDpi As Integer

    ''' <summary>
    ''' Uses -1 and "" as the values left in place for any column read as DBNull.
    ''' </summary>
    Sub New()
        cod = -1
        codRiscAttr = -1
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
    Public Property CodiceRischioAttrezzo() As Integer
        Get
            CodiceRischioAttrezzo = codRiscAttr
        End Get
        Set(value As Integer)
            codRiscAttr = value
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
    Public Shared Function ListaDPIRischiAttrezzi(ByVal codRisAttr As Integer, ByRef dbCon As OleDbConnection) As List(Of DPIRischiAttrezzi)
        Dim ListaDPI As New List(Of DPIRischiAttrezzi)
        Dim cmd As OleDbCommand
        Dim SQL As String

        ' Selects on the equipment-risk column DPIRiAttrRisAttrId, so the result holds every DPI
        ' attached to that equipment risk; if none are found the list is empty.
        SQL = "SELECT * FROM DPI_Rischi_Attrezzi WHERE DPIRiAttrRisAttrId = " & codRisAttr
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader
        While reader.Read
            ListaDPI.Add(CaricaDPIRischiAttrezzi(reader))
        End While
        reader.Close()
        cmd.Dispose()

        Return ListaDPI
    End Function

    ''' <summary>
    ''' Restituisce un oggetto DPIRischiAttrezzi contenente le informazioni del DPI associate al rischio
    ''' </summary>
    Public Shared Function DettaglioDPIRischiAttrezzi(ByVal codRisDPI As Integer, ByRef dbCon As OleDbConnection) As DPIRischiAttrezzi
        Dim cmd As OleDbCommand
        Dim SQL As String
        ' Returned as Nothing when no row has this DPIRiAttrId.
        Dim dpi As DPIRischiAttrezzi = Nothing

        SQL = "SELECT * FROM DPI_Rischi_Attrezzi WHERE DPIRiAttrId = " & codRisDPI
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader
        While reader.Read
            ' With several matching rows, the last one read replaces the earlier ones.
            dpi = CaricaDPIRischiAttrezzi(reader)
        End While
        reader.Close()
        cmd.Dispose()

        Return dpi
    End Function

    ''' <summary>
    ''' Carica l'oggetto DPIRischiAttrezzi
    ''' </summary>
    Private Shared Function CaricaDPIRischiAttrezzi(ByVal reader As OleDbDataReader) As DPIRischiAttrezzi
        Dim dpiRis As New DPIRischiAttrezzi
        With reader
            ' Columns are copied by name only when not DBNull; a NULL DPIRiAttrDPIId, for example,
            ' leaves CodiceDPI at -1.
            If Not (.Item("DPIRiAttrId") Is DBNull.Value) Then dpiRis.Codice = .Item("DPIRiAttrId")
            If Not (.Item("DPIRiAttrRisAttrId") Is DBNull.Value) Then dpiRis.CodiceRischioAttrezzo = .Item("DPIRiAttrRisAttrId")
            If Not (.Item("DPIRiAttrDescr") Is DBNull.Value) Then dpiRis.Descrizione = .Item("DPIRiAttrDescr")
            If Not (.Item("DPIRiAttrDPIId") Is DBNull.Value) Then dpiRis.CodiceDPI = .Item("DPIRiAttrDPIId")
        End With
        Return dpiRis
    End Function

    ''' <summary>
    ''' Inserisce un nuovo DPI associato al rischio attrezzi. Restituisce il
    ''' codice generato e -1 in caso di errore
    ''' </summary>
    Public Shared Function InserisciDPIRischiAttrezzi(ByRef dpiRisAttr As DPIRischiAttrezzi, ByRef dbCon As OleDbConnection) As Integer
        CheckPenDrive()

        ' The key is fixed before the insert and is not stored in dpiRisAttr.Codice; only the
        ' return value carries it.
        Dim codice As Integer = GetCode(dbCon)
        Dim cmd As OleDbCommand
        Dim SQL As String = ""

        With dpiRisAttr
            ' The codes are inlined as integers; only the description is bound through the
            ' positional ? parameter.
            SQL = "INSERT INTO DPI_Rischi_Attrezzi(DPIRiAttrId, DPIRiAttrRisAttrId, DPIRiAttrDescr, DPIRiAttrDPIId) " & _
                  "VALUES(" & codice & "," & .CodiceRischioAttrezzo & ", ?," & .CodiceDPI & ")"
        End With

        cmd = New OleDbCommand(SQL, dbCon)
        ' A Nothing description is sent as an empty string, so the single positional parameter
        ' always has a value.
        cmd.Parameters.AddWithValue("?", If(dpiRisAttr.Descrizione, ""))
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' An insert error is displayed and turns the result into -1, so callers must test for
            ' -1 rather than catch an exception.
            MsgBox(ex.Message)
            codice = -1
        End Try
        cmd.Dispose()

        Return codice
    End Function

    ''' <summary>
    ''' Elimina un DPI dal rischio attrezzi. Restituisce True se l'eliminazione è andata a buon fine
    ''' </summary>
    Public Shared Function EliminaDPIRischiAttrezzi(ByVal codDpiAttr As Integer, ByRef dbCon As OleDbConnection) As Boolean
        ' Remains False when the user answers No or the DELETE throws; it becomes True only after
        ' a successful execute.
        Dim resOp As Boolean = False
        Dim SQL As String = ""
        Dim cmd As OleDbCommand

        Dim reply As Integer
        ' No is the default button, so an accidental Enter keeps the row.
        reply = MsgBox("Eliminare il DPI?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If reply = MsgBoxResult.Yes Then
            SQL = "DELETE FROM DPI_Rischi_Attrezzi WHERE DPIRiAttrId = " & codDpiAttr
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

        ' MAX on an empty table is NULL, which leaves maxCode at 0 and yields 1; a highest key of
        ' 9 yields 10.
        SQL = "SELECT MAX(DPIRiAttrId) FROM DPI_Rischi_Attrezzi"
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

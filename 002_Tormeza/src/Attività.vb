''' <summary>
''' Maps rows of the Attività table to objects and back through an OLE DB connection that the caller
''' opens and passes to every shared method. The read methods run a query, turn each row into an
''' object through CaricaAttività, and close the reader before returning. The write methods bind
''' their values positionally, show any database error in a message box, and report the outcome
''' through their return value. New codes are computed as the current maximum plus one just before
''' inserting. Duplica chains the detail read, the insert and the per-phase duplication in Fase, so
''' a copy carries its phases along.
''' </summary>
Public Class Attività
    Inherits Master

#Region "Variabili"
    ''' <summary>
    ''' Key and company code start at -1 and the strings start empty; a column that is null in the
    ''' database leaves these defaults in place when the row is loaded.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1
    Private name As String = ""
    Private descr As String = ""
#End Region

#Region "Proprietà"

    Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property

    Property Nome() As String
        Get
            Return name
        End Get
        Set(ByVal value As String)
            name = value
        End Set
    End Property

    Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Restituisce la lista di tutte le attività di un'azienda
    ''' </summary>
    Public Shared Function ListaAttività(ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Attività)
        Dim retList As New List(Of Attività)
        Dim query As String = "SELECT * FROM Attività WHERE AttAzieCod = " & codAz
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        ' Each matching row becomes one object through CaricaAttività; a company with no
        ' activities yields an empty list, not Nothing.
        While rd.Read()
            retList.Add(CaricaAttività(rd))
        End While
        rd.Close()
        cmd.Dispose()
        Return retList
    End Function

    ''' <summary>
    ''' Restituisce l'attività il cui codice è passato in input
    ''' </summary>
    Public Shared Function DettaglioAttività(ByVal codAttività As Integer, ByRef dbCon As OleDb.OleDbConnection) As Attività
        Dim attività As Attività = Nothing
        Dim query As String = "SELECT * FROM Attività WHERE AttId = " & codAttività
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        ' If more than one row matched, the last one wins; when no row matches, the method returns
        ' Nothing.
        While rd.Read()
            attività = CaricaAttività(rd)
        End While
        rd.Close()
        cmd.Dispose()
        Return attività
    End Function

    Private Shared Function CaricaAttività(ByVal reader As OleDb.OleDbDataReader) As Attività
        Dim attività As New Attività

        With reader
            ' Each column is copied only when it is not DBNull, so a row with a null AttDescr
            ' gives an object whose Descrizione stays empty.
            If Not (.Item("AttId") Is DBNull.Value) Then attività.Codice = .Item("AttId")
            If Not (.Item("AttAzieCod") Is DBNull.Value) Then attività.CodiceAzienda = .Item("AttAzieCod")
            If Not (.Item("AttNome") Is DBNull.Value) Then attività.Nome = .Item("AttNome")
            If Not (.Item("AttDescr") Is DBNull.Value) Then attività.Descrizione = .Item("AttDescr")
        End With
        Return attività
    End Function


    ''' <summary>
    ''' Inserisce una nuova attività, restituisce il codice inserito (-1 se l'inserimento non è andato a buon fine)
    ''' </summary>
    Public Shared Function InserisciAttività(ByRef att As Attività, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        ' The code is computed before the insert as MAX(AttId)+1 and written explicitly into
        ' AttId; the object passed in is not updated with it, so callers must use the return
        ' value.
        Dim codice As Integer = GetCode(dbCon)
        Dim query As String = ""
        query = "INSERT INTO Attività(AttId, AttAzieCod, AttNome, AttDescr) " &
        "VALUES(?, ?, ?, ?)"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        With att
            ' OLE DB binds the question marks by position, so these parameters must be added in
            ' the same order as the column list; their names play no part in the binding.
            cmd.Parameters.AddWithValue("@AttId", codice)
            cmd.Parameters.AddWithValue("@AttAzieCod", .CodiceAzienda)
            cmd.Parameters.AddWithValue("@AttNome", .Nome)
            cmd.Parameters.AddWithValue("@AttDescr", .Descrizione)
        End With
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            codice = -1
        End Try
        cmd.Dispose()
        Return codice
    End Function

    ''' <summary>
    ''' Modifica un'attività già esistente
    ''' </summary>
    Public Shared Function ModificaAttività(ByVal att As Attività, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim query As String = ""
        Dim ok As Boolean = False
        ' Only name and description change here; the company code and the key keep their stored
        ' values.
        query = "UPDATE Attività SET AttNome = ?, AttDescr = ? " &
        "WHERE AttId = ?"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        With att
            cmd.Parameters.AddWithValue("@AttNome", .Nome)
            cmd.Parameters.AddWithValue("@AttDescr", .Descrizione)
            cmd.Parameters.AddWithValue("@AttId", .Codice)
        End With
        Try
            cmd.ExecuteNonQuery()
            ok = True
        Catch ex As Exception
            MsgBox(ex.Message)
            ok = False
        End Try
        cmd.Dispose()
        Return ok
    End Function

    ''' <summary>
    ''' Elimina un'attività se non utilizzata su alcun documento
    ''' </summary>
    Public Shared Function EliminaAttività(ByVal codAttività As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim ok As Boolean = False
        Dim query As String = ""
        Dim n As Integer = 0

        ' Controllo se è utilizzato su qualche fase
        query = "SELECT COUNT(FaId) FROM Fasi WHERE FaAttId = " & codAttività
        ' Deletion is allowed only when no phase row refers to this activity through FaAttId.
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        While rd.Read()
            If Not rd.IsDBNull(0) Then n = rd.GetInt32(0)
        End While
        rd.Close()
        cmd.Dispose()

        If n = 0 Then
            ' The default button is No, so pressing Enter cancels; nothing is deleted and False is
            ' returned unless the user answers Yes.
            Dim resp As Integer = MsgBox("Eliminare l'attività?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If resp = DialogResult.Yes Then
                query = "DELETE FROM Attività WHERE AttId = " & codAttività
                cmd = New OleDb.OleDbCommand(query, dbCon)
                Try
                    cmd.ExecuteNonQuery()
                    ok = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    ok = False
                End Try
                cmd.Dispose()
            End If
        Else
            ' While phases still refer to the activity, the row is kept, the number of phases is
            ' reported and False is returned.
            Dim mess As String = "Impossibile eliminare l'attività! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            If n > 0 Then mess = mess & "- N° " & n & " fasi" & vbCr
            MsgBox(mess, MsgBoxStyle.Exclamation)
        End If

        Return ok
    End Function


    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim first As Integer = 0
        Dim query As String = "SELECT MAX(AttId) FROM Attività"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        While rd.Read()
            If Not rd.IsDBNull(0) Then first = rd.GetInt32(0)
        End While
        rd.Close()
        cmd.Dispose()
        ' On an empty table MAX returns null, so first stays 0 and the first code is 1; with a
        ' maximum of 41 the next code is 42.
        Return first + 1
    End Function

    ''' <summary>
    ''' Duplica l'attività indicata nell'azienda indicata (se -1 uguale)
    ''' </summary>
    Public Shared Function Duplica(ByVal codAtt As Integer, ByVal codAz As Integer, ByRef dbcon As OleDb.OleDbConnection) As Integer
        Dim att As Attività = DettaglioAttività(codAtt, dbcon)
        Dim codNew As Integer

        With att
            ' The copy gets the prefixed name and keeps the original company when codAz is -1;
            ' codAtt must name an existing activity, because the loaded object is used directly.
            .Nome = "Copia di " & att.Nome
            If Not codAz = -1 Then
                .CodiceAzienda = codAz
            End If
        End With
        codNew = InserisciAttività(att, dbcon)

        ' Phases are copied only after the insert succeeded, each one attached to the new activity
        ' code; codAz is passed on unchanged, including -1.
        If codNew > 0 Then
            Dim lista = Fase.ListaFasi(codAtt, dbcon)
            For Each fasi In lista
                Tormeza.Fase.DuplicaFase(fasi.Codice, codNew, codAz, dbcon)
            Next
        End If

        Return codNew
    End Function
End Class

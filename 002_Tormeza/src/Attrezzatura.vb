''' <summary>
''' Loads, saves and deletes equipment records of the Attrezzature table through an OLE DB
''' connection supplied by the caller. Rows become objects in CaricaAttrezzatura, where null columns
''' leave the field defaults, and inserts take their key from GetCode as the current maximum plus
''' one. ModificaAttrezzatura first reads the stored record so it can tell whether the group or
''' subgroup changed. If either changed, it rebuilds, through PericoloFase, the hazards linked to
''' each phase that uses the equipment; otherwise it only renames the hazard entries that point at
''' it. Deletion scans the semicolon-separated equipment lists held in the phases and refuses while
''' any phase names the code.
''' </summary>
Public Class Attrezzatura
    Inherits Master

#Region "Variabili"

    ''' <summary>
    ''' Codes default to -1, texts to empty and the two flags to False; a loaded object keeps these
    ''' values for any null column.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1
    Private codGru As Integer = -1
    Private codSottogru As Integer = -1
    Private name As String = ""
    Private descr As String = ""
    Private maMo As String = ""
    Private matr As String = ""
    Private ce As Boolean = False
    Private conf As Boolean = False
    Private procUt As String = ""
    ''' <summary>
    ''' Stored in AttrAtrrId; it is written on insert, but ModificaAttrezzatura never changes it.
    ''' </summary>
    Private codAttr As Integer = -1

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

    Property CodiceGruppo() As Integer
        Get
            Return codGru
        End Get
        Set(ByVal value As Integer)
            codGru = value
        End Set
    End Property

    Property CodiceSottogruppo() As Integer
        Get
            Return codSottogru
        End Get
        Set(ByVal value As Integer)
            codSottogru = value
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

    Property MarcaModello() As String
        Get
            Return maMo
        End Get
        Set(ByVal value As String)
            maMo = value
        End Set
    End Property

    Property Matricola() As String
        Get
            Return matr
        End Get
        Set(ByVal value As String)
            matr = value
        End Set
    End Property

    Property MarcataCE() As Boolean
        Get
            Return ce
        End Get
        Set(ByVal value As Boolean)
            ce = value
        End Set
    End Property

    Property Conforme() As Boolean
        Get
            Return conf
        End Get
        Set(ByVal value As Boolean)
            conf = value
        End Set
    End Property

    Property ProceduraUtilizzo() As String
        Get
            Return procUt
        End Get
        Set(ByVal value As String)
            procUt = value
        End Set
    End Property

    Property CodiceAttrezzo() As Integer
        Get
            Return codAttr
        End Get
        Set(ByVal value As Integer)
            codAttr = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Restituisce la lista di tutte le attrezzature di un'azienda
    ''' </summary>
    Public Shared Function ListaAttrezzature(ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Attrezzatura)
        Dim retList As New List(Of Attrezzatura)
        Dim query As String = "SELECT * FROM Attrezzature WHERE AttrAzieCod = " & codAz
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        ' One object is built per row of the company; a company with no equipment yields an empty
        ' list.
        While rd.Read()
            retList.Add(CaricaAttrezzatura(rd))
        End While
        rd.Close()
        cmd.Dispose()
        Return retList
    End Function

    ''' <summary>
    ''' Restituisce l'attrezzatura il cui codice è passato in input
    ''' </summary>
    Public Shared Function DettaglioAttrezzatura(ByVal codAttr As Integer, ByRef dbCon As OleDb.OleDbConnection) As Attrezzatura
        Dim att As Attrezzatura = Nothing
        Dim query As String = "SELECT * FROM Attrezzature WHERE AttrId = " & codAttr
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        ' The last matching row is kept; Nothing is returned when the code is not found.
        While rd.Read()
            att = CaricaAttrezzatura(rd)
        End While
        rd.Close()
        cmd.Dispose()
        Return att
    End Function

    Private Shared Function CaricaAttrezzatura(ByVal reader As OleDb.OleDbDataReader) As Attrezzatura
        Dim att As New Attrezzatura

        With reader
            ' Each assignment runs only for a non-null column, so the field defaults survive; for
            ' example, a null AttrSwCEE leaves MarcataCE False.
            If Not (.Item("AttrId") Is DBNull.Value) Then att.Codice = .Item("AttrId")
            If Not (.Item("AttrAzieCod") Is DBNull.Value) Then att.CodiceAzienda = .Item("AttrAzieCod")
            If Not (.Item("AttrCodGru") Is DBNull.Value) Then att.CodiceGruppo = .Item("AttrCodGru")
            If Not (.Item("AttrCodSgru") Is DBNull.Value) Then att.CodiceSottogruppo = .Item("AttrCodSgru")
            If Not (.Item("AttrNome") Is DBNull.Value) Then att.Nome = .Item("AttrNome")
            If Not (.Item("AttrDes") Is DBNull.Value) Then att.Descrizione = .Item("AttrDes")
            If Not (.Item("AttrMamo") Is DBNull.Value) Then att.MarcaModello = .Item("AttrMamo")
            If Not (.Item("AttrMatr") Is DBNull.Value) Then att.Matricola = .Item("AttrMatr")
            If Not (.Item("AttrSwCEE") Is DBNull.Value) Then att.MarcataCE = .Item("AttrSwCEE")
            If Not (.Item("AttrSwConforme") Is DBNull.Value) Then att.Conforme = .Item("AttrSwConforme")
            If Not (.Item("AttrProcUt") Is DBNull.Value) Then att.ProceduraUtilizzo = .Item("AttrProcUt")
            If Not (.Item("AttrAtrrId") Is DBNull.Value) Then att.CodiceAttrezzo = .Item("AttrAtrrId")
        End With
        Return att
    End Function


    ''' <summary>
    ''' Inserisce una nuova attrezzatura, restituisce il codice inserito (-1 se l'inserimento non è andato a buon fine)
    ''' </summary>
    Public Shared Function InserisciAttrezzatura(ByRef ar As Attrezzatura, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        ' The key is computed as MAX(AttrId)+1 before the insert and returned; ar.Codice itself is
        ' not set.
        Dim codice = GetCode(dbCon)

        Dim query As String = ""
        query = "INSERT INTO Attrezzature(AttrId, AttrAzieCod, AttrCodGru, AttrCodSgru, AttrNome, " &
        "AttrDes, AttrMamo, AttrMatr, AttrSwCEE, AttrSwConforme, AttrProcUt, AttrAtrrId) " &
        "VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        With ar
            ' Parameters are matched to the question marks by position, so these twelve lines must
            ' follow the column order of the INSERT.
            cmd.Parameters.AddWithValue("@AttrId", codice)
            cmd.Parameters.AddWithValue("@AttrAzieCod", .CodiceAzienda)
            cmd.Parameters.AddWithValue("@AttrCodGru", .CodiceGruppo)
            cmd.Parameters.AddWithValue("@AttrCodSgru", .CodiceSottogruppo)
            cmd.Parameters.AddWithValue("@AttrNome", .Nome)
            cmd.Parameters.AddWithValue("@AttrDes", .Descrizione)
            cmd.Parameters.AddWithValue("@AttrMamo", .MarcaModello)
            cmd.Parameters.AddWithValue("@AttrMatr", .Matricola)
            cmd.Parameters.AddWithValue("@AttrSwCEE", .MarcataCE)
            cmd.Parameters.AddWithValue("@AttrSwConforme", .Conforme)
            cmd.Parameters.AddWithValue("@AttrProcUt", .ProceduraUtilizzo)
            cmd.Parameters.AddWithValue("@AttrAtrrId", .CodiceAttrezzo)
        End With
        Try
            ' Any error is shown in a message box and turns the result into -1.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            codice = -1
        End Try
        cmd.Dispose()
        Return codice
    End Function

    ''' <summary>
    ''' Modifica un'attrezzatura già esistente
    ''' </summary>
    Public Shared Function ModificaAttrezzatura(ByVal att As Attrezzatura, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim ok As Boolean = False
        ' The stored version is read before the update so that its group and subgroup can be
        ' compared with the new ones afterwards; att.Codice must refer to an existing row.
        Dim oldAr As Attrezzatura = DettaglioAttrezzatura(att.Codice, dbCon)

        Dim query As String = ""
        ' Company and AttrAtrrId are not in the SET list and keep their stored values; the WHERE
        ' parameter is added last to match its position.
        query = "UPDATE Attrezzature SET " &
         " AttrNome = ?, AttrDes = ?" &
        ", AttrMamo = ?" &
        ", AttrMatr = ?" &
        ", AttrSwCEE = ?" &
        ", AttrSwConforme = ?" &
        ", AttrProcUt = ?" &
        ", AttrCodGru = ?" &
        ", AttrCodSgru = ?" &
        " WHERE AttrId = ?"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        With att
            cmd.Parameters.AddWithValue("@AttrNome", .Nome)
            cmd.Parameters.AddWithValue("@AttrDes", .Descrizione)
            cmd.Parameters.AddWithValue("@AttrMamo", .MarcaModello)
            cmd.Parameters.AddWithValue("@AttrMatr", .Matricola)
            cmd.Parameters.AddWithValue("@AttrSwCEE", .MarcataCE)
            cmd.Parameters.AddWithValue("@AttrSwConforme", .Conforme)
            cmd.Parameters.AddWithValue("@AttrProcUt", .ProceduraUtilizzo)
            cmd.Parameters.AddWithValue("@AttrCodGru", .CodiceGruppo)
            cmd.Parameters.AddWithValue("@AttrCodSgru", .CodiceSottogruppo)
            cmd.Parameters.AddWithValue("@AttrId", .Codice)
        End With
        Try
            cmd.ExecuteNonQuery()


            ' When the group or subgroup changed, each phase using this equipment first has its
            ' equipment hazards removed and then inserted again from the new classification, so
            ' the old entries do not remain.
            If oldAr.CodiceGruppo <> att.CodiceGruppo Or oldAr.CodiceSottogruppo <> att.CodiceSottogruppo Then
                Dim listaFasi = Fase.ListaFasiAttrezzatura(att.Codice, dbCon)
                For Each f In listaFasi
                    ' Svuota la lista dei pericoli collegati
                    PericoloFase.EliminaPericoloFaseAttrezzatura(att.Codice, f.Codice, dbCon)
                    PericoloFase.InserisciPericoliAttrezzatura(att, f, dbCon)
                Next
            Else
                ' Otherwise only this company's hazard descriptions that point at the equipment
                ' are set to its current name, keeping them in step with a rename.
                query = "UPDATE Pericoli_Fasi SET PerFaDes = ? WHERE PerFaAzieCod = ? AND PerFaAttrId = ?"
                cmd = New OleDb.OleDbCommand(query, dbCon)
                cmd.Parameters.AddWithValue("@PerFaDes", att.Nome)
                cmd.Parameters.AddWithValue("@PerFaAzieCod", att.CodiceAzienda)
                cmd.Parameters.AddWithValue("@PerFaAttrId", att.Codice)
                cmd.ExecuteNonQuery()
            End If

            ok = True
        Catch ex As Exception
            ok = False
        End Try

        cmd.Dispose()
        Return ok
    End Function

    ''' <summary>
    ''' Elimina un'attrezzatura se non utilizzata su alcun documento
    ''' </summary>
    Public Shared Function EliminaAttrezzatura(ByVal codAttr As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean

        Dim ok As Boolean = False
        Dim query As String = ""
        Dim n As Integer = 0

        ' Controllo se è utilizzato su qualche fase
        query = "SELECT FaAttr FROM Fasi WHERE LEN(FaAttr) > 0"
        ' Phases store equipment as a semicolon-separated list of codes, so every non-empty list
        ' is read and split in code rather than filtered in SQL; the scan covers the phases of all
        ' companies.
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Dim listaAtt = ""
        While rd.Read()
            If Not (rd("FaAttr") Is DBNull.Value) Then listaAtt = rd("FaAttr")
            Dim found = False
            ' For example, ";3;12;" splits into empty parts plus "3" and "12"; empty parts are
            ' skipped, and with codAttr 12 this phase counts once.
            Dim parts As String() = listaAtt.Split(";"c)
            For i As Integer = 0 To parts.Length - 1
                If Not parts(i).Length = 0 Then
                    ' The text part is compared with the integer code, so the match is numeric
                    ' rather than textual.
                    If parts(i) = codAttr Then
                        found = True
                    End If
                End If
            Next
            ' n counts phases, not occurrences: a phase listing the code twice still adds only
            ' one.
            If found Then n += 1
        End While
        rd.Close()

        If n = 0 Then
            ' No is the default button; only an explicit Yes deletes the row.
            Dim resp As Integer = MsgBox("Eliminare l'attrezzatura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If resp = DialogResult.Yes Then
                query = "DELETE FROM Attrezzature WHERE AttrId = " & codAttr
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
            ' While references exist, nothing is deleted, the number of phases is reported and
            ' False is returned.
            Dim mess As String = "Impossibile eliminare l'attrezzatura! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            If n > 0 Then mess = mess & "- N° " & n & " fasi" & vbCr
            MsgBox(mess, MsgBoxStyle.Exclamation)
        End If

        Return ok
    End Function

    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim first As Integer = 0
        Dim query As String = "SELECT MAX(AttrId) FROM Attrezzature"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim rd As OleDb.OleDbDataReader = cmd.ExecuteReader()
        While rd.Read()
            If Not rd.IsDBNull(0) Then first = rd.GetInt32(0)
        End While
        rd.Close()
        cmd.Dispose()
        ' An empty table gives a null MAX, so the first code is 1; otherwise the result is one
        ' more than the highest existing AttrId.
        Return first + 1
    End Function

End Class

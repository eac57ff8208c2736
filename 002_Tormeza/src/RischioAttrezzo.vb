''' <summary>
''' Loads, saves and deletes rows of the Rischi_Attrezzature table, each row being one risk entry
''' linked to an equipment code. Every method runs SQL on the OleDb connection the caller passes in,
''' which must already be open. The read methods pass each row to CaricaRischioAttrezzo, which
''' copies the non-null columns into a new object; a null column keeps the field's default (-1,
''' empty string, False or Date's default value). Insert gets its key from GetCode before running.
''' Insert, update and delete catch database errors, show the message in a message box, and report
''' failure through -1 or False.
''' </summary>
Public Class RischioAttrezzo
    Inherits Master

#Region " Attributi "

    ''' <summary>
    ''' -1 is the code of an object that was never loaded or inserted; only CaricaRischioAttrezzo
    ''' overwrites it, and only when RisAttrId is not null.
    ''' </summary>
    Private cod As Integer = -1
    Private codAttr As Integer = -1
    Private descr As String = ""
    Private dan As Integer = -1
    Private prob As Integer = -1
    Private trasm As Boolean = False
    Private part As Boolean = False
    Private mis As String = ""
    Private supp As String = ""
    Private info As Boolean = False
    Private form As Boolean = False
    Private add As Boolean = False
    Private sorv As Boolean = False
    Private sorvDescr As String = ""
    Private migl As String = ""
    Private attuaz As Integer = -1
    Private attuazData As New Date
    Private inca As String = ""

#End Region

#Region " Proprieta "

    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal Value As Integer)
            cod = Value
        End Set
    End Property

    Public Property CodiceAttrezzo() As Integer
        Get
            Return codAttr
        End Get
        Set(ByVal Value As Integer)
            codAttr = Value
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal Value As String)
            descr = Value
        End Set
    End Property

    Public Property Danno() As Integer
        Get
            Return dan
        End Get
        Set(ByVal Value As Integer)
            dan = Value
        End Set
    End Property

    Public Property Probabilità() As Integer
        Get
            Return prob
        End Get
        Set(ByVal Value As Integer)
            prob = Value
        End Set
    End Property

    Public Property Trasmissibile() As Boolean
        Get
            Return trasm
        End Get
        Set(ByVal Value As Boolean)
            trasm = Value
        End Set
    End Property

    Public Property Particolare() As Boolean
        Get
            Return part
        End Get
        Set(ByVal Value As Boolean)
            part = Value
        End Set
    End Property

    Public Property Misure() As String
        Get
            Return mis
        End Get
        Set(ByVal Value As String)
            mis = Value
        End Set
    End Property

    Public Property StrumentiSupporto() As String
        Get
            Return supp
        End Get
        Set(ByVal Value As String)
            supp = Value
        End Set
    End Property

    Public Property Informazione() As Boolean
        Get
            Return info
        End Get
        Set(ByVal Value As Boolean)
            info = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded from and saved to the column RsiAttrForma, spelled that way in the SELECT mapping,
    ''' the INSERT and the UPDATE; all three must change together.
    ''' </summary>
    Public Property Formazione() As Boolean
        Get
            Return form
        End Get
        Set(ByVal Value As Boolean)
            form = Value
        End Set
    End Property

    Public Property Addestramento() As Boolean
        Get
            Return add
        End Get
        Set(ByVal Value As Boolean)
            add = Value
        End Set
    End Property

    Public Property SorveglianzaSanitaria() As Boolean
        Get
            Return sorv
        End Get
        Set(ByVal Value As Boolean)
            sorv = Value
        End Set
    End Property

    Public Property SorveglianzaSanitariaDescrizione() As String
        Get
            Return sorvDescr
        End Get
        Set(ByVal Value As String)
            sorvDescr = Value
        End Set
    End Property

    Public Property MisureMiglioramento() As String
        Get
            Return migl
        End Get
        Set(ByVal Value As String)
            migl = Value
        End Set
    End Property

    ''' <summary>
    ''' An integer kept apart from TerminaAttuazioneData below; it is stored in RisAttrAttuaz, while
    ''' the date is stored in RisAttrAttuazData.
    ''' </summary>
    Public Property TermineAttuazione() As Integer
        Get
            Return attuaz
        End Get
        Set(ByVal Value As Integer)
            attuaz = Value
        End Set
    End Property

    Public Property TerminaAttuazioneData() As Date
        Get
            Return attuazData
        End Get
        Set(ByVal Value As Date)
            attuazData = Value
        End Set
    End Property

    Public Property Incaricati() As String
        Get
            Return inca
        End Get
        Set(ByVal Value As String)
            inca = Value
        End Set
    End Property

#End Region

#Region " Metodi "

    ''' <summary>
    ''' Counts every row in the table, whatever equipment it belongs to. The loop keeps the last
    ''' value read, so the result stays 0 only if the reader returns no row.
    ''' </summary>
    Public Shared Function NumeroRischi(ByRef dbCon As OleDb.OleDbConnection) As Integer

        Dim cont As Integer = 0
        Dim strSQL As String = "SELECT COUNT(*) FROM Rischi_Attrezzature"
        Dim oleCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        Dim oleDR As OleDb.OleDbDataReader = oleCmd.ExecuteReader()
        While oleDR.Read()
            cont = oleDR.GetInt32(0)
        End While
        oleDR.Close()
        oleCmd.Dispose()
        Return cont

    End Function

    ''' <summary>
    ''' Returns an empty list rather than Nothing when the equipment has no risks. With no ORDER BY,
    ''' the order of the list is whatever order the database returns.
    ''' </summary>
    Public Shared Function ListaRischiAttrezzo(ByVal codAttr As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of RischioAttrezzo)

        Dim temp As New List(Of RischioAttrezzo)
        Dim rischi As RischioAttrezzo
        Dim strSQL As String = "SELECT * FROM Rischi_Attrezzature WHERE RisAttrAttrId = " & codAttr
        Dim oleCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        Dim oleDR As OleDb.OleDbDataReader = oleCmd.ExecuteReader()
        While oleDR.Read()
            rischi = CaricaRischioAttrezzo(oleDR)
            temp.Add(rischi)
        End While
        oleDR.Close()
        oleCmd.Dispose()
        Return temp

    End Function

    ''' <summary>
    ''' Returns Nothing when no row has this key. If more than one row matched, each pass of the
    ''' loop overwrites temp, so the last row read wins.
    ''' </summary>
    Public Shared Function DettaglioRischioAttrezzo(codRis As Integer, ByRef dbCon As OleDb.OleDbConnection) As RischioAttrezzo
        Dim temp As RischioAttrezzo = Nothing
        Dim strSQL As String = "SELECT * FROM Rischi_Attrezzature WHERE RisAttrId = " & codRis
        Dim oleCmd As New OleDb.OleDbCommand(strSQL, dbCon)
        Dim oleDR As OleDb.OleDbDataReader = oleCmd.ExecuteReader()
        While oleDR.Read()
            temp = CaricaRischioAttrezzo(oleDR)
        End While
        oleDR.Close()
        oleCmd.Dispose()
        Return temp
    End Function

    ''' <summary>
    ''' The reader must be positioned on a row that holds every column named below, as it is after
    ''' Read on a SELECT * of this table. Item returns an Object, and each assignment converts it
    ''' implicitly to the property's type; a value that cannot convert throws InvalidCastException.
    ''' </summary>
    Private Shared Function CaricaRischioAttrezzo(ByVal reader As OleDb.OleDbDataReader) As RischioAttrezzo

        Dim rischioAttrezzo As New RischioAttrezzo
        With reader
            If Not .Item("RisAttrId") Is DBNull.Value Then
                rischioAttrezzo.Codice = .Item("RisAttrId")
            End If
            If Not .Item("RisAttrAttrId") Is DBNull.Value Then
                rischioAttrezzo.CodiceAttrezzo = .Item("RisAttrAttrId")
            End If
            If Not .Item("RisAttrDescr") Is DBNull.Value Then
                rischioAttrezzo.Descrizione = .Item("RisAttrDescr")
            End If
            If Not .Item("RisAttrDanno") Is DBNull.Value Then
                rischioAttrezzo.Danno = .Item("RisAttrDanno")
            End If
            If Not .Item("RisAttrProb") Is DBNull.Value Then
                rischioAttrezzo.Probabilità = .Item("RisAttrProb")
            End If
            If Not .Item("RisAttrTrasm") Is DBNull.Value Then
                rischioAttrezzo.Trasmissibile = .Item("RisAttrTrasm")
            End If
            If Not .Item("RisAttrPart") Is DBNull.Value Then
                rischioAttrezzo.Particolare = .Item("RisAttrPart")
            End If
            If Not .Item("RisAttrMis") Is DBNull.Value Then
                rischioAttrezzo.Misure = .Item("RisAttrMis")
            End If
            If Not .Item("RisAttrSupp") Is DBNull.Value Then
                rischioAttrezzo.StrumentiSupporto = .Item("RisAttrSupp")
            End If
            If Not .Item("RisAttrInfo") Is DBNull.Value Then
                rischioAttrezzo.Informazione = .Item("RisAttrInfo")
            End If
            If Not .Item("RsiAttrForma") Is DBNull.Value Then
                rischioAttrezzo.Formazione = .Item("RsiAttrForma")
            End If
            If Not .Item("RisAttrAdd") Is DBNull.Value Then
                rischioAttrezzo.Addestramento = .Item("RisAttrAdd")
            End If
            If Not .Item("RisAttrSorv") Is DBNull.Value Then
                rischioAttrezzo.SorveglianzaSanitaria = .Item("RisAttrSorv")
            End If
            If Not .Item("RisAttrSorvDescr") Is DBNull.Value Then
                rischioAttrezzo.SorveglianzaSanitariaDescrizione = .Item("RisAttrSorvDescr")
            End If
            If Not .Item("RisAttrMigl") Is DBNull.Value Then
                rischioAttrezzo.MisureMiglioramento = .Item("RisAttrMigl")
            End If
            If Not .Item("RisAttrAttuaz") Is DBNull.Value Then
                rischioAttrezzo.TermineAttuazione = .Item("RisAttrAttuaz")
            End If
            If Not .Item("RisAttrAttuazData") Is DBNull.Value Then
                rischioAttrezzo.TerminaAttuazioneData = .Item("RisAttrAttuazData")
            End If
            If Not .Item("RisAttrIncaricati") Is DBNull.Value Then
                rischioAttrezzo.Incaricati = .Item("RisAttrIncaricati")
            End If
        End With
        Return rischioAttrezzo

    End Function

    ''' <summary>
    ''' Takes the new key from GetCode. For example, a largest RisAttrId of 41 makes codice 42. The
    ''' key is only returned: risAttr.Codice is not changed, so callers must use the return value.
    ''' The return is -1 if the insert fails.
    ''' </summary>
    Public Shared Function InserisciRischioAttrezzo(ByRef risAttr As RischioAttrezzo, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        Dim codice As Integer = GetCode(dbCon)
        Dim strSql As String = ""
        With risAttr
            ' Numbers, booleans and the converted date are joined into the SQL text. The six
            ' free-text fields go in as ? placeholders instead. OleDb binds ? by position, not by
            ' name.
            strSql = "INSERT INTO Rischi_Attrezzature(RisAttrId, RisAttrAttrId, RisAttrDescr, RisAttrDanno, RisAttrProb, RisAttrTrasm, " _
                  & "RisAttrPart, RisAttrMis, RisAttrSupp, RisAttrInfo, RsiAttrForma, RisAttrAdd, RisAttrSorv, RisAttrSorvDescr, RisAttrMigl, " _
                  & "RisAttrAttuaz, RisAttrAttuazData, RisAttrIncaricati) " _
                  & "VALUES(" & codice & "," & .CodiceAttrezzo & ", ?," & .Danno & "," & .Probabilità & "," & .Trasmissibile & "," _
                  & .Particolare & ",?,?," & .Informazione & "," & .Formazione & ", " & .Addestramento & "," & .SorveglianzaSanitaria & ",?,?," _
                  & .TermineAttuazione & "," & ConvertiData.InserimentoDB(.TerminaAttuazioneData) & ", ?)"
        End With
        Dim oleDbC As New OleDb.OleDbCommand(strSql, dbCon)
        ' These parameters must be added in the same order as the ? marks: description, measures,
        ' support tools, surveillance description, improvement measures, people in charge. A
        ' Nothing string becomes an empty string, so every placeholder still gets a value.
        oleDbC.Parameters.AddWithValue("@descr", If(risAttr.Descrizione, ""))
        oleDbC.Parameters.AddWithValue("@mis", If(risAttr.Misure, ""))
        oleDbC.Parameters.AddWithValue("@supp", If(risAttr.StrumentiSupporto, ""))
        oleDbC.Parameters.AddWithValue("@sorvDescr", If(risAttr.SorveglianzaSanitariaDescrizione, ""))
        oleDbC.Parameters.AddWithValue("@migl", If(risAttr.MisureMiglioramento, ""))
        oleDbC.Parameters.AddWithValue("@inca", If(risAttr.Incaricati, ""))
        Try
            Call oleDbC.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' -1 matches the default code of an object that was never saved, so callers can use it
            ' to tell a failed insert.
            codice = -1
        End Try
        oleDbC.Dispose()
        Return codice
    End Function

    ''' <summary>
    ''' Updates the row whose RisAttrId equals risAttr.Codice. CodiceAttrezzo is not part of the SET
    ''' list, so the risk's link to its equipment never changes here.
    ''' </summary>
    Public Shared Function ModificaRischioAttrezzo(ByVal risAttr As RischioAttrezzo, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim risultato As Boolean = False
        Dim strSql As String = ""
        With risAttr
            ' The ? marks follow the same order as in the insert, and the parameters below are
            ' added in that order.
            strSql = "UPDATE Rischi_Attrezzature SET RisAttrDescr = ?, RisAttrDanno = " & .Danno & ", " _
                  & "RisAttrProb = " & .Probabilità & ", RisAttrTrasm = " & .Trasmissibile & ", RisAttrPart = " & .Particolare & ", " _
                  & "RisAttrMis = ?, RisAttrSupp = ?, RisAttrInfo = " & .Informazione & ", RsiAttrForma = " & .Formazione & ", " _
                  & "RisAttrAdd = " & .Addestramento & ", RisAttrSorv = " & .SorveglianzaSanitaria & ", " _
                  & "RisAttrSorvDescr = ?, RisAttrMigl = ?, " _
                  & "RisAttrAttuaz = " & .TermineAttuazione & ", RisAttrAttuazData = " & ConvertiData.InserimentoDB(.TerminaAttuazioneData) & ", " _
                  & "RisAttrIncaricati = ? WHERE RisAttrId = " & .Codice
        End With
        Dim oleDbC As New OleDb.OleDbCommand(strSql, dbCon)
        oleDbC.Parameters.AddWithValue("@descr", If(risAttr.Descrizione, ""))
        oleDbC.Parameters.AddWithValue("@mis", If(risAttr.Misure, ""))
        oleDbC.Parameters.AddWithValue("@supp", If(risAttr.StrumentiSupporto, ""))
        oleDbC.Parameters.AddWithValue("@sorvDescr", If(risAttr.SorveglianzaSanitariaDescrizione, ""))
        oleDbC.Parameters.AddWithValue("@migl", If(risAttr.MisureMiglioramento, ""))
        oleDbC.Parameters.AddWithValue("@inca", If(risAttr.Incaricati, ""))
        Try
            Call oleDbC.ExecuteNonQuery()
            ' True means only that the command ran without error. The affected-row count is
            ' discarded, so an update that matches no row (for example when Codice is still -1)
            ' also returns True.
            risultato = True
        Catch ex As Exception
            MsgBox(ex.Message)
            risultato = False
        End Try
        oleDbC.Dispose()
        Return risultato
    End Function

    ''' <summary>
    ''' Asks the user for confirmation first, with No as the default button. If the user declines,
    ''' nothing touches the database and the method returns False.
    ''' </summary>
    Public Shared Function EliminaRischioAttrezzo(codRisAttr As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim risultato As Boolean = False
        Dim strSql As String = ""
        Dim conferma As Integer = MsgBox("Eliminare il rischio?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If conferma = MsgBoxResult.Yes Then
            ' The risk row is deleted first and its rows in DPI_Rischi_Attrezzi second. The two
            ' deletes are separate commands with no transaction around them. If the second one
            ' throws, the risk row is already gone and the method still returns False.
            strSql = "DELETE FROM Rischi_Attrezzature WHERE RisAttrId = " & codRisAttr
            Dim oleDbC As New OleDb.OleDbCommand(strSql, dbCon)
            Try
                Call oleDbC.ExecuteNonQuery()
                strSql = "DELETE FROM DPI_Rischi_Attrezzi WHERE DPIRiAttrRisAttrId = " & codRisAttr
                ' The first command is disposed before the variable is pointed at the second one.
                ' The Dispose after the Try then releases whichever command the variable holds at
                ' that point.
                oleDbC.Dispose()
                oleDbC = New OleDb.OleDbCommand(strSql, dbCon)
                Call oleDbC.ExecuteNonQuery()
                risultato = True
            Catch ex As Exception
                MsgBox(ex.Message)
                risultato = False
            End Try
            oleDbC.Dispose()
        End If
        Return risultato
    End Function

    ''' <summary>
    ''' Computes the next key as the largest RisAttrId plus one. On an empty table MAX returns a
    ''' null, and the IsDBNull check keeps nextCod at 0, so the first key handed out is 1.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer

        Dim nextCod As Integer = 0
        Dim strSql As String = "SELECT MAX(RisAttrId) FROM Rischi_Attrezzature"
        Dim oleCmd As New OleDb.OleDbCommand(strSql, dbCon)
        Dim oleDR As OleDb.OleDbDataReader = oleCmd.ExecuteReader()
        While oleDR.Read()
            If Not oleDR.IsDBNull(0) Then
                nextCod = oleDR.GetInt32(0)
            End If
        End While
        oleDR.Close()
        oleCmd.Dispose()
        ' For example, existing keys 3, 7 and 41 give 42. Keys freed by deletions below the
        ' maximum are never reused.
        Return nextCod + 1

    End Function

#End Region

End Class

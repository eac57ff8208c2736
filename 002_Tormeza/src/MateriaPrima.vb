' Maps rows of the Materie_Prime table to raw-material objects and back, using an open
' OleDbConnection supplied by the caller. The list read and the detail read both build their
' objects through CaricaMateriaPrima, and the update uses the detail read to fetch the stored
' record before overwriting it. After an update, related hazard rows are kept in step: if the
' group or subgroup changed, the PericoloFase entries of every phase using the material are
' rebuilt, otherwise only their description is set to the new name. New keys come from GetCode as
' MAX(MaprId)+1, and deletion is refused while any phase still lists the material.
Option Strict On
Option Explicit On

Imports System.Data.OleDb

''' -----------------------------------------------------------------------------
''' Project	 : Tormeza
''' Class	 : MateriaPrima
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Classe che espone i dati relativi alla materia prima
''' </summary>
''' -----------------------------------------------------------------------------
Public Class MateriaPrima
    Inherits Tormeza.Master

    ''' <summary>
    ''' Codes start at -1 and text fields as empty strings. CaricaMateriaPrima keeps these defaults
    ''' for DBNull columns, and an insert writes them to the database unchanged.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1

    Private name As String = ""
    Private descr As String = ""
    Private prod As String = ""

    ''' <summary>
    ''' Group, subgroup and substance codes are written into the SQL as bare numbers, so a code left
    ''' at -1 is stored as -1.
    ''' </summary>
    Private codGru As Integer = -1
    Private codSottogru As Integer = -1
    Private codSost As Integer = -1

    Private procUt As String = ""

#Region "Proprieta'"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice della materia prima
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal Value As Integer)
            cod = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice dell'azienda di appartenenza
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal Value As Integer)
            codAz = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Nome della materia prima
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Nome() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Descrizione della materia prima
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal Value As String)
            descr = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Produttore della materia prima
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Produttore() As String
        Get
            Return prod
        End Get
        Set(ByVal Value As String)
            prod = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice del gruppo al quale appartiene la materia prima
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property CodiceGruppo() As Integer
        Get
            Return codGru
        End Get
        Set(ByVal Value As Integer)
            codGru = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice del sottogruppo al quale appartiene la materia prima
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property CodiceSottogruppo() As Integer
        Get
            Return codSottogru
        End Get
        Set(ByVal Value As Integer)
            codSottogru = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Codice della sostanza corrispondente alla materia prima
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property CodiceSostanza() As Integer
        Get
            Return codSost
        End Get
        Set(ByVal Value As Integer)
            codSost = Value
        End Set
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Procedura di utilizzo della materia prima in azienda
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property ProceduraUtilizzo() As String
        Get
            Return procUt
        End Get
        Set(ByVal Value As String)
            procUt = Value
        End Set
    End Property
#End Region

#Region "Metodi Statici"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Restitusce la lista delle materie prime dell'azienda passata per paramentro
    ''' </summary>
    ''' <param name="codAz">Codice dell'azienda</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Lista di materie prime (List(of MateriaPrima))</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ListaMateriePrime(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As List(Of MateriaPrima)
        ' Returns an empty list when the company has no materials. The company code is
        ' concatenated into the filter as a number.
        Dim listaP As New List(Of MateriaPrima)
        Dim sql As String = "SELECT * FROM Materie_Prime WHERE MaprAzieCod = " & codAz
        Dim dbCmd As New OleDbCommand(sql, dbCon)
        ' ExecuteReader does not open the connection, so it must already be open.
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()

        While reader.Read()
            listaP.Add(CaricaMateriaPrima(reader))
        End While

        reader.Close()
        dbCmd.Dispose()

        Return listaP
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Restituisce una materia prima specifica
    ''' </summary>
    ''' <param name="codMat">Codice della materia prima</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Materia prima richiesta</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function DettaglioMateriaPrima(ByVal codMat As Integer, ByRef dbCon As OleDbConnection) As MateriaPrima
        ' Returned as Nothing when no row matches. ModificaMateriaPrima calls this lookup to get
        ' the stored values before it updates.
        Dim mat As MateriaPrima = Nothing
        Dim sql As String = "SELECT * FROM Materie_Prime WHERE MaprId = " & codMat
        Dim dbCmd As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()

        ' If several rows matched, each overwrites the last, so the last one read is kept.
        While reader.Read()
            mat = CaricaMateriaPrima(reader)
        End While

        reader.Close()
        dbCmd.Dispose()

        Return mat
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Carica le informazioni della materia prima sulla base dei valori del record corrente
    ''' del reader
    ''' </summary>
    ''' <param name="reader">Reader dal quale prelevare i valori</param>
    ''' <returns>Materia prima</returns>
    ''' -----------------------------------------------------------------------------
    Private Shared Function CaricaMateriaPrima(ByVal reader As OleDbDataReader) As MateriaPrima
        ' A new instance keeps its default values for DBNull columns instead of converting them.
        Dim mat As New MateriaPrima

        With reader
            ' Columns are read by name, so the callers' SELECT * must include all nine Mapr
            ' columns used here. MaprSostId fills CodiceSostanza.
            If (reader("MaprId") IsNot DBNull.Value) Then mat.Codice = CInt(reader("MaprId"))
            If (reader("MaprAzieCod") IsNot DBNull.Value) Then mat.CodiceAzienda = CInt(reader("MaprAzieCod"))

            If (reader("MaprCodGru") IsNot DBNull.Value) Then mat.CodiceGruppo = CInt(reader("MaprCodGru"))
            If (reader("MaprCodSgru") IsNot DBNull.Value) Then mat.CodiceSottogruppo = CInt(reader("MaprCodSgru"))

            If (reader("MaprNome") IsNot DBNull.Value) Then mat.Nome = CType(reader("MaprNome"), String)
            If (reader("MaprDes") IsNot DBNull.Value) Then mat.Descrizione = CType(reader("MaprDes"), String)
            If (reader("MaprProd") IsNot DBNull.Value) Then mat.Produttore = CType(reader("MaprProd"), String)

            If (reader("MaprSostId") IsNot DBNull.Value) Then mat.CodiceSostanza = CInt(reader("MaprSostId"))
            If (reader("MaprProcUt") IsNot DBNull.Value) Then mat.ProceduraUtilizzo = CType(reader("MaprProcUt"), String)
        End With

        Return mat
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inserisce la nuova materia prima nel database
    ''' </summary>
    ''' <param name="mat">Materia prima da inserire</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Codice della materia prima inserita, -1 se si è verificato un errore</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function InserisciMateriaPrima(ByRef mat As MateriaPrima, ByRef dbCon As OleDbConnection) As Integer
        ' Runs before the key is read and before the write. Its result is ignored.
        Master.CheckPenDrive()
        ' The key is the current maximum plus one. For example, existing ids 2 and 9 give 10, and
        ' an empty table gives 1.
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""

        With mat
            ' Numbers are spliced into the text, and the four texts use ? placeholders. Two follow
            ' MaprCodSgru, one follows them, and the last follows MaprSostId, so the parameters
            ' bind in the order name, description, producer, procedure.
            sql = "INSERT INTO Materie_Prime(MaprId, MaprAzieCod, MaprCodGru, MaprCodSgru, MaprNome, MaprDes, MaprProd, MaprSostId, MaprProcUt) " & _
                    "VALUES(" & cod & "," & .CodiceAzienda & ", " & .CodiceGruppo & "," & _
                    .CodiceSottogruppo & ",?,?," & _
                    "?," & .CodiceSostanza & ",?)"
        End With

        Dim dbCmd As New OleDbCommand(sql, dbCon)
        ' OleDb binds by position, so these four additions must keep this order. If(value, "")
        ' puts an empty string in place of Nothing.
        dbCmd.Parameters.AddWithValue("@MaprNome", If(mat.Nome, ""))
        dbCmd.Parameters.AddWithValue("@MaprDes", If(mat.Descrizione, ""))
        dbCmd.Parameters.AddWithValue("@MaprProd", If(mat.Produttore, ""))
        dbCmd.Parameters.AddWithValue("@MaprProcUt", If(mat.ProceduraUtilizzo, ""))

        Try
            ' On failure the message is shown and -1 is returned instead of the key. The passed
            ' object's Codice is not set here in either case.
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            cod = -1
        End Try

        dbCmd.Dispose()

        Return cod
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Aggiorna una materia prima
    ''' </summary>
    ''' <param name="mat">Materia prima da aggiornare</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Esito dell'operazione</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function ModificaMateriaPrima(ByVal mat As MateriaPrima, ByRef dbCon As OleDbConnection) As Boolean
        Master.CheckPenDrive()
        Dim esito As Boolean = False
        ' Reads the stored record before the UPDATE so the old and new group and subgroup can be
        ' compared afterwards. This read must come before ExecuteNonQuery, or it would return the
        ' new values.
        Dim matOld As MateriaPrima = DettaglioMateriaPrima(mat.Codice, dbCon)
        Dim sql As String = ""

        With mat
            ' CodiceAzienda and CodiceSostanza are not in the SET list, so they keep their stored
            ' values. The row is chosen by Codice.
            sql = "UPDATE Materie_Prime SET  MaprNome = ?" & _
                                    ", MaprDes = ?" & _
                                    ", MaprProd = ?" & _
                                    ", MaprCodGru = " & .CodiceGruppo & _
                                    ", MaprCodSgru = " & .CodiceSottogruppo & _
                                    ", MaprProcUt = ?" & _
                                        " WHERE MaprId = " & .Codice
        End With

        Dim dbCmd As New OleDbCommand(sql, dbCon)
        ' These bind by position to the four ? in SET order: name, description, producer, then
        ' procedure of use.
        dbCmd.Parameters.AddWithValue("@MaprNome", If(mat.Nome, ""))
        dbCmd.Parameters.AddWithValue("@MaprDes", If(mat.Descrizione, ""))
        dbCmd.Parameters.AddWithValue("@MaprProd", If(mat.Produttore, ""))
        dbCmd.Parameters.AddWithValue("@MaprProcUt", If(mat.ProceduraUtilizzo, ""))

        Try
            dbCmd.ExecuteNonQuery()

            ' Or evaluates both comparisons, and a change in either one takes the rebuild path.
            ' For example, a group change from 3 to 4 with the same subgroup still rebuilds.
            If matOld.CodiceGruppo <> mat.CodiceGruppo Or matOld.CodiceSottogruppo <> mat.CodiceSottogruppo Then
                'occorre ricalcolare i pericoli delle fasi che utilizzano la materia prima
                Dim lista As List(Of Fase) = Fase.ListaFasiMateriaPrima(mat.Codice, dbCon)
                ' For each phase that uses the material, its hazard entries for this material are
                ' deleted first and then inserted again from the updated object.
                For Each fas As Fase In lista
                    PericoloFase.EliminaPericoloFaseMateriaPrima(mat.Codice, fas.Codice, dbCon)
                    PericoloFase.InserisciPericoliMateriaPrima(mat, fas, dbCon)
                Next
            Else
                'occorre modificare i dati dei pericoli di fase
                sql = "UPDATE Pericoli_Fasi SET PerFaDes = ? WHERE PerFaAzieCod = " & mat.CodiceAzienda & _
                                                " AND PerFaMaprId = " & mat.Codice
                ' Because dbCmd is reassigned, the Dispose after the Try acts on this second
                ' command.
                dbCmd = New OleDbCommand(sql, dbCon)
                dbCmd.Parameters.AddWithValue("@PerFaDes", If(mat.Nome, ""))
                dbCmd.ExecuteNonQuery()
            End If

            ' Reached only if both the update and the follow-up step succeed. If the follow-up
            ' throws, the Materie_Prime row has already been updated and False is returned.
            esito = True
        Catch ex As Exception
            MsgBox(ex.Message)
            esito = False
        End Try

        dbCmd.Dispose()

        Return esito
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Elimina una materia prima
    ''' </summary>
    ''' <param name="codMat">Codice della materia prima da eliminare</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Esito dell'operazione</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function EliminaMateriaPrima(ByVal codMat As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim esito As Boolean = False
        Dim sql As String = ""
        Dim dbCmd As OleDbCommand

        Dim valori As String
        Dim numFas As Integer = 0

        Dim reader As OleDbDataReader
        Dim elenco() As String
        Dim i As Integer
        Dim trov As Boolean

        ' Counts phases whose FaMatPri text lists this material among its semicolon-separated
        ' codes. Only rows with a non-empty value are read.
        sql = "SELECT FaMatPri FROM Fasi WHERE LEN(FaMatPri) > 0"
        dbCmd = New OleDbCommand(sql, dbCon)
        reader = dbCmd.ExecuteReader()
        valori = ""
        While reader.Read()
            If reader("FaMatPri") IsNot DBNull.Value Then
                valori = CType(reader("FaMatPri"), String)
            End If
            trov = False
            ' For example, FaMatPri "4;17;" with codMat 17 splits into "4", "17" and an empty
            ' piece. The empty piece is skipped and 17 matches numerically through CDbl, so the
            ' phase counts once.
            elenco = valori.Split(";"c)
            For i = 0 To elenco.Length - 1
                If elenco(i).Length > 0 AndAlso CDbl(elenco(i)) = codMat Then
                    trov = True
                End If
            Next
            ' A phase counts at most once, however often the code repeats in its list.
            If trov Then
                numFas = numFas + 1
            End If
        End While
        reader.Close()
        dbCmd.Dispose()

        ' Deletion is offered only when no phase references the material. The confirmation
        ' defaults to No, and No returns False with nothing deleted.
        If numFas = 0 Then
            If MsgBox("Eliminare la materia prima?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma") = MsgBoxResult.Yes Then
                sql = "DELETE FROM Materie_Prime WHERE MaprId = " & codMat

                dbCmd = New OleDbCommand(sql, dbCon)

                ' A failed DELETE shows the error text and leaves the result False.
                Try
                    dbCmd.ExecuteNonQuery()
                    esito = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esito = False
                End Try

                dbCmd.Dispose()
            End If
        Else
            ' Otherwise the user sees how many phases block the deletion, with lines separated by
            ' Chr(13), and False is returned.
            Dim msg As String = "Impossibile eliminare la materia prima! " & Chr(13) & Chr(13) & "Occorre eliminare/modificare i seguenti dati correlati:" & Chr(13)
            If numFas > 0 Then
                msg = msg & "- N° " & numFas & " fasi" & Chr(13)
            End If
            MsgBox(msg, MsgBoxStyle.Exclamation)
        End If

        Return esito
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Recupera l'ultimo codice disponibile nella tabella
    ''' </summary>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Codice disponibile</returns>
    ''' -----------------------------------------------------------------------------
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        ' On an empty table MAX returns one DBNull row, so cod stays 0 and the first key is 1.
        ' GetInt32 expects MaprId to be read as a 32-bit integer.
        Dim cod As Integer = 0
        Dim sql As String = "SELECT MAX(MaprId) FROM Materie_Prime"
        Dim dbCmd As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()

        While reader.Read()
            If Not (reader.IsDBNull(0)) Then
                cod = reader.GetInt32(0)
            End If
        End While

        reader.Close()
        dbCmd.Dispose()

        Return cod + 1
    End Function

#End Region

End Class

' Loads, counts, inserts, updates and deletes rows of the Sostanze table, turning each row into a
' Sostanza, through an OleDbConnection the caller has already opened. Each read method runs one
' query, hands every row to CaricaSostanza, then closes its reader and disposes the command.
' InserisciSostanza asks GetCode for MAX(SostId) + 1 before it builds its INSERT, so the id is
' supplied by this class rather than generated by the table. EliminaSostanza first counts the
' Materie_Prime rows that point at the substance, and it deletes only when there are none and the
' user confirms. The write methods show errors in a message box and report failure through their
' return value instead of throwing.
Imports System.Data.OleDb

Public Class Sostanza

    '----------------------------------------------------------------\
    ' DICHIARAZIONE DELLE VARIABILI MEMBRO DELLA CLASSE             '|
    '----------------------------------------------------------------/
    Inherits Master

    ''' <summary>
    ''' The integer fields start at -1 and keep that value when an object is built by hand and never
    ''' set, or when CaricaSostanza meets a NULL column.
    ''' </summary>
    Private cod As Integer = -1
    Private codGru As Integer = -1
    Private type As Integer = -1
    ''' <summary>
    ''' The text fields start as empty strings rather than Nothing, and CaricaSostanza leaves them
    ''' empty for NULL columns.
    ''' </summary>
    Private name As String = ""
    Private descr As String = ""
    Private misPrev As String = ""
    ''' <summary>
    ''' InserisciSostanza writes these defaults of 3 and 1 whenever the caller does not set the two
    ''' properties, and they survive loading when the matching columns are NULL.
    ''' </summary>
    Private codGruMP As Integer = 3
    Private codSottoGruMP As Integer = 1

    '-----------------------------------------------------------------\
    ' METODI GET E SET PER VARIABILI MEMBRO: PROPRIETA' DELLA CLASSE '|
    '-----------------------------------------------------------------/
    Public Property Codice As Integer
        Get
            Return Me.cod
        End Get
        Set(ByVal value As Integer)
            Me.cod = value
        End Set
    End Property

    Public Property Nome As String
        Get
            Return Me.name
        End Get
        Set(ByVal value As String)
            Me.name = value
        End Set
    End Property

    Public Property Descrizione As String
        Get
            Return Me.descr
        End Get
        Set(ByVal value As String)
            Me.descr = value
        End Set
    End Property

    Public Property CodiceGruppo As Integer
        Get
            Return Me.codGru
        End Get
        Set(ByVal value As Integer)
            Me.codGru = value
        End Set
    End Property

    Public Property Tipologia As Integer
        Get
            Return Me.type
        End Get
        Set(ByVal value As Integer)
            Me.type = value
        End Set
    End Property

    Public Property MisurePreventive As String
        Get
            Return Me.misPrev
        End Get
        Set(ByVal value As String)
            Me.misPrev = value
        End Set
    End Property

    Public Property CodiceGruppoMateriePrime As Integer
        Get
            Return Me.codGruMP
        End Get
        Set(ByVal value As Integer)
            Me.codGruMP = value
        End Set
    End Property

    Public Property CodiceSottoGruppoMateriePrime As Integer
        Get
            Return Me.codSottoGruMP
        End Get
        Set(ByVal value As Integer)
            Me.codSottoGruMP = value
        End Set
    End Property

    '----------------------------------------------------------------\
    ' DEFINIZIONE DEI METODI DELLA CLASSE: NECESSARI O OPZIONALI    '|
    '----------------------------------------------------------------/
    Public Shared Function NumeroSostanze(ByRef dbCon As OleDbConnection) As Integer
        ' COUNT(*) yields a single row, so the loop body runs once; the DBNull guard keeps the 0
        ' default if that value came back NULL.
        Dim num As Integer = 0
        Dim query As String = "SELECT COUNT(*) FROM Sostanze"

        Dim command As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read()
            If Not reader.IsDBNull(0) Then
                num = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        command.Dispose()

        Return num
    End Function

    '*********************************************************************\
    ' Funzione che carica tutte le sostanze associate ad un determinato  *
    ' gruppo di appartenenza.                                             *
    ' In ingresso richiede l'id del gruppo e la connessione dbCon.        *
    ' Restituisce un oggetto rappresentante un elenco di sostanze.        *
    '*********************************************************************/
    Public Shared Function ListaSostanze(ByVal codGru As Integer, ByRef dbCon As OleDbConnection) As List(Of Sostanza)
        ' An empty list, not Nothing, is returned when no substance belongs to the group.
        Dim retSost As New List(Of Sostanza)

        ' codGru is an Integer, so the concatenation always produces a numeric literal; for
        ' example, 7 gives WHERE SostGruSostId = 7.
        Dim query As String = "SELECT * FROM Sostanze WHERE SostGruSostId = " & codGru
        Dim command As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read()
            retSost.Add(CaricaSostanza(reader))
        End While
        reader.Close()
        command.Dispose()

        Return retSost
    End Function

    Public Shared Function DettaglioSostanza(ByVal codSost As Integer, ByRef dbCon As OleDbConnection) As Sostanza
        ' This stays Nothing when no row has this SostId, so callers must test for Nothing. If
        ' several rows matched, each pass would overwrite it and the last one read would win.
        Dim retSostanza As Sostanza = Nothing

        Dim query As String = "SELECT * FROM Sostanze WHERE SostId = " & codSost
        Dim command As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read()
            retSostanza = CaricaSostanza(reader)
        End While
        reader.Close()
        command.Dispose()

        Return retSostanza
    End Function

    ''' <summary>
    ''' Builds one Sostanza from the reader's current row by column name; the caller has already
    ''' called Read and keeps ownership of the reader. A NULL column is skipped, so its field keeps
    ''' the default: for example, a NULL SostGruMaprCod leaves CodiceGruppoMateriePrime at 3.
    ''' Non-null values reach the properties through implicit conversion to each property's type.
    ''' </summary>
    Private Shared Function CaricaSostanza(ByVal reader As OleDbDataReader) As Sostanza
        Dim sostanza As New Sostanza

        With reader
            If Not reader("SostId") Is DBNull.Value Then
                sostanza.Codice = reader("SostId")
            End If

            If Not reader("SostGruSostId") Is DBNull.Value Then
                sostanza.CodiceGruppo = reader("SostGruSostId")
            End If

            If Not reader("SostTipo") Is DBNull.Value Then
                sostanza.Tipologia = reader("SostTipo")
            End If

            If Not reader("SostNome") Is DBNull.Value Then
                sostanza.Nome = reader("SostNome")
            End If

            If Not reader("SostDescr") Is DBNull.Value Then
                sostanza.Descrizione = reader("SostDescr")
            End If

            If Not reader("SostMisPrev") Is DBNull.Value Then
                sostanza.MisurePreventive = reader("SostMisPrev")
            End If

            If Not reader("SostGruMaprCod") Is DBNull.Value Then
                sostanza.CodiceGruppoMateriePrime = reader("SostGruMaprCod")
            End If

            If Not reader("SostSgruMaprCodGru") Is DBNull.Value Then
                sostanza.CodiceSottoGruppoMateriePrime = reader("SostSgruMaprCodGru")
            End If

        End With

        Return sostanza
    End Function

    '****************************************************************************\
    ' Funzione che permette di inserire una nuova sostanza.
    ' Riceve come parametri la sostanza e la connessione al database (dbCon).
    ' Restituisce l'id della sostanza inserita, se l'inserimento è andato
    ' a buon fine, altrimenti restituisce -1.
    '****************************************************************************/
    Public Shared Function InserisciSostanza(ByRef sost As Sostanza, ByRef dbCon As OleDbConnection) As Integer
        CheckPenDrive()

        ' The id is computed before the INSERT: with MAX(SostId) = 41 the new row gets 42, and an
        ' empty table gives 1. That id is returned only if the INSERT succeeds.
        Dim retCode As Integer = GetCode(dbCon)
        Dim query As String = ""
        With sost
            ' The numeric fields are concatenated as literals, while the three text fields go
            ' through ? placeholders. OleDb binds ? by position, not by the @ names, so the
            ' AddWithValue calls below must stay in the order SostNome, SostDescr, SostMisPrev
            ' used in the column list.
            query = "INSERT INTO Sostanze(SostId, SostGruSostId, SostTipo, SostNome, SostDescr, SostMisPrev, SostGruMaprCod, SostSgruMaprCodGru) " & _
                    "VALUES(" & retCode & "," & .CodiceGruppo & ", " & .Tipologia & ",?,?,?," & .CodiceGruppoMateriePrime & "," & .CodiceSottoGruppoMateriePrime & ")"
        End With

        Dim command As New OleDbCommand(query, dbCon)
        ' If(x, "") sends an empty string instead of Nothing for an unset text property.
        command.Parameters.AddWithValue("@SostNome", If(sost.Nome, ""))
        command.Parameters.AddWithValue("@SostDescr", If(sost.Descrizione, ""))
        command.Parameters.AddWithValue("@SostMisPrev", If(sost.MisurePreventive, ""))
        ' On any failure the exception text is shown and -1 is returned. sost.Codice is not
        ' updated here, so the caller must take the new id from the return value.
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            retCode = -1
        End Try
        command.Dispose()

        Return retCode
    End Function

    '******************************************************************\
    ' Funzione che permette di modificare una sostanza.
    ' Riceve come parametro la sostanza modificata e la connessione al 
    ' Database (dbCon).
    ' Restituisce vero se la modifica è andata a buon fine, falso altrimenti.
    '******************************************************************/
    Public Shared Function ModificaSostanza(ByVal sost As Sostanza, ByRef dbCon As OleDbConnection) As Boolean
        CheckPenDrive()

        Dim ret As Boolean = False
        Dim query As String = ""
        With sost
            ' Only the name, description, preventive measures and group are written; Tipologia and
            ' the two raw-material codes keep their stored values. The row is chosen by .Codice,
            ' so an object still holding -1 matches no row.
            query = "UPDATE Sostanze SET SostNome = ?, SostDescr = ?, SostMisPrev = ?, SostGruSostId = " & .CodiceGruppo & " WHERE SostId = " & .Codice
        End With

        Dim command As New OleDbCommand(query, dbCon)
        ' These are added in the order of the three ? in the SET clause, because OleDb binds
        ' positionally.
        command.Parameters.AddWithValue("@SostNome", If(sost.Nome, ""))
        command.Parameters.AddWithValue("@SostDescr", If(sost.Descrizione, ""))
        command.Parameters.AddWithValue("@SostMisPrev", If(sost.MisurePreventive, ""))
        ' True means only that the statement ran without an exception. The affected-row count from
        ' ExecuteNonQuery is not checked, so a Codice that matches no row still returns True.
        Try
            command.ExecuteNonQuery()
            ret = True
        Catch ex As Exception
            MsgBox(ex.Message)
            ret = False
        End Try
        command.Dispose()

        Return ret
    End Function

    '*****************************************************************\
    ' Funzione che permette di eliminare una sostanza.
    ' Riceve come parametro l'id della sostanza e la connessione al
    ' Database (dbCon).
    ' Restituisce vero se l'eliminazione è andata a buon fine,
    ' falso altrimenti.
    '*****************************************************************/
    Public Shared Function EliminaSostanza(ByVal codSost As Integer, ByRef dbCon As OleDbConnection) As Boolean
        ' This stays False when related rows exist, when the user answers No, or when the DELETE
        ' fails.
        Dim ret As Boolean = False
        Dim query As String = ""

        Dim count As Integer = 0

        ' Any Materie_Prime row that references this substance through MaprSostId blocks the
        ' deletion.
        query = "SELECT COUNT(MaprId) FROM Materie_Prime WHERE MaprSostId = " & codSost
        Dim commandMP As New OleDbCommand(query, dbCon)
        Dim readerMP As OleDbDataReader = commandMP.ExecuteReader()
        While readerMP.Read()
            If Not readerMP.IsDBNull(0) Then
                count = readerMP.GetInt32(0)
            End If
        End While
        readerMP.Close()

        If count = 0 Then
            ' DefaultButton2 makes No the preselected answer, so pressing Enter does not delete.
            Dim resp As Integer = MsgBox("Eliminare la sostanza?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If resp = MsgBoxResult.Yes Then
                query = "DELETE FROM Sostanze WHERE SostId = " & codSost
                Dim command As New OleDbCommand(query, dbCon)
                Try
                    command.ExecuteNonQuery()
                    ret = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    ret = False
                End Try
                command.Dispose()
            End If
        Else
            ' The message tells how many Materie_Prime rows must be removed or changed first; for
            ' example, 3 references add "- N° 3 importazioni ..." to the text.
            Dim messaggio As String = "Impossibile eliminare la sostanza! " & vbCr & vbCr & _
                                      "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            If count > 0 Then
                messaggio = messaggio & "- N° " & count & " importazioni come materiale/sostanza nelle aziende" & vbCr
            End If
            MsgBox(messaggio, MsgBoxStyle.Exclamation)
        End If

        Return ret
    End Function

    '*************************************************************\
    ' Funzione che restituisce il primo id disponibile per la 
    ' sostanza
    '*************************************************************/
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        ' MAX over an empty table returns NULL, which the guard turns into 0, so the first id is
        ' 1. This value is read by a query separate from the INSERT that uses it.
        Dim code As Integer = 0
        Dim query As String = "SELECT MAX(SostId) FROM Sostanze"
        Dim command As New OleDbCommand(query, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read()
            If Not reader.IsDBNull(0) Then
                code = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        command.Dispose()

        Return code + 1
    End Function


End Class

' Reads and maintains rows of Documenti_Sottogruppi, where a subgroup is identified by a string
' group code plus a string subgroup code and carries a description. The shared query strings are
' prefixes ending at WHERE; each method appends its own conditions with ? placeholders, fills them
' in order, runs the command and turns rows into objects through CaricaSottoGruppo. Inserts and
' updates first pass through ValidaSottoGruppo. On insert it rejects a code or description already
' used in the same group, and in both cases it requires a non-empty code and description. Deletion
' is refused while Documenti rows carry the subgroup code, and otherwise needs the user's
' confirmation.
Imports System.Data.OleDb

Public Class SottoGruppoDocumenti

    '----------------------------------------------------------------\
    ' DICHIARAZIONE DELLE VARIABILI MEMBRO DELLA CLASSE             '|
    '----------------------------------------------------------------/
    Private Shared queryNumeroSottoGruppo As String = "SELECT Count(*) FROM Documenti_Sottogruppi"
    ''' <summary>
    ''' These prefixes end in WHERE, and callers append conditions such as " SgruGruCod = ? AND
    ''' SgruCod = ?", so editing a prefix changes every query built on it.
    ''' </summary>
    Private Shared queryEsisteSottoGruppo As String = "SELECT Count(*) FROM Documenti_Sottogruppi WHERE "
    Private Shared queryEsisteDescrizione As String = "SELECT Count(*) FROM Documenti_Sottogruppi WHERE "
    Private Shared queryDettaglioSottoGruppo As String = "SELECT * FROM Documenti_Sottogruppi WHERE "
    Private Shared querySottoGruppo As String = "SELECT * FROM Documenti_Sottogruppi WHERE "
    Private Shared queryEliminaSottoGruppo As String = "DELETE FROM Documenti_Sottogruppi WHERE "
    ''' <summary>
    ''' This filters on the subgroup code alone; the group code takes no part in this count.
    ''' </summary>
    Private Shared queryNumDocumenti As String = "SELECT Count(*) FROM Documenti WHERE DocuSGruCod = ?"

    ''' <summary>
    ''' All three fields start as empty strings, so the Length checks in ValidaSottoGruppo work on a
    ''' freshly built object; a property set to Nothing would make those checks throw.
    ''' </summary>
    Private GruCod As String = ""
    Private cod As String = ""
    Private descr As String = ""

    '-----------------------------------------------------------------\
    ' METODI GET E SET PER VARIABILI MEMBRO: PROPRIETA' DELLA CLASSE '|
    '-----------------------------------------------------------------/
    Public Property CodiceGruppo() As String
        Get
            Return Me.GruCod
        End Get
        Set(ByVal value As String)
            Me.GruCod = value
        End Set
    End Property

    Public Property Codice() As String
        Get
            Return Me.cod
        End Get
        Set(ByVal value As String)
            Me.cod = value
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return Me.descr
        End Get
        Set(ByVal value As String)
            Me.descr = value
        End Set
    End Property

    '----------------------------------------------------------------\
    ' DEFINIZIONE DEI METODI DELLA CLASSE: NECESSARI O OPZIONALI    '|
    '----------------------------------------------------------------/
    Public Shared Function NumeroSottoGruppi(ByRef dbCon As OleDbConnection) As Integer
        ' COUNT(*) returns exactly one non-null row, so GetInt32 is read without a DBNull check.
        Dim num As Integer = 0

        Dim command As New OleDbCommand(queryNumeroSottoGruppo, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read()
            num = reader.GetInt32(0)
        End While
        reader.Close()
        command.Dispose()

        Return num
    End Function

    Public Shared Function EsisteSottoGruppo(ByVal codGru As String, ByVal codSottoGru As String, ByRef dbCon As OleDbConnection) As Boolean
        Dim count As Integer
        Dim ret As Boolean

        ' OleDb ignores the @ names and binds by position, so the group code must be added before
        ' the subgroup code to match the two ? in that order. Nothing arguments are sent as empty
        ' strings.
        Dim command As New OleDbCommand(queryEsisteSottoGruppo & " SgruGruCod = ? AND SgruCod = ?", dbCon)
        command.Parameters.AddWithValue("@SgruGruCod", If(codGru, ""))
        command.Parameters.AddWithValue("@SgruCod", If(codSottoGru, ""))
        Dim reader As OleDbDataReader = command.ExecuteReader()
        count = 0
        While reader.Read()
            count = reader.GetInt32(0)
        End While
        reader.Close()
        command.Dispose()

        ' Any count above zero reports that the subgroup exists, including when the table already
        ' holds duplicates.
        If count = 0 Then
            ret = False
        Else
            ret = True
        End If

        Return ret
    End Function

    Public Shared Function EsisteDescrizione(ByVal codGru As String, ByVal descriz As String, ByRef dbcon As OleDbConnection) As Boolean
        Dim count As Integer
        Dim ret As Boolean

        ' The description is looked up only within the given group, so the same text under another
        ' group is not found.
        Dim command As New OleDbCommand(queryEsisteDescrizione & " SgruGruCod = ? AND SgruDes = ?", dbcon)
        command.Parameters.AddWithValue("@SgruGruCod", If(codGru, ""))
        command.Parameters.AddWithValue("@SgruDes", If(descriz, ""))
        Dim reader As OleDbDataReader = command.ExecuteReader()
        count = 0
        While reader.Read()
            count = reader.GetInt32(0)
        End While
        reader.Close()
        command.Dispose()

        If count = 0 Then
            ret = False
        Else
            ret = True
        End If

        Return ret
    End Function

    '*********************************************************************\
    ' Funzione che carica tutti i sottogruppi all'interno di un determinato
    ' gruppo.
    ' In ingresso richiede l'id del gruppo e la connessione dbCon.
    ' Restituisce un oggetto rappresentante un elenco di sottogruppi.
    '*********************************************************************/
    Public Shared Function ListaSottoGruppi(ByVal codGru As String, ByRef dbCon As OleDbConnection) As List(Of SottoGruppoDocumenti)
        ' An empty list is returned when the group has no subgroups.
        Dim retSoP As New List(Of SottoGruppoDocumenti)

        Dim command As New OleDbCommand(querySottoGruppo & " SgruGruCod = ?", dbCon)
        command.Parameters.AddWithValue("@SgruGruCod", If(codGru, ""))
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read()
            retSoP.Add(CaricaSottoGruppo(reader))
        End While
        reader.Close()
        command.Dispose()

        Return retSoP
    End Function

    '*****************************************************************\
    ' Funzione che carica tutti i sottogruppi in base ad una ricerca.
    ' Restituisce un oggetto rappresentante un elenco di sottogruppi.
    '*****************************************************************/
    Public Shared Function CercaSottoGruppi(ByVal searchQuery As String, ByRef dbCon As OleDbConnection) As List(Of SottoGruppoDocumenti)
        Dim retSoP As New List(Of SottoGruppoDocumenti)

        ' searchQuery runs as given, so it must be a complete SELECT whose rows contain
        ' SgruGruCod, SgruCod and SgruDes, the columns CaricaSottoGruppo reads by name.
        Dim command As New OleDbCommand(searchQuery, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()
        While reader.Read()
            retSoP.Add(CaricaSottoGruppo(reader))
        End While
        reader.Close()
        command.Dispose()

        Return retSoP
    End Function

    '—————————————————————————————————————————————————————————————————\
    ' Restituisce un oggetto sottogruppo in base al codice del gruppo
    ' ed al codice del sottogruppo
    '—————————————————————————————————————————————————————————————————/
    Public Shared Function DettaglioSottoGruppo(ByVal codGruppo As String, _
                                                ByVal codSottoGruppo As String, _
                                                ByRef dbCon As OleDbConnection) As SottoGruppoDocumenti
        ' This starts as an empty object rather than Nothing, so a missing subgroup comes back
        ' with Codice, CodiceGruppo and Descrizione all empty. Callers detect "not found" from
        ' those empty values, not from Nothing.
        Dim retSottoGruppo As New SottoGruppoDocumenti

        Dim command As New OleDbCommand(queryDettaglioSottoGruppo & " SgruGruCod = ?" & _
                                        " AND SgruCod = ?", dbCon)
        command.Parameters.AddWithValue("@SgruGruCod", If(codGruppo, ""))
        command.Parameters.AddWithValue("@SgruCod", If(codSottoGruppo, ""))
        Dim reader As OleDbDataReader = command.ExecuteReader()
        ' If more than one row matched, each pass replaces the previous object and the last row
        ' wins.
        While reader.Read()
            retSottoGruppo = CaricaSottoGruppo(reader)
        End While
        reader.Close()
        command.Dispose()

        Return retSottoGruppo
    End Function

    '—————————————————————————————————————————————————————————————————\
    ' Funzione che prelevati i dati dal database crea un oggetto
    ' SottoGruppoDocumenti.
    ' Richiede in ingresso il reader per accedere ai dati.
    '—————————————————————————————————————————————————————————————————/
    Private Shared Function CaricaSottoGruppo(ByVal reader As OleDbDataReader) As SottoGruppoDocumenti
        ' Reads the reader's current row, which the caller has already advanced. NULL columns are
        ' skipped, leaving the empty-string defaults in place.
        Dim sottogruppo As New SottoGruppoDocumenti

        With reader
            If Not reader("SgruGruCod") Is DBNull.Value Then
                sottogruppo.CodiceGruppo = reader("SgruGruCod")
            End If

            If Not reader("SgruCod") Is DBNull.Value Then
                sottogruppo.Codice = reader("SgruCod")
            End If

            If Not reader("SgruDes") Is DBNull.Value Then
                sottogruppo.Descrizione = reader("SgruDes")
            End If

        End With

        Return sottogruppo
    End Function

    '********************************************************\
    ' Funzione che permette di validare il sottogruppo
    '********************************************************/
    Private Shared Function ValidaSottoGruppo(ByRef sottogruppo As SottoGruppoDocumenti, _
                                                 ByVal inserimento As Boolean, _
                                                 ByRef dbCon As OleDbConnection) As Boolean
        ' On insert the two duplicate checks run first; each shows its own message and returns
        ' False through Exit Function, and the emptiness checks come only after. On update
        ' (inserimento False) neither duplicate check runs, so an edited description may equal
        ' that of another subgroup in the same group.
        Dim ret As Boolean = False

        If inserimento Then
            ' For example, inserting code "A1" into group "G" when ("G","A1") already exists stops
            ' here with a warning, before the description is examined.
            If EsisteSottoGruppo(sottogruppo.CodiceGruppo, sottogruppo.Codice, dbCon) Then
                MsgBox("Esiste già un SottoGruppo Documenti con lo stesso codice nel gruppo di appartenenza!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
            If EsisteDescrizione(sottogruppo.CodiceGruppo, sottogruppo.Descrizione, dbCon) Then
                MsgBox("Esiste già un SottoGruppo Documenti con la stessa descrizione nel gruppo di appartenenza!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If

        ' The code is checked before the description, so only the first missing value is reported.
        ' Both properties must be non-Nothing here, otherwise Length throws.
        If sottogruppo.Codice.Length = 0 Then
            MsgBox("Inserisci un codice per il SottoGruppo Documenti!", MsgBoxStyle.Exclamation)
        ElseIf sottogruppo.Descrizione.Length = 0 Then
            MsgBox("Inserisci una descrizione per il SottoGruppo Documenti!", MsgBoxStyle.Exclamation)
        Else
            ret = True
        End If

        Return ret
    End Function

    '*****************************************************************\
    ' Funzione che permette di inserire un sottogruppo.
    ' Riceve come parametro il sottogruppo da inserire e la connessione 
    ' al Database (dbCon).
    ' Restituisce vero se l'inserimento è andato a buon fine, falso
    ' altrimenti.
    '*****************************************************************/
    Public Shared Function InserisciSottoGruppo(ByRef sottogruppo As SottoGruppoDocumenti, _
                                                ByRef dbCon As OleDbConnection) As Boolean
        Dim ret As Boolean = False

        ' Nothing reaches the database unless validation passes, and by then the user has already
        ' seen any validation message.
        If ValidaSottoGruppo(sottogruppo, True, dbCon) Then     ' SI - il sottogruppo è valido
            Dim query As String = ""
            With sottogruppo
                ' With no column list, the three values fill the table's columns in their defined
                ' order, so the parameters below must follow that order: group code, subgroup
                ' code, description.
                query = "INSERT INTO Documenti_Sottogruppi VALUES (?,?,?)"
            End With

            Dim command As New OleDbCommand(query, dbCon)
            command.Parameters.AddWithValue("@SgruGruCod", If(sottogruppo.CodiceGruppo, ""))
            command.Parameters.AddWithValue("@SgruCod", If(sottogruppo.Codice, ""))
            command.Parameters.AddWithValue("@SgruDes", If(sottogruppo.Descrizione, ""))
            ' A failure shows a fixed message without the exception text and leaves ret False.
            Try
                command.ExecuteNonQuery()
                ret = True
            Catch ex As Exception
                MsgBox("Problemi con l'inserimento di un nuovo SottoGruppo Documenti!", MsgBoxStyle.Critical)
            End Try

            command.Dispose()
        End If

        Return ret
    End Function

    '********************************************************************\
    ' Funzione che permette di modificare un sottogruppo.
    ' Riceve come parametro il sottogruppo da modificare e la connessione
    ' al Database (dbCon).
    ' Restituisce vero se la modifica è andata a buon fine, falso
    ' altrimenti.
    '********************************************************************/
    Public Shared Function ModificaSottoGruppo(ByRef sottogruppo As SottoGruppoDocumenti, _
                                               ByRef dbCon As OleDbConnection) As Boolean
        Dim ret As Boolean = False

        ' In update mode, validation only checks that the code and description are non-empty.
        If ValidaSottoGruppo(sottogruppo, False, dbCon) Then        ' SI - il sottogruppo è valido
            Dim query As String = ""
            With sottogruppo
                ' Only the description changes. The group and subgroup codes serve as the key, so
                ' this method cannot alter them.
                query = "UPDATE Documenti_Sottogruppi SET SgruDes = ? WHERE SgruGruCod = ? AND SgruCod = ?"
            End With

            Dim command As New OleDbCommand(query, dbCon)
            ' These are added in the order the ? appear in the statement: the SET value first,
            ' then the two WHERE values.
            command.Parameters.AddWithValue("@SgruDes", If(sottogruppo.Descrizione, ""))
            command.Parameters.AddWithValue("@SgruGruCod", If(sottogruppo.CodiceGruppo, ""))
            command.Parameters.AddWithValue("@SgruCod", If(sottogruppo.Codice, ""))
            Try
                command.ExecuteNonQuery()
                ret = True
            Catch ex As Exception
                MsgBox("Problemi con la modifica del SottoGruppo Documenti!", MsgBoxStyle.Critical)
            End Try

            command.Dispose()
        End If

        Return ret
    End Function

    '**************************************************************************\
    ' Funzione che permette di eliminare un sottogruppo
    ' Riceve come parametri l'id del gruppo e del sottogruppo da eliminare e 
    ' la connessione al Database.
    ' Restituisce vero se l'eliminazione è andata a buon fine, falso
    ' altrimenti.
    ' E' richiesta all'utente la conferma dell'azione.
    '**************************************************************************/
    Public Shared Function EliminaSottoGruppo(ByVal codGru As String, ByVal codSottoGru As String, ByRef dbCon As OleDbConnection) As Boolean
        Dim ret As Boolean = False

        Dim count As Integer = 0
        ' This counts Documenti rows whose DocuSGruCod equals codSottoGru; a non-zero count blocks
        ' the deletion.
        Dim commandDoc As New OleDbCommand(queryNumDocumenti, dbCon)
        commandDoc.Parameters.AddWithValue("@DocuSGruCod", If(codSottoGru, ""))
        Dim readerDoc As OleDbDataReader = commandDoc.ExecuteReader()
        While readerDoc.Read()
            count = readerDoc.GetInt32(0)
        End While
        readerDoc.Close()

        ' The confirmation dialog preselects No (DefaultButton2), and ret stays False if the user
        ' declines.
        If count = 0 Then
            Dim resp As Integer = MsgBox("Eliminare il SottoGruppo Documenti?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If resp = MsgBoxResult.Yes Then
                ' Both key parts are used, so a subgroup code shared by several groups is deleted
                ' only within codGru.
                Dim command As New OleDbCommand(queryEliminaSottoGruppo & " SgruGruCod = ? AND SgruCod = ?", dbCon)
                command.Parameters.AddWithValue("@SgruGruCod", If(codGru, ""))
                command.Parameters.AddWithValue("@SgruCod", If(codSottoGru, ""))
                Try
                    command.ExecuteNonQuery()
                    ret = True
                Catch ex As Exception
                    MsgBox("Problemi con l'eliminazione del SottoGruppo Documenti!", MsgBoxStyle.Critical)
                End Try

                command.Dispose()
            End If
        Else
            ' The message tells the user how many documents still belong to the subgroup; for
            ' example, 5 gives "- N° 5 Documenti appartenenti al sottogruppo".
            Dim messaggio As String = "Impossibile eliminare il SottoGruppo Documenti! " & vbCr & vbCr & _
                                      "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr

            If count > 0 Then
                messaggio = messaggio & "- N° " & count & " Documenti appartenenti al sottogruppo" & vbCr
            End If

            MsgBox(messaggio, MsgBoxStyle.Exclamation)
        End If

        Return ret
    End Function

End Class

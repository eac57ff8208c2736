' Keeps the groups of the Documenti_Gruppi table, keyed by a text code and carrying a description.
' Shared functions count, read, validate, insert, update and delete rows over an open OLE DB
' connection, and every read maps rows through CaricaGruppo. Inserts and updates go through
' ValidaGruppo first, which shows a message box and stops at the first rule that fails. Deletion
' first counts rows in Documenti and Documenti_Sottogruppi that reference the code, and refuses
' while any exist. Statements use ? placeholders, which OLE DB binds by position, so parameters
' must be added in placeholder order.
Imports System.Data.OleDb

Public Class GruppoDocumenti
    Inherits Master

    ''' <summary>
    ''' Both fields start empty, so a new or partly loaded group still has strings for the Length
    ''' checks in ValidaGruppo.
    ''' </summary>
    Private cod As String = ""
    Private descr As String = ""

    ''' <summary>
    ''' Each ? is a positional OLE DB placeholder. The @ names given to AddWithValue are only labels
    ''' and do not affect binding.
    ''' </summary>
    Private Shared queryNumeroGruppi As String = "SELECT Count(*) FROM Documenti_Gruppi"
    Private Shared queryEsisteGruppo As String = "SELECT Count(*) FROM Documenti_Gruppi WHERE GruCod = ?"
    Private Shared queryEsisteDescrizione As String = "SELECT Count(*) FROM Documenti_Gruppi WHERE GruDes = ?"
    Private Shared queryDettaglioGruppo As String = "SELECT * FROM Documenti_Gruppi WHERE GruCod = ?"
    Private Shared queryGruppi As String = "SELECT * FROM Documenti_Gruppi"
    Private Shared queryEliminaGruppo As String = "DELETE FROM Documenti_Gruppi WHERE GruCod = ?"
    Private Shared queryNumDocumenti As String = "SELECT Count(*) FROM Documenti WHERE DocuGruCod = ?"
    Private Shared queryNumSottoGruppo As String = "SELECT Count(*) FROM Documenti_Sottogruppi WHERE SgruGruCod = ?"

    Property Codice() As String
        Get
            Return cod
        End Get
        Set(ByVal value As String)
            cod = value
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

    ''' <summary>
    ''' Count(*) yields a single row, and the loop keeps its value. If nothing is read, 0 is
    ''' returned.
    ''' </summary>
    Public Shared Function NumeroGruppi(ByRef dbCon As OleDbConnection) As Integer
        Dim num As Integer = 0
        Dim dbCmd As New OleDbCommand(GruppoDocumenti.queryNumeroGruppi, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            num = reader.GetInt32(0)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return num
    End Function

    Public Shared Function EsisteGruppo(ByVal codGru As String, ByRef dbCon As OleDbConnection) As Boolean
        Dim dbCmd As New OleDbCommand(GruppoDocumenti.queryEsisteGruppo, dbCon)
        ' A Nothing code is sent as an empty string so the parameter always has a value. Any count
        ' above zero gives True; for example, 2 rows with the same code give True.
        dbCmd.Parameters.AddWithValue("@GruCod", If(codGru, ""))
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        Dim num As Integer = 0
        While reader.Read()
            num = reader.GetInt32(0)
        End While
        reader.Close()
        dbCmd.Dispose()
        If num = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Shared Function EsisteDescrizione(ByVal descriz As String, ByRef dbcon As OleDbConnection) As Boolean
        Dim dbCmd As New OleDbCommand(GruppoDocumenti.queryEsisteDescrizione, dbcon)
        dbCmd.Parameters.AddWithValue("@GruDes", If(descriz, ""))
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        Dim num As Integer = 0
        While reader.Read()
            num = reader.GetInt32(0)
        End While
        reader.Close()
        dbCmd.Dispose()
        If num = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Shared Function ListaGruppi(ByRef dbCon As OleDbConnection) As List(Of GruppoDocumenti)
        Dim lista As New List(Of GruppoDocumenti)
        Dim dbCmd As New OleDbCommand(GruppoDocumenti.queryGruppi, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            lista.Add(GruppoDocumenti.CaricaGruppo(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return lista
    End Function

    ''' <summary>
    ''' Runs the given SQL text as it stands. Its rows must include the GruCod and GruDes columns,
    ''' because CaricaGruppo reads them by name.
    ''' </summary>
    Public Shared Function CercaGruppi(ByVal searchQuery As String, ByRef dbCon As OleDbConnection) As List(Of GruppoDocumenti)
        Dim lista As New List(Of GruppoDocumenti)
        Dim dbCmd As New OleDbCommand(searchQuery, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            lista.Add(GruppoDocumenti.CaricaGruppo(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return lista
    End Function

    ''' <summary>
    ''' Unlike the Dettaglio functions of the other group classes, a missing code yields an empty
    ''' new group (a Codice of length zero) rather than Nothing. If several rows matched, the last
    ''' one read would be returned.
    ''' </summary>
    Public Shared Function DettaglioGruppo(ByVal codGruppo As String, ByRef dbCon As OleDbConnection) As GruppoDocumenti
        Dim gruppo As New GruppoDocumenti
        Dim dbCmd As New OleDbCommand(GruppoDocumenti.queryDettaglioGruppo, dbCon)
        dbCmd.Parameters.AddWithValue("@GruCod", If(codGruppo, ""))
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            gruppo = GruppoDocumenti.CaricaGruppo(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return gruppo
    End Function

    Private Shared Function CaricaGruppo(ByVal reader As OleDbDataReader) As GruppoDocumenti
        Dim gDocu As New GruppoDocumenti
        With reader
            ' A NULL column keeps the empty-string default.
            If reader("GruCod") IsNot DBNull.Value Then gDocu.Codice = reader("GruCod")
            If reader("GruDes") IsNot DBNull.Value Then gDocu.Descrizione = reader("GruDes")
        End With
        Return gDocu
    End Function

    ''' <summary>
    ''' Shows a message and returns False at the first failing rule, checked in this order. On
    ''' insert, a code already present, then a description already present. Then, for both insert
    ''' and edit, an empty code and then an empty description. Edits skip both uniqueness checks, so
    ''' only the emptiness rules apply to them.
    ''' </summary>
    Private Shared Function ValidaGruppo(ByRef gruppo As GruppoDocumenti, ByVal inserimento As Boolean, ByRef dbCon As OleDbConnection) As Boolean
        ValidaGruppo = False
        If inserimento = True Then
            ' The Then branch is empty, so the message is shown only when the lookup finds an
            ' existing row.
            If Not GruppoDocumenti.EsisteGruppo(gruppo.Codice, dbCon) = True Then
            Else
                MsgBox("Esiste già un Gruppo Documenti con lo stesso codice!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
            If Not GruppoDocumenti.EsisteDescrizione(gruppo.Descrizione, dbCon) = True Then
            Else
                MsgBox("Esiste già un Gruppo Documenti con la stessa descrizione!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If
        If gruppo.Codice.Length = 0 Then
            MsgBox("Inserisci un codice per il Gruppo Documenti!", MsgBoxStyle.Exclamation)
            Exit Function
        End If
        If gruppo.Descrizione.Length = 0 Then
            MsgBox("Inserisci una descrizione per il Gruppo Documenti!", MsgBoxStyle.Exclamation)
            Exit Function
        End If
        ValidaGruppo = True
    End Function

    Public Shared Function InserisciGruppo(ByRef gruppo As GruppoDocumenti, ByRef dbCon As OleDbConnection) As Boolean
        ' This is called before validation, so it runs even when the group is then rejected.
        CheckPenDrive()
        InserisciGruppo = False
        If GruppoDocumenti.ValidaGruppo(gruppo, True, dbCon) = True Then
            ' The VALUES list names no columns, so the table's columns are filled in their defined
            ' order: code first, then description.
            Dim stringaSql As String = "INSERT INTO Documenti_Gruppi VALUES (?, ?)"
            Dim dbCmd As New OleDbCommand(stringaSql, dbCon)
            dbCmd.Parameters.AddWithValue("@GruCod", gruppo.Codice)
            dbCmd.Parameters.AddWithValue("@GruDes", gruppo.Descrizione)
            ' Any failure of the statement is reported with a message and leaves the result False.
            Try
                dbCmd.ExecuteNonQuery()
                InserisciGruppo = True
            Catch ex As Exception
                MsgBox("Problemi con l'inserimento di un nuovo Gruppo Documenti!", MsgBoxStyle.Critical)
            End Try
            dbCmd.Dispose()
        End If
    End Function

    Public Shared Function ModificaGruppo(ByRef gruppo As GruppoDocumenti, ByRef dbCon As OleDbConnection) As Boolean
        CheckPenDrive()
        ModificaGruppo = False
        If GruppoDocumenti.ValidaGruppo(gruppo, False, dbCon) = True Then
            Dim stringaSql As String = "UPDATE Documenti_Gruppi SET GruDes = ? WHERE GruCod = ?"
            Dim dbCmd As New OleDbCommand(stringaSql, dbCon)
            ' The description is added before the code to match the order of the placeholders in
            ' SET and WHERE. Swapping these two lines would bind the code into GruDes.
            dbCmd.Parameters.AddWithValue("@GruDes", gruppo.Descrizione)
            dbCmd.Parameters.AddWithValue("@GruCod", gruppo.Codice)

            Try
                ' The result is True whenever the statement runs, including when no row has that
                ' code and nothing is updated.
                dbCmd.ExecuteNonQuery()
                ModificaGruppo = True
            Catch ex As Exception
                MsgBox("Problemi con la modifica del Gruppo Documenti!", MsgBoxStyle.Critical)
            End Try
            dbCmd.Dispose()
        End If
    End Function

    Public Shared Function EliminaGruppo(ByVal codGru As String, ByRef dbCon As OleDbConnection) As Boolean
        EliminaGruppo = False
        Dim numDocumenti As Integer = 0
        Dim numSottogruppi As Integer = 0
        Dim dbCmd As OleDbCommand

        'COUNT NUMERO DI DOCUMENTI APPARTENENTI AL GRUPPO DOCUMENTI
        dbCmd = New OleDbCommand(GruppoDocumenti.queryNumDocumenti, dbCon)
        dbCmd.Parameters.AddWithValue("@DocuGruCod", If(codGru, ""))
        Dim dbReader As OleDbDataReader = dbCmd.ExecuteReader()
        While dbReader.Read
            numDocumenti = dbReader.GetInt32(0)
        End While
        ' Each reader is closed before the next ExecuteReader, so only one reader is open on the
        ' connection at a time.
        dbReader.Close()

        'COUNT NUMERO DI SOTTOGRUPPI APPARTENENTI AL GRUPPO DOCUMENTI
        dbCmd = New OleDbCommand(GruppoDocumenti.queryNumSottoGruppo, dbCon)
        dbCmd.Parameters.AddWithValue("@SgruGruCod", If(codGru, ""))
        dbReader = dbCmd.ExecuteReader()
        While dbReader.Read
            numSottogruppi = dbReader.GetInt32(0)
        End While
        dbReader.Close()

        ' Deletion is offered only when both counts are zero. The second button, No, is the
        ' default, and declining returns False with no further message.
        If numDocumenti = 0 And numSottogruppi = 0 Then
            Dim messaggio As Integer = MsgBox("Eliminare il Gruppo Documenti?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If messaggio = DialogResult.Yes Then
                dbCmd = New OleDbCommand(GruppoDocumenti.queryEliminaGruppo, dbCon)
                dbCmd.Parameters.AddWithValue("@GruCod", If(codGru, ""))
                Try
                    dbCmd.ExecuteNonQuery()
                    EliminaGruppo = True
                Catch ex As Exception
                    MsgBox("Problemi con l'eliminazione del Gruppo Documenti!", MsgBoxStyle.Critical)
                End Try
                dbCmd.Dispose()
            End If
        Else
            Dim messaggioErrore As String = "Impossibile eliminare il Gruppo Documenti! " & Microsoft.VisualBasic.vbCr & Microsoft.VisualBasic.vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & Microsoft.VisualBasic.vbCr
            ' Only the dependent kinds that exist are listed. For example, 3 documents and 0
            ' subgroups produce a single line reading N° 3 Documenti.
            If numDocumenti > 0 Then messaggioErrore &= "- N° " & numDocumenti & " Documenti appartenenti al gruppo documenti" & Microsoft.VisualBasic.vbCr
            If numSottogruppi > 0 Then messaggioErrore &= "- N° " & numSottogruppi & " Sottogruppi appartenenti al gruppo documenti" & Microsoft.VisualBasic.vbCr
            MsgBox(messaggioErrore, MsgBoxStyle.Exclamation)
        End If
    End Function

End Class

''' <summary>
''' Handles the Nazioni table: each instance holds a code and a description, and the shared
''' functions count rows, test whether a description exists, list or fetch rows through
''' CaricaNazione, and insert, update or delete them. Insert and update call the inherited
''' CheckPenDrive, then ValidaNazione, which shows a message and refuses an empty description or, on
''' insert only, a description already present. Unlike the other table classes here, NazCod is
''' generated by the database and read back after the insert. Deletion asks the user for
''' confirmation and binds the code as a parameter.
''' </summary>
Public Class Nazione
    Inherits Master
    Private Shared queryNumeroNazioni As String = "SELECT Count(*) FROM Nazioni"
    Private Shared queryEsisteDescrizione As String = "SELECT Count(*) FROM Nazioni WHERE NazDescr = '"
    Private Shared queryDettaglioNazione As String = "SELECT * FROM Nazioni WHERE NazCod = "
    Private Shared queryNazioni As String = "SELECT * FROM Nazioni"
    Private Shared queryEliminaNazione As String = "DELETE FROM Nazioni WHERE NazCod = "

    ''' <summary>
    ''' Codice and Descrizione are auto-properties, so they start at 0 and Nothing rather than the
    ''' -1 and empty-string defaults used by the other classes.
    ''' </summary>
    Public Property Codice() As Integer

    Public Property Descrizione() As String

    Public Shared Function NumeroNazioni(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim resp As Integer = 0
        Dim command As New OleDb.OleDbCommand(queryNumeroNazioni, dbCon)
        Dim reader As OleDb.OleDbDataReader = command.ExecuteReader
        While (reader.Read())
            resp = reader.GetInt32(0)
        End While
        reader.Close()
        command.Dispose()
        Return resp
    End Function

    ''' <summary>
    ''' Single quotes in the description are doubled before it is compared for equality in SQL. Any
    ''' count above zero returns True, and a count of 0 returns False.
    ''' </summary>
    Public Shared Function EsisteDescrizione(descriz As String, ByRef dbcon As OleDb.OleDbConnection) As Boolean
        Dim response As Boolean
        Dim cmd As New OleDb.OleDbCommand(queryEsisteDescrizione & Replace(descriz, "'", "''") & "'", dbcon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim numNaz As Integer = 0
        While (reader.Read())
            numNaz = reader.GetInt32(0)
        End While
        reader.Close()
        cmd.Dispose()
        If (numNaz = 0) Then
            response = False
        Else
            response = True
        End If
        Return response
    End Function

    Public Shared Function ListaNazioni(ByRef dbCon As OleDb.OleDbConnection) As List(Of Nazione)
        Dim lisNazioni As New List(Of Nazione)
        Dim cmd As New OleDb.OleDbCommand(queryNazioni, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        While (reader.Read())
            lisNazioni.Add(CaricaNazione(reader))
        End While
        reader.Close()
        cmd.Dispose()
        Return lisNazioni
    End Function

    ''' <summary>
    ''' Returns a new Nazione with Codice 0 when no row matches, never Nothing.
    ''' </summary>
    Public Shared Function DettaglioNazione(codNazione As Integer, ByRef dbCon As OleDb.OleDbConnection) As Nazione
        Dim naz As New Nazione
        Dim cmd As New OleDb.OleDbCommand(queryDettaglioNazione & codNazione, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        While (reader.Read())
            naz = CaricaNazione(reader)
        End While
        reader.Close()
        cmd.Dispose()
        Return naz
    End Function

    Private Shared Function CaricaNazione(reader As OleDb.OleDbDataReader) As Nazione
        Dim naz As New Nazione
        With reader
            If (reader.Item("NazCod") IsNot DBNull.Value) Then
                naz.Codice = CInt(.Item("NazCod"))
            End If
            If (reader.Item("NazDescr") IsNot DBNull.Value) Then
                naz.Descrizione = CStr(.Item("NazDescr"))
            End If
        End With
        Return naz
    End Function

    ''' <summary>
    ''' The inserimento flag decides whether the duplicate check runs. ModificaNazione passes False,
    ''' so an update may give a description that another row already has.
    ''' </summary>
    Private Shared Function ValidaNazione(ByRef com As Nazione, inserimento As Boolean, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        If (inserimento = True AndAlso EsisteDescrizione(com.Descrizione, dbCon)) Then
            MsgBox("Esiste già un Nazione con la stessa descrizione!", MsgBoxStyle.Exclamation)
        Else
            If com.Descrizione.Length = 0 Then
                MsgBox("Inserisci una descrizione per il Nazione!", MsgBoxStyle.Exclamation)
            Else
                result = True
            End If
            Return result
        End If
    End Function

    Public Shared Function InserisciNazione(ByRef naz As Nazione, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        Dim result As Integer = -1
        If (ValidaNazione(naz, True, dbCon)) Then
            Dim query As String
            Dim cmd As OleDb.OleDbCommand
            With naz
                ' NazCod is left out of the column list, so the database generates it. The new
                ' code is then read as MAX(NazCod), which takes the highest code in the table to
                ' be the row just added.
                query = "INSERT INTO Nazioni (NazDescr) VALUES ('" & Replace(.Descrizione, "'", "''") & "')"
            End With
            cmd = New OleDb.OleDbCommand(query, dbCon)
            Try
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                Dim getIdQuery As String = "SELECT MAX(NazCod) FROM Nazioni"
                cmd = New OleDb.OleDbCommand(getIdQuery, dbCon)
                Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
                While reader.Read()
                    If Not reader.IsDBNull(0) Then
                        result = reader.GetInt32(0)
                    End If
                End While
                reader.Close()
            Catch ex As Exception
                ' Both the exception text and a fixed message are shown, and -1 is returned
                ' whether the INSERT or the read-back failed.
                result = -1
                MsgBox(ex.Message)
                MsgBox("Problemi con l'inserimento di una nuova nazione!", MsgBoxStyle.Critical)
            End Try
            cmd.Dispose()
        End If
        Return result
    End Function

    Public Shared Function ModificaNazione(ByRef naz As Nazione, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim result As Boolean = False
        If (ValidaNazione(naz, False, dbCon)) Then
            Dim query As String
            Dim cmd As OleDb.OleDbCommand
            With naz
                query = "UPDATE Nazioni SET NazDescr = '" & Replace(.Descrizione, "'", "''") & "' WHERE NazCod = " & .Codice
            End With
            cmd = New OleDb.OleDbCommand(query, dbCon)
            Try
                cmd.ExecuteNonQuery()
                result = True
            Catch ex As Exception
                MsgBox("Problemi con la modifica della nazione!", MsgBoxStyle.Critical)
            End Try
            cmd.Dispose()
        End If
        Return result
    End Function

    ''' <summary>
    ''' Asks for confirmation with No as the default button. If the user declines, it returns False
    ''' without touching the table.
    ''' </summary>
    Public Shared Function EliminaNazione(codNaz As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim response As Boolean = False
        Dim risConferma As Integer = MsgBox("Eliminare la nazione?", vbYesNo + vbQuestion + vbDefaultButton2, "Richiesta Conferma")
        If (risConferma = vbYes) Then
            ' The code is bound as a positional OleDb parameter: the position of the ?
            ' placeholder, not the parameter's name, decides where the value goes.
            Dim cmd As New OleDb.OleDbCommand(queryEliminaNazione & "?", dbCon)
            cmd.Parameters.AddWithValue("?", codNaz)
            Try
                cmd.ExecuteNonQuery()
                response = True
            Catch ex As Exception
                MsgBox("Problemi con l'eliminazione della nazione!", MsgBoxStyle.Critical)
            End Try
            cmd.Dispose()
        End If
        Return response
    End Function

End Class

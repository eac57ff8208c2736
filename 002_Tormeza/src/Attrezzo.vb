''' <summary>
''' Maps rows of the Attrezzi table to Attrezzo objects and writes them back, with every method
''' shared and working on a connection the caller opens and keeps. Reads run a SELECT, walk an
''' OleDbDataReader and turn each row into an object through CaricaAttrezzo. Inserts take their new
''' id from GetCode as the current maximum plus one, then bind the free-text columns as positional
''' parameters. Deletion counts Attrezzature rows that point at the id and asks the user to confirm
''' only when there are none. The write methods show errors with MsgBox and return -1 or False; the
''' read methods let exceptions reach the caller.
''' </summary>
Public Class Attrezzo
    Inherits Master

    ''' <summary>
    ''' Every integer field starts at -1 and every text field at an empty string, and CaricaAttrezzo
    ''' keeps these defaults for any column that is DBNull.
    ''' </summary>
    Private cod As Integer = -1
    Private codGru As Integer = -1
    Private type As Integer = -1
    Private name As String = ""
    Private descr As String = ""
    Private misPrev As String = ""
    Private codGruAttr As Integer = -1
    Private codSottoGruAttr As Integer = -1

    ''' <summary>
    ''' Identificativo univoco attrezzo
    ''' </summary>
    ''' <returns>intero</returns>
    Public Property Codice() As Integer
        Get
            Return Me.cod
        End Get
        Set(ByVal value As Integer)
            Me.cod = value
        End Set
    End Property
    ''' <summary>
    ''' Nome attrezzo
    ''' </summary>
    Public Property Nome() As String
        Get
            Return Me.name
        End Get
        Set(ByVal value As String)
            Me.name = value
        End Set
    End Property
    ''' <summary>
    ''' Descrizione dell'attrezzo
    ''' </summary>
    ''' <returns>testo libero</returns>
    Public Property Descrizione() As String
        Get
            Return Me.descr
        End Get
        Set(ByVal value As String)
            Me.descr = value
        End Set
    End Property
    ''' <summary>
    ''' Identificativo univoco del gruppo attrezzatura
    ''' </summary>
    ''' <returns>intero</returns>
    Public Property CodiceGruppo() As Integer
        Get
            Return Me.codGru
        End Get
        Set(ByVal value As Integer)
            Me.codGru = value
        End Set
    End Property
    ''' <summary>
    ''' Identificativo univoco della tipologia dell'attrezzo
    ''' </summary>
    ''' <returns>intero</returns>
    Public Property Tipologia() As Integer
        Get
            Return Me.type
        End Get
        Set(ByVal value As Integer)
            Me.type = value
        End Set
    End Property
    ''' <summary>
    ''' Descrizione delle misure preventive
    ''' </summary>
    ''' <returns>testo libero</returns>
    Public Property MisurePreventive() As String
        Get
            Return Me.misPrev
        End Get
        Set(ByVal value As String)
            Me.misPrev = value
        End Set
    End Property
    ''' <summary>
    ''' Identificativo univoco del gruppo attrezzature
    ''' </summary>
    ''' <returns>intero</returns>
    Public Property CodiceGruppoAttrezzature() As Integer
        Get
            Return Me.codGruAttr
        End Get
        Set(ByVal value As Integer)
            Me.codGruAttr = value
        End Set
    End Property
    ''' <summary>
    ''' Identificativo univoco del sotto gruppo attrezzature
    ''' </summary>
    ''' <returns>intero</returns>
    Public Property CodiceSottoGruppoAttrezzature() As Integer
        Get
            Return Me.codSottoGruAttr
        End Get
        Set(ByVal value As Integer)
            Me.codSottoGruAttr = value
        End Set
    End Property
    ''' <summary>
    ''' Restituisce il numero degli attrezzi
    ''' </summary>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Numero di attrezzi</returns>
    Public Shared Function NumeroAttrezzi(ByRef dbCon As System.Data.OleDb.OleDbConnection) As Integer
        ' Stays 0 when the query returns no row or a null count.
        Dim nRighe As Integer = 0

        Dim selectSQL As String = "SELECT COUNT(*) FROM Attrezzi"
        Dim dbCmd As New System.Data.OleDb.OleDbCommand(selectSQL, dbCon)
        Dim reader As System.Data.OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read
            If Not reader.IsDBNull(0) Then nRighe = reader.GetInt32(0)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return nRighe
    End Function
    ''' <summary>
    ''' Restituisce la lista degli attrezzi
    ''' </summary>
    ''' <param name="codGru">Identificativo univoco del gruppo attrezzatura</param>
    ''' <param name="codSottoGru">Identificativo univoco del sottogruppo attrezzatura</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Lista di attrezzi</returns>
    Public Shared Function ListaAttrezzi(ByVal codGru As Integer, ByVal codSottoGru As Integer, ByRef dbCon As System.Data.OleDb.OleDbConnection) As List(Of Attrezzo)
        Dim listaAttr As New List(Of Attrezzo)
        ' Filters on the AtrrGruAttrCod and AtrrSgruAttrCodGru columns, not on AtrrGruAtrrId. For
        ' example, codGru 3 and codSottoGru 7 give "WHERE AtrrGruAttrCod = 3 AND
        ' AtrrSgruAttrCodGru = 7".
        Dim selectSQL As String = "SELECT * FROM Attrezzi WHERE AtrrGruAttrCod = " & codGru & " AND AtrrSgruAttrCodGru = " & codSottoGru
        Dim dbCmd As New System.Data.OleDb.OleDbCommand(selectSQL, dbCon)
        Dim reader As System.Data.OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        ' When no row matches, the loop never runs and the caller gets an empty list rather than
        ' Nothing.
        While reader.Read
            listaAttr.Add(CaricaAttrezzo(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return listaAttr
    End Function
    ''' <summary>
    ''' Restituisce il dettaglio di un attrezzo
    ''' </summary>
    ''' <param name="codAttr">Identificativo univoco dell'attrezzo</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Restituisce il dettaglio di un attrezzo</returns>
    Public Shared Function DettaglioAttrezzo(ByVal codAttr As Integer, ByRef dbCon As System.Data.OleDb.OleDbConnection) As Attrezzo
        ' Stays Nothing when no row has this id, so callers must check for Nothing. If several
        ' rows matched, the last one read would win.
        Dim attr As Attrezzo = Nothing
        Dim selectSQL As String = "SELECT * FROM Attrezzi WHERE AtrrId = " & codAttr
        Dim dbCmd As New System.Data.OleDb.OleDbCommand(selectSQL, dbCon)
        Dim reader As System.Data.OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read
            attr = CaricaAttrezzo(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return attr
    End Function
    ''' <summary>
    ''' Carica i dati dell'attrezzo
    ''' </summary>
    ''' <param name="reader">lettore dati</param>
    ''' <returns>Attrezzo caricato</returns>
    Private Shared Function CaricaAttrezzo(ByVal reader As System.Data.OleDb.OleDbDataReader) As Attrezzo
        ' Each column is copied only when it is not DBNull, so a null leaves the matching field at
        ' its default. The Object from reader(...) is converted implicitly to the property's type.
        Dim attr As New Attrezzo()
        With reader

            If Not reader("AtrrId") Is DBNull.Value Then attr.Codice = reader("AtrrId")
            ' AtrrGruAtrrId feeds CodiceGruppo and is a separate column from AtrrGruAttrCod, which
            ' feeds CodiceGruppoAttrezzature further down.
            If Not reader("AtrrGruAtrrId") Is DBNull.Value Then attr.CodiceGruppo = reader("AtrrGruAtrrId")
            If Not reader("AtrrTipo") Is DBNull.Value Then attr.Tipologia = reader("AtrrTipo")
            If Not reader("AtrrNome") Is DBNull.Value Then attr.Nome = reader("AtrrNome")
            If Not reader("AtrrDescr") Is DBNull.Value Then attr.Descrizione = reader("AtrrDescr")
            If Not reader("AtrrMisPrev") Is DBNull.Value Then attr.MisurePreventive = reader("AtrrMisPrev")
            If Not reader("AtrrGruAttrCod") Is DBNull.Value Then attr.CodiceGruppoAttrezzature = reader("AtrrGruAttrCod")
            If Not reader("AtrrSgruAttrCodGru") Is DBNull.Value Then attr.CodiceSottoGruppoAttrezzature = reader("AtrrSgruAttrCodGru")
        End With
        Return attr
    End Function
    ''' <summary>
    ''' Inserisce un attrezzo nel database
    ''' </summary>
    ''' <param name="attr">Attrezzo</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Intero, -1 se ci sono problemi</returns>
    Public Shared Function InserisciAttrezzo(ByRef attr As Attrezzo, ByRef dbCon As System.Data.OleDb.OleDbConnection) As Integer
        ' Runs the base-class check before any id is computed or anything is written, and
        ' ModificaAttrezzo does the same.
        CheckPenDrive()
        ' The new id is MAX(AtrrId) + 1, read just before the INSERT. attr.Codice is not updated,
        ' so the caller learns the new id only from the return value.
        Dim nextCodAttr As Integer = GetCode(dbCon)

        Dim insSQL As String = ""
        With attr
            ' The numeric fields are concatenated straight into the SQL text. The three free-text
            ' columns use ? placeholders, which are filled by the parameters added below.
            insSQL = "INSERT INTO Attrezzi(" & _
                         "AtrrId, " & _
                         "AtrrGruAtrrId, " & _
                         "AtrrTipo, " & _
                         "AtrrNome, " & _
                         "AtrrDescr, " & _
                         "AtrrMisPrev, " & _
                         "AtrrGruAttrCod, " & _
                         "AtrrSgruAttrCodGru" & _
                         ") VALUES(" & _
                         nextCodAttr & "," & _
                         .CodiceGruppo & ", " & _
                         .Tipologia & "," & _
                         "?," & _
                         "?," & _
                         "?," & _
                         .CodiceGruppoAttrezzature & "," & _
                         .CodiceSottoGruppoAttrezzature & _
                         ")"
        End With
        Dim insCmd As New System.Data.OleDb.OleDbCommand(insSQL, dbCon)
        ' OleDb binds ? placeholders by position and ignores the parameter names, so these three
        ' calls must stay in the same order as the ? marks: Nome, Descrizione, MisurePreventive.
        ' If(x, "") stores an empty string in place of Nothing.
        insCmd.Parameters.AddWithValue("@AtrrNome", If(attr.Nome, ""))
        insCmd.Parameters.AddWithValue("@AtrrDescr", If(attr.Descrizione, ""))
        insCmd.Parameters.AddWithValue("@AtrrMisPrev", If(attr.MisurePreventive, ""))
        Try
            insCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' On failure the computed id is replaced by -1, so any result other than -1 is the id
            ' of the inserted row.
            nextCodAttr = -1
        End Try
        insCmd.Dispose()
        Return nextCodAttr
    End Function
    ''' <summary>
    ''' Modifica i dati dell'attrezzo
    ''' </summary>
    ''' <param name="attr">Attrezzo</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>True se la modifica è andata bene, False altrimenti</returns>
    Public Shared Function ModificaAttrezzo(ByVal attr As Attrezzo, ByRef dbCon As System.Data.OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim esito As Boolean = False
        Dim updSQL As String = ""
        With attr
            ' Every column except AtrrId and AtrrTipo is rewritten, so Tipologia cannot be changed
            ' through this method. The row is chosen by attr.Codice.
            updSQL = "UPDATE Attrezzi SET " & _
                         "AtrrNome = ?, " & _
                         "AtrrDescr = ?, " & _
                         "AtrrMisPrev = ?, " & _
                         "AtrrGruAtrrId = " & .CodiceGruppo & ", " & _
                         "AtrrGruAttrCod = " & .CodiceGruppoAttrezzature & ", " & _
                         "AtrrSgruAttrCodGru = " & .CodiceSottoGruppoAttrezzature & " " & _
                     "WHERE AtrrId = " & .Codice
        End With
        Dim updCmd As New System.Data.OleDb.OleDbCommand(updSQL, dbCon)
        ' The order must match the three ? marks in the SET clause, because OleDb binds them by
        ' position.
        updCmd.Parameters.AddWithValue("@AtrrNome", If(attr.Nome, ""))
        updCmd.Parameters.AddWithValue("@AtrrDescr", If(attr.Descrizione, ""))
        updCmd.Parameters.AddWithValue("@AtrrMisPrev", If(attr.MisurePreventive, ""))
        Try
            updCmd.ExecuteNonQuery()
            ' Set as soon as ExecuteNonQuery returns without an exception. The number of affected
            ' rows is not checked, so a Codice that matches no row still gives True.
            esito = True
        Catch ex As Exception
            MsgBox(ex.Message)
            esito = False
        End Try
        updCmd.Dispose()
        Return esito
    End Function
    ''' <summary>
    ''' Elimina un attrezzo
    ''' </summary>
    ''' <param name="codAttr">Identificativo univoco dell'attrezzo</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>True se l'eliminazione è andata bene, False altrimenti</returns>
    Public Shared Function EliminaAttrezzo(ByVal codAttr As Integer, ByRef dbCon As System.Data.OleDb.OleDbConnection) As Boolean
        ' Stays False when related rows exist, when the user answers No, or when the DELETE
        ' throws.
        Dim esito As Boolean = False

        Dim selectSQL As String = ""
        Dim dbCmd As System.Data.OleDb.OleDbCommand
        Dim reader As System.Data.OleDb.OleDbDataReader

        Dim nRigheCorrelate As Integer = 0
        '------------------------------------------------VERIFICA DATI CORRELATI---------------------------
        '--VERIFICA ATTREZZATURE ISTANZATE 
        selectSQL = "SELECT COUNT(AttrId) FROM Attrezzature WHERE AttrAtrrId = " & codAttr
        dbCmd = New System.Data.OleDb.OleDbCommand(selectSQL, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read
            If Not reader.IsDBNull(0) Then nRigheCorrelate = reader.GetInt32(0)
        End While
        reader.Close()
        '------------------------------------------------------------------------------------------------
        If nRigheCorrelate = 0 Then
            '------------------------------------------------ELIMINAZIONE ATTREZZATURA---------------------------
            Dim ris As Integer = MsgBox("Eliminare l'attrezzatura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If ris = MsgBoxResult.Yes Then
                selectSQL = "DELETE FROM Attrezzi WHERE AtrrId = " & codAttr

                ' dbCmd is reused for the DELETE; only this second command is disposed below.
                dbCmd = New System.Data.OleDb.OleDbCommand(selectSQL, dbCon)
                Try
                    dbCmd.ExecuteNonQuery()
                    esito = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esito = False
                End Try
                dbCmd.Dispose()
                '------------------------------------------------------------------------------------------------
            End If
        Else
            ' Only reached when nRigheCorrelate is non-zero, so the message always lists the
            ' blocking rows. With 2 references it adds "- N° 2 importazioni come attrezzatura di
            ' lavoro nelle aziende".
            Dim messaggio As String = "Impossibile eliminare l'attrezzatura! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            If nRigheCorrelate > 0 Then messaggio = messaggio & "- N° " & nRigheCorrelate & " importazioni come attrezzatura di lavoro nelle aziende" & vbCr
            MsgBox(messaggio, MsgBoxStyle.Exclamation)
        End If
        Return esito
    End Function
    ''' <summary>
    ''' Restituisce il codice identificativo dell'attrezzo da inserire
    ''' </summary>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Intero (-1 se non è stato possibile calcolare il nuovo codice)</returns>
    Private Shared Function GetCode(ByRef dbCon As System.Data.OleDb.OleDbConnection) As Integer
        ' When the table is empty, MAX returns null and lastCode stays 0, so the first id is 1.
        ' When the largest id is 41, the result is 42.
        Dim lastCode As Integer = 0

        Dim selectSQL As String = "SELECT MAX(AtrrId) FROM Attrezzi"
        Dim dbCmd As New System.Data.OleDb.OleDbCommand(selectSQL, dbCon)
        Dim reader As System.Data.OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read
            If Not reader.IsDBNull(0) Then lastCode = reader.GetInt32(0)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return lastCode + 1
    End Function
End Class

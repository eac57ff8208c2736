''' <summary>
''' Rischio holds one row of the Rischi table in memory, and its shared methods read, insert, update
''' and delete those rows over an OleDb connection the caller opens and passes in. Every read goes
''' through CaricaRischio, which copies each column into a property and leaves the declared default
''' when the column is DBNull. Inserts take a new RisId from GetCode before building the command,
''' and both insert and update bind the six text fields as positional ? parameters in placeholder
''' order. Deletion first counts the rows in Rischi_Fasi that point at the risk, and deletes only
''' when there are none and the user confirms. Write errors are shown in a message box and reported
''' through the return value instead of being thrown.
''' </summary>
Public Class Rischio
    Inherits Master
    'Questa classe è relativa alla gestione delle anagrafiche dei Rischi determinabili dall'interazione con i Pericoli

#Region "Dichiarazione variabili"
    ''' <summary>
    ''' The -1 integers and empty strings are what a property keeps when CaricaRischio finds DBNull
    ''' in its column. InserisciRischio writes the integer values (all but cod) back as they stand,
    ''' so an unset CodiceFamiglia is stored as -1.
    ''' </summary>
    Private cod As Integer = -1
    Private codFam As Integer = -1
    Private numPer As Integer = -1
    Private codPer As Integer = -1
    Private descr As String = ""
    Private dan As Integer = -1 'Danno
    Private prob As Integer = -1 'Probabilita
    Private mis As String = "" 'Misure
    Private supp As String = "" 'Strumenti di Supporto
    Private info As Boolean = False 'Informazione
    Private form As Boolean = False 'Formazione
    Private add As Boolean = False 'Addestramento
    Private sorv As Boolean = False 'Sorveglianza Sanitaria
    Private sorvDescr As String = "" 'Descrizione Sorveglianza Sanitaria
    Private migl As String = "" 'Misure di Miglioramento
    Private attuaz As Integer = -1 'Termine Attuazione (Immediato/Breve/Media/Lunga/Indefinito)
    ''' <summary>
    ''' New Date is Date.MinValue, midnight of 1 January of year 1. That value stays until a
    ''' non-null RisAttuazData is loaded, and it is passed to ConvertiData.InserimentoDB unchanged
    ''' on insert and update.
    ''' </summary>
    Private attuazData As New Date 'Eventuale Data di Termine Attuazione
    Private inca As String = "" 'Incaricati al'attuazione delle misure

    'GETTER/SETTER
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property
    Public Property CodiceFamiglia() As Integer
        Get
            Return codFam
        End Get
        Set(ByVal value As Integer)
            codFam = value
        End Set
    End Property
    Public Property NumeroPericolo() As Integer
        Get
            Return numPer
        End Get
        Set(ByVal value As Integer)
            numPer = value
        End Set
    End Property
    Public Property CodicePericolo() As Integer
        Get
            Return codPer
        End Get
        Set(ByVal value As Integer)
            codPer = value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property
    Public Property Danno() As Integer
        Get
            Return dan
        End Get
        Set(ByVal value As Integer)
            dan = value
        End Set
    End Property
    Public Property Probabilità() As Integer
        Get
            Return prob
        End Get
        Set(ByVal value As Integer)
            prob = value
        End Set
    End Property
    Public Property Misure() As String
        Get
            Return mis
        End Get
        Set(ByVal value As String)
            mis = value
        End Set
    End Property
    Public Property StrumentiSupporto() As String
        Get
            Return supp
        End Get
        Set(ByVal value As String)
            supp = value
        End Set
    End Property
    Public Property Informazione() As Boolean
        Get
            Return info
        End Get
        Set(ByVal value As Boolean)
            info = value
        End Set
    End Property
    Public Property Formazione() As Boolean
        Get
            Return form
        End Get
        Set(ByVal value As Boolean)
            form = value
        End Set
    End Property
    Public Property Addestramento() As Boolean
        Get
            Return add
        End Get
        Set(ByVal value As Boolean)
            add = value
        End Set
    End Property
    Public Property SorveglianzaSanitaria() As Boolean
        Get
            Return sorv
        End Get
        Set(ByVal value As Boolean)
            sorv = value
        End Set
    End Property
    Public Property SorveglianzaSanitariaDescrizione() As String
        Get
            Return sorvDescr
        End Get
        Set(ByVal value As String)
            sorvDescr = value
        End Set
    End Property
    Public Property MisureMiglioramento() As String
        Get
            Return migl
        End Get
        Set(ByVal value As String)
            migl = value
        End Set
    End Property
    Public Property TermineAttuazione() As Integer
        Get
            Return attuaz
        End Get
        Set(ByVal value As Integer)
            attuaz = value
        End Set
    End Property
    Public Property TerminaAttuazioneData() As Date
        Get
            Return attuazData
        End Get
        Set(ByVal value As Date)
            attuazData = value
        End Set
    End Property
    Public Property Incaricati() As String
        Get
            Return inca
        End Get
        Set(ByVal value As String)
            inca = value
        End Set
    End Property
#End Region

#Region "Metodi Statici"
    ''' <summary>
    ''' COUNT(*) yields exactly one row, so the loop assigns n once. n stays 0 only if the reader
    ''' returns no row at all.
    ''' </summary>
    Public Shared Function NumeroRischi(ByRef dbCon As OleDb.OleDbConnection) As Integer
        'La funzione conta il numero delle righe e quindi dei rischi su db 
        Dim n As Integer = 0
        Dim dbCmd As OleDb.OleDbCommand
        Dim dbSelect As String = "SELECT COUNT(*) FROM Rischi"

        dbCmd = New OleDb.OleDbCommand(dbSelect, dbCon)
        Dim dbRead As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While dbRead.Read()
            n = dbRead.GetInt32(0)
        End While
        ' The reader is closed before the command is disposed, so the caller's connection is free
        ' for its next command.
        dbRead.Close()
        dbCmd.Dispose()

        Return n
    End Function
    ''' <summary>
    ''' The result is an empty list, never Nothing, when no risk has RisPerId equal to codPer. Rows
    ''' come in whatever order the database returns them.
    ''' </summary>
    Public Shared Function ListaRischiPericolo(ByVal codPer As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Rischio)
        'La funzione torna la lista dei rischi disponibili
        Dim lista As New List(Of Rischio)
        Dim dbCmd As OleDb.OleDbCommand
        ' codPer is an Integer, so it is written as a plain number: codPer 12 gives "SELECT * FROM
        ' Rischi WHERE RisPerId = 12".
        Dim dbSelect As String = "SELECT * FROM Rischi WHERE RisPerId = " & codPer

        dbCmd = New OleDb.OleDbCommand(dbSelect, dbCon)
        Dim dbRead As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While dbRead.Read()
            lista.Add(CaricaRischio(dbRead))
        End While
        dbRead.Close()
        dbCmd.Dispose()

        Return lista
    End Function
    ''' <summary>
    ''' The result is Nothing when no row has RisId = codRis. If several rows match, each one
    ''' overwrites ris and the last one read is returned.
    ''' </summary>
    Public Shared Function DettaglioRischio(ByVal codRis As Integer, ByRef dbCon As OleDb.OleDbConnection) As Rischio
        Dim ris As Rischio = Nothing
        Dim dbSelect As String = "SELECT * FROM Rischi WHERE RisId = " & codRis
        Dim dbCmd As New OleDb.OleDbCommand(dbSelect, dbCon)
        Dim dbRead As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While dbRead.Read()
            ris = CaricaRischio(dbRead)
        End While
        dbRead.Close()
        dbCmd.Dispose()

        Return ris
    End Function
    ''' <summary>
    ''' The reader must already be positioned on a row by Read. Assigning .Item values, which are
    ''' Object, straight to typed properties depends on implicit conversion, so a value that cannot
    ''' convert to the property type throws here.
    ''' </summary>
    Private Shared Function CaricaRischio(reader As OleDb.OleDbDataReader) As Rischio
        Dim ris As New Rischio

        With reader
            If .Item("RisId") IsNot DBNull.Value Then ris.Codice = .Item("RisId")
            If .Item("RisFamId") IsNot DBNull.Value Then ris.CodiceFamiglia = .Item("RisFamId")
            If .Item("RisNumFP") IsNot DBNull.Value Then ris.NumeroPericolo = .Item("RisNumFP")
            If .Item("RisPerId") IsNot DBNull.Value Then ris.CodicePericolo = .Item("RisPerId")
            If .Item("RisDescr") IsNot DBNull.Value Then ris.Descrizione = .Item("RisDescr")
            If .Item("RisDanno") IsNot DBNull.Value Then ris.Danno = .Item("RisDanno")
            If .Item("RisProb") IsNot DBNull.Value Then ris.Probabilità = .Item("RisProb")
            If .Item("RisMis") IsNot DBNull.Value Then ris.Misure = .Item("RisMis")
            If .Item("RisSupp") IsNot DBNull.Value Then ris.StrumentiSupporto = .Item("RisSupp")
            If .Item("RisInfo") IsNot DBNull.Value Then ris.Informazione = .Item("RisInfo")
            ' The Formazione value comes from the column RsiForma, the same name that
            ' InserisciRischio and ModificaRischio write. The three names must stay in step.
            If .Item("RsiForma") IsNot DBNull.Value Then ris.Formazione = .Item("RsiForma")
            If .Item("RisAdd") IsNot DBNull.Value Then ris.Addestramento = .Item("RisAdd")
            If .Item("RisSorv") IsNot DBNull.Value Then ris.SorveglianzaSanitaria = .Item("RisSorv")
            If .Item("RisSorvDescr") IsNot DBNull.Value Then ris.SorveglianzaSanitariaDescrizione = .Item("RisSorvDescr")
            If .Item("RisMigl") IsNot DBNull.Value Then ris.MisureMiglioramento = .Item("RisMigl")
            If .Item("RisAttuaz") IsNot DBNull.Value Then ris.TermineAttuazione = .Item("RisAttuaz")
            If .Item("RisAttuazData") IsNot DBNull.Value Then ris.TerminaAttuazioneData = .Item("RisAttuazData")
            If .Item("RisIncaricati") IsNot DBNull.Value Then ris.Incaricati = .Item("RisIncaricati")
        End With
        Return ris
    End Function
    ''' <summary>
    ''' The method returns the new RisId, or -1 when the insert throws. ris is not changed, so its
    ''' Codice does not receive the new code and the caller must take it from the return value.
    ''' CheckPenDrive is called before any database access.
    ''' </summary>
    Public Shared Function InserisciRischio(ByRef ris As Rischio, ByRef dbCon As OleDb.OleDbConnection) As Integer
        CheckPenDrive()
        ' The new code is one above the current maximum: with a highest RisId of 41 the new row
        ' gets 42, and with an empty table it gets 1.
        Dim cod As Integer = GetCode(dbCon)
        Dim dbCmd As OleDb.OleDbCommand
        Dim st As String = ""
        With ris
            ' Integers and Booleans are concatenated into the SQL as text, and a Boolean becomes
            ' "True" or "False". The six ? marks stand for RisDescr, RisMis, RisSupp,
            ' RisSorvDescr, RisMigl and RisIncaricati, in that order.
            st = "INSERT INTO Rischi(RisId, RisFamId, RisNumFP, RisPerId, RisDescr, RisDanno, RisProb, RisMis, RisSupp, RisInfo, RsiForma, RisAdd, RisSorv, RisSorvDescr, RisMigl, RisAttuaz, RisAttuazData, RisIncaricati) VALUES(" & _
                 cod & "," & _
                 .CodiceFamiglia & "," & _
                 .NumeroPericolo & "," & _
                 .CodicePericolo & ",?," & _
                 .Danno & "," & _
                 .Probabilità & ",?,?," & _
                 .Informazione & "," & _
                 .Formazione & "," & _
                 .Addestramento & "," & _
                 .SorveglianzaSanitaria & ",?,?," & _
                 .TermineAttuazione & "," & _
                 ConvertiData.InserimentoDB(.TerminaAttuazioneData) & ",?)"
        End With
        dbCmd = New OleDb.OleDbCommand(st, dbCon)
        ' OleDb binds ? parameters by position, not by name, so these six calls must follow the
        ' placeholder order above. If(x, "") turns a Nothing string into "" before it is bound.
        dbCmd.Parameters.AddWithValue("?", If(ris.Descrizione, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.Misure, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.StrumentiSupporto, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.SorveglianzaSanitariaDescrizione, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.MisureMiglioramento, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.Incaricati, ""))
        ' A failure never escapes. The message is shown and -1 is returned in place of the code.
        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            cod = -1
        End Try
        dbCmd.Dispose()
        Return cod
    End Function
    ''' <summary>
    ''' Only the row with RisId = ris.Codice is updated, and the keys CodiceFamiglia, NumeroPericolo
    ''' and CodicePericolo are left as they are in the table. The result is True whenever
    ''' ExecuteNonQuery does not throw, including when no row matches; a Codice of -1, for example,
    ''' updates nothing and still returns True.
    ''' </summary>
    Public Shared Function ModificaRischio(ByVal ris As Rischio, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim t As Boolean = False
        Dim dbCmd As OleDb.OleDbCommand
        Dim st As String = ""
        With ris
            ' The SET list has its ? marks in the order RisDescr, RisMis, RisSupp, RisSorvDescr,
            ' RisMigl, RisIncaricati. The parameters below are added in that same order.
            st = "UPDATE Rischi " + _
                 "SET RisDescr = ?" & _
                 ", RisDanno = " & .Danno & _
                 ", RisProb = " & .Probabilità & _
                 ", RisMis = ?" & _
                 ", RisSupp = ?" & _
                 ", RisInfo = " & .Informazione & _
                 ", RsiForma = " & .Formazione & _
                 ", RisAdd = " & .Addestramento & _
                 ", RisSorv = " & .SorveglianzaSanitaria & _
                 ", RisSorvDescr = ?" & _
                 ", RisMigl = ?" & _
                 ", RisAttuaz = " & .TermineAttuazione & _
                 ", RisAttuazData = " & ConvertiData.InserimentoDB(.TerminaAttuazioneData) & _
                 ", RisIncaricati = ? WHERE RisId = " & .Codice
        End With
        dbCmd = New OleDb.OleDbCommand(st, dbCon)
        dbCmd.Parameters.AddWithValue("?", If(ris.Descrizione, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.Misure, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.StrumentiSupporto, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.SorveglianzaSanitariaDescrizione, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.MisureMiglioramento, ""))
        dbCmd.Parameters.AddWithValue("?", If(ris.Incaricati, ""))
        ' t becomes True only after ExecuteNonQuery returns. Any exception shows its message and
        ' leaves the result False.
        Try
            dbCmd.ExecuteNonQuery()
            t = True
        Catch ex As Exception
            MsgBox(ex.Message)
            t = False
        End Try
        dbCmd.Dispose()
        Return t
    End Function
    ''' <summary>
    ''' The method returns True only when no phase references the risk, the user answers Yes and the
    ''' DELETE does not throw. Every other path returns False.
    ''' </summary>
    Public Shared Function EliminaRischio(ByVal codRis As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim t As Boolean = False
        Dim dbCmd As OleDb.OleDbCommand
        Dim st As String = ""
        Dim nFasi As Integer = 0
        Dim n As Integer

        ' Rischi_Fasi rows with RisFaRisId = codRis tie the risk to phases. Any such row blocks
        ' the deletion.
        st = "SELECT COUNT(RisFaPerId) FROM Rischi_Fasi WHERE RisFaRisId = " & codRis
        dbCmd = New OleDb.OleDbCommand(st, dbCon)
        Dim dbRead As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While dbRead.Read()
            ' The IsDBNull check keeps nFasi at 0 if the count comes back null.
            If Not dbRead.IsDBNull(0) Then nFasi = dbRead.GetInt32(0)
        End While
        dbRead.Close()
        dbCmd.Dispose()

        If nFasi = 0 Then
            ' DefaultButton2 makes No the preselected answer, so pressing Enter cancels the
            ' deletion.
            n = MsgBox("Eliminare il Rischio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            ' 6 is the value of MsgBoxResult.Yes. Any other answer skips the DELETE and leaves t
            ' False.
            If n = 6 Then
                st = "DELETE FROM Rischi WHERE RisId = " & codRis
                dbCmd = New OleDb.OleDbCommand(st, dbCon)
                Try
                    dbCmd.ExecuteNonQuery()
                    t = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    t = False
                End Try
                dbCmd.Dispose()
            End If
        Else
            Dim messaggio As String = ""
            messaggio = "Impossibile eliminare il Rischio dal Pericolo! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr
            ' This branch runs only when nFasi is above 0, so the line always adds the count. With
            ' 3 linked phases it appends "- N° 3 fasi in cui compare il rischio nel pericolo".
            If nFasi > 0 Then messaggio &= "- N° " & nFasi & " fasi in cui compare il rischio nel pericolo" & vbCr
            MsgBox(messaggio, MsgBoxStyle.Exclamation)

        End If
        Return t
    End Function
    ''' <summary>
    ''' MAX over an empty table returns NULL. The IsDBNull check then leaves max at 0, so the first
    ''' code handed out is 1.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim max As Integer = 0
        Dim dbCmd As OleDb.OleDbCommand
        Dim dbSelect As String = "SELECT MAX(RisId) FROM Rischi"
        dbCmd = New OleDb.OleDbCommand(dbSelect, dbCon)
        Dim dbRead As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While dbRead.Read()
            If Not dbRead.IsDBNull(0) Then
                max = dbRead.GetInt32(0)
            End If
        End While
        dbRead.Close()
        dbCmd.Dispose()
        Return max + 1
    End Function
#End Region
End Class

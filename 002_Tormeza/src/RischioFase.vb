' Maps rows of the Rischi_Fasi table to RischioFase objects and back, over an OleDb connection
' that the caller opens and passes in. Reads go through one shared helper, CaricaRischioFase,
' which copies a reader row into a new object, so the list query and the detail query build
' objects the same way. An insert first asks GetCode for the next key, derives the gravity score
' and the implementation term from Danno and Probabilità, and then writes the row; an update
' rewrites the same columns, matched by RisFaId. Deletion asks the user to confirm and then also
' removes the DPI_Fasi rows tied to the deleted risk. Free-text columns are sent as positional
' parameters, while keys, numbers and flags are concatenated into the SQL text.
Imports System.Data.OleDb

''' <summary>
''' In-memory copy of one Rischi_Fasi row; each property mirrors one column, as the
''' column-to-property mapping in CaricaRischioFase and the INSERT column list show.
''' </summary>
Public Class RischioFase
    Inherits Master

    ''' <summary>
    ''' Integer keys and scores start at -1, so a value still at -1 after loading means the column
    ''' was null or the object was never filled from the database.
    ''' </summary>
    Private cod As Integer = -1
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    Private codAz As Integer = -1
    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property

    Private codFa As Integer = -1
    Public Property CodiceFase() As Integer
        Get
            Return codFa
        End Get
        Set(ByVal value As Integer)
            codFa = value
        End Set
    End Property

    Private codFam As Integer = -1
    Public Property CodiceFamiglia() As Integer
        Get
            Return codFam
        End Get
        Set(ByVal value As Integer)
            codFam = value
        End Set
    End Property

    Private codPer As Integer = -1
    Public Property CodicePericolo() As Integer
        Get
            Return codPer
        End Get
        Set(ByVal value As Integer)
            codPer = value
        End Set
    End Property

    Private codRi As Integer = -1
    Public Property CodiceRischio() As Integer
        Get
            Return codRi
        End Get
        Set(ByVal value As Integer)
            codRi = value
        End Set
    End Property

    Private codPerFa As Integer = -1
    Public Property CodicePericoloFase() As Integer
        Get
            Return codPerFa
        End Get
        Set(ByVal value As Integer)
            codPerFa = value
        End Set
    End Property

    ''' <summary>
    ''' Text fields start empty rather than Nothing; the If(x, "") guards in the insert and update
    ''' also cover a caller that sets one of them to Nothing.
    ''' </summary>
    Private descr As String = ""
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property

    Private prev As String = ""
    Public Property Prevenzione() As String
        Get
            Return prev
        End Get
        Set(ByVal value As String)
            prev = value
        End Set
    End Property

    Private dan As Integer = -1
    ''' <summary>
    ''' Danno and Probabilità are the two factors multiplied into Gravità on insert and update; if
    ''' both are left at -1, the product is 1.
    ''' </summary>
    Public Property Danno() As Integer
        Get
            Return dan
        End Get
        Set(ByVal value As Integer)
            dan = value
        End Set
    End Property

    Private prob As Integer = -1
    Public Property Probabilità() As Integer
        Get
            Return prob
        End Get
        Set(ByVal value As Integer)
            prob = value
        End Set
    End Property

    ''' <summary>
    ''' Gravità is never taken from the caller on save: InserisciRischioFase and ModificaRischioFase
    ''' both write Danno times Probabilità to RisFaGrav.
    ''' </summary>
    Private grav As Integer = -1
    Public Property Gravità() As Integer
        Get
            Return grav
        End Get
        Set(ByVal value As Integer)
            grav = value
        End Set
    End Property

    Private supp As String = ""
    Public Property StrumentiSupporto() As String
        Get
            Return supp
        End Get
        Set(ByVal value As String)
            supp = value
        End Set
    End Property

    ''' <summary>
    ''' These Boolean flags are concatenated into the SQL as True or False through Visual Basic's
    ''' Boolean-to-string conversion.
    ''' </summary>
    Private info As Boolean = False
    Public Property Informazione() As Boolean
        Get
            Return info
        End Get
        Set(ByVal value As Boolean)
            info = value
        End Set
    End Property

    Private form As Boolean = False
    Public Property Formazione() As Boolean
        Get
            Return form
        End Get
        Set(ByVal value As Boolean)
            form = value
        End Set
    End Property

    Private add As Boolean = False
    Public Property Addestramento() As Boolean
        Get
            Return add
        End Get
        Set(ByVal value As Boolean)
            add = value
        End Set
    End Property

    Private sorv As Boolean = False
    Public Property SorveglianzaSanitaria() As Boolean
        Get
            Return sorv
        End Get
        Set(ByVal value As Boolean)
            sorv = value
        End Set
    End Property

    Private sorvDescr As String = ""
    Public Property SorveglianzaSanitariaDescrizione() As String
        Get
            Return sorvDescr
        End Get
        Set(ByVal value As String)
            sorvDescr = value
        End Set
    End Property

    Private migl As String = ""
    Public Property MisureMiglioramento() As String
        Get
            Return migl
        End Get
        Set(ByVal value As String)
            migl = value
        End Set
    End Property

    ''' <summary>
    ''' TermineAttuazione is derived from Gravità only by InserisciRischioFase; ModificaRischioFase
    ''' saves whatever value the object holds.
    ''' </summary>
    Private attuaz As Integer = -1
    Public Property TermineAttuazione() As Integer
        Get
            Return attuaz
        End Get
        Set(ByVal value As Integer)
            attuaz = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing for a Date is its default value, not a null, so an unset deadline still goes through
    ''' ConvertiData.InserimentoDB as that default date.
    ''' </summary>
    Private attuazData As Date = Nothing
    Public Property TerminaAttuazioneData() As Date
        Get
            Return attuazData
        End Get
        Set(ByVal value As Date)
            attuazData = value
        End Set
    End Property

    Private inca As String = ""
    Public Property Incaricati() As String
        Get
            Return inca
        End Get
        Set(ByVal value As String)
            inca = value
        End Set
    End Property

    ''' <summary>
    ''' Counts the risks of phase codFa by joining each risk to its Pericoli_Fasi row. With
    ''' onlyPres, only risks whose hazard-phase row has PerFaPres true are counted. Returns 0 if the
    ''' count comes back null.
    ''' </summary>
    Public Shared Function NumeroRischiFase(ByVal codFa As Integer, ByVal onlyPres As Boolean, ByRef dbCon As OleDbConnection) As Integer

        Dim result As Integer = 0

        Dim sql As String

        ' The inner join drops risks whose RisFaPerFaId matches no PerFaId, so the count can be
        ' lower than the number of rows for that phase in Rischi_Fasi.
        sql = "SELECT COUNT(RisFaId) FROM Rischi_Fasi, Pericoli_Fasi WHERE RisFaPerFaId = PerFaId AND RisFaFaId = " & codFa
        If onlyPres Then
            sql = sql & " AND PerFaPres = True"
        End If

        Dim command As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()

        ' COUNT yields a single row; the loop reads it, and the null check otherwise keeps result
        ' at 0.
        While reader.Read()
            If Not reader.IsDBNull(0) Then
                result = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        command.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Returns every risk attached to hazard-phase row codPerFa, in the order the database returns
    ''' them. When there are none, the result is an empty list, never Nothing.
    ''' </summary>
    Public Shared Function ListaRischioFase(ByVal codPerFa As Integer, ByRef dbCon As OleDbConnection) As List(Of RischioFase)

        Dim result As New List(Of RischioFase)
        Dim sql As String

        sql = "SELECT * FROM Rischi_Fasi " & _
              "WHERE RisFaPerFaId = " & codPerFa

        Dim command As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()


        While reader.Read()

            result.Add(CaricaRischioFase(reader))

        End While
        reader.Close()
        command.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Loads the risk whose key is codRisFa and returns Nothing if no row matches. Each pass of the
    ''' loop overwrites result, so if several rows matched, the last one read would be returned.
    ''' </summary>
    Public Shared Function DettaglioRischioFase(ByVal codRisFa As Integer, ByRef dbCon As OleDbConnection) As RischioFase

        Dim result As RischioFase = Nothing
        Dim sql As String

        sql = "SELECT * FROM Rischi_Fasi " & _
              "WHERE RisFaId = " & codRisFa

        Dim command As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = command.ExecuteReader()


        While reader.Read()

            result = CaricaRischioFase(reader)

        End While
        reader.Close()
        command.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Copies the current row of reader into a new object, so the caller must already have called
    ''' Read. Each column is checked for DBNull first. A null column leaves its property at the
    ''' default (-1, empty string, False or the default Date) instead of failing on the conversion.
    ''' </summary>
    Private Shared Function CaricaRischioFase(ByVal reader As OleDbDataReader) As RischioFase

        Dim tmp As New RischioFase

        With reader
            ' Assignments from Item rely on Visual Basic's implicit conversion from Object to each
            ' property's type.
            If Not .Item("RisFaId") Is System.DBNull.Value Then
                tmp.Codice = .Item("RisFaId")
            End If
            If Not .Item("RisFaAzieCod") Is System.DBNull.Value Then
                tmp.CodiceAzienda = .Item("RisFaAzieCod")
            End If
            If Not .Item("RisFaFaId") Is System.DBNull.Value Then
                tmp.CodiceFase = .Item("RisFaFaId")
            End If
            If Not .Item("RisFaFamId") Is System.DBNull.Value Then
                tmp.CodiceFamiglia = .Item("RisFaFamId")
            End If
            If Not .Item("RisFaPerId") Is System.DBNull.Value Then
                tmp.CodicePericolo = .Item("RisFaPerId")
            End If
            If Not .Item("RisFaRisId") Is System.DBNull.Value Then
                tmp.CodiceRischio = .Item("RisFaRisId")
            End If
            If Not .Item("RisFaPerFaId") Is System.DBNull.Value Then
                tmp.CodicePericoloFase = .Item("RisFaPerFaId")
            End If
            If Not .Item("RisFaDescr") Is System.DBNull.Value Then
                tmp.Descrizione = .Item("RisFaDescr")
            End If
            If Not .Item("RisFaMis") Is System.DBNull.Value Then
                tmp.Prevenzione = .Item("RisFaMis")
            End If
            If Not .Item("RisFaDanno") Is System.DBNull.Value Then
                tmp.Danno = .Item("RisFaDanno")
            End If
            If Not .Item("RisFaProb") Is System.DBNull.Value Then
                tmp.Probabilità = .Item("RisFaProb")
            End If
            If Not .Item("RisFaGrav") Is System.DBNull.Value Then
                tmp.Gravità = .Item("RisFaGrav")
            End If
            If Not .Item("RisFaSupp") Is System.DBNull.Value Then
                tmp.StrumentiSupporto = .Item("RisFaSupp")
            End If
            If Not .Item("RisFaInfo") Is System.DBNull.Value Then
                tmp.Informazione = .Item("RisFaInfo")
            End If
            ' The Formazione column is named RsiFaForma, with that prefix, in the INSERT and
            ' UPDATE as well; renaming it means changing all three places.
            If Not .Item("RsiFaForma") Is System.DBNull.Value Then
                tmp.Formazione = .Item("RsiFaForma")
            End If
            If Not .Item("RisFaAdd") Is System.DBNull.Value Then
                tmp.Addestramento = .Item("RisFaAdd")
            End If
            If Not .Item("RisFaSorv") Is System.DBNull.Value Then
                tmp.SorveglianzaSanitaria = .Item("RisFaSorv")
            End If
            If Not .Item("RisFaSorvDescr") Is System.DBNull.Value Then
                tmp.SorveglianzaSanitariaDescrizione = .Item("RisFaSorvDescr")
            End If
            If Not .Item("RisFaMigl") Is System.DBNull.Value Then
                tmp.MisureMiglioramento = .Item("RisFaMigl")
            End If
            If Not .Item("RisFaAttuaz") Is System.DBNull.Value Then
                tmp.TermineAttuazione = .Item("RisFaAttuaz")
            End If
            If Not .Item("RisFaAttuazData") Is System.DBNull.Value Then
                tmp.TerminaAttuazioneData = .Item("RisFaAttuazData")
            End If
            If Not .Item("RisFaIncaricati") Is System.DBNull.Value Then
                tmp.Incaricati = .Item("RisFaIncaricati")
            End If
        End With

        Return tmp

    End Function

    ''' <summary>
    ''' Saves risFa as a new row and returns its new key, or -1 if the INSERT fails. The object is
    ''' passed ByRef, and its Gravità and TermineAttuazione are overwritten here, so the caller sees
    ''' the derived values afterwards. Codice is not set; the caller takes the key from the return
    ''' value.
    ''' </summary>
    Public Shared Function InserisciRischioFase(ByRef risFa As RischioFase, ByRef dbCon As OleDbConnection) As Integer
        ' The key is MAX(RisFaId)+1, read before the INSERT, so its uniqueness depends on no other
        ' insert running between the two statements.
        Dim result As Integer = GetCode(dbCon)
        Dim command As OleDbCommand
        Dim sql As String = ""

        With risFa
            ' For example, Danno 3 and Probabilità 4 give a Gravità of 12.
            .Gravità = .Danno * .Probabilità

            ' Maps the score to a term from 1, for the highest band, to 4. Traced: 12 to 16 give
            ' 1, 6 to 9 give 2, 3 or 4 give 3, and 1 or 2 give 4. Any other product, such as 5,
            ' 10, 0 or anything above 16, matches no case and leaves TermineAttuazione as the
            ' caller set it.
            Select Case .Gravità
                Case 12, 13, 14, 15, 16
                    .TermineAttuazione = 1
                Case 6, 7, 8, 9
                    .TermineAttuazione = 2
                Case 3, 4
                    .TermineAttuazione = 3
                Case 1, 2
                    .TermineAttuazione = 4
            End Select


            ' Keys, scores and flags are concatenated into the text. The six ? markers take the
            ' free-text fields in the order they appear: RisFaDescr, RisFaMis, RisFaSupp,
            ' RisFaSorvDescr, RisFaMigl, RisFaIncaricati.
            sql = "INSERT INTO Rischi_Fasi(RisFaId, RisFaAzieCod, RisFaFaId, RisFaFamId, RisFaPerId, RisFaRisId, RisFaPerFaId, RisFaDescr, RisFaMis, RisFaDanno, RisFaProb, RisFaGrav, RisFaSupp, RisFaInfo, RsiFaForma, RisFaAdd, RisFaSorv, RisFaSorvDescr, RisFaMigl, RisFaAttuaz, RisFaAttuazData, RisFaIncaricati) " & _
                  "VALUES(" & result & "," & .CodiceAzienda & ", " & .CodiceFase & "," & .CodiceFamiglia & "," & .CodicePericolo & "," & .CodiceRischio & "," & .CodicePericoloFase & ",?,?, " & .Danno & "," & .Probabilità & "," & .Gravità & ",?," & .Informazione & "," & .Formazione & "," & .Addestramento & "," & .SorveglianzaSanitaria & ", ?,?," & .TermineAttuazione & "," & ConvertiData.InserimentoDB(.TerminaAttuazioneData) & ",?)"
        End With

        command = New OleDbCommand(sql, dbCon)
        ' OleDb binds ? markers by position, not by name, so these six AddWithValue calls must
        ' stay in the same order as the markers in the SQL.
        command.Parameters.AddWithValue("?", If(risFa.Descrizione, ""))
        command.Parameters.AddWithValue("?", If(risFa.Prevenzione, ""))
        command.Parameters.AddWithValue("?", If(risFa.StrumentiSupporto, ""))
        command.Parameters.AddWithValue("?", If(risFa.SorveglianzaSanitariaDescrizione, ""))
        command.Parameters.AddWithValue("?", If(risFa.MisureMiglioramento, ""))
        command.Parameters.AddWithValue("?", If(risFa.Incaricati, ""))

        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            ' Errors are shown to the user in a message box and not rethrown, so the caller sees
            ' only the -1 result.
            MsgBox(ex.Message)

            result = -1
        End Try
        command.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Rewrites the editable columns of the row whose RisFaId equals risFa.Codice. Returns True if
    ''' the UPDATE ran without an exception, including when no row matched. Key columns other than
    ''' RisFaId are not in the SET list, so they keep their stored values.
    ''' </summary>
    Public Shared Function ModificaRischioFase(ByVal risFa As RischioFase, ByRef dbCon As OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim command As OleDbCommand
        Dim sql As String = ""

        With risFa
            ' RisFaGrav is computed inline as Danno times Probabilità, but risFa.Gravità itself is
            ' left unchanged, unlike in InserisciRischioFase.
            sql = "UPDATE Rischi_Fasi SET RisFaDescr = ?, RisFaMis = ?, RisFaDanno = " & .Danno & ", RisFaProb = " & .Probabilità & ", RisFaGrav = " & (.Danno * .Probabilità) & ", RisFaSupp = ?, RisFaInfo = " & .Informazione & ", RsiFaForma = " & .Formazione & ", RisFaAdd = " & .Addestramento & ", RisFaSorv = " & .SorveglianzaSanitaria & ", RisFaSorvDescr = ?, RisFaMigl = ?, RisFaAttuaz = " & .TermineAttuazione & ", RisFaAttuazData = " & ConvertiData.InserimentoDB(.TerminaAttuazioneData) & ", RisFaIncaricati = ? " & _
                  "WHERE RisFaId = " & .Codice
        End With

        command = New OleDbCommand(sql, dbCon)
        ' These are the same six positional values, in the same order as in InserisciRischioFase,
        ' matching the ? markers in the SET list.
        command.Parameters.AddWithValue("?", If(risFa.Descrizione, ""))
        command.Parameters.AddWithValue("?", If(risFa.Prevenzione, ""))
        command.Parameters.AddWithValue("?", If(risFa.StrumentiSupporto, ""))
        command.Parameters.AddWithValue("?", If(risFa.SorveglianzaSanitariaDescrizione, ""))
        command.Parameters.AddWithValue("?", If(risFa.MisureMiglioramento, ""))
        command.Parameters.AddWithValue("?", If(risFa.Incaricati, ""))

        Try
            command.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)

            result = False
        End Try
        command.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Deletes risk codRisFa after a Yes/No confirmation whose default button is No. If the user
    ''' declines, it returns False without touching the database.
    ''' </summary>
    Public Shared Function EliminaRischioFase(ByVal codRisFa As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim sql As String = ""
        Dim res As Integer

        res = MsgBox("Eliminare il rischio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

        If res = MsgBoxResult.Yes Then
            sql = "DELETE FROM Rischi_Fasi WHERE RisFaId = " & codRisFa

            Dim command As New OleDbCommand(sql, dbCon)
            Try
                ' The risk row is deleted first. If the DPI_Fasi delete then throws, the risk row
                ' is already gone and the method still returns False.
                command.ExecuteNonQuery()

                '--- ELIMINO ANCHE I DPI LEGATI ALLA FASE E AL RISCHIO ELIMINATO
                sql = "DELETE FROM DPI_Fasi WHERE DPIFaRisFaId = " & codRisFa

                command = New OleDbCommand(sql, dbCon)
                command.ExecuteNonQuery()


                result = True
            Catch ex As Exception
                MsgBox(ex.Message)

                result = False
            End Try
            command.Dispose()
        End If


        Return result

    End Function

    ' --------------------------------------------------------------------
    ' NOME:         GetCode
    ' DESCRIZIONE:  Restituisce il valore piu' alto della chiave primaria
    '               di una tabella. La funzione e' usata in fase di inserimento
    '               record. Restituisce 0 se la tabella e' vuota. 
    ' PARAMETRI:    dbCon         Connessione al database;
    ' RESTITUISCE:  valore
    ' --------------------------------------------------------------------   
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        Dim result As Integer = 0
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim sql As String

        sql = "SELECT MAX(RisFaId) FROM Rischi_Fasi"

        command = New OleDbCommand(sql, dbCon)

        reader = command.ExecuteReader()

        While reader.Read()
            ' MAX over an empty table returns one null row, which leaves result at 0.
            If Not reader.IsDBNull(0) Then
                result = reader.GetInt32(0)
            End If
        End While
        reader.Close()

        command.Dispose()

        ' The +1 turns the value into the next key, which InserisciRischioFase uses directly: an
        ' empty table gives 1, and a highest key of 7 gives 8.
        Return result + 1
    End Function

End Class

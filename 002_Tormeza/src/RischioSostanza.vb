' Maps rows of the Rischi_Sostanze table to RischioSostanza objects and back, using an
' OleDbConnection that the caller supplies and keeps open. The read methods run a SELECT, walk the
' reader and pass each row to CaricaRischioSostanza, which copies only non-null columns, so
' missing values keep the field defaults. InserisciRischioSostanza asks GetCode for the next key
' before building its statement and returns that key, or -1 on failure. Text values go in as
' positional ? parameters, while numbers, flags and the date are concatenated into the SQL.
' Deleting a risk also removes its linked DPI_Rischi_Sostanze rows.
Imports System.Data.OleDb
Public Class RischioSostanza
    Inherits Master

    ''' <summary>
    ''' Numeric fields start at -1 so an object that was never loaded, or whose column was null, can
    ''' be told apart from a real code or score.
    ''' </summary>
    Private cod As Integer = -1
    Private codSost As Integer = -1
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
    ''' <summary>
    ''' Assigning Nothing to a Date gives the type's default value, so TerminaAttuazioneData returns
    ''' that default when the column is null.
    ''' </summary>
    Private attuazData As Date = Nothing
    Private inca As String = ""

    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    Public Property CodiceSostanza() As Integer
        Get
            Return codSost
        End Get
        Set(ByVal value As Integer)
            codSost = value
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

    Public Property Trasmissibile() As Boolean
        Get
            Return trasm
        End Get
        Set(ByVal value As Boolean)
            trasm = value
        End Set
    End Property

    Public Property Particolare() As Boolean
        Get
            Return part
        End Get
        Set(ByVal value As Boolean)
            part = value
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


    ''' <summary>
    ''' Counts every row in the table. The loop reads the single COUNT row, and num stays 0 if the
    ''' reader returns no row.
    ''' </summary>
    Public Shared Function NumeroRischi(ByRef dbCon As OleDbConnection) As Integer
        Dim num As Integer = 0
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT COUNT(*) FROM Rischi_Sostanze"
        dbCmd = New OleDbCommand(dbStr, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read()
            num = reader.GetInt32(0)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return num
    End Function

    ''' <summary>
    ''' Returns every risk whose RisSostSostId equals codSost, in the order the provider gives them.
    ''' A code with no risks gives an empty list, never Nothing.
    ''' </summary>
    Public Shared Function ListaRischiSostanza(ByVal codSost As Integer, ByRef dbCon As OleDbConnection) As List(Of RischioSostanza)
        Dim lstRisk As List(Of RischioSostanza) = New List(Of RischioSostanza)
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT * FROM Rischi_Sostanze WHERE RisSostSostId = " & codSost
        dbCmd = New OleDbCommand(dbStr, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read()
            lstRisk.Add(CaricaRischioSostanza(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return lstRisk
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has RisSostId = codRis. If several rows matched, the loop would
    ''' keep only the last one read.
    ''' </summary>
    Public Shared Function DettaglioRischioSostanza(ByVal codRis As Integer, ByRef dbCon As OleDbConnection) As RischioSostanza
        Dim risSost As RischioSostanza = Nothing
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT * FROM Rischi_Sostanze WHERE RisSostId = " & codRis
        dbCmd = New OleDbCommand(dbStr, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read()
            risSost = CaricaRischioSostanza(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return risSost
    End Function

    ''' <summary>
    ''' Builds an object from the reader's current row, so the caller must already have advanced it
    ''' with Read. Each column is copied only when it is not DBNull; a null RisSostDanno leaves
    ''' Danno at -1 and a null text column leaves "". The training flag is read from the column
    ''' named RsiSostForma, the same name that the insert and the update write to.
    ''' </summary>
    Private Shared Function CaricaRischioSostanza(ByVal reader As OleDbDataReader) As RischioSostanza
        Dim risSost As RischioSostanza = New RischioSostanza

        With reader
            ' Item returns Object, which is converted implicitly to the property's type; a column
            ' holding a value of an incompatible type throws at that assignment.
            If .Item("RisSostId") IsNot DBNull.Value Then
                risSost.Codice = .Item("RisSostId")
            End If

            If .Item("RisSostSostId") IsNot DBNull.Value Then
                risSost.CodiceSostanza = .Item("RisSostSostId")
            End If

            If .Item("RisSostDescr") IsNot DBNull.Value Then
                risSost.Descrizione = .Item("RisSostDescr")
            End If

            If .Item("RisSostDanno") IsNot DBNull.Value Then
                risSost.Danno = .Item("RisSostDanno")
            End If

            If .Item("RisSostProb") IsNot DBNull.Value Then
                risSost.Probabilità = .Item("RisSostProb")
            End If

            If .Item("RisSostTrasm") IsNot DBNull.Value Then
                risSost.Trasmissibile = .Item("RisSostTrasm")
            End If

            If .Item("RisSostPart") IsNot DBNull.Value Then
                risSost.Particolare = .Item("RisSostPart")
            End If

            If .Item("RisSostMis") IsNot DBNull.Value Then
                risSost.Misure = .Item("RisSostMis")
            End If

            If .Item("RisSostSupp") IsNot DBNull.Value Then
                risSost.StrumentiSupporto = .Item("RisSostSupp")
            End If

            If .Item("RisSostInfo") IsNot DBNull.Value Then
                risSost.Informazione = .Item("RisSostInfo")
            End If

            If .Item("RsiSostForma") IsNot DBNull.Value Then
                risSost.Formazione = .Item("RsiSostForma")
            End If

            If .Item("RisSostAdd") IsNot DBNull.Value Then
                risSost.Addestramento = .Item("RisSostAdd")
            End If

            If .Item("RisSostSorv") IsNot DBNull.Value Then
                risSost.SorveglianzaSanitaria = .Item("RisSostSorv")
            End If

            If .Item("RisSostSorvDescr") IsNot DBNull.Value Then
                risSost.SorveglianzaSanitariaDescrizione = .Item("RisSostSorvDescr")
            End If

            If .Item("RisSostMigl") IsNot DBNull.Value Then
                risSost.MisureMiglioramento = .Item("RisSostMigl")
            End If

            If .Item("RisSostAttuaz") IsNot DBNull.Value Then
                risSost.TermineAttuazione = .Item("RisSostAttuaz")
            End If

            If .Item("RisSostAttuazData") IsNot DBNull.Value Then
                risSost.TerminaAttuazioneData = .Item("RisSostAttuazData")
            End If

            If .Item("RisSostIncaricati") IsNot DBNull.Value Then
                risSost.Incaricati = .Item("RisSostIncaricati")
            End If

        End With

        Return risSost

    End Function

    ''' <summary>
    ''' Returns the RisSostId given to the new row, or -1 if the INSERT throws, after showing the
    ''' error in a message box. The key is computed by GetCode before the statement runs. risSost is
    ''' passed ByRef, but its Codice is not updated, so the caller gets the new id only from the
    ''' return value.
    ''' </summary>
    Public Shared Function InserisciRischioSostanza(ByRef risSost As RischioSostanza, ByRef dbCon As OleDbConnection) As Integer
        CheckPenDrive()
        Dim codRiSo As Integer = GetCode(dbCon)
        Dim dbStr As String = ""
        Dim dbCmd As OleDbCommand

        With risSost
            ' OleDb binds ? placeholders by position, not by name. The six here, in order
            ' (description, measures, support tools, surveillance text, improvement measures,
            ' assignees), must match the order of the AddWithValue calls below. Booleans are
            ' concatenated as their text form, and the date goes through
            ' ConvertiData.InserimentoDB.
            dbStr = "INSERT INTO Rischi_Sostanze(RisSostId, RisSostSostId, RisSostDescr, RisSostDanno, RisSostProb, " & _
                    "RisSostTrasm, RisSostPart, RisSostMis, RisSostSupp, RisSostInfo, RsiSostForma, RisSostAdd, " & _
                    "RisSostSorv, RisSostSorvDescr, RisSostMigl, RisSostAttuaz, RisSostAttuazData, " & _
                    "RisSostIncaricati) VALUES(" & codRiSo & "," & .CodiceSostanza & ", ?" & _
                    "," & .Danno & "," & .Probabilità & "," & .Trasmissibile & "," & .Particolare & "," & _
                    "?,?," & .Informazione & "," & .Formazione & _
                    "," & .Addestramento & "," & .SorveglianzaSanitaria & ",?" & _
                    ", ?," & .TermineAttuazione & "," & ConvertiData.InserimentoDB(.TerminaAttuazioneData) & _
                    ",?)"
        End With

        dbCmd = New OleDbCommand(dbStr, dbCon)
        With risSost
            ' If(x, "") sends empty text when a string property is Nothing, so a cleared field is
            ' stored as "" rather than left without a value.
            dbCmd.Parameters.AddWithValue("@Descr", If(.Descrizione, ""))
            dbCmd.Parameters.AddWithValue("@Mis", If(.Misure, ""))
            dbCmd.Parameters.AddWithValue("@Supp", If(.StrumentiSupporto, ""))
            dbCmd.Parameters.AddWithValue("@SorvDescr", If(.SorveglianzaSanitariaDescrizione, ""))
            dbCmd.Parameters.AddWithValue("@Migl", If(.MisureMiglioramento, ""))
            dbCmd.Parameters.AddWithValue("@Incaricati", If(.Incaricati, ""))
        End With
        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' -1 tells the caller the insert failed. The key from GetCode was not written, so the
            ' next insert computes the same value again.
            codRiSo = -1
        End Try

        dbCmd.Dispose()
        Return codRiSo
    End Function

    ''' <summary>
    ''' Overwrites every editable column of the row whose RisSostId equals risSost.Codice;
    ''' RisSostSostId is not written, so the risk stays on its substance. Returns True whenever the
    ''' statement runs without an exception, even if nothing matched: a Codice of -1 updates no row
    ''' and still returns True.
    ''' </summary>
    Public Shared Function ModificaRischioSostanza(ByVal risSost As RischioSostanza, ByRef dbCon As OleDbConnection) As Boolean
        CheckPenDrive()
        Dim result As Boolean = False
        Dim dbStr As String = ""
        Dim dbCmd As OleDbCommand

        With risSost
            ' The same positional rule as the insert applies. The ? marks appear as Descr, Mis,
            ' Supp, SorvDescr, Migl, Incaricati, matching the parameters added below, and the
            ' WHERE key is concatenated.
            dbStr = "UPDATE Rischi_Sostanze SET RisSostDescr = ?, RisSostDanno = " & .Danno & _
                    ", RisSostProb = " & .Probabilità & ", RisSostTrasm = " & .Trasmissibile & _
                    ", RisSostPart = " & .Particolare & ", RisSostMis = ?" & _
                    ", RisSostSupp = ?, RisSostInfo = " & .Informazione & _
                    ", RsiSostForma = " & .Formazione & ", RisSostAdd = " & .Addestramento & _
                    ", RisSostSorv = " & .SorveglianzaSanitaria & ", RisSostSorvDescr = ?" & _
                    ", RisSostMigl = ?" & _
                    ", RisSostAttuaz = " & .TermineAttuazione & ", RisSostAttuazData = " & ConvertiData.InserimentoDB(.TerminaAttuazioneData) & _
                    ", RisSostIncaricati = ? WHERE RisSostId = " & .Codice
        End With

        dbCmd = New OleDbCommand(dbStr, dbCon)
        With risSost
            dbCmd.Parameters.AddWithValue("@Descr", If(.Descrizione, ""))
            dbCmd.Parameters.AddWithValue("@Mis", If(.Misure, ""))
            dbCmd.Parameters.AddWithValue("@Supp", If(.StrumentiSupporto, ""))
            dbCmd.Parameters.AddWithValue("@SorvDescr", If(.SorveglianzaSanitariaDescrizione, ""))
            dbCmd.Parameters.AddWithValue("@Migl", If(.MisureMiglioramento, ""))
            dbCmd.Parameters.AddWithValue("@Incaricati", If(.Incaricati, ""))
        End With
        Try
            dbCmd.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        dbCmd.Dispose()
        Return result
    End Function

    ''' <summary>
    ''' Asks for confirmation with No as the default button. Answering No returns False without
    ''' touching the database. On Yes, the risk row is deleted first and then its DPI links, with no
    ''' transaction around the two statements.
    ''' </summary>
    Public Shared Function EliminaRischioSostanza(ByVal codRisSost As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim continua As Integer
        Dim result As Boolean = False
        Dim dbStr As String = ""
        Dim dbCmd As OleDbCommand

        continua = MsgBox("Eliminare il rischio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

        If continua = vbYes Then
            ' If this first DELETE throws, the second one never runs and the DPI links are left in
            ' place.
            dbStr = "DELETE FROM Rischi_Sostanze WHERE RisSostId = " & codRisSost
            dbCmd = New OleDbCommand(dbStr, dbCon)
            Try
                dbCmd.ExecuteNonQuery()
                dbCmd.Dispose()
                ' The first command is released and the variable is replaced here. The Dispose
                ' below then applies to this second command.
                dbStr = "DELETE FROM DPI_Rischi_Sostanze WHERE DPIRiSostRisSostId = " & codRisSost
                dbCmd = New OleDbCommand(dbStr, dbCon)
                dbCmd.ExecuteNonQuery()
                result = True
            Catch ex As Exception
                MsgBox(ex.Message)
                result = False
            End Try
            ' If the first ExecuteNonQuery threw, dbCmd still refers to the first command, so this
            ' call releases that one instead.
            dbCmd.Dispose()
        End If

        Return result
    End Function

    ''' <summary>
    ''' Next key is the current maximum plus one. MAX over an empty table returns NULL, so cod stays
    ''' 0 and the first key is 1. For example, existing ids 3, 7 and 12 give 13, and gaps are never
    ''' reused.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        Dim cod As Integer = 0
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT MAX(RisSostId) FROM Rischi_Sostanze"
        dbCmd = New OleDbCommand(dbStr, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read()
            If Not reader.IsDBNull(0) Then
                cod = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        dbCmd.Dispose()

        Return cod + 1
    End Function

End Class

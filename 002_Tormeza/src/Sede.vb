' Loads and saves a company's operating sites in the Sedi_Operative table, keyed by SeopId and
' grouped by SeopAzieCod. Every read follows the same path: a SELECT, a reader loop, and
' CaricaSede turning each row into a Sede whose null columns keep their defaults. InserisciSede
' gets its key from GetCode and returns it, or -1 on error. ModificaSede and the delete methods
' report success as a Boolean. EliminaSede only adds a confirmation dialog in front of
' EliminaSedeBackground, which callers can also use directly to delete without asking.
Imports System.Data.OleDb
Public Class Sede
    Inherits Master

    ''' <summary>
    ''' -1 marks a site or company code that was never loaded or assigned. String fields start as
    ''' "", so they hold Nothing only if a caller sets it.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1
    Private ind As String = ""
    Private comuCod As String = ""
    Private codAvvPost As String = ""
    Private fraz As String = ""
    Private city As String = ""
    Private prov As String = ""

    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property

    Public Property Indirizzo() As String
        Get
            Return ind
        End Get
        Set(ByVal value As String)
            ind = value
        End Set
    End Property

    Public Property CodiceComune() As String
        Get
            Return comuCod
        End Get
        Set(ByVal value As String)
            comuCod = value
        End Set
    End Property

    Public Property CAP() As String
        Get
            Return codAvvPost
        End Get
        Set(ByVal value As String)
            codAvvPost = value
        End Set
    End Property

    Public Property Frazione() As String
        Get
            Return fraz
        End Get
        Set(ByVal value As String)
            fraz = value
        End Set
    End Property

    Public Property Città() As String
        Get
            Return city
        End Get
        Set(ByVal value As String)
            city = value
        End Set
    End Property

    Public Property Provincia() As String
        Get
            Return prov
        End Get
        Set(ByVal value As String)
            prov = value
        End Set
    End Property

    ''' <summary>
    ''' Counts the sites of company codAz. COUNT always yields one row, so a company with no sites
    ''' gives 0.
    ''' </summary>
    Public Shared Function NumeroSedi(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As Integer
        Dim num As Integer = 0
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT Count(SeopId) FROM Sedi_Operative WHERE SeopAzieCod = " & codAz
        dbCmd = New OleDbCommand(dbStr, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read()
            If Not reader.IsDBNull(0) Then
                num = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        dbCmd.Dispose()

        Return num
    End Function

    ''' <summary>
    ''' Returns all sites of the company in the order the provider gives them, or an empty list when
    ''' there are none.
    ''' </summary>
    Public Shared Function ListaSedi(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As List(Of Sede)
        Dim lstSedi As List(Of Sede) = New List(Of Sede)
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT * FROM Sedi_Operative WHERE SeopAzieCod = " & codAz
        dbCmd = New OleDbCommand(dbStr, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read()
            lstSedi.Add(CaricaSede(reader))
        End While
        reader.Close()
        dbCmd.Dispose()
        Return lstSedi
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has that SeopId. If several rows matched, the last one read
    ''' would win.
    ''' </summary>
    Public Shared Function DettaglioSede(ByVal codSede As Integer, ByRef dbCon As OleDbConnection) As Sede
        Dim se As Sede = Nothing
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT * FROM Sedi_Operative WHERE SeopId = " & codSede
        dbCmd = New OleDbCommand(dbStr, dbCon)
        reader = dbCmd.ExecuteReader()
        While reader.Read()
            se = CaricaSede(reader)
        End While
        reader.Close()
        dbCmd.Dispose()
        Return se
    End Function

    ''' <summary>
    ''' The reader must already be positioned on a row. Each non-null column is copied to its
    ''' property, with SeopCitta filling Città. A null column leaves the default; for example, a
    ''' site with no SeopFraz keeps Frazione as "".
    ''' </summary>
    Private Shared Function CaricaSede(ByVal reader As OleDbDataReader) As Sede
        Dim se As Sede = New Sede

        With reader
            If .Item("SeopId") IsNot DBNull.Value Then
                se.Codice = .Item("SeopId")
            End If

            If .Item("SeopAzieCod") IsNot DBNull.Value Then
                se.CodiceAzienda = .Item("SeopAzieCod")
            End If

            If .Item("SeopInd") IsNot DBNull.Value Then
                se.Indirizzo = .Item("SeopInd")
            End If

            If .Item("SeopComuCod") IsNot DBNull.Value Then
                se.CodiceComune = .Item("SeopComuCod")
            End If

            If .Item("SeopCap") IsNot DBNull.Value Then
                se.CAP = .Item("SeopCap")
            End If

            If .Item("SeopFraz") IsNot DBNull.Value Then
                se.Frazione = .Item("SeopFraz")
            End If

            If .Item("SeopCitta") IsNot DBNull.Value Then
                se.Città = .Item("SeopCitta")
            End If

            If .Item("SeopProv") IsNot DBNull.Value Then
                se.Provincia = .Item("SeopProv")
            End If

        End With

        Return se

    End Function

    ''' <summary>
    ''' Returns the new SeopId, or -1 after showing the error. Only the key and the company code are
    ''' concatenated; the six text values are positional parameters, bound in the column-list order
    ''' Ind, ComuCod, Cap, Fraz, Citta, Prov.
    ''' </summary>
    Public Shared Function InserisciSede(ByRef se As Sede, ByRef dbCon As OleDbConnection) As Integer
        CheckPenDrive()
        Dim codSe As Integer = GetCode(dbCon)
        Dim dbStr As String = ""
        Dim dbCmd As OleDbCommand

        With se
            dbStr = "INSERT INTO Sedi_Operative(SeopId, SeopAzieCod, SeopInd, SeopComuCod, SeopCap, SeopFraz, SeopCitta, SeopProv) " & _
                    "VALUES(" & codSe & "," & .CodiceAzienda & ", ?,?,?" & _
                    ",?,?,?)"
        End With

        dbCmd = New OleDbCommand(dbStr, dbCon)
        With se
            ' If(x, "") stores empty text in place of a Nothing string. The order of these calls
            ' sets which ? each value fills.
            dbCmd.Parameters.AddWithValue("@Ind", If(.Indirizzo, ""))
            dbCmd.Parameters.AddWithValue("@ComuCod", If(.CodiceComune, ""))
            dbCmd.Parameters.AddWithValue("@Cap", If(.CAP, ""))
            dbCmd.Parameters.AddWithValue("@Fraz", If(.Frazione, ""))
            dbCmd.Parameters.AddWithValue("@Citta", If(.Città, ""))
            dbCmd.Parameters.AddWithValue("@Prov", If(.Provincia, ""))
        End With
        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            codSe = -1
        End Try

        dbCmd.Dispose()
        Return codSe
    End Function

    ''' <summary>
    ''' Rewrites the six address columns of the row whose SeopId equals se.Codice. SeopAzieCod is
    ''' not written, so a site cannot move to another company through this method. Returns True even
    ''' when no row matches, as with a Codice still at -1.
    ''' </summary>
    Public Shared Function ModificaSede(ByVal se As Sede, ByRef dbCon As OleDbConnection) As Boolean
        CheckPenDrive()
        Dim result As Boolean = False
        Dim dbStr As String = ""
        Dim dbCmd As OleDbCommand

        With se
            dbStr = "UPDATE Sedi_Operative SET SeopInd = ?, SeopComuCod = ?" & _
                    ", SeopCap = ?, SeopFraz = ?, SeopCitta = ?" & _
                    ", SeopProv = ? WHERE SeopId = " & .Codice
        End With

        dbCmd = New OleDbCommand(dbStr, dbCon)
        With se
            dbCmd.Parameters.AddWithValue("@Ind", If(.Indirizzo, ""))
            dbCmd.Parameters.AddWithValue("@ComuCod", If(.CodiceComune, ""))
            dbCmd.Parameters.AddWithValue("@Cap", If(.CAP, ""))
            dbCmd.Parameters.AddWithValue("@Fraz", If(.Frazione, ""))
            dbCmd.Parameters.AddWithValue("@Citta", If(.Città, ""))
            dbCmd.Parameters.AddWithValue("@Prov", If(.Provincia, ""))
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
    ''' No is the default button, so pressing Enter cancels. False comes back both on cancel and on
    ''' a failed delete, so the caller cannot tell the two apart.
    ''' </summary>
    Public Shared Function EliminaSede(ByVal codSede As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim continua As Integer
        Dim result As Boolean = False

        continua = MsgBox("Eliminare la sede?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

        If continua = vbYes Then
            result = EliminaSedeBackground(codSede, dbCon)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Deletes by SeopId without asking, touching only Sedi_Operative. An id with no row still
    ''' returns True, because affecting zero rows does not raise an exception.
    ''' </summary>
    Public Shared Function EliminaSedeBackground(ByVal codSede As Integer, ByRef dbCon As OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim dbStr As String = "DELETE FROM Sedi_Operative WHERE SeopId = " & codSede
        Dim dbCmd As OleDbCommand = New OleDbCommand(dbStr, dbCon)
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
    ''' Next key is the maximum SeopId plus one, or 1 when MAX returns NULL on an empty table. For
    ''' example, ids 1, 2 and 5 give 6, and gaps are not reused.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        Dim cod As Integer = 0
        Dim dbStr As String
        Dim dbCmd As OleDbCommand
        Dim reader As OleDbDataReader

        dbStr = "SELECT MAX(SeopId) FROM Sedi_Operative"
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

''' <summary>
''' Represents one row of the OrganismiParitetici table (code, description, address, city). Its
''' shared methods count, list, read, insert, update and delete those rows over an OleDb connection
''' supplied by the caller. Every read path goes through CaricaOrganismoParitetico, which turns the
''' current reader row into a new instance. An insert takes its code from GetCode, the current
''' maximum plus one, and returns it so the caller knows the new key. Insert and update call
''' CheckPenDrive before building their SQL, while delete asks the user to confirm first. Errors
''' during writes are shown in a message box and turned into -1 or False.
''' </summary>
Public Class OrganismoParitetico
    Inherits Master

    ''' <summary>
    ''' -1 marks an instance not yet loaded from or inserted into the table.
    ''' ModificaOrganismoParitetico puts this value in its WHERE clause, so it must hold the stored
    ''' code before an update.
    ''' </summary>
    Private cod As Integer = -1
    ''' <summary>
    ''' Codice identificativo dell'Organismo Paritetico.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    ''' <summary>
    ''' The string fields start empty rather than Nothing, so a null column read from the table
    ''' leaves an empty string.
    ''' </summary>
    Private descr As String = ""
    ''' <summary>
    ''' Descrizione dell'Organismo Paritetico.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property

    Private ind As String = ""
    ''' <summary>
    ''' Indirizzo dell'Organismo Paritetico.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Indirizzo() As String
        Get
            Return ind
        End Get
        Set(ByVal value As String)
            ind = value
        End Set
    End Property

    Private city As String = ""
    ''' <summary>
    ''' Città dell'Organismo Paritetico.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Città() As String
        Get
            Return city
        End Get
        Set(ByVal value As String)
            city = value
        End Set
    End Property

#Region "Costruttori"

    Public Sub New()

    End Sub

#End Region
#Region "Metodi"

    ''' <summary>
    ''' Recupera il numero di Organismi Paritetici.
    ''' </summary>
    ''' <param name="dbcon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NumeroOrganismiParitetici(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim num As Integer = 0
        ' COUNT over OrgParCod counts only rows where that column is not null. The single result
        ' row is read with GetInt32, so the provider must return the count as a 32-bit integer.
        Dim query As String = "SELECT COUNT(OrgParCod) FROM OrganismiParitetici"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            If (Not reader.IsDBNull(0)) Then num = reader.GetInt32(0)
        End While

        reader.Close()
        cmd.Dispose()
        Return num
    End Function

    ''' <summary>
    ''' Restituisce l'insieme degli Organismi Paritetici.
    ''' </summary>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ListaOrganismiParitetici(ByRef dbCon As OleDb.OleDbConnection) As List(Of OrganismoParitetico)
        Dim lstOrgPar As New List(Of OrganismoParitetico)
        ' There is no ORDER BY, so rows come back in whatever order the provider returns them. An
        ' empty table gives an empty list rather than Nothing.
        Dim query As String = "SELECT * FROM OrganismiParitetici"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            lstOrgPar.Add(CaricaOrganismoParitetico(reader))
        End While

        reader.Close()
        cmd.Dispose()
        Return lstOrgPar
    End Function

    ''' <summary>
    ''' Restituisce l'insieme di dati (Organismo Paritetico) di un singolo Organismo Paritetico.
    ''' </summary>
    ''' <param name="codRogPar"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DettaglioOrganismoParitetico(ByVal codRogPar As Integer, ByRef dbCon As OleDb.OleDbConnection) As OrganismoParitetico
        Dim orgPar As OrganismoParitetico = Nothing
        ' The code is concatenated into the query as a number. When no row matches, orgPar stays
        ' Nothing and that is what the caller receives.
        Dim query As String = "SELECT * FROM OrganismiParitetici WHERE OrgParCod = " & codRogPar
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            orgPar = CaricaOrganismoParitetico(reader)
        End While

        reader.Close()
        cmd.Dispose()
        Return orgPar
    End Function

    ''' <summary>
    ''' Called once per row while the reader is positioned on it. Any DBNull column is skipped, so
    ''' the property keeps its default: -1 for the code and an empty string for the text fields.
    ''' </summary>
    Private Shared Function CaricaOrganismoParitetico(ByVal reader As OleDb.OleDbDataReader) As OrganismoParitetico
        Dim orgPar As New OrganismoParitetico

        With reader
            If (Not .Item("OrgParCod") Is DBNull.Value) Then orgPar.Codice = CInt(.Item("OrgParCod"))
            If (Not .Item("OrgParDescr") Is DBNull.Value) Then orgPar.Descrizione = CStr(.Item("OrgParDescr"))
            If (Not .Item("OrgParInd") Is DBNull.Value) Then orgPar.Indirizzo = CStr(.Item("OrgParInd"))
            If (Not .Item("OrgParCittà") Is DBNull.Value) Then orgPar.Città = CStr(.Item("OrgParCittà"))
        End With

        Return orgPar
    End Function

    ''' <summary>
    ''' Inserisce un Organismo Paritetico.
    ''' </summary>
    ''' <param name="orgPar"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function InserisciOrganismoParitetico(ByRef orgPar As OrganismoParitetico, ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' CheckPenDrive runs before anything else. GetCode then picks the new key before the
        ' INSERT is built, and if the statement fails the returned -1 replaces that code.
        CheckPenDrive()
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""

        With orgPar
            ' The code goes into the SQL as a literal, while the three text values are bound
            ' through ? placeholders in the same order as the columns.
            sql = "INSERT INTO OrganismiParitetici(OrgParCod, OrgParDescr, OrgParInd, OrgParCittà) " & _
                  "VALUES(" & cod & ", ?, ?, ?)"
        End With

        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        ' OleDb ignores the parameter names for ? placeholders, so the order of the AddWithValue
        ' calls is what matches values to columns. Nothing values are sent as empty strings.
        cmd.Parameters.AddWithValue("@Descr", If(orgPar.Descrizione, ""))
        cmd.Parameters.AddWithValue("@Ind", If(orgPar.Indirizzo, ""))
        cmd.Parameters.AddWithValue("@Citta", If(orgPar.Città, ""))

        ' On success the method returns the code chosen by GetCode, e.g. 8 when the table's
        ' highest OrgParCod is 7. An exception shows its message and yields -1.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            cod = -1
        End Try

        cmd.Dispose()
        Return cod
    End Function

    ''' <summary>
    ''' Modifica i dati di un Organismo Paritetico.
    ''' </summary>
    ''' <param name="orgPar"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ModificaOrganismoParitetico(ByVal orgPar As OrganismoParitetico, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim modificato As Boolean = False
        Dim sql As String = ""

        With orgPar
            ' Only description, address and city are updated. The row is chosen by the instance's
            ' Codice, so an object still at -1 matches no row and the statement completes without
            ' changing anything, returning True.
            sql = "UPDATE OrganismiParitetici SET OrgParDescr = ?, OrgParInd = ?, OrgParCittà = ?" & _
                  " WHERE OrgParCod = " & .Codice
        End With

        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        cmd.Parameters.AddWithValue("@Descr", If(orgPar.Descrizione, ""))
        cmd.Parameters.AddWithValue("@Ind", If(orgPar.Indirizzo, ""))
        cmd.Parameters.AddWithValue("@Citta", If(orgPar.Città, ""))

        Try
            cmd.ExecuteNonQuery()
            modificato = True
        Catch ex As Exception
            MsgBox(ex.Message)
            modificato = False
        End Try

        cmd.Dispose()
        Return modificato
    End Function

    ''' <summary>
    ''' Elimina un Organismo Paritetico.
    ''' </summary>
    ''' <param name="codOrgPar"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function EliminaOrganismoParitetico(ByVal codOrgPar As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim eliminato As Boolean = False
        Dim esito As Integer
        ' DefaultButton2 makes No the default answer. Any reply other than Yes leaves the table
        ' untouched and returns False.
        esito = MsgBox("Eliminare l'Organismo Paritetico?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

        If (esito = MsgBoxResult.Yes) Then
            Dim sql As String = "DELETE FROM OrganismiParitetici WHERE OrgParCod = " & codOrgPar

            Dim cmd As New OleDb.OleDbCommand(sql, dbCon)

            Try
                cmd.ExecuteNonQuery()
                eliminato = True
            Catch ex As Exception
                MsgBox(ex.Message)
                eliminato = False
            End Try

            cmd.Dispose()
        End If

        Return eliminato
    End Function

    ''' <summary>
    ''' Recupera il numero di codice dell'Organismo Paritetico.
    ''' </summary>
    ''' <param name="dbcon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim num As Integer = 0
        ' MAX returns null on an empty table, which leaves num at 0 and gives 1 as the first code.
        ' Otherwise the highest existing code plus one is returned, e.g. 7 yields 8.
        Dim query As String = "SELECT MAX(OrgParCod) FROM OrganismiParitetici"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            If (Not reader.IsDBNull(0)) Then num = reader.GetInt32(0)
        End While

        reader.Close()
        cmd.Dispose()
        Return num + 1
    End Function

#End Region

End Class

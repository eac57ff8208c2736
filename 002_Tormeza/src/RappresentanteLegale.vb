''' <summary>
''' Maps rows of Anagrafica_Rapp_Legali to objects describing a company's legal representative and
''' back, through shared methods that each take an open OleDb connection. Both lookups run a query
''' and hand each row to CaricaRappresentanteLegale, which copies only non-null columns, so absent
''' values keep the field defaults. Insert and update bind the text fields as positional parameters,
''' while codes and the birth date are written into the SQL text. New codes come from GetCode as the
''' current highest RaleId plus one. Insert and update call CheckPenDrive first, and deletion also
''' removes the attached documents listed under type "R" with the same code.
''' </summary>
Public Class RappresentanteLegale
    Inherits Master

#Region "Property"
    ''' <summary>
    ''' -1 means no stored code: it stays for objects built in code and for rows whose RaleId is
    ''' null.
    ''' </summary>
    Private cod As Integer = -1
    Public Property Codice As Integer
        Get
            Return cod
        End Get
        Set(value As Integer)
            cod = value
        End Set
    End Property

    Private azCod As Integer = -1
    Public Property CodiceAzienda() As Integer
        Get
            Return azCod
        End Get
        Set(ByVal value As Integer)
            azCod = value
        End Set
    End Property

    Private name As String = ""
    Public Property Nominativo As String
        Get
            Return name
        End Get
        Set(value As String)
            name = value
        End Set
    End Property

    Private luogoNasc As String = ""
    Public Property LuogoNascita As String
        Get
            Return luogoNasc
        End Get
        Set(value As String)
            luogoNasc = value
        End Set
    End Property

    ''' <summary>
    ''' A null RaleDataNasc leaves this at the default Date value, and that default is what insert
    ''' and update then pass to ConvertiData.InserimentoDB.
    ''' </summary>
    Private dataNasc As Date = Nothing
    Public Property DataNascita As Date
        Get
            Return dataNasc
        End Get
        Set(value As Date)
            dataNasc = value
        End Set
    End Property

    Private tel As String = ""
    Public Property NumeroTelefono As String
        Get
            Return tel
        End Get
        Set(value As String)
            tel = value
        End Set
    End Property

    Private cell As String = ""
    Public Property NumeroCellulare As String
        Get
            Return cell
        End Get
        Set(value As String)
            cell = value
        End Set
    End Property

    Private mail As String = ""
    Public Property EMail As String
        Get
            Return mail
        End Get
        Set(value As String)
            mail = value
        End Set
    End Property
#End Region

#Region "Metodi"
    ''' <summary>
    ''' Looks up one representative by its own code; the loop keeps the last row read, so with no
    ''' match the result is Nothing.
    ''' </summary>
    Public Shared Function DettaglioRappresentanteLegale(ByVal codMed As Integer, ByRef dbCon As OleDb.OleDbConnection) As RappresentanteLegale

        Dim rappp As RappresentanteLegale = Nothing
        Dim mySQL As String = "SELECT * FROM Anagrafica_Rapp_Legali WHERE RaleId = " & codMed
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader

        While dr.Read
            rappp = CaricaRappresentanteLegale(dr)
        End While

        dr.Close()
        dbCmd.Dispose()

        Return rappp

    End Function

    ''' <summary>
    ''' Filters on the company code instead; if a company has several representatives the one read
    ''' last is returned, and the query sets no order, so the SQL does not fix which one that is.
    ''' </summary>
    Public Shared Function DettaglioRappresentanteLegaleAzienda(ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection) As RappresentanteLegale

        Dim rappp As RappresentanteLegale = Nothing
        Dim mySQL As String = "SELECT * FROM Anagrafica_Rapp_Legali WHERE RaleAzieCod = " & codAz
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader

        While dr.Read
            rappp = CaricaRappresentanteLegale(dr)
        End While

        dr.Close()
        dbCmd.Dispose()

        Return rappp

    End Function

    ''' <summary>
    ''' Reads the current row of a reader on which Read has already returned True; a null column
    ''' leaves the property at its initial value, for example -1 for CodiceAzienda or an empty
    ''' string for EMail.
    ''' </summary>
    Private Shared Function CaricaRappresentanteLegale(ByVal reader As OleDb.OleDbDataReader) As RappresentanteLegale

        Dim rappLeg As New RappresentanteLegale

        With reader
            If .Item("RaleId") IsNot DBNull.Value Then
                rappLeg.Codice = .Item("RaleId")
            End If
            If .Item("RaleAzieCod") IsNot DBNull.Value Then
                rappLeg.CodiceAzienda = .Item("RaleAzieCod")
            End If
            If .Item("RaleNome") IsNot DBNull.Value Then
                rappLeg.Nominativo = .Item("RaleNome")
            End If
            If .Item("RaleCittaNasc") IsNot DBNull.Value Then
                rappLeg.LuogoNascita = .Item("RaleCittaNasc")
            End If
            If .Item("RaleDataNasc") IsNot DBNull.Value Then
                rappLeg.DataNascita = .Item("RaleDataNasc")
            End If
            If .Item("RaleTel") IsNot DBNull.Value Then
                rappLeg.NumeroTelefono = .Item("RaleTel")
            End If
            If .Item("RaleCell") IsNot DBNull.Value Then
                rappLeg.NumeroCellulare = .Item("RaleCell")
            End If
            If .Item("RaleEmail") IsNot DBNull.Value Then
                rappLeg.EMail = .Item("RaleEmail")
            End If
        End With

        Return rappLeg

    End Function

    ''' <summary>
    ''' Returns the new RaleId, or -1 after showing the error in a message box. The object passed in
    ''' is only read and its Codice is not set, so callers must take the code from the return value.
    ''' </summary>
    Public Shared Function InserisciRappresentanteLegale(ByRef rappLeg As RappresentanteLegale, ByRef dbCon As OleDb.OleDbConnection) As Integer

        'Controllo penDrive
        CheckPenDrive()

        'Recupero codice progressivo
        Dim codTema As Integer = GetCode(dbCon)

        Dim dbCmd As OleDb.OleDbCommand
        Dim mySQL As String = ""

        With rappLeg
            ' The five ? markers stand for Nome, CittaNasc, Tel, Cell and Email in that order;
            ' OleDb binds by position, so the AddWithValue calls below must keep this order
            ' whatever names they carry.
            mySQL = "INSERT INTO Anagrafica_Rapp_Legali(RaleId, RaleAzieCod, RaleNome, RaleCittaNasc, RaleDataNasc, RaleTel, RaleCell, RaleEmail)" &
                    " VALUES(" & codTema & ", " & .CodiceAzienda & ",?,?," & ConvertiData.InserimentoDB(.DataNascita) &
                    ", ?,?, ?)"
        End With

        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)
        ' If(..., "") sends an empty string when a property was set to Nothing.
        dbCmd.Parameters.AddWithValue("@RaleNome", If(rappLeg.Nominativo, ""))
        dbCmd.Parameters.AddWithValue("@RaleCittaNasc", If(rappLeg.LuogoNascita, ""))
        dbCmd.Parameters.AddWithValue("@RaleTel", If(rappLeg.NumeroTelefono, ""))
        dbCmd.Parameters.AddWithValue("@RaleCell", If(rappLeg.NumeroCellulare, ""))
        dbCmd.Parameters.AddWithValue("@RaleEmail", If(rappLeg.EMail, ""))

        Try
            dbCmd.ExecuteNonQuery()
            dbCmd.Dispose()

            ' After a successful insert the code is read again as the table maximum and that value
            ' is returned, 42 in the example above unless a row with a higher RaleId is present.
            mySQL = "SELECT MAX(RaleId) FROM Anagrafica_Rapp_Legali"
            dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)

            Dim dr As OleDb.OleDbDataReader
            dr = dbCmd.ExecuteReader
            While dr.Read
                If Not dr.IsDBNull(0) Then
                    codTema = dr.GetInt32(0)
                End If
            End While
            dr.Close()
            dbCmd.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
            codTema = -1
        End Try

        dbCmd.Dispose()

        Return codTema

    End Function

    ''' <summary>
    ''' Updates every column except RaleId and RaleAzieCod for the row whose RaleId equals Codice.
    ''' True only means no error was raised; the affected row count is not checked, so an object
    ''' still holding Codice -1 also returns True.
    ''' </summary>
    Public Shared Function ModificaRappresentanteLegale(ByVal rappLeg As RappresentanteLegale, ByRef dbCon As OleDb.OleDbConnection) As Boolean

        'Controllo penDrive
        CheckPenDrive()

        Dim esito As Boolean = False
        Dim dbCmd As OleDb.OleDbCommand
        Dim mySQL As String = ""

        With rappLeg
            mySQL = "UPDATE Anagrafica_Rapp_Legali SET RaleNome = ?, " &
                "RaleCittaNasc = ?, " &
                "RaleDataNasc = " & ConvertiData.InserimentoDB(.DataNascita) & ", " &
                "RaleTel = ?, " &
                "RaleCell = ?, " &
                "RaleEmail = ? WHERE RaleId = " & .Codice
        End With

        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)
        ' Same positional order as the ? markers; the birth date sits between them as literal SQL
        ' text and takes no parameter.
        dbCmd.Parameters.AddWithValue("@RaleNome", If(rappLeg.Nominativo, ""))
        dbCmd.Parameters.AddWithValue("@RaleCittaNasc", If(rappLeg.LuogoNascita, ""))
        dbCmd.Parameters.AddWithValue("@RaleTel", If(rappLeg.NumeroTelefono, ""))
        dbCmd.Parameters.AddWithValue("@RaleCell", If(rappLeg.NumeroCellulare, ""))
        dbCmd.Parameters.AddWithValue("@RaleEmail", If(rappLeg.EMail, ""))
        Try
            dbCmd.ExecuteNonQuery()

            esito = True

        Catch ex As Exception
            MsgBox(ex.Message)
            esito = False
        End Try

        dbCmd.Dispose()

        Return esito

    End Function

    ''' <summary>
    ''' Deletes the row first, then every attachment listed for type "R" and this code; an error in
    ''' either step shows a message and returns False, even when the row itself was already deleted.
    ''' </summary>
    Public Shared Function EliminaRappresentanteLegale(ByVal codRappLeg As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean

        Dim esito As Boolean = False
        Dim mySql As String = "DELETE FROM Anagrafica_Rapp_Legali WHERE RaleId = " & codRappLeg
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySql, dbCon)

        Try
            dbCmd.ExecuteNonQuery()
            esito = True

            Dim listAll As List(Of DocumentoAllegato) = DocumentoAllegato.ListaDocumentiAllegati("R", codRappLeg, dbCon)
            For Each all As DocumentoAllegato In listAll
                DocumentoAllegato.EliminaDocumentoAllegato(all.Identificativo, dbCon)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            esito = False
        End Try

        dbCmd.Dispose()

        Return esito

    End Function

    ''' <summary>
    ''' On an empty table MAX yields null, nuovoCod stays 0 and the first code handed out is 1.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer

        Dim nuovoCod As Integer = 0

        Dim mySQL As String = "SELECT MAX(RaleId) FROM Anagrafica_Rapp_Legali"
        Dim dbCmd As OleDb.OleDbCommand
        dbCmd = New OleDb.OleDbCommand(mySQL, dbCon)

        Dim dr As OleDb.OleDbDataReader
        dr = dbCmd.ExecuteReader
        While dr.Read
            If Not dr.IsDBNull(0) Then
                nuovoCod = dr.GetInt32(0)
            End If
        End While
        dr.Close()
        dbCmd.Dispose()

        nuovoCod += 1

        Return nuovoCod

    End Function
#End Region

End Class

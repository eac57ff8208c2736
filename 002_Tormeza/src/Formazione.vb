' Maps rows of the Formazione table to objects and writes them back over a connection the caller
' passes in. DettaglioFormazione reads one row by FormCod and ListaFormazione reads every row for
' a FormAzieCod. Both hand each reader row to CaricaFormazione, which copies only non-null columns
' onto a fresh object and leaves the declared defaults for the rest. InserisciFormazione takes a
' new key from GetCode (largest FormCod plus one) and inserts a row, and ModificaFormazione
' rewrites a row by Codice. Both build SQL text with positional ? placeholders, which
' AggiungiParametro fills in placeholder order, while numbers, Booleans and converted dates are
' spliced straight into the text. The connection must already be open; no method here opens or
' closes it.
Imports System.Data.OleDb

''' <summary>
''' Inherits Tormeza.Master, which supplies the CheckPenDrive routine that the insert and update
''' methods call before they build any command.
''' </summary>
Public Class Formazione
    Inherits Tormeza.Master

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at its declared default, so an object built here and never loaded has
    ''' Codice and CodiceAzienda of -1, empty strings and False flags.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region "Fields"

    ''' <summary>
    ''' -1 marks both keys as not loaded. CaricaFormazione overwrites it only when the column is
    ''' non-null, and ModificaFormazione would target FormCod = -1 if Codice is never set.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1
    Private type As String = ""
    Private orgParDescr As String = ""
    Private orgParInd As String = ""
    Private orgParCittà As String = ""
    Private soggOrgDescr As String = ""
    Private soggOrgInd As String = ""
    Private soggOrgCittà As String = ""
    Private soggOrgType As String = ""
    Private soggOrgAccrReg As Boolean = False
    Private respDescr As String = ""
    Private respInd As String = ""
    Private respCittà As String = ""
    Private doc1Descr As String = ""
    Private doc1Ind As String = ""
    Private doc1Città As String = ""
    Private doc2Descr As String = ""
    Private doc2Ind As String = ""
    Private doc2Città As String = ""
    ''' <summary>
    ''' Assigning Nothing to a Date gives its default, DateTime.MinValue. DataInizio and DataFine
    ''' return that value when the column is null or the object was never loaded, and it is still
    ''' passed through ConvertiData.InserimentoDB on insert and update.
    ''' </summary>
    Private dataIn As Date = Nothing
    Private dataFi As Date = Nothing
    Private rlsCons As Boolean = False
    Private luogo As String = ""
    Private luogoDescr As String = ""
    Private rischioAI As String = ""
    Private gruppoPS As String = ""

#End Region

#Region "Properties"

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

    Public Property Tipologia() As String
        Get
            Return type
        End Get
        Set(ByVal value As String)
            type = value
        End Set
    End Property

    Public Property OrganismoPariteticoDescrizione() As String
        Get
            Return orgParDescr
        End Get
        Set(ByVal value As String)
            orgParDescr = value
        End Set
    End Property

    Public Property OrganismoPariteticoIndirizzo() As String
        Get
            Return orgParInd
        End Get
        Set(ByVal value As String)
            orgParInd = value
        End Set
    End Property

    Public Property OrganismoPariteticoCittà() As String
        Get
            Return orgParCittà
        End Get
        Set(ByVal value As String)
            orgParCittà = value
        End Set
    End Property

    Public Property SoggettoOrganizzatoreDescrizione() As String
        Get
            Return soggOrgDescr
        End Get
        Set(ByVal value As String)
            soggOrgDescr = value
        End Set
    End Property

    Public Property SoggettoOrganizzatoreIndirizzo() As String
        Get
            Return soggOrgInd
        End Get
        Set(ByVal value As String)
            soggOrgInd = value
        End Set
    End Property

    Public Property SoggettoOrganizzatoreCittà() As String
        Get
            Return soggOrgCittà
        End Get
        Set(ByVal value As String)
            soggOrgCittà = value
        End Set
    End Property

    Public Property SoggettoOrganizzatoreTipo() As String
        Get
            Return soggOrgType
        End Get
        Set(ByVal value As String)
            soggOrgType = value
        End Set
    End Property

    Public Property SoggettoOrganizzatoreAccreditoRegionale() As Boolean
        Get
            Return soggOrgAccrReg
        End Get
        Set(ByVal value As Boolean)
            soggOrgAccrReg = value
        End Set
    End Property

    Public Property ResponsabileDescrizione() As String
        Get
            Return respDescr
        End Get
        Set(ByVal value As String)
            respDescr = value
        End Set
    End Property

    Public Property ResponsabileIndirizzo() As String
        Get
            Return respInd
        End Get
        Set(ByVal value As String)
            respInd = value
        End Set
    End Property

    Public Property ResponsabileCittà() As String
        Get
            Return respCittà
        End Get
        Set(ByVal value As String)
            respCittà = value
        End Set
    End Property

    Public Property Docente1Descrizione() As String
        Get
            Return doc1Descr
        End Get
        Set(ByVal value As String)
            doc1Descr = value
        End Set
    End Property

    Public Property Docente1Indirizzo() As String
        Get
            Return doc1Ind
        End Get
        Set(ByVal value As String)
            doc1Ind = value
        End Set
    End Property

    Public Property Docente1Città() As String
        Get
            Return doc1Città
        End Get
        Set(ByVal value As String)
            doc1Città = value
        End Set
    End Property

    Public Property Docente2Descrizione() As String
        Get
            Return doc2Descr
        End Get
        Set(ByVal value As String)
            doc2Descr = value
        End Set
    End Property

    Public Property Docente2Indirizzo() As String
        Get
            Return doc2Ind
        End Get
        Set(ByVal value As String)
            doc2Ind = value
        End Set
    End Property

    Public Property Docente2Città() As String
        Get
            Return doc2Città
        End Get
        Set(ByVal value As String)
            doc2Città = value
        End Set
    End Property

    Public Property DataInizio() As Date
        Get
            Return dataIn
        End Get
        Set(ByVal value As Date)
            dataIn = value
        End Set
    End Property

    Public Property DataFine() As Date
        Get
            Return dataFi
        End Get
        Set(ByVal value As Date)
            dataFi = value
        End Set
    End Property

    Public Property RLSConsultato() As Boolean
        Get
            Return rlsCons
        End Get
        Set(ByVal value As Boolean)
            rlsCons = value
        End Set
    End Property

    Public Property LuogoSvolgimento() As String
        Get
            Return luogo
        End Get
        Set(ByVal value As String)
            luogo = value
        End Set
    End Property

    Public Property LuogoSvolgimentoDescrizione() As String
        Get
            Return luogoDescr
        End Get
        Set(ByVal value As String)
            luogoDescr = value
        End Set
    End Property

    Public Property RischioAntincendio() As String
        Get
            Return rischioAI
        End Get
        Set(ByVal value As String)
            rischioAI = value
        End Set
    End Property

    Public Property GruppoAziendaPrimoSoccorso() As String
        Get
            Return gruppoPS
        End Get
        Set(ByVal value As String)
            gruppoPS = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns the row whose FormCod equals codForm, or Nothing when no row matches. dbCon must
    ''' already be open, as ExecuteReader requires; it is passed ByRef but never reassigned.
    ''' </summary>
    Public Shared Function DettaglioFormazione(ByVal codForm As Integer, ByRef dbCon As OleDbConnection) As Formazione
        Dim dbCmd As OleDbCommand
        Dim formazione As Formazione = Nothing
        Dim sql As String
        ' codForm is an Integer, so the concatenated text is always a plain integer; for example,
        ' 7 gives WHERE FormCod = 7.
        sql = "SELECT * FROM Formazione WHERE FormCod = " & codForm
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        ' If several rows share the same FormCod, each is loaded in turn and only the last one
        ' read is returned.
        While reader.Read()
            formazione = CaricaFormazione(reader)
        End While
        ' The reader is closed before the command is disposed, leaving no open reader on the
        ' shared connection for the next call.
        reader.Close()
        dbCmd.Dispose()

        Return formazione
    End Function

    ''' <summary>
    ''' Returns every row whose FormAzieCod equals codAz, in whatever order the provider yields
    ''' them, since the query has no ORDER BY. When none match it returns an empty list, never
    ''' Nothing.
    ''' </summary>
    Public Shared Function ListaFormazione(ByVal codAz As Integer, ByRef dbCon As OleDbConnection) As List(Of Formazione)
        Dim dbCmd As OleDbCommand
        Dim periodicita As New List(Of Formazione)
        Dim sql As String
        sql = "SELECT * FROM Formazione WHERE FormAzieCod = " & codAz
        dbCmd = New OleDbCommand(sql, dbCon)
        Dim reader As OleDb.OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            ' Each row gets its own new object from CaricaFormazione, so the list holds separate
            ' instances.
            periodicita.Add(CaricaFormazione(reader))
        End While
        reader.Close()
        dbCmd.Dispose()

        Return periodicita
    End Function

    ''' <summary>
    ''' Copies one reader row onto a new object. The reader must be positioned on a row and expose
    ''' every column named below, because .Item with an unknown name throws. A DBNull column is
    ''' skipped, so its property keeps the default (-1, empty string, False or DateTime.MinValue)
    ''' instead of failing a conversion.
    ''' </summary>
    Private Shared Function CaricaFormazione(ByVal reader As OleDb.OleDbDataReader) As Formazione
        Dim formazione As New Formazione
        With reader
            If Not .Item("FormCod") Is DBNull.Value Then
                ' The Object from .Item is converted implicitly to the property's type. A value
                ' that cannot convert, such as non-numeric text for an Integer property, raises
                ' InvalidCastException and stops the load.
                formazione.Codice = .Item("FormCod")
            End If
            If Not .Item("FormAzieCod") Is DBNull.Value Then
                formazione.CodiceAzienda = .Item("FormAzieCod")
            End If
            If Not .Item("FormType") Is DBNull.Value Then
                formazione.Tipologia = .Item("FormType")
            End If
            If Not .Item("FormOrgParDescr") Is DBNull.Value Then
                formazione.OrganismoPariteticoDescrizione = .Item("FormOrgParDescr")
            End If
            If Not .Item("FormOrgParInd") Is DBNull.Value Then
                formazione.OrganismoPariteticoIndirizzo = .Item("FormOrgParInd")
            End If
            ' The column is spelled FormOrgPaCitta here and in both the INSERT and the UPDATE
            ' text, so a rename must change all three places.
            If Not .Item("FormOrgPaCitta") Is DBNull.Value Then
                formazione.OrganismoPariteticoCittà = .Item("FormOrgPaCitta")
            End If
            If Not .Item("FormSoggOrgDescr") Is DBNull.Value Then
                formazione.SoggettoOrganizzatoreDescrizione = .Item("FormSoggOrgDescr")
            End If
            If Not .Item("FormSoggOrgInd") Is DBNull.Value Then
                formazione.SoggettoOrganizzatoreIndirizzo = .Item("FormSoggOrgInd")
            End If
            If Not .Item("FormSoggOrgCitta") Is DBNull.Value Then
                formazione.SoggettoOrganizzatoreCittà = .Item("FormSoggOrgCitta")
            End If
            If Not .Item("FormSoggOrgType") Is DBNull.Value Then
                formazione.SoggettoOrganizzatoreTipo = .Item("FormSoggOrgType")
            End If
            If Not .Item("FormSoggAccrReg") Is DBNull.Value Then
                formazione.SoggettoOrganizzatoreAccreditoRegionale = .Item("FormSoggAccrReg")
            End If
            If Not .Item("FormRespDescr") Is DBNull.Value Then
                formazione.ResponsabileDescrizione = .Item("FormRespDescr")
            End If
            If Not .Item("FormRespInd") Is DBNull.Value Then
                formazione.ResponsabileIndirizzo = .Item("FormRespInd")
            End If
            If Not .Item("FormRespCitta") Is DBNull.Value Then
                formazione.ResponsabileCittà = .Item("FormRespCitta")
            End If
            If Not .Item("FormDoc1Descr") Is DBNull.Value Then
                formazione.Docente1Descrizione = .Item("FormDoc1Descr")
            End If
            If Not .Item("FormDoc1Ind") Is DBNull.Value Then
                formazione.Docente1Indirizzo = .Item("FormDoc1Ind")
            End If
            If Not .Item("FormDoc1Citta") Is DBNull.Value Then
                formazione.Docente1Città = .Item("FormDoc1Citta")
            End If
            If Not .Item("FormDoc2Descr") Is DBNull.Value Then
                formazione.Docente2Descrizione = .Item("FormDoc2Descr")
            End If
            If Not .Item("FormDoc2Ind") Is DBNull.Value Then
                formazione.Docente2Indirizzo = .Item("FormDoc2Ind")
            End If
            If Not .Item("FormDoc2Citta") Is DBNull.Value Then
                formazione.Docente2Città = .Item("FormDoc2Citta")
            End If
            ' A non-null date replaces the DateTime.MinValue default and a null one keeps it, so
            ' callers cannot tell a null date from an unset one by value alone.
            If Not .Item("FormDataInizio") Is DBNull.Value Then
                formazione.DataInizio = .Item("FormDataInizio")
            End If
            If Not .Item("FormDataFine") Is DBNull.Value Then
                formazione.DataFine = .Item("FormDataFine")
            End If
            If Not .Item("FormRLSCons") Is DBNull.Value Then
                formazione.RLSConsultato = .Item("FormRLSCons")
            End If
            If Not .Item("FormLuogo") Is DBNull.Value Then
                formazione.LuogoSvolgimento = .Item("FormLuogo")
            End If
            If Not .Item("FormLuogoDescr") Is DBNull.Value Then
                formazione.LuogoSvolgimentoDescrizione = .Item("FormLuogoDescr")
            End If
            If Not .Item("FormAIRis") Is DBNull.Value Then
                formazione.RischioAntincendio = .Item("FormAIRis")
            End If
            If Not .Item("FormPSGruAz") Is DBNull.Value Then
                formazione.GruppoAziendaPrimoSoccorso = .Item("FormPSGruAz")
            End If
        End With

        Return formazione
    End Function

    ''' <summary>
    ''' Inserts form as a new row and returns its new FormCod, or -1 if the insert throws.
    ''' form.Codice is not updated with the new key, so callers must use the return value. form is
    ''' passed ByRef but not reassigned.
    ''' </summary>
    Public Shared Function InserisciFormazione(ByRef form As Formazione, ByRef dbCon As OleDbConnection) As Integer
        ' Called before the key is computed or any command is built, so it runs ahead of every
        ' database step in this method.
        CheckPenDrive()
        ' The key is read before the INSERT runs. If the largest existing FormCod is 41, the new
        ' row gets 42; on an empty table it gets 1.
        Dim codForm As Integer = GetCode(dbCon)
        Dim dbCmd As OleDbCommand
        Dim sqlcmd As String = ""
        With form
            ' FormCod, FormAzieCod, the two dates and the two Boolean flags are spliced into the
            ' text, and the 21 ? placeholders take the string properties. A Boolean concatenates
            ' as its String form, True or False, and each date goes in as whatever text
            ' ConvertiData.InserimentoDB returns.
            sqlcmd = "INSERT INTO Formazione(FormCod, FormAzieCod, FormType, FormOrgParDescr, " & _
                     "FormOrgParInd, FormOrgPaCitta, FormSoggOrgDescr, FormSoggOrgInd, FormSoggOrgCitta, " & _
                     "FormSoggOrgType, FormSoggAccrReg, FormRespDescr, FormRespInd, FormRespCitta, " & _
                     "FormDoc1Descr, FormDoc1Ind, FormDoc1Citta, FormDoc2Descr, FormDoc2Ind, FormDoc2Citta, " & _
                     "FormDataInizio, FormDataFine, FormRLSCons, FormLuogo, FormLuogoDescr, FormAIRis, FormPSGruAz)" & _
                     "VALUES(" & codForm & "," & .CodiceAzienda & ",?,?,?,?,?,?,?,?," & _
                     .SoggettoOrganizzatoreAccreditoRegionale & ",?,?,?,?,?,?,?,?,?," & _
                     ConvertiData.InserimentoDB(.DataInizio) & "," & ConvertiData.InserimentoDB(.DataFine) & ", " & .RLSConsultato & _
                     ",?,?,?,?)"
        End With
        dbCmd = New OleDbCommand(sqlcmd, dbCon)
        With form
            ' OleDb binds ? placeholders by position, not by name, so these 21 calls must follow
            ' the placeholder order exactly: eight before FormSoggAccrReg, nine between it and
            ' FormDataInizio, and four at the end. Swapping two calls stores values in the wrong
            ' columns without any error.
            AggiungiParametro(dbCmd, .Tipologia)
            AggiungiParametro(dbCmd, .OrganismoPariteticoDescrizione)
            AggiungiParametro(dbCmd, .OrganismoPariteticoIndirizzo)
            AggiungiParametro(dbCmd, .OrganismoPariteticoCittà)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreDescrizione)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreIndirizzo)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreCittà)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreTipo)
            AggiungiParametro(dbCmd, .ResponsabileDescrizione)
            AggiungiParametro(dbCmd, .ResponsabileIndirizzo)
            AggiungiParametro(dbCmd, .ResponsabileCittà)
            AggiungiParametro(dbCmd, .Docente1Descrizione)
            AggiungiParametro(dbCmd, .Docente1Indirizzo)
            AggiungiParametro(dbCmd, .Docente1Città)
            AggiungiParametro(dbCmd, .Docente2Descrizione)
            AggiungiParametro(dbCmd, .Docente2Indirizzo)
            AggiungiParametro(dbCmd, .Docente2Città)
            AggiungiParametro(dbCmd, .LuogoSvolgimento)
            AggiungiParametro(dbCmd, .LuogoSvolgimentoDescrizione)
            AggiungiParametro(dbCmd, .RischioAntincendio)
            AggiungiParametro(dbCmd, .GruppoAziendaPrimoSoccorso)
        End With
        ' On failure the message is shown in a dialog and -1 replaces the computed key. The
        ' exception is not rethrown, so -1 is the only failure signal callers get.
        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            codForm = -1
        End Try
        ' Reached on both the success and the failure path, since the Catch does not leave the
        ' method.
        dbCmd.Dispose()
        Return codForm
    End Function

    ''' <summary>
    ''' Rewrites the row whose FormCod equals form.Codice and returns True unless the UPDATE throws.
    ''' FormType and FormAzieCod are not in the SET list, so Tipologia and CodiceAzienda are never
    ''' changed here. The affected-row count is not checked, so a Codice that matches no row, such
    ''' as the default -1, still returns True.
    ''' </summary>
    Public Shared Function ModificaFormazione(ByVal form As Formazione, ByRef dbCon As OleDbConnection) As Boolean
        ' Called through the base class name before any command is built, the same step
        ' InserisciFormazione takes without the qualifier.
        Master.CheckPenDrive()
        Dim dbCmd As OleDbCommand
        Dim out As Boolean = False
        Dim sqlCmd As String = ""
        With form
            ' Follows the same splicing scheme as the insert. FormSoggAccrReg, the two dates,
            ' FormRLSCons and the WHERE key are inlined, and the other 20 columns use ?
            ' placeholders.
            sqlCmd = "UPDATE Formazione SET FormOrgParDescr = ?, FormOrgParInd = ?, " & _
                     "FormOrgPaCitta = ?, FormSoggOrgDescr = ?, FormSoggOrgInd = ?, FormSoggOrgCitta = ?, " & _
                     "FormSoggOrgType = ?, FormSoggAccrReg = " & _
                     .SoggettoOrganizzatoreAccreditoRegionale & ", FormRespDescr = ?, FormRespInd = ?, " & _
                     "FormRespCitta = ?, FormDoc1Descr = ?, FormDoc1Ind = ?, " & _
                     "FormDoc1Citta = ?, FormDoc2Descr = ?, FormDoc2Ind = ?, " & _
                     "FormDoc2Citta = ?, FormDataInizio = " & _
                     ConvertiData.InserimentoDB(.DataInizio) & ", FormDataFine = " & ConvertiData.InserimentoDB(.DataFine) & ", FormRLSCons = " & _
                     .RLSConsultato & ", FormLuogo = ?, FormLuogoDescr = ?, " & _
                     "FormAIRis = ?, FormPSGruAz = ? WHERE FormCod = " & .Codice
        End With
        dbCmd = New OleDbCommand(sqlCmd, dbCon)
        With form
            ' Positional binding again: seven parameters come before FormSoggAccrReg, nine fall
            ' between it and FormDataInizio, and four follow FormRLSCons, for 20 in total. The
            ' order must match the SET list.
            AggiungiParametro(dbCmd, .OrganismoPariteticoDescrizione)
            AggiungiParametro(dbCmd, .OrganismoPariteticoIndirizzo)
            AggiungiParametro(dbCmd, .OrganismoPariteticoCittà)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreDescrizione)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreIndirizzo)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreCittà)
            AggiungiParametro(dbCmd, .SoggettoOrganizzatoreTipo)
            AggiungiParametro(dbCmd, .ResponsabileDescrizione)
            AggiungiParametro(dbCmd, .ResponsabileIndirizzo)
            AggiungiParametro(dbCmd, .ResponsabileCittà)
            AggiungiParametro(dbCmd, .Docente1Descrizione)
            AggiungiParametro(dbCmd, .Docente1Indirizzo)
            AggiungiParametro(dbCmd, .Docente1Città)
            AggiungiParametro(dbCmd, .Docente2Descrizione)
            AggiungiParametro(dbCmd, .Docente2Indirizzo)
            AggiungiParametro(dbCmd, .Docente2Città)
            AggiungiParametro(dbCmd, .LuogoSvolgimento)
            AggiungiParametro(dbCmd, .LuogoSvolgimentoDescrizione)
            AggiungiParametro(dbCmd, .RischioAntincendio)
            AggiungiParametro(dbCmd, .GruppoAziendaPrimoSoccorso)
        End With
        ' A failure shows the message and returns False; the exception does not propagate.
        Try
            dbCmd.ExecuteNonQuery()
            out = True
        Catch ex As Exception
            MsgBox(ex.Message)
            out = False
        End Try
        dbCmd.Dispose()
        Return out
    End Function

    ''' <summary>
    ''' Adds one positional parameter. A Nothing string is replaced with an empty one, so null
    ''' properties are stored as empty text rather than database NULL. AddWithValue infers the
    ''' parameter type from the String value, and the name ? plays no part in matching.
    ''' </summary>
    Private Shared Sub AggiungiParametro(ByVal dbCmd As OleDbCommand, ByVal valore As String)
        dbCmd.Parameters.AddWithValue("?", If(valore, ""))
    End Sub

    ''' <summary>
    ''' Returns one more than the largest FormCod in the table. MAX over an empty table yields NULL,
    ''' which IsDBNull catches; code then stays 0 and the result is 1.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDbConnection) As Integer
        Dim code As Integer = 0
        Dim dbCmd As OleDbCommand
        Dim sqlCmd As String
        sqlCmd = "SELECT MAX(FormCod) FROM Formazione"
        dbCmd = New OleDbCommand(sqlCmd, dbCon)
        Dim reader As OleDbDataReader = dbCmd.ExecuteReader()
        While reader.Read()
            If Not reader.IsDBNull(0) Then
                ' GetInt32 expects the aggregate to come back as a 32-bit integer, so a key column
                ' of another numeric type would make it throw.
                code = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        dbCmd.Dispose()
        Return code + 1
    End Function

#End Region

End Class

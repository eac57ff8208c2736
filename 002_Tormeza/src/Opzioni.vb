''' <summary>
''' Holds the application's settings as one object: a code, an automatic-search flag, a writer
''' string, and two nested groups for acquisition options and DVR options. DettaglioOpzioni reads
''' the row with OpzCod = 1 from the Opzioni table and passes it to CaricaOpzioni. CaricaOpzioni
''' copies each non-null column onto a freshly constructed instance, so a null column keeps that
''' field's default. ModificaOpzioni goes the other way and writes the flags and the document
''' password back with a single UPDATE. Both shared methods need a caller-supplied OleDb connection
''' that is already open, and on a write error they show a message box and return False.
''' </summary>
Public Class Opzioni

#Region "Costruttori"

    Public Sub New()

    End Sub

#End Region
#Region "Proprietà"

    ''' <summary>
    ''' Starts at -1 and keeps that value unless a loaded row supplies OpzCod or a caller sets
    ''' Codice, so -1 means the value did not come from the table.
    ''' </summary>
    Private cod As Integer = -1
    ''' <summary>
    ''' Defaults to True, and CaricaOpzioni leaves it so when the column is null: a row with
    ''' OpzRicAut null yields RicercaAutomatica = True.
    ''' </summary>
    Private ricAut As Boolean = True
    ''' <summary>
    ''' Both option groups are built at construction, so CaricaOpzioni can assign their properties
    ''' directly without creating them first.
    ''' </summary>
    Private opzAcq As OpzioniAcquisizione = New OpzioniAcquisizione
    Private opzDVR As OpzioniDVR = New OpzioniDVR

    ''' <summary>
    ''' Defaults to MS, and neither CaricaOpzioni nor ModificaOpzioni reads or writes it, so it
    ''' holds only what code sets on the instance.
    ''' </summary>
    Private writerType As String = "MS"
    ''' <summary>
    ''' Rappresenta il codice delle opzioni.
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

    Public Property RicercaAutomatica() As Boolean
        Get
            Return ricAut
        End Get
        Set(ByVal value As Boolean)
            ricAut = value
        End Set
    End Property

    Public Property Writer() As String
        Get
            Return writerType
        End Get
        Set(ByVal value As String)
            writerType = value
        End Set
    End Property

#End Region

    Public Property OpzioniDiAcquisizione() As OpzioniAcquisizione
        Get
            Return opzAcq
        End Get
        Set(ByVal value As OpzioniAcquisizione)
            opzAcq = value
        End Set
    End Property

    Public Property OpzioniDelDVR() As OpzioniDVR
        Get
            Return opzDVR
        End Get
        Set(ByVal value As OpzioniDVR)
            opzDVR = value
        End Set
    End Property

#Region "Metodi"

    Public Class OpzioniAcquisizione

        Private pwdDoc As String = ""
        Public Property PasswordDocumenti() As String
            Get
                Return pwdDoc
            End Get
            Set(ByVal value As String)
                pwdDoc = value
            End Set
        End Property

        Private hideScannerGui As Boolean
        Public Property NascondiInterfacciaScanner() As Boolean
            Get
                Return hideScannerGui
            End Get
            Set(ByVal value As Boolean)
                hideScannerGui = value
            End Set
        End Property

        Private acquireColor As Boolean
        Public Property AcquisisciColori() As Boolean
            Get
                Return acquireColor
            End Get
            Set(ByVal value As Boolean)
                acquireColor = value
            End Set
        End Property

    End Class

    Public Class OpzioniDVR
        Private StaPerNoPres As Boolean = True
        Public Property StampaPericoliNonPresenti() As Boolean
            Get
                Return StaPerNoPres
            End Get
            Set(ByVal value As Boolean)
                StaPerNoPres = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Restituisce un insieme di dati (Opzioni) per l'applicazione.
    ''' </summary>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DettaglioOpzioni(ByRef dbCon As OleDb.OleDbConnection) As Opzioni
        Dim opz As Opzioni = Nothing
        ' Only the row with OpzCod = 1 is read. If there is no such row the loop never runs and
        ' the function returns Nothing. If several rows matched, each would be loaded in turn and
        ' the last one read would be returned.
        Dim query As String = "SELECT * FROM Opzioni WHERE OpzCod = 1"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            opz = CaricaOpzioni(reader)
        End While

        reader.Close()
        cmd.Dispose()
        Return opz
    End Function

    ''' <summary>
    ''' Expects the reader to be positioned on a row. Each column is copied only when it is not
    ''' DBNull, so nulls leave the constructor defaults in place. The column names must match the
    ''' table exactly, including OzpAcquireColor.
    ''' </summary>
    Private Shared Function CaricaOpzioni(ByVal reader As OleDb.OleDbDataReader) As Opzioni
        Dim opz As New Opzioni

        With reader
            If (Not .Item("OpzCod") Is DBNull.Value) Then opz.Codice = CInt(.Item("OpzCod"))
            If (Not .Item("OpzRicAut") Is DBNull.Value) Then opz.RicercaAutomatica = CBool(.Item("OpzRicAut"))
            If (Not .Item("OpzDVRStampaNoPres") Is DBNull.Value) Then opz.OpzioniDelDVR.StampaPericoliNonPresenti = CBool(.Item("OpzDVRStampaNoPres"))
            If (Not .Item("OpzAcqPwdDoc") Is DBNull.Value) Then opz.OpzioniDiAcquisizione.PasswordDocumenti = CStr(.Item("OpzAcqPwdDoc"))
            If (Not .Item("OpzHideScannerGUI") Is DBNull.Value) Then opz.OpzioniDiAcquisizione.NascondiInterfacciaScanner = CBool(.Item("OpzHideScannerGUI"))
            If (Not .Item("OzpAcquireColor") Is DBNull.Value) Then opz.OpzioniDiAcquisizione.AcquisisciColori = CBool(.Item("OzpAcquireColor"))
        End With

        Return opz
    End Function

    ''' <summary>
    ''' Modifica l'insieme di dati (Opzioni) dell'applicazione.
    ''' </summary>
    ''' <param name="opz"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ModificaOpzioni(ByVal opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim modificato As Boolean = False
        Dim sql As String = ""

        With opz
            ' The Boolean values are concatenated into the SQL text, where VB renders them as True
            ' or False. The statement has no WHERE clause, so every row of Opzioni receives these
            ' values.
            sql = "UPDATE Opzioni SET " & _
            "OpzRicAut = " & .RicercaAutomatica & ", " & _
            "OpzDVRStampaNoPres = " & .OpzioniDelDVR.StampaPericoliNonPresenti & ", " & _
            "OpzAcqPwdDoc = ?, " & _
            "OpzHideScannerGUI = " & .OpzioniDiAcquisizione.NascondiInterfacciaScanner & ", " & _
            "OzpAcquireColor = " & .OpzioniDiAcquisizione.AcquisisciColori
        End With

        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        ' OleDb binds ? placeholders by position, so this single parameter fills OpzAcqPwdDoc. A
        ' Nothing password is sent as an empty string.
        cmd.Parameters.AddWithValue("@PwdDoc", If(opz.OpzioniDiAcquisizione.PasswordDocumenti, ""))

        ' A failure is shown to the user in a message box and reported as False rather than
        ' rethrown.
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

#End Region

End Class

''' <summary>
''' Licence key stored per module code in the Licenze table. Unlike the other tables, it does
''' not inherit Master, and its writes make no CheckPenDrive call.
''' </summary>
Public Class Licenza

#Region "Variabili"

    ''' <summary>
    ''' The module code is supplied by the caller. No code is generated for this table.
    ''' </summary>
    Private modCod As Integer = -1
    Private modLic As String = ""

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Proprietà che contiene il codice del modulo
    ''' </summary>
    Public Property Modulo() As Integer
        Get
            Return Me.modCod
        End Get
        Set(ByVal Value As Integer)
            Me.modCod = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà che contiene la licenza del modulo
    ''' </summary>
    Public Property Licenza() As String
        Get
            Return Me.modLic
        End Get
        Set(ByVal Value As String)
            Me.modLic = Value
        End Set
    End Property

#End Region

#Region "Interrogazione database"

    ''' <summary>
    ''' Indica se esiste la licenza per il modulo indicato
    ''' </summary>
    ''' <param name="codMod">Indica il codice del modulo da controllare</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function EsisteLicenza(ByVal codMod As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim tot As Integer = 0
        ' COUNT is never NULL, so no IsDBNull check is needed. Any count above zero means the
        ' licence exists, even if there are duplicates.
        Dim sql As String = "SELECT COUNT(LicModCod) FROM Licenze WHERE LicModCod = " & CStr(codMod)
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            ' GetInt32 needs the provider to return COUNT as a 32-bit integer. Another type
            ' throws InvalidCastException.
            tot = read.GetInt32(0)
        End While
        read.Close()
        com.Dispose()
        If tot = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Ritorna l'elenco di tutte le licenze all'interno del database
    ''' </summary>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function ListaLicenze(ByRef dbCon As OleDb.OleDbConnection) As List(Of Licenza)
        ListaLicenze = New List(Of Licenza)
        Dim sql As String = "SELECT * FROM Licenze"
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            ListaLicenze.Add(CaricaLicenza(read))
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Restituisce l'oggetto licenza corrispondente al codice inserito
    ''' </summary>
    ''' <param name="codModu">Indica il codice del modulo di cui caricare la licenza</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function DettaglioLicenza(ByVal codModu As Integer, ByRef dbCon As OleDb.OleDbConnection) As Licenza
        DettaglioLicenza = Nothing
        ' No matching row returns Nothing; if several rows match, the last one read wins.
        Dim sql As String = "SELECT * FROM Licenze WHERE LicModCod = " & CStr(codModu)
        Dim com As New OleDb.OleDbCommand(sql, dbCon)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            DettaglioLicenza = CaricaLicenza(read)
        End While
        read.Close()
        com.Dispose()
    End Function

    ''' <summary>
    ''' Carica e restituisce l'oggetto licenza in base agli oggetti letti dal DataReader
    ''' </summary>
    ''' <param name="reader">Indica il data reader da cui trarre le informazioni</param>
    Private Shared Function CaricaLicenza(ByVal reader As OleDb.OleDbDataReader) As Licenza
        CaricaLicenza = New Licenza
        With reader
            ' A NULL column keeps the default: -1 for the module and an empty string for the
            ' licence.
            If .Item("LicModCod") IsNot System.DBNull.Value Then
                CaricaLicenza.Modulo = .Item("LicModCod")
            End If
            If .Item("LicModLic") IsNot System.DBNull.Value Then
                CaricaLicenza.Licenza = .Item("LicModLic")
            End If
        End With
    End Function

    ''' <summary>
    ''' Inserisce una nuova licenza nel database
    ''' </summary>
    ''' <param name="lic">Indica l'oggetto Licenza da inserire</param>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function InserisciLicenza(ByVal lic As Licenza, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' The result starts as True and becomes False only when the module already has a
        ' licence or the insert fails. Errors are not shown here, unlike the other tables.
        InserisciLicenza = True
        ' At most one licence is inserted per module. An existing key is never replaced here,
        ' so changing one means removing the licences first.
        If Not EsisteLicenza(lic.Modulo, dbCon) Then
            ' The module code is an Integer embedded as a literal. Only the key text is a
            ' parameter.
            Dim sql As String = "INSERT INTO Licenze(LicModCod, LicModLic) VALUES(" & CStr(lic.Modulo) & ",?)"
            Dim com As New OleDb.OleDbCommand(sql, dbCon)
            com.Parameters.AddWithValue("?", If(lic.Licenza, ""))
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rimuove tutte le licenze dal database
    ''' </summary>
    ''' <param name="dbCon">Indica l'oggetto su cui è instaurata la connessione al database</param>
    Public Shared Function RimuoviLicenze(ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim risp As Integer = MsgBox("Rimuovere le licenze?" & Environment.NewLine & "ATTENZIONE: L'operazione non è reversibile", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If risp = vbYes Then
            RimuoviLicenze = True
            ' There is no WHERE clause, so every module's licence is removed.
            Dim sql As String = "DELETE FROM Licenze"
            Dim com As New OleDb.OleDbCommand(sql, dbCon)
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                RimuoviLicenze = False
            End Try
        End If
    End Function

#End Region

End Class

Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
''' <summary>
''' Holds one activation request as seventeen string properties and moves it to and from a file.
''' CreateActivationFile writes the values out as a one-row table, and ReadActivationFile loads them
''' back by the same column names.
''' </summary>
Public Class RichiestaAttivazione

    ''' <summary>
    ''' Every backing field starts as an empty string, so a property left unset is written as an
    ''' empty value rather than a null, unless it was set to Nothing.
    ''' </summary>
    Private ragSoc As String = ""
    Private ind As String = ""
    Private civ As String = ""
    Private codAvvPost As String = ""
    Private com As String = ""
    Private prov As String = ""
    Private codFisc As String = ""
    Private pIVA As String = ""
    Private numTel1 As String = ""
    Private numTel2 As String = ""
    Private numFax As String = ""
    Private mail As String = ""
    Private penDr As String = ""
    Private campo As String = ""
    Private serial As String = ""
    Private modu As String = ""
    Private rel As String = ""


    Public Property RagioneSociale() As String
        Set(ByVal value As String)
            ragSoc = value
        End Set
        Get
            Return ragSoc
        End Get
    End Property

    Public Property Indirizzo() As String
        Set(ByVal value As String)
            ind = value
        End Set
        Get
            Return ind
        End Get
    End Property

    Public Property Civico() As String
        Set(ByVal value As String)
            civ = value
        End Set
        Get
            Return civ
        End Get
    End Property

    Public Property CAP() As String
        Set(ByVal value As String)
            codAvvPost = value
        End Set
        Get
            Return codAvvPost
        End Get
    End Property

    Public Property Comune() As String
        Set(ByVal value As String)
            com = value
        End Set
        Get
            Return com
        End Get
    End Property

    Public Property Provincia() As String
        Set(ByVal value As String)
            prov = value
        End Set
        Get
            Return prov
        End Get
    End Property

    Public Property CodiceFiscale() As String
        Set(ByVal value As String)
            codFisc = value
        End Set
        Get
            Return codFisc
        End Get
    End Property

    Public Property PartitaIVA() As String
        Set(ByVal value As String)
            pIVA = value
        End Set
        Get
            Return pIVA
        End Get
    End Property

    Public Property NumeroTelefono1() As String
        Set(ByVal value As String)
            numTel1 = value
        End Set
        Get
            Return numTel1
        End Get
    End Property

    Public Property NumeroTelefono2() As String
        Set(ByVal value As String)
            numTel2 = value
        End Set
        Get
            Return numTel2
        End Get
    End Property

    Public Property NumeroFax() As String
        Set(ByVal value As String)
            numFax = value
        End Set
        Get
            Return numFax
        End Get
    End Property

    Public Property IndirizzoEMail() As String
        Set(ByVal value As String)
            mail = value
        End Set
        Get
            Return mail
        End Get
    End Property

    Public Property Seriale() As String
        Set(ByVal value As String)
            serial = value
        End Set
        Get
            Return serial
        End Get
    End Property

    Public Property CampoDiCalcolo() As String
        Set(ByVal value As String)
            campo = value
        End Set
        Get
            Return campo
        End Get
    End Property

    Public Property PenDrive() As String
        Set(ByVal value As String)
            penDr = value
        End Set
        Get
            Return penDr
        End Get
    End Property

    Public Property Moduli() As String
        Set(ByVal value As String)
            modu = value
        End Set
        Get
            Return modu
        End Get
    End Property

    Public Property Release() As String
        Set(ByVal value As String)
            rel = value
        End Set
        Get
            Return rel
        End Get
    End Property

    ''' <summary>
    ''' Writing and reading both use these column names. If one is renamed, a file written before
    ''' the change no longer fills that property on read, because ReadActivationFile swallows the
    ''' error for the missing field.
    ''' </summary>
    Private Const MappingRagioneSociale As String = "UtenRaso"
    Private Const MappingIndirizzo As String = "UtenInd"
    Private Const MappingCivico As String = "UtenCiv"
    Private Const MappingCAP As String = "UtenCAP"
    Private Const MappingComune As String = "UtenCom"
    Private Const MappingProvincia As String = "UtenProv"
    Private Const MappingCodiceFiscale As String = "UtenCofi"
    Private Const MappingPartitaIVA As String = "UtenPiva"
    Private Const MappingTelefono1 As String = "UtenTelefono1"
    Private Const MappingTelefono2 As String = "UtenTelefono2"
    Private Const MappingFax As String = "UtenFax"
    Private Const MappingEMail As String = "UtenEmail"
    ''' <summary>
    ''' These two do not follow their property names: PenDrive is stored under IDCliente and
    ''' CampoDiCalcolo under CodCliente.
    ''' </summary>
    Private Const MappingPenDrive As String = "IDCliente"
    Private Const MappingCampoCalcolo As String = "CodCliente"
    Private Const MappingSeriale As String = "Seriale"
    Private Const MappingModuli As String = "Moduli"
    Private Const MappingRelease As String = "Release"

    ''' <summary>
    ''' Builds an in-memory table with one string column per mapping constant and a single row
    ''' holding the current property values. It then passes the dataset and destFile to
    ''' ConvertToRs.GetADORS.
    ''' </summary>
    Public Sub CreateActivationFile(ByVal destFile As String)

        Dim ds As DataSet = New DataSet()
        Dim tab As DataTable = New DataTable()

        ' The order of these columns is the order rowParams must follow. PenDrive is added last,
        ' although its property is declared before Moduli and Release.
        tab.Columns.Add(MappingRagioneSociale, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingIndirizzo, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingCivico, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingCAP, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingComune, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingProvincia, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingCodiceFiscale, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingPartitaIVA, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingTelefono1, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingTelefono2, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingFax, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingEMail, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingCampoCalcolo, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingSeriale, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingModuli, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingRelease, System.Type.GetType("System.String"))
        tab.Columns.Add(MappingPenDrive, System.Type.GetType("System.String"))

        ' Adding a row from an object array fills the columns by position, not by name, so this
        ' list must match the column order above. If Seriale and Moduli were swapped here, the
        ' serial would be stored under the Moduli column with no error, since both are strings.
        Dim rowParams As Object() = New Object() {RagioneSociale, Indirizzo, Civico, CAP, Comune, Provincia, CodiceFiscale, PartitaIVA, NumeroTelefono1, NumeroTelefono2, NumeroFax, IndirizzoEMail, CampoDiCalcolo, Seriale, Moduli, Release, PenDrive}
        tab.Rows.Add(rowParams)
        ds.Tables.Add(tab)

        Dim convRs As ConvertToRs = New ConvertToRs()
        convRs.GetADORS(ds, destFile)

    End Sub

    ''' <summary>
    ''' Returns a new AttivazioneModuliReport, which must derive from ReportDocument for this return
    ''' to compile. This method sets no data source on it and passes none of this instance's
    ''' properties.
    ''' </summary>
    Public Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim tab As DataTable = New DataTable
        Dim rpt As AttivazioneModuliReport = New AttivazioneModuliReport

        Return rpt

    End Function

    ''' <summary>
    ''' Loads the properties from the current record of the recordset opened from source, one field
    ''' at a time. A field that is missing, or whose value cannot become a String (such as a
    ''' DBNull), is skipped. That property keeps whatever value it had before the call, so values
    ''' are not reset to empty.
    ''' </summary>
    Public Sub ReadActivationFile(ByVal source As String)

        ' Source is opened with no connection, which is how ADO reopens a recordset saved to a
        ' file. Only the record the cursor sits on after opening, the first one, is read.
        Dim rs As ADODB.Recordset = New ADODB.RecordsetClass()
        rs.Open(source)

        ' Each field has its own Try, so one failed read does not stop the rest. A non-string
        ' value is converted implicitly, so a numeric field arrives as its text form.
        Try
            Me.RagioneSociale = rs.Fields(MappingRagioneSociale).Value
        Catch ex As Exception
        End Try

        Try
            Me.Indirizzo = rs.Fields(MappingIndirizzo).Value
        Catch ex As Exception
        End Try

        Try
            Me.Civico = rs.Fields(MappingCivico).Value
        Catch ex As Exception
        End Try

        Try
            Me.CAP = rs.Fields(MappingCAP).Value
        Catch ex As Exception
        End Try

        Try
            Me.Comune = rs.Fields(MappingComune).Value
        Catch ex As Exception
        End Try

        Try
            Me.Provincia = rs.Fields(MappingProvincia).Value
        Catch ex As Exception
        End Try

        Try
            Me.CodiceFiscale = rs.Fields(MappingCodiceFiscale).Value
        Catch ex As Exception
        End Try

        Try
            Me.PartitaIVA = rs.Fields(MappingPartitaIVA).Value
        Catch ex As Exception
        End Try

        Try
            Me.NumeroTelefono1 = rs.Fields(MappingTelefono1).Value
        Catch ex As Exception
        End Try

        Try
            Me.NumeroTelefono2 = rs.Fields(MappingTelefono2).Value
        Catch ex As Exception
        End Try

        Try
            Me.NumeroFax = rs.Fields(MappingFax).Value
        Catch ex As Exception
        End Try

        Try
            Me.IndirizzoEMail = rs.Fields(MappingEMail).Value
        Catch ex As Exception
        End Try

        Try
            Me.CampoDiCalcolo = rs.Fields(MappingCampoCalcolo).Value
        Catch ex As Exception
        End Try

        Try
            Me.Seriale = rs.Fields(MappingSeriale).Value
        Catch ex As Exception
        End Try

        Try
            Me.Moduli = rs.Fields(MappingModuli).Value
        Catch ex As Exception
        End Try

        Try
            Me.Release = rs.Fields(MappingRelease).Value
        Catch ex As Exception
        End Try

        Try
            ' PenDrive is read back from IDCliente, the same column CreateActivationFile fills
            ' from it, so the pair round-trips even though the names differ.
            Me.PenDrive = rs.Fields(MappingPenDrive).Value
        Catch ex As Exception
        End Try

        Return

    End Sub

End Class

Imports System
Imports System.Data
Imports ADODB
Imports vb = Microsoft.VisualBasic

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Turns an activation request into per-module licence codes and then either saves them as a
''' recordset file or binds them to a Crystal Reports document; it can also read a saved file back.
''' Each builder splits the request's Moduli string on ";" and takes the number before the first "-"
''' of each entry as a module index. It then asks Serial.GenerateActivationCode for a code from the
''' request's serial and that index, and appends the result to ListaAttivazioneModuli. Only
''' ReadActivationFile resets that list, so repeated builder calls on one instance carry earlier
''' entries into later output.
''' </summary>
Public Class Attivazione

    Private moduleActivationList As List(Of AttivazioneModulo) = New List(Of AttivazioneModulo)

    Property ListaAttivazioneModuli() As List(Of AttivazioneModulo)
        Get
            Return moduleActivationList
        End Get
        Set(ByVal value As List(Of AttivazioneModulo))
            moduleActivationList = value
        End Set
    End Property

    ''' <summary>
    ''' The same column names are used when writing in CreateActivationFile and when reading in
    ''' ReadActivationFile, so changing either name breaks reading back saved files.
    ''' </summary>
    Private Const MappingIndice As String = "IndiceModulo"
    Private Const MappingLicenza As String = "LicenzaModulo"

    ''' <summary>
    ''' Loads the request from sourceFile through RichiestaAttivazione.ReadActivationFile, then
    ''' follows the same steps as the overload that takes a loaded request.
    ''' </summary>
    Public Sub CreateActivationFile(ByVal sourceFile As String, ByVal destFile As String)

        ' Leggi il file di richiesta attivazione
        Dim richAtt As RichiestaAttivazione = New RichiestaAttivazione()
        richAtt.ReadActivationFile(sourceFile)
        ' Crea lista dei moduli richiesti
        Dim moduli As List(Of Integer) = New List(Of Integer)()
        Dim stringElementi() As String
        stringElementi = richAtt.Moduli.Split(";"c)
        For i As Integer = 0 To stringElementi.Length - 1

            If stringElementi(i).Length > 0 Then
                ' For Moduli = "3-A;7 - B;" the pieces are "3-A", "7 - B" and an empty string. The
                ' empty piece is skipped, and trimming makes "7 " into 7, so the indices are 3 and
                ' 7. A prefix that is not numeric makes CInt throw.
                moduli.Add(CInt(stringElementi(i).Split("-"c)(0).Trim()))
            End If

        Next
        ' Crea licenze relative ai moduli richiesti
        For Each modu As Integer In moduli
            Dim act As AttivazioneModulo = New AttivazioneModulo()
            With act
                .IndiceModulo = CStr(modu)
                .LicenzaModulo = Serial.GenerateActivationCode(richAtt.Seriale, modu)
            End With
            ListaAttivazioneModuli.Add(act)
        Next

        ' Crea dataset per il file di attivazione
        Dim dbds As DataSet = New DataSet
        Dim dbtb As DataTable = New DataTable
        ' Both columns are strings, so the index is stored in the CStr form set on IndiceModulo.
        dbtb.Columns.Add(MappingIndice, Type.GetType("System.String"))
        dbtb.Columns.Add(MappingLicenza, Type.GetType("System.String"))
        Dim li() As Object
        ' Popola dataset
        For Each modAtt As AttivazioneModulo In ListaAttivazioneModuli

            li = New Object() {modAtt.IndiceModulo, modAtt.LicenzaModulo}
            ' Rows.Add with an object array fills the columns by position, so this array must
            ' follow the column order.
            dbtb.Rows.Add(li)

        Next
        dbds.Tables.Add(dbtb)
        ' Converte in RS e salva
        Dim RsConv As ConvertToRs = New ConvertToRs()
        ' The dataset and destination path go to ConvertToRs.GetADORS, and ReadActivationFile
        ' later opens that destination as an ADO Recordset using the same column names.
        RsConv.GetADORS(dbds, destFile)

    End Sub

    ''' <summary>
    ''' Same steps as the file-based overload, but for a request that is already loaded. The two
    ''' bodies are duplicated, so a change to one must be copied to the other.
    ''' </summary>
    Public Sub CreateActivationFile(ByVal richAtt As RichiestaAttivazione, ByVal destFile As String)

        ' Crea lista dei moduli richiesti
        Dim moduli As List(Of Integer) = New List(Of Integer)()
        Dim stringElementi() As String
        stringElementi = richAtt.Moduli.Split(";"c)
        For i As Integer = 0 To stringElementi.Length - 1

            If stringElementi(i).Length > 0 Then
                moduli.Add(CInt(stringElementi(i).Split("-"c)(0).Trim()))
            End If

        Next
        ' Crea licenze relative ai moduli richiesti
        For Each modu As Integer In moduli
            Dim act As AttivazioneModulo = New AttivazioneModulo()
            With act
                .IndiceModulo = CStr(modu)
                .LicenzaModulo = Serial.GenerateActivationCode(richAtt.Seriale, modu)
            End With
            ListaAttivazioneModuli.Add(act)
        Next

        ' Crea dataset per il file di attivazione
        Dim dbds As DataSet = New DataSet
        Dim dbtb As DataTable = New DataTable
        dbtb.Columns.Add(MappingIndice, Type.GetType("System.String"))
        dbtb.Columns.Add(MappingLicenza, Type.GetType("System.String"))
        Dim li() As Object
        ' Popola dataset
        For Each modAtt As AttivazioneModulo In ListaAttivazioneModuli

            li = New Object() {modAtt.IndiceModulo, modAtt.LicenzaModulo}
            dbtb.Rows.Add(li)

        Next
        dbds.Tables.Add(dbtb)
        ' Converte in RS e salva
        Dim RsConv As ConvertToRs = New ConvertToRs()
        RsConv.GetADORS(dbds, destFile)

    End Sub

    ''' <summary>
    ''' Builds the same licence list, but puts it in a three-column table (module code, licence, and
    ''' the request serial repeated on each row). It returns a report bound to that table and writes
    ''' no file.
    ''' </summary>
    Public Function CreateActivationReport(ByVal richAtt As RichiestaAttivazione) As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim rptDoc As New AttivazioneModuliReport()

        ' Crea lista dei moduli richiesti
        Dim moduli As List(Of Integer) = New List(Of Integer)()
        Dim stringElementi() As String
        stringElementi = richAtt.Moduli.Split(";"c)
        For i As Integer = 0 To stringElementi.Length - 1

            If stringElementi(i).Length > 0 Then
                moduli.Add(CInt(stringElementi(i).Split("-"c)(0).Trim()))
            End If

        Next
        ' Crea licenze relative ai moduli richiesti
        For Each modu As Integer In moduli
            Dim act As AttivazioneModulo = New AttivazioneModulo()
            With act
                .IndiceModulo = CStr(modu)
                .LicenzaModulo = Serial.GenerateActivationCode(richAtt.Seriale, modu)
            End With
            ListaAttivazioneModuli.Add(act)
        Next


        ' Prepare table
        Dim dbtb As DataTable = New DataTable
        ' LicModCod is Int32 while IndiceModulo is a string, so DataTable converts a value such as
        ' "3" to 3 when the row is added.
        dbtb.Columns.Add("LicModCod", Type.GetType("System.Int32"))
        dbtb.Columns.Add("LicLicenza", Type.GetType("System.String"))
        dbtb.Columns.Add("LicSeriale", Type.GetType("System.String"))
        Dim li() As Object
        ' Popola dataset
        For Each modAtt As AttivazioneModulo In ListaAttivazioneModuli

            li = New Object() {modAtt.IndiceModulo, modAtt.LicenzaModulo, richAtt.Seriale}
            dbtb.Rows.Add(li)

        Next

        rptDoc.SetDataSource(dbtb)

        Return rptDoc

    End Function


    Public Sub ReadActivationFile(ByVal source As String)
        ' Replaces the list before reading, so entries from earlier builder calls are discarded.
        ListaAttivazioneModuli = New List(Of AttivazioneModulo)
        Dim rs As New Recordset
        rs.Open(source, , CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
        ' One AttivazioneModulo is added per record, in stored order, until EOF.
        While Not rs.EOF
            Dim sLetto As New AttivazioneModulo
            With sLetto
                .IndiceModulo = CStr(rs.Fields(MappingIndice).Value)
                .LicenzaModulo = CStr(rs.Fields(MappingLicenza).Value)
            End With
            ListaAttivazioneModuli.Add(sLetto)
            rs.MoveNext()
        End While
    End Sub

End Class

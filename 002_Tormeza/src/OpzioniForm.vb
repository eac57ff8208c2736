''' <summary>
''' Shows a dialog for editing application options and saves them back through the given database
''' connection. The constructor picks a layout from the type code. "G" shows the general tabs. The
''' DVR module code shows the DVR panel, shrinks the form and loads that module's attachments into
''' the grid. LoadOpzioni then fills the scanner list and the controls from the Opzioni passed in.
''' Confirm copies the controls back into that object, persists it, stores the scanner preference in
''' My.Settings and saves each attachment's presence flag, while Cancel just closes.
''' </summary>
Public Class OpzioniForm
    Dim dbCon As OleDb.OleDbConnection
    Dim opz As Opzioni
    Dim type As String

    Public Sub New(ByVal type As String, ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection)
        Me.type = type
        Me.opz = opz
        Me.dbCon = dbCon
        InitializeComponent()

        ' Only the DVR layout binds the attachment grid; in "G" mode the grid gets no data source.
        Select Case Me.type
            Case "G"
                Me.TabControlGenerale.Visible = True
                Me.PanelDVR.Visible = False
            Case Moduli.DVR_Standard
                Me.TabControlGenerale.Visible = False
                Me.PanelDVR.Visible = True
                Me.Size = New Size(399, 455)
                Me.ButtonConferma.Location = New Point(313, 386)
                Me.ButtonAnnulla.Location = New Point(349, 386)
                ' The type string is passed as the module code and converted to Integer for the
                ' AllModCod filter.
                LoadAllegati(Me.type)
        End Select
        LoadOpzioni()
    End Sub

    Private Sub LoadOpzioni()
        Dim sb As New Text.StringBuilder(64)
        Dim scannerName As String
        ' GetSourceList must succeed first; each GetNextSourceName call writes the next TWAIN
        ' source name into sb until it returns False.
        If EZTwain.GetSourceList Then
            While EZTwain.GetNextSourceName(sb)
                scannerName = sb.ToString
                Me.cmbScanner.Items.Add(scannerName)
            End While
        End If
        ' Selecting the first scanner gives the combo a value even when no saved preference
        ' matches below.
        If Me.cmbScanner.Items.Count > 0 Then Me.cmbScanner.SelectedIndex = 0

        With opz
            Me.chkRicAut.Checked = .RicercaAutomatica
            '*********DVR*********
            Me.chkDVRStPerNoPres.Checked = .OpzioniDelDVR.StampaPericoliNonPresenti
            '*********************
            Dim PreferitoDaSettings As String = My.Settings.Scanner
            ' A saved scanner is honoured only if it is still among the detected sources;
            ' otherwise the dialog falls back to asking.
            If PreferitoDaSettings.Length > 0 And Me.cmbScanner.Items.Contains(PreferitoDaSettings) Then
                Me.RadioButtonScannerSetPref.Checked = True
                Me.cmbScanner.SelectedItem = PreferitoDaSettings
            Else
                Me.RadioButtonScannerAsk.Checked = True
            End If
            Me.chkHideScannerGUI.Checked = opz.OpzioniDiAcquisizione.NascondiInterfacciaScanner
            Me.chkAcqColori.Checked = opz.OpzioniDiAcquisizione.AcquisisciColori
        End With
    End Sub

    Private Sub LoadAllegati(ByVal codModu As Integer)
        Dim SQL As String = "SELECT AllCod, AllPres, AllDescr FROM Allegati WHERE AllModCod = " & codModu & " ORDER BY AllCod"
        Dim Dati As New DataSet
        Dim Ad As New OleDb.OleDbDataAdapter(SQL, Me.dbCon)

        Ad.Fill(Dati)
        dgvAllegati.DataSource = Dati.Tables(0)
        Dati.Dispose()
        Ad.Dispose()

        ' The two visible columns take 50 + 314 = 364 pixels, within the 399-pixel form width set
        ' for the DVR layout.
        dgvAllegati.Columns.Item("AllPres").Width = 50
        dgvAllegati.Columns.Item("AllPres").HeaderText = ""
        ' AllCod stays hidden but is still read by Confirm to identify each row.
        dgvAllegati.Columns.Item("AllCod").Visible = False
        dgvAllegati.Columns.Item("AllDescr").Width = 314
        dgvAllegati.Columns.Item("AllDescr").ReadOnly = True
        dgvAllegati.Columns.Item("AllDescr").HeaderText = "Allegato"

    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        With opz
            .RicercaAutomatica = Me.chkRicAut.Checked
            '*********DVR*********
            .OpzioniDelDVR.StampaPericoliNonPresenti = Me.chkDVRStPerNoPres.Checked
            '*********************
            If Me.RadioButtonScannerAsk.Checked OrElse Me.cmbScanner.SelectedItem Is Nothing Then
                My.Settings.Scanner = ""
            Else
                My.Settings.Scanner = Me.cmbScanner.SelectedItem
            End If
            .OpzioniDiAcquisizione.NascondiInterfacciaScanner = Me.chkHideScannerGUI.Checked
            .OpzioniDiAcquisizione.AcquisisciColori = Me.chkAcqColori.Checked
        End With
        ' Options are saved before attachments, and each grid row is then written with its own
        ' call.
        Opzioni.ModificaOpzioni(opz, dbCon)

        Dim r As DataGridViewRow
        Dim allCod As Integer
        Dim allPres As Boolean
        For Each r In Me.dgvAllegati.Rows
            ' Every row is written back whether or not its checkbox changed.
            allCod = r.Cells.Item("AllCod").Value
            allPres = r.Cells.Item("AllPres").Value
            Allegato.ModificaPresenzaAllegato(allCod, allPres, dbCon)
        Next
        Me.Close()
    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub


    Private Sub RadioButtonScannerSetPref_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonScannerSetPref.CheckedChanged
        ' The combo is editable only in preferred-scanner mode, and Confirm ignores its selection
        ' otherwise.
        cmbScanner.Enabled = RadioButtonScannerSetPref.Checked
    End Sub
End Class

' Lets the user search the paritetic organisations and pick one. All rows of OrganismiParitetici
' are read once into an in-memory DataTable, and every search filters that table locally rather
' than querying the database again. Cerca builds a DataTable.Select filter from the chosen field,
' the criterion and the typed text, copies the matching rows into a clone, and rebinds the grid
' through loadOrganismi. Double-clicking a row stores its code in
' CodiceOrganismoPariteticoSelezionato and closes the form; if no row is chosen the property stays
' -1.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ZenreLin
Public Class OrganismiPariteticiRicercaForm

    Dim dbCon As OleDb.OleDbConnection
    Dim opz As Opzioni
    ''' <summary>
    ''' Stays -1 unless a data row is double-clicked, so the caller can tell a cancelled search from
    ''' a chosen organisation.
    ''' </summary>
    Dim codOrgPar As Integer = -1
    ''' <summary>
    ''' Codice dell'organismo paritetico selezionato
    ''' </summary>
    ReadOnly Property CodiceOrganismoPariteticoSelezionato() As Integer
        Get
            Return codOrgPar
        End Get
    End Property
    Dim ricercaAutomatica As Boolean = True
    Dim numOrgPar As Integer
    ''' <summary>
    ''' Data Table che contiene tutti gli organismi paritetici
    ''' </summary>
    Dim dataTable As DataTable
    ''' <summary>
    ''' Larghezza della datagrid
    ''' </summary>
    Dim dgvOrganismiWidth As Integer = -1

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection)
        Me.opz = opz
        Me.dbCon = dbCon
        Me.ricercaAutomatica = Me.opz.RicercaAutomatica
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' The designer width is read before any data is bound, so every later GridViewResizer call
        ' works from the same base width.
        dgvOrganismiWidth = dgvOrganismi.Size.Width
        ' Aggiungere le istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        cmbCampo.SelectedIndex = 0
        cmbCriteri.SelectedIndex = 0

        numOrgPar = OrganismoParitetico.NumeroOrganismiParitetici(Me.dbCon)
        Dim SQLquery As String = "SELECT * FROM OrganismiParitetici ORDER BY OrgParDescr"
        Dim dataset As New DataSet
        Dim DataAdapter1 As New OleDb.OleDbDataAdapter(SQLquery, Me.dbCon)
        DataAdapter1.Fill(dataset)
        dataTable = dataset.Tables(0)
        dataset.Dispose()
        DataAdapter1.Dispose()

        ' On this first load the total in the label comes from NumeroOrganismiParitetici; from
        ' then on it is replaced by the number of grid rows bound from the full table.
        loadOrganismi(dataTable)
        numOrgPar = dgvOrganismi.RowCount

    End Sub
    ''' <summary>
    ''' Carica gli organismi paritetici contenuti in una data table nella datagrid
    ''' </summary>
    ''' <param name="dt">Data Table da caricare</param>
    Private Sub loadOrganismi(ByVal dt As DataTable)
        dgvOrganismi.DataSource = dt
        ' The code column stays in the bound data even though it is hidden, because the
        ' double-click handler reads it from the row cells.
        dgvOrganismi.Columns("OrgParCod").Visible = False
        dgvOrganismi.Columns("OrgParDescr").Width = 233
        dgvOrganismi.Columns("OrgParDescr").HeaderText = "Descrizione"
        dgvOrganismi.Columns("OrgParInd").Width = 200
        dgvOrganismi.Columns("OrgParInd").HeaderText = "Indirizzo"
        dgvOrganismi.Columns("OrgParCittà").Width = 200
        dgvOrganismi.Columns("OrgParCittà").HeaderText = "Città"
        labelTotale.Text = dgvOrganismi.RowCount & " di " & numOrgPar
        GridViewResizer.Resize(dgvOrganismi, dgvOrganismiWidth)
    End Sub
    ''' <summary>
    ''' Effettua la ricerca degli organismi paritetici in base alla stringa ed ai criteri impostati
    ''' </summary>
    Private Sub Cerca()
        ' Single quotes are doubled so the text can sit inside a quoted filter literal. For
        ' example, D'Amico becomes D''Amico.
        Dim ricerca As String = txtValore.Text.Replace("'", "''")
        Dim rowFilter As String = ""
        'Imposta Condizione di ricerca
        If ricerca.Length > 0 Then
            Select Case cmbCampo.SelectedItem
                Case "Descrizione"
                    rowFilter = "OrgParDescr "
                Case "Indirizzo"
                    rowFilter = "OrgParInd "
                Case Else
                    rowFilter = "OrgParCittà "
            End Select

            ' Only the three LIKE criteria pass the text through EscapeLike. Any criterion not
            ' listed here falls through to "not equal".
            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    rowFilter &= " LIKE '%" & EscapeLike(ricerca) & "%'"
                Case "Inizia con"
                    rowFilter &= " LIKE '" & EscapeLike(ricerca) & "%'"
                Case "Finisce con"
                    rowFilter &= " LIKE '%" & EscapeLike(ricerca) & "'"
                Case "Uguale a"
                    rowFilter &= " = '" & ricerca & "'"
                Case "Maggiore di"
                    rowFilter &= " > '" & ricerca & "'"
                Case "Maggiore uguale di"
                    rowFilter &= " >= '" & ricerca & "'"
                Case "Minore uguale di"
                    rowFilter &= " <= '" & ricerca & "'"
                Case "Minore di"
                    rowFilter &= " < '" & ricerca & "'"
                Case Else
                    rowFilter &= " <> '" & ricerca & "'"
            End Select


        End If

        ''Carica in un data table gli organismi che soddisfano la condizione
        Dim toImportTable As DataTable = dataTable.Clone
        ' The filter always runs on the full table, not on the current grid contents. An empty
        ' filter, from empty text, returns every row.
        Dim dataRows() As DataRow = dataTable.Select(rowFilter)
        For Each record As DataRow In dataRows
            toImportTable.ImportRow(record)
        Next

        loadOrganismi(toImportTable)

    End Sub

    Private Sub dgvOrganismi_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvOrganismi.Resize
        GridViewResizer.Resize(dgvOrganismi, dgvOrganismiWidth)
    End Sub


    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        ' Searching on each key release happens only when automatic search is enabled in the
        ' options. Otherwise the user must press the button or change a combo.
        If ricercaAutomatica Then
            Cerca()
        End If
    End Sub


    Private Sub dgvOrganismi_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvOrganismi.RowHeaderMouseDoubleClick, dgvOrganismi.CellMouseDoubleClick
        ' A negative row index means the header row was clicked, so nothing is selected.
        If (e.RowIndex >= 0) Then
            Dim dgr As DataGridViewRow = dgvOrganismi.Rows(e.RowIndex)
            Dim codStr As String = dgr.Cells("OrgParCod").Value
            codOrgPar = CInt(codStr)
            Me.Close()
        End If

    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub

    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        Cerca()
        txtValore.Focus()
    End Sub

    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Clearing the text before searching makes the new field start from the unfiltered list.
        txtValore.Text = ""
        txtValore.Focus()
        Cerca()
    End Sub
End Class

' Implements a lookup dialog for choosing a document subgroup together with its parent group. The
' constructor loads every subgroup joined to its group into a DataTable once. Cerca builds a
' DataTable filter expression from the field, criterion and text controls, then copies the
' matching rows into a clone that is rebound to the grid. A double click on a row stores the
' subgroup and group codes, which callers read from the two read-only properties after the form
' closes; they stay empty if the form closes without a choice.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class SottoGruppiDocumentiRicercaForm

    Public ReadOnly Property CodiceGruppoSelezionato() As String
        Get
            Return codGru
        End Get
    End Property

    Public ReadOnly Property CodiceSottoGruppoSelezionato() As String
        Get
            Return codSottoGru
        End Get
    End Property

    Dim dbCon As OleDbConnection
    Dim opz As Opzioni

    Dim codGru As String = ""
    Dim codSottoGru As String = ""
    ''' <summary>
    ''' Read from Opzioni in the constructor; when True, every key release in the text box reruns
    ''' the search.
    ''' </summary>
    Dim ricercaAutomatica As Boolean = True

    Dim numsottoGru As Integer

    Dim dataTable As DataTable
    ''' <summary>
    ''' Grid width as set by the designer, captured before any data is bound and passed on each call
    ''' to GridViewResizer.
    ''' </summary>
    Dim dgvSottoGruWidth As Integer = -1

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.opz = opz
        Me.dbCon = dbCon
        ricercaAutomatica = Me.opz.RicercaAutomatica


        InitializeComponent()

        ' Both combos start on their first item, so Cerca always finds a field and a criterion
        ' selected.
        cmbCampo.SelectedIndex = 0
        cmbCriteri.SelectedIndex = 0

        dgvSottoGruWidth = dgvSottoGru.Size.Width

        numsottoGru = SottoGruppoDocumenti.NumeroSottoGruppi(Me.dbCon)

        Dim SELECT_SOTTOGRUPPI As String = "SELECT SgruCod, SgruDes, GruCod, GruDes FROM Documenti_Gruppi, Documenti_Sottogruppi " & _
                                         "WHERE SgruGruCod = GruCod ORDER BY SgruCod"
        Dim Dataset As DataSet = New DataSet
        Dim adapter_SOTTO_GRU As OleDbDataAdapter = New OleDbDataAdapter(SELECT_SOTTOGRUPPI, Me.dbCon)
        ' The join keeps only subgroups whose SgruGruCod matches an existing group.
        adapter_SOTTO_GRU.Fill(Dataset)
        dataTable = Dataset.Tables(0)
        Dataset.Dispose()
        adapter_SOTTO_GRU.Dispose()

        loadSottoGruppi(dataTable)

        ' From here on, the total shown in labelTotale is the row count of the unfiltered grid.
        numsottoGru = dgvSottoGru.RowCount

    End Sub

    Private Sub loadSottoGruppi(ByVal dt As DataTable)
        dgvSottoGru.DataSource = dt


        dgvSottoGru.Columns(0).Width = 133
        dgvSottoGru.Columns(0).HeaderText = "Codice Sotto Gruppo"
        dgvSottoGru.Columns(1).Width = 225
        dgvSottoGru.Columns(1).HeaderText = "Descrizione Sotto Gruppo"
        dgvSottoGru.Columns(2).Width = 150
        dgvSottoGru.Columns(2).HeaderText = "Codice Gruppo"
        dgvSottoGru.Columns(3).Width = 225
        dgvSottoGru.Columns(3).HeaderText = "Descrizione Gruppo"


        ' Shows the shown rows against the total, for example "12 di 40".
        labelTotale.Text = dgvSottoGru.RowCount & " di " & numsottoGru

        GridViewResizer.Resize(dgvSottoGru, dgvSottoGruWidth)
    End Sub


    Private Sub Cerca()

        ' Doubling single quotes keeps the text inside the quoted literal, so O'Neil becomes
        ' O''Neil.
        Dim campoTextBox As String = txtValore.Text.Replace("'", "''")
        Dim filter As String = ""
        ' Empty text leaves the filter empty, and Select then returns every row.
        If campoTextBox.Length > 0 Then

            ' Any item that is not one of the first three filters on GruDes.
            Select Case cmbCampo.SelectedItem
                Case "Codice SottoGruppo"
                    filter = "SgruCod "
                Case "Descrizione SottoGruppo"
                    filter = "SgruDes "
                Case "Codice Gruppo"
                    filter = "GruCod "
                Case Else
                    filter = "GruDes "
            End Select

            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    ' For example, field Codice Gruppo, criterion Contiene and text AB give
                    ' "GruCod  LIKE '%AB%'", with the text first passed through EscapeLike.
                    filter = filter & " LIKE '%" & EscapeLike(campoTextBox) & "%'"
                Case "Inizia con"
                    filter = filter & " LIKE '" & EscapeLike(campoTextBox) & "%'"
                Case "Finisce con"
                    filter = filter & " LIKE '%" & EscapeLike(campoTextBox) & "'"
                Case "Uguale a"
                    filter = filter & " = '" & campoTextBox & "'"
                Case "Maggiore di"
                    filter = filter & " > '" & campoTextBox & "'"
                Case "Maggiore uguale di"
                    filter = filter & " >= '" & campoTextBox & "'"
                Case "Minore uguale di"
                    filter = filter & " <= '" & campoTextBox & "'"
                Case "Minore di"
                    filter = filter & " < '" & campoTextBox & "'"
                ' Every remaining criterion is treated as "not equal".
                Case Else
                    filter = filter & " <> '" & campoTextBox & "'"

            End Select
        End If

        ' Clone copies only the schema, so matching rows are imported into an empty table and the
        ' full cached table stays untouched for later searches.
        Dim dtTemp As DataTable = dataTable.Clone()
        Dim rows() As DataRow = dataTable.Select(filter)
        Dim row As DataRow
        For Each row In rows
            dtTemp.ImportRow(row)
        Next

        loadSottoGruppi(dtTemp)

    End Sub

    Private Sub dgvSottoGru_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSottoGru.Resize
        GridViewResizer.Resize(dgvSottoGru, dgvSottoGruWidth)
    End Sub

    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        If ricercaAutomatica Then
            Cerca()
        End If
    End Sub

    Private Sub dgvSottoGru_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSottoGru.RowHeaderMouseDoubleClick, dgvSottoGru.CellMouseDoubleClick

        ' A RowIndex of -1 means the column header was double-clicked, so nothing is selected.
        If e.RowIndex >= 0 Then

            Dim row As DataGridViewRow = dgvSottoGru.Rows(e.RowIndex)

            Dim codiceSottoGruppo As String = CStr(row.Cells(0).Value)
            ' Column 0 holds SgruCod and column 2 holds GruCod, matching the column order of the
            ' SELECT.
            codSottoGru = codiceSottoGruppo
            Dim codiceGruppo As String = CStr(row.Cells(2).Value)
            codGru = codiceGruppo
            Close()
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
        ' Clearing the text first makes the following search show all rows for the newly chosen
        ' field.
        txtValore.Text = ""
        txtValore.Focus()
        Cerca()
    End Sub


End Class

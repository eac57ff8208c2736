Imports System.Data.OleDb

Public Class GruppiDocumentiRicercaForm

    Private dbCon As OleDbConnection
    Private opz As Opzioni

    ' Gruppo selezionato, se esiste
    Private codGru As String = ""
    ''' <summary>
    ''' Stays empty unless a row was double-clicked.
    ''' </summary>
    ReadOnly Property CodiceGruppoSelezionato As String
        Get
            Return codGru
        End Get
    End Property

    ' Controllo di ricerca automatica
    Private ricercaAutomatica As Boolean = True

    ' Numero di gruppi individuati
    Dim numGru As Integer

    ' DataTable dei gruppi
    Dim dataTable As DataTable

    ' Dimensione iniziale del dgvGruppi
    Dim dgvGruppiWidth As Integer = -1

#Region " Costruttori "

    ''' <summary>
    ''' Ctor
    ''' Passaggio della connessione per accesso al database
    ''' </summary>
    ''' <param name="dbCon">Connessione</param>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.opz = opz
        Me.dbCon = dbCon
        ricercaAutomatica = Me.opz.RicercaAutomatica

        ' Inizializzazione Componenti
        InitializeComponent()

        ' Valore delle dimensioni iniziali
        dgvGruppiWidth = dgvGruppi.Size.Width

        ' Imposto combo box
        cmbCampo.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so no search runs
        ' before the data is loaded.
        cmbCriteri.SelectedIndex = 0

        ' Controllo il numero di gruppi
        numGru = GruppoDocumenti.NumeroGruppi(Me.dbCon)

        ' Carico l'elenco dei gruppi
        Dim dataSet As New DataSet
        Dim dataAdapter As New OleDbDataAdapter("SELECT GruCod, GruDes FROM Documenti_Gruppi ORDER BY GruCod", Me.dbCon)
        dataAdapter.Fill(dataSet)

        dataTable = dataSet.Tables(0)

        dataSet.Dispose()
        dataAdapter.Dispose()

        loadGruppi(dataTable)
        ' Replaces the count from NumeroGruppi with the rows actually loaded, so every later "x di
        ' y" label uses the loaded total as its denominator.
        numGru = dgvGruppi.RowCount
    End Sub

    ''' <summary>
    ''' Caricamento dell'elenco dei gruppi nella griglia
    ''' </summary>
    ''' <param name="dt">DataTable dei gruppi</param>
    Private Sub loadGruppi(ByVal dt As DataTable)
        ' Columns are generated on binding, so they exist only after DataSource is set.
        dgvGruppi.DataSource = dt

        dgvGruppi.Columns(0).Width = 100
        dgvGruppi.Columns(0).HeaderText = "Codice"

        dgvGruppi.Columns(1).Width = 633
        dgvGruppi.Columns(1).HeaderText = "Descrizione"

        ' Label riassuntiva
        labelTotale.Text = dgvGruppi.RowCount & " di " & numGru

        ' Ridimensiono la DataGridView
        GridViewResizer.Resize(dgvGruppi, dgvGruppiWidth)
    End Sub

#End Region

#Region " Ricerca "

    Private Sub Cerca()

        ' Testo da cercare
        Dim testoCerca As String = txtValore.Text.Replace("'", "''")

        ' Definizione dei criteri di ricerca
        Dim filterField As String = ""

        If testoCerca.Length > 0 Then

            ' Nome del campo da analizzare
            Select Case cmbCampo.SelectedItem
                ' Cases must match the designer item text exactly; any other item falls back to
                ' GruDes.
                Case "Codice"
                    filterField = "GruCod "
                Case Else
                    filterField = "GruDes "
            End Select

            ' Criterio di ricerca
            Select Case cmbCriteri.SelectedItem
                Case "Contiene"

                    filterField = filterField & " LIKE '%" & EscapeLike(testoCerca) & "%'"

                Case "Inizia con"

                    filterField = filterField & " LIKE '" & EscapeLike(testoCerca) & "%'"

                Case "Finisce con"

                    filterField = filterField & " LIKE '%" & EscapeLike(testoCerca) & "'"

                Case "Uguale a"

                    filterField = filterField & " = '" & testoCerca & "'"

                Case "Maggiore di"

                    filterField = filterField & " > '" & testoCerca & "'"

                Case "Maggiore uguale di"

                    filterField = filterField & " >= '" & testoCerca & "'"

                Case "Minore uguale di"

                    filterField = filterField & " <= '" & testoCerca & "'"

                Case "Minore di"

                    filterField = filterField & " < '" & testoCerca & "'"

                ' Every unmatched criterion text ends up here as "<>".
                Case Else ' Diverso da

                    filterField = filterField & " <> '" & testoCerca & "'"

            End Select
        End If

        ' Duplico la struttura del Datatable
        Dim utenzeTable As DataTable = dataTable.Clone()

        ' Enumero tutti i risultati rispondenti ai criteri
        Dim risultati() As DataRow
        ' With no text entered the filter is an empty string, and Select then returns every row.
        risultati = dataTable.Select(filterField)

        ' Importo i risultati nella nuova datatable
        Dim dataRowAu As DataRow
        For Each dataRowAu In risultati
            ' Matches are copied into a clone, so dataTable always keeps the full list and each
            ' search filters from all groups, not from the previous result.
            utenzeTable.ImportRow(dataRowAu)
        Next

        ' Carico la nuova tabella
        loadGruppi(utenzeTable)
    End Sub

#End Region

#Region " Comportamento del dgv "

    ''' <summary>
    ''' Ridimensionamento della griglia al ridimensionamento del Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub dgvGruppi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGruppi.Resize
        GridViewResizer.Resize(dgvGruppi, dgvGruppiWidth)
    End Sub

    ''' <summary>
    ''' Premuto un tasto all'interno della casella di testo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        If ricercaAutomatica Then
            Cerca()
        End If
    End Sub

    ''' <summary>
    ''' Doppio click su uan cella per la selezione del gruppo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub dgvGruppi_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvGruppi.RowHeaderMouseDoubleClick, dgvGruppi.CellMouseDoubleClick
        ' Clicks on the column header give RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = dgvGruppi.Rows(e.RowIndex)
            Dim cellVal As String
            ' Column 0 is GruCod because of the column order in the SELECT.
            cellVal = row.Cells(0).Value
            codGru = cellVal
            ' codGru is set before closing, so the caller can still read it after the window
            ' closes.
            Me.Close()
        End If
    End Sub

#End Region

#Region " Controllo dei widget "

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub

    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        Cerca()
        txtValore.Focus()
    End Sub

    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Clearing the text first makes the following search show all groups.
        txtValore.Text = ""
        txtValore.Focus()
        Cerca()
    End Sub

#End Region

End Class

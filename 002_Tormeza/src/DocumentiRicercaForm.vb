' Loads every document, joined with its group and subgroup descriptions, into one in-memory
' DataTable and shows it in a grid. Searches filter that table locally with a DataTable.Select
' expression built from the chosen field, the criterion and the typed value, without querying the
' database again. A search runs from the button, from a change of field or criterion, and on each
' key release when automatic search is enabled in the options. Double-clicking a row stores its
' hidden Id and closes the form.
Imports System.Data.OleDb

Public Class DocumentiRicercaForm
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    Public ReadOnly Property IdentificativoDocumentoSelezionato() As Integer
        Get
            Return idDoc
        End Get
    End Property
    ''' <summary>
    ''' -1 means no document was chosen, and it stays so if the form is closed without a
    ''' double-click.
    ''' </summary>
    Private idDoc As Integer = -1
    Private ricercaAutomatica As Boolean = True
    Private numDoc As Integer
    Private dataTable As DataTable
    ''' <summary>
    ''' Width captured before any data is bound, then passed to GridViewResizer on every load and
    ''' resize.
    ''' </summary>
    Private dgvDocumentiWidth As Integer = -1
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.opz = opz
        Me.dbCon = dbCon
        ricercaAutomatica = Me.opz.RicercaAutomatica
        Me.InitializeComponent()
        cmbCampo.SelectedIndex = 0
        cmbCriteri.SelectedIndex = 0
        dgvDocumentiWidth = dgvDocumenti.Size.Width
        numDoc = Documento.NumeroDocumenti(Me.dbCon)
        Dim dataSet As DataSet
        Dim dataAdapter As OleDbDataAdapter
        ' The subgroup is matched on both group code and subgroup code, so a document with no
        ' matching group or subgroup row is left out of the list.
        Dim sql As String = "SELECT DocuId, DocuCod, DocuDes, GruDes, SgruDes " & _
            "FROM Documenti, Documenti_Gruppi, Documenti_Sottogruppi " & _
            " WHERE DocuGruCod = GruCod AND DocuGruCod = SgruGruCod AND DocuSGruCod = SgruCod ORDER BY DocuCod"
        dataSet = New DataSet
        dataAdapter = New OleDbDataAdapter(sql, Me.dbCon)
        dataAdapter.Fill(dataSet)
        dataTable = dataSet.Tables(0)
        dataSet.Dispose()
        dataAdapter.Dispose()
        loadDocumenti(dataTable)
        ' The first label used the count from NumeroDocumenti; from here on, the total shown after
        ' each search is the row count of the unfiltered join.
        numDoc = dgvDocumenti.RowCount
    End Sub
    ''' <summary>
    ''' Setting DataSource regenerates the columns, so widths and headers are reapplied on every
    ''' call. Indexes follow the SELECT order, and column 0 (DocuId) is hidden but still read on
    ''' double-click.
    ''' </summary>
    Private Sub loadDocumenti(ByVal dt As DataTable)
        dgvDocumenti.DataSource = dt

        dgvDocumenti.Columns(0).Width = 100
        dgvDocumenti.Columns(0).HeaderText = "Id"
        dgvDocumenti.Columns(0).Visible = False
        dgvDocumenti.Columns(1).Width = 80
        dgvDocumenti.Columns(1).HeaderText = "Codice"
        dgvDocumenti.Columns(2).Width = 225
        dgvDocumenti.Columns(2).HeaderText = "Descrizione"
        dgvDocumenti.Columns(3).Width = 214
        dgvDocumenti.Columns(3).HeaderText = "Descrizione Gruppo"
        dgvDocumenti.Columns(4).Width = 214
        dgvDocumenti.Columns(4).HeaderText = "Descrizione SottoGruppo"


        labelTotale.Text = dgvDocumenti.RowCount & " di " & numDoc

        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
    End Sub
    Private Sub Cerca()
        ' Quotes are doubled so the value stays inside the quoted literal of the filter
        ' expression, e.g. L'Aquila becomes L''Aquila.
        Dim valoreDaRicercare As String = txtValore.Text.Replace("'", "''")

        Dim filtro As String = ""

        ' An empty value leaves the filter empty, and Select("") returns every row, so clearing
        ' the box restores the full list.
        If valoreDaRicercare.Length > 0 Then
            Select Case cmbCampo.SelectedItem
                Case "Codice"
                    filtro = "DocuCod "
                Case "Descrizione"
                    filtro = "DocuDes "
                Case "Descrizione Gruppo"
                    filtro = "GruDes "
                Case Else 'Descrizione SottoGruppo
                    filtro = "SgruDes "
            End Select


            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    ' Only the LIKE criteria pass the value through EscapeLike; the comparison
                    ' criteria below use it as typed.
                    filtro &= " LIKE '%" & EscapeLike(valoreDaRicercare) & "%'"
                Case "Inizia con"
                    filtro &= " LIKE '" & EscapeLike(valoreDaRicercare) & "%'"
                Case "Finisce con"
                    filtro &= " LIKE '%" & EscapeLike(valoreDaRicercare) & "'"
                Case "Uguale a"
                    filtro &= " = '" & valoreDaRicercare & "'"
                Case "Maggiore di"
                    filtro &= " > '" & valoreDaRicercare & "'"
                Case "Maggiore uguale di"
                    filtro &= " >= '" & valoreDaRicercare & "'"
                Case "Minore uguale di"
                    filtro &= " <= '" & valoreDaRicercare & "'"
                Case "Minore di"
                    filtro &= " < '" & valoreDaRicercare & "'"
                Case Else 'Diverso da
                    filtro &= " <> '" & valoreDaRicercare & "'"
            End Select
        End If

        ' The filtered rows are copied into a new table, so the full dataTable stays intact for
        ' the next search.
        Dim dataTableFiltrato As DataTable = dataTable.Clone ' DataTable solo struttura (NO ROWS)
        Dim dataRows As DataRow() = dataTable.Select(filtro)
        For Each dr As DataRow In dataRows
            dataTableFiltrato.ImportRow(dr)
        Next


        loadDocumenti(dataTableFiltrato)

    End Sub
    Private Sub dgvDocumenti_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumenti.Resize
        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
    End Sub

    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        ' Runs on every key release, including keys that do not change the text.
        If (ricercaAutomatica) Then Cerca()
    End Sub
    Private Sub dgvDocumenti_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _
     dgvDocumenti.RowHeaderMouseDoubleClick, dgvDocumenti.CellMouseDoubleClick

        ' A double-click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then
            With dgvDocumenti.Rows(e.RowIndex)
                Dim Id As Integer = CType(.Cells(0).Value, Integer)
                idDoc = Id
                ' The form is closed right after idDoc is set, so the caller reads
                ' IdentificativoDocumentoSelezionato after the dialog is gone.
                Me.Close()
            End With
        End If

    End Sub
    Private Sub buttonCerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub
    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        Cerca()
        txtValore.Focus()
    End Sub
    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Clearing the value makes the following Cerca show all rows for the new field.
        txtValore.Text = ""
        txtValore.Focus()
        Cerca()
    End Sub

End Class

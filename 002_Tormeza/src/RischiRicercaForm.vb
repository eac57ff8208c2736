' Lets the user pick a risk from a searchable grid. Every risk row, joined with its hazard
' description, is read once into a DataTable. Each search filters that table in memory with
' DataTable.Select, using a filter built from the field combo, the criterion combo and the text
' box, and then rebinds the grid to a copy holding only the matching rows. Searches run on every
' key release when automatic search is on, on the button, and when either combo changes.
' Double-clicking a row stores its id and description and closes the form, and the caller reads
' them through the two read-only properties.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing

Public Class RischiRicercaForm
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Stays -1, with descrRis left empty, if the form closes without a row being double-clicked,
    ''' so callers can tell a choice from a cancel.
    ''' </summary>
    Private codRis As Integer = -1
    Private descrRis As String = ""
    Private ricercaAutomatica As Boolean = True
    Private numRischi As Integer
    Private tipoCampo As String = "testo"
    Private dataTable As DataTable
    ''' <summary>
    ''' Holds the grid width from the designer layout and is passed to GridViewResizer on every
    ''' reload and every resize.
    ''' </summary>
    Private dgvRischiWidth As Integer = -1

    Public ReadOnly Property CodiceRischioSelezionato() As Integer
        Get
            Return codRis
        End Get
    End Property
    Public ReadOnly Property DescrizioneRischioSelezionato() As String
        Get
            Return descrRis
        End Get
    End Property
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.dbCon = dbCon
        ricercaAutomatica = opz.RicercaAutomatica
        InitializeComponent()
        ' Both combos start on their first item so Cerca's Select Case blocks always have a
        ' selection to match.
        cmbCampo.SelectedIndex = 0
        cmbCriteri.SelectedIndex = 0
        dgvRischiWidth = dgvRischi.Size.Width
        numRischi = Rischio.NumeroRischi(Me.dbCon)
        ' Carica i rischi
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter("SELECT RisId, RisDescr, PerDescr FROM Rischi, Pericoli " & _
                                       "WHERE RisPerId = PerId", Me.dbCon)
        da.Fill(ds)
        ' The full table is kept for the life of the form, and every search filters this copy
        ' without going back to the database.
        dataTable = ds.Tables(0)
        ds.Dispose()
        da.Dispose()
        loadRischi(dataTable)
        txtValore.Focus()
    End Sub
    Private Sub loadRischi(ByVal dt As DataTable)
        dgvRischi.DataSource = dt
        dgvRischi.Columns("RisId").Visible = False
        dgvRischi.Columns("RisDescr").Width = 438
        dgvRischi.Columns("RisDescr").HeaderText = "Rischio"
        dgvRischi.Columns("PerDescr").Width = 300
        dgvRischi.Columns("PerDescr").HeaderText = "Pericolo"
        ' Shows the number of rows now shown against the value from Rischio.NumeroRischi, for
        ' example "12 di 340".
        labelTotale.Text = dgvRischi.RowCount & " di " & numRischi
        GridViewResizer.Resize(dgvRischi, dgvRischiWidth)
    End Sub
    Private Sub Cerca()
        Dim valore As String = ""
        If tipoCampo.Equals("testo") Then
            ' Doubling single quotes keeps the value inside the filter's string literal, so O'Neil
            ' becomes 'O''Neil'.
            valore = txtValore.Text.Replace("'", "''")
        End If
        Dim filtro = ""
        ' With an empty value the filter stays empty and Select("") returns every row, so clearing
        ' the text box brings back the full list.
        If valore.Length > 0 Then
            Select Case cmbCampo.SelectedItem
                Case "Descrizione Rischio"
                    filtro = "RisDescr "
                Case "Descrizione Pericolo"
                    filtro = "PerDescr "
            End Select

            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    ' For field "Descrizione Rischio", criterion "Contiene" and text "cad", the
                    ' filter becomes RisDescr  LIKE '%…%', with "cad" passed through EscapeLike in
                    ' the middle.
                    filtro &= " LIKE '%" & EscapeLike(valore) & "%'"
                Case "Inizia con"
                    filtro &= " LIKE '" & EscapeLike(valore) & "%'"
                Case "Finisce con"
                    filtro &= " LIKE '%" & EscapeLike(valore) & "'"
                Case "Uguale a"
                    If tipoCampo.Equals("numero") Then
                        filtro &= " = " & valore
                    Else
                        filtro &= " = '" & valore & "'"
                    End If
                Case "Maggiore di"
                    If tipoCampo.Equals("numero") Then
                        filtro &= " > " & valore
                    Else
                        filtro &= " > '" & valore & "'"
                    End If
                Case "Maggiore uguale di"
                    If tipoCampo.Equals("numero") Then
                        filtro &= " >= " & valore
                    Else
                        filtro &= " >= '" & valore & "'"
                    End If
                Case "Minore uguale di"
                    If tipoCampo.Equals("numero") Then
                        filtro &= " <= " & valore
                    Else
                        filtro &= " <= '" & valore & "'"
                    End If
                Case "Minore di"
                    If tipoCampo.Equals("numero") Then
                        filtro &= " < " & valore
                    Else
                        filtro &= " < '" & valore & "'"
                    End If
                ' Any criterion not listed above builds a not-equal comparison.
                Case Else
                    If tipoCampo.Equals("numero") Then
                        filtro &= " <> " & valore
                    Else
                        filtro &= " <> '" & valore & "'"
                    End If
            End Select
        End If

        ' Clone copies only the columns, and ImportRow copies the matching rows in, so the full
        ' dataTable is left whole for later searches.
        Dim tmp = dataTable.Clone()
        For Each row As DataRow In dataTable.Select(filtro)
            tmp.ImportRow(row)
        Next
        loadRischi(tmp)
    End Sub

    Private Sub txtValore_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        If ricercaAutomatica Then Cerca()
    End Sub

    Private Sub dgvRischi_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRischi.CellMouseDoubleClick, dgvRischi.RowHeaderMouseDoubleClick
        ' A row index of -1 is the header row, and it is ignored.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = dgvRischi.Rows(e.RowIndex)
            ' The code and description are stored before Close so the public properties can
            ' still return them afterwards.
            codRis = CInt(row.Cells("RisId").Value)
            descrRis = CStr(row.Cells("RisDescr").Value)
            Me.Close()
        End If
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub

    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Clearing the text before searching makes the new field show all rows.
        txtValore.Text = ""
        txtValore.Focus()
        Cerca()
    End Sub

    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        ' Runs the search again with the current text under the new criterion.
        Cerca()
        txtValore.Focus()
    End Sub

    Private Sub cmbValore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        Cerca()
    End Sub

    Private Sub dgvRischi_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvRischi.Resize
        ' Lays the columns out again against the stored designer width whenever the grid changes
        ' size.
        GridViewResizer.Resize(dgvRischi, dgvRischiWidth)
    End Sub

End Class

' Lets the user pick an ATECO code from a grid and returns it through CodiceAtecoSelezionato. The
' constructor reads the whole Codici_Ateco2007 table once into dataTable, and every search filters
' that in-memory copy with DataTable.Select without querying the database again. Cerca builds the
' filter from the field combo, the criterion combo and the typed text, then loadAteco rebinds the
' grid and updates the counter. A double-click on a row stores its code and closes the form, so
' the caller reads the property after the form closes.
Imports System.Windows.Forms
Imports System.Data.OleDb
Public Class AtecoRicercaForm
    Dim dbCon As OleDbConnection
    Dim opz As Opzioni

    ''' <summary>
    ''' Stays empty unless a row is double-clicked, so an empty value means the form was closed
    ''' without a choice.
    ''' </summary>
    Private codAte As String = ""
    ''' <summary>
    ''' Copied from the options in the constructor; when true, each key release in the text box
    ''' reruns the search.
    ''' </summary>
    Private ricercaAutomatica As Boolean = True
    Public ReadOnly Property CodiceAtecoSelezionato() As String
        Get
            Return codAte
        End Get
    End Property

    ''' <summary>
    ''' Total shown after "di" in the counter label; read once here and not recomputed after
    ''' filtering.
    ''' </summary>
    Private numAteco As Integer
    Private tipoCampo As String = "testo"
    ''' <summary>
    ''' Full unfiltered table, kept intact so each search starts again from all rows.
    ''' </summary>
    Dim dataTable As DataTable
    'Larghezza della griglia Ateco
    Dim dgvAtecoWidth As Integer = -1

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.dbCon = dbCon
        ricercaAutomatica = opz.RicercaAutomatica
        InitializeComponent()

        ' Selects the second field item and the first criterion as defaults before any search can
        ' run.
        cmbCampo.SelectedIndex = 1
        cmbCriteri.SelectedIndex = 0

        'Al caricamento della maschera, impostare la larghezza della griglia Ateco
        dgvAtecoWidth = dgvAteco.Size.Width
        numAteco = Ateco.NumeroAteco(Me.dbCon)
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter("SELECT AtecoCod, AtecoDes FROM Codici_Ateco2007", Me.dbCon)
        da.Fill(ds)
        dataTable = ds.Tables(0)
        ds.Dispose()
        da.Dispose()
        loadAteco(dataTable)
        txtValore.Focus()
    End Sub

    Private Sub loadAteco(ByVal dt As DataTable)
        dgvAteco.DataSource = dt
        dgvAteco.Columns("AtecoCod").Width = 120
        dgvAteco.Columns("AtecoCod").HeaderText = "Codice"
        dgvAteco.Columns("AtecoDes").Width = 618
        dgvAteco.Columns("AtecoDes").HeaderText = "Descrizione"
        ' Counter in the form "shown di total", for example "3 di" followed by numAteco after a
        ' narrow search.
        labelTotale.Text = dgvAteco.RowCount & " di " & numAteco
        GridViewResizer.Resize(dgvAteco, dgvAtecoWidth)
    End Sub

    Private Sub Cerca()
        ' dv stays empty unless tipoCampo is "testo", and an empty dv leaves the filter empty.
        Dim dv As String = ""
        If tipoCampo.Equals("testo") Then
            ' Single quotes are doubled so the text can sit inside a quoted literal of the
            ' DataTable expression.
            dv = txtValore.Text.Replace("'", "''")
        End If
        Dim f As String = ""
        If dv.Length > 0 Then
            Select Case cmbCampo.SelectedItem
                Case "Codice"
                    f = "AtecoCod "
                Case "Descrizione"
                    f = "AtecoDes "
            End Select
            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    f &= " LIKE '%" & EscapeLike(dv) & "%'"
                Case "Inizia con" ' Inizia Con
                    f &= " LIKE '" & EscapeLike(dv) & "%'"
                Case "Finisce con" ' Finisce Con
                    f &= " LIKE '%" & EscapeLike(dv) & "'"
                Case "Uguale a" ' Uguale a 
                    If tipoCampo.Equals("numero") Then
                        f &= " = " & dv
                    Else
                        ' Example: field Descrizione, criterion Uguale a, text l'uva gives the
                        ' filter AtecoDes  = 'l''uva'.
                        f &= " = '" & dv & "'"
                    End If
                Case "Maggiore di"
                    If tipoCampo.Equals("numero") Then
                        f &= " > " & dv
                    Else
                        f &= " > '" & dv & "'"
                    End If
                Case "Maggiore uguale di"
                    If tipoCampo.Equals("numero") Then
                        f &= " >= " & dv
                    Else
                        f &= " >= '" & dv & "'"
                    End If
                Case "Minore uguale di"
                    If tipoCampo.Equals("numero") Then
                        f &= " <= " & dv
                    Else
                        f &= " <= '" & dv & "'"
                    End If
                Case "Minore di"
                    If tipoCampo.Equals("numero") Then
                        f &= " < " & dv
                    Else
                        f &= " < '" & dv & "'"
                    End If
                ' Reached for "Diverso da" and for any criterion not listed above.
                Case Else ' Diverso da
                    If tipoCampo.Equals("numero") Then
                        f &= " <> " & dv
                    Else
                        f &= " <> '" & dv & "'"
                    End If
            End Select
        End If
        ' Clone copies only the columns; ImportRow then copies the matching rows, leaving
        ' dataTable untouched for later searches.
        Dim tabellaFiltrata As DataTable = dataTable.Clone
        ' An empty filter makes Select return every row, so clearing the text restores the full
        ' list.
        Dim risultato() As DataRow = dataTable.Select(f)
        For Each r As DataRow In risultato
            tabellaFiltrata.ImportRow(r)
        Next
        loadAteco(tabellaFiltrata)
    End Sub


    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        'Ricerca automatica dopo che è stato digitato l'ultimo tasto
        If ricercaAutomatica Then
            Cerca()
        End If
    End Sub

    Private Sub dgvAteco_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAteco.RowHeaderMouseDoubleClick, dgvAteco.CellMouseDoubleClick
        ' RowIndex is -1 for the column header row, which must not be taken as a selection.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow
            row = dgvAteco.Rows(e.RowIndex)
            codAte = CStr(row.Cells("AtecoCod").Value)
            Me.Close()
        End If
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub

    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Clearing the text empties the filter, so the following Cerca shows all rows for the new
        ' field.
        txtValore.Text = ""
        txtValore.Focus()
        Cerca()
    End Sub
    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        Cerca()
        txtValore.Focus()
    End Sub

    Private Sub cmbValore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        Cerca()
    End Sub

    Private Sub dgvAteco_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAteco.Resize
        ' Reapplies the column sizing whenever the grid changes size, always against the width
        ' captured at load.
        GridViewResizer.Resize(dgvAteco, dgvAtecoWidth)
    End Sub

End Class

' Lets the user pick a comune (municipality) from a grid and exposes the chosen code once the form
' closes. The constructor reads the regions and the whole Comuni table once through the caller's
' connection. After that, every search filters only that in-memory copy. Cerca builds a
' DataTable.Select filter from the field, criterion and value controls, copies the matching rows
' into a table with the same schema and hands it to loadComuni for display. tipoCampo, set when
' the field changes, decides whether the value comes from the text box or from the region combo. A
' double-click stores the code and closes the form.
Imports System.Data
Imports System.Data.OleDb

Public Class ComuniRicercaForm

    ''' <summary>
    ''' Used only during construction, to read the regions, the total count and the full table.
    ''' </summary>
    Private dbCon As OleDbConnection

    Private codComune As String = ""
    Public ReadOnly Property CodiceComuneSelezionato() As String
        Get
            Return codComune
        End Get
    End Property

    ''' <summary>
    ''' Only txtValore's KeyUp checks this flag; the button and the three combos run the search
    ''' regardless.
    ''' </summary>
    Dim ricercaAutomatica As Boolean = True

    ''' <summary>
    ''' The total shown after "di" in the label, so filtering down to 12 rows reads "12 di" followed
    ''' by this count.
    ''' </summary>
    Dim numCausCont As Integer

    ''' <summary>
    ''' Holds "testo" or "combo", as set by cmbCampo_SelectionChangeCommitted; Cerca reads the
    ''' region combo for any value other than "testo".
    ''' </summary>
    Private tipoCampo As String = "testo"

    ''' <summary>
    ''' A snapshot read once in the constructor; searches never query the database again, so later
    ''' database changes do not appear while the form is open.
    ''' </summary>
    Private dataTable As DataTable
    ''' <summary>
    ''' Two-way lookup because the combo shows descriptions while the filter needs codes;
    ''' Hashtable.Add throws if two regions share a code or a description.
    ''' </summary>
    Private regioneCodDescr As Hashtable
    Private regioneDescrCod As Hashtable

    ''' <summary>
    ''' Captured right after InitializeComponent, so the designer's width is what gets passed to
    ''' GridViewResizer on every load and resize.
    ''' </summary>
    Private dgvComuniWidth As Integer = -1

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.dbCon = dbCon
        ricercaAutomatica = opz.RicercaAutomatica

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        cmbCampo.SelectedIndex = 1
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so tipoCampo
        ' stays "testo" and cmbCriteri keeps its designer item list until the user changes the
        ' field.
        cmbCriteri.SelectedIndex = 0

        dgvComuniWidth = dgvComuni.Size.Width

        loadRegioni()

        numCausCont = Comune.NumeroComuni(Me.dbCon)

        Dim ds As New DataSet
        ' Column order from SELECT * matters: loadComuni styles columns by position 0 to 5, and
        ' the double-click handler reads cell 0 as the code.
        Dim da As New OleDbDataAdapter("SELECT * FROM Comuni ORDER BY ComuCod", Me.dbCon)
        da.Fill(ds)
        dataTable = ds.Tables(0)
        ds.Dispose()
        da.Dispose()

        loadComuni(dataTable)
        txtValore.Focus()
    End Sub

    ''' <summary>
    ''' Rebinding regenerates the grid columns, so widths, headers and alignment are reapplied on
    ''' every search; the table must have at least six columns.
    ''' </summary>
    Private Sub loadComuni(ByVal dt As DataTable)
        dgvComuni.DataSource = dt
        dgvComuni.Columns(0).Width = 80
        dgvComuni.Columns(0).HeaderText = "Codice"
        dgvComuni.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(1).Width = 418
        dgvComuni.Columns(1).HeaderText = "Descrizione"
        dgvComuni.Columns(2).Width = 80
        dgvComuni.Columns(2).HeaderText = "Provincia"
        dgvComuni.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(3).Width = 80
        dgvComuni.Columns(3).HeaderText = "Prefisso"
        dgvComuni.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(4).Width = 80
        dgvComuni.Columns(4).HeaderText = "CAP"
        dgvComuni.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(5).Visible = False
        ' Shows the visible row count against the stored total, e.g. "35 di" followed by
        ' numCausCont.
        labelTotale.Text = CStr(dgvComuni.RowCount) & " di " & CStr(numCausCont)

        GridViewResizer.Resize(dgvComuni, dgvComuniWidth)
    End Sub

    Private Sub loadRegioni()
        'Carico le regioni
        cmbValore.Items.Clear()
        regioneCodDescr = New Hashtable
        regioneDescrCod = New Hashtable

        Dim regioni As List(Of Regione) = Regione.ListaRegioni(dbCon)
        For Each reg As Regione In regioni
            regioneCodDescr.Add(reg.Codice, reg.Descrizione)
            regioneDescrCod.Add(reg.Descrizione, reg.Codice)
            cmbValore.Items.Add(reg.Descrizione)
        Next

        ' Guards the empty case so SelectedIndex is not set on a combo with no items.
        If cmbValore.Items.Count > 0 Then
            cmbValore.SelectedIndex = 0
        End If
    End Sub

    Private Sub Cerca()
        Dim valoreDaCercare As String = ""
        ' Single quotes are doubled so the value stays inside the filter's string literal, e.g.
        ' a'b becomes a''b.
        If tipoCampo.Equals("testo") Then
            'Testo
            valoreDaCercare = txtValore.Text.Replace("'", "''")
        Else
            'Combobox con descrizione regione
            valoreDaCercare = CStr(regioneDescrCod(cmbValore.SelectedItem))
        End If

        Dim criteriRicerca As String = ""

        ' An empty value leaves the filter empty, and Select("") returns every row, so clearing
        ' the text box restores the full list.
        If valoreDaCercare.Length > 0 Then

            'Campo
            Select Case cmbCampo.SelectedItem
                ' Maps each display name to its column; the trailing space here plus the leading
                ' space added by the criterion gives a doubled space, which Select accepts.
                Case "Codice"
                    criteriRicerca = "ComuCod "
                Case "Descrizione"
                    criteriRicerca = "ComuDes "
                Case "Provincia"
                    criteriRicerca = "ComuProv "
                Case "Prefisso"
                    criteriRicerca = "ComuPreTel "
                Case "CAP"
                    criteriRicerca = "ComuCap "
                Case "Regione"
                    criteriRicerca = "ComuReg "
            End Select


            'Criterio
            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    ' For Descrizione + Contiene this yields ComuDes  LIKE '%…%' around the
                    ' EscapeLike output.
                    criteriRicerca = criteriRicerca & " LIKE '%" & EscapeLike(valoreDaCercare) & "%'"

                Case "Inizia con"
                    criteriRicerca = criteriRicerca & " LIKE '" & EscapeLike(valoreDaCercare) & "%'"

                Case "Finisce con"
                    criteriRicerca = criteriRicerca & " LIKE '%" & EscapeLike(valoreDaCercare) & "'"

                Case "Uguale a"
                    If tipoCampo.Equals("numero") Then
                        ' Comparison criteria insert the value without EscapeLike; only the quote
                        ' doubling above applies to text values.
                        criteriRicerca = criteriRicerca & " = " & valoreDaCercare
                    Else
                        criteriRicerca = criteriRicerca & " = '" & valoreDaCercare & "'"
                    End If

                Case "Maggiore di"
                    If tipoCampo.Equals("numero") Then
                        criteriRicerca = criteriRicerca & " > " & valoreDaCercare
                    Else
                        criteriRicerca = criteriRicerca & " > '" & valoreDaCercare & "'"
                    End If

                Case "Maggiore uguale di"
                    If tipoCampo.Equals("numero") Then
                        criteriRicerca = criteriRicerca & " >= " & valoreDaCercare
                    Else
                        criteriRicerca = criteriRicerca & " >= '" & valoreDaCercare & "'"
                    End If

                Case "Minore uguale di"
                    If tipoCampo.Equals("numero") Then
                        criteriRicerca = criteriRicerca & " <= " & valoreDaCercare
                    Else
                        criteriRicerca = criteriRicerca & " <= '" & valoreDaCercare & "'"
                    End If

                Case "Minore di"
                    If tipoCampo.Equals("numero") Then
                        criteriRicerca = criteriRicerca & " < " & valoreDaCercare
                    Else
                        criteriRicerca = criteriRicerca & " < '" & valoreDaCercare & "'"
                    End If

                ' Reached by "Diverso da", or by any criterion not listed above, and produces a <>
                ' comparison.
                Case Else
                    If tipoCampo.Equals("numero") Then
                        criteriRicerca = criteriRicerca & " <> " & valoreDaCercare
                    Else
                        criteriRicerca = criteriRicerca & " <> '" & valoreDaCercare & "'"
                    End If
            End Select
        End If

        'fare la ricerca
        Dim dt As DataTable = dataTable.Clone

        ' Clone copies only the schema, so the imported rows land in a table whose columns match
        ' what loadComuni expects.
        Dim rowArray() As DataRow = dataTable.Select(criteriRicerca)

        'importa i risultati
        For Each row As DataRow In rowArray
            dt.ImportRow(row)
        Next

        loadComuni(dt)
    End Sub

    ''' <summary>
    ''' KeyUp fires for every released key, including arrows and Shift, so automatic mode re-filters
    ''' on each of them.
    ''' </summary>
    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        'Aggiorna la griglia con la nuova ricerca
        If ricercaAutomatica Then
            Cerca()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both row-header and cell double-clicks, since both pass
    ''' DataGridViewCellMouseEventArgs; RowIndex -1 means the column header and is ignored.
    ''' </summary>
    Private Sub dgvComuni_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvComuni.RowHeaderMouseDoubleClick, dgvComuni.CellMouseDoubleClick
        'cliccato su una riga
        If e.RowIndex >= 0 Then
            Dim dgvRow As DataGridViewRow = dgvComuni.Rows(e.RowIndex)

            Dim strCodComune As String

            ' Cell 0 is ComuCod, because of the column order of the constructor's query.
            strCodComune = CStr(dgvRow.Cells(0).Value)

            ' Stays empty when the form is closed without a choice, and can still be read after
            ' Close.
            codComune = strCodComune

            Me.Close()
        End If
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub

    ''' <summary>
    ''' Raised only by user action. Region codes get comparison criteria only, with no LIKE forms.
    ''' The text box is cleared before the search reruns, so an old value does not carry over to the
    ''' new field.
    ''' </summary>
    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        'Quando cambia il campo selezionato
        txtValore.Text = ""
        Dim campoSelezionato As String = CStr(cmbCampo.SelectedItem)
        Select Case campoSelezionato
            Case "Regione"
                txtValore.Visible = False
                cmbValore.Visible = True

                cmbCriteri.Items.Clear()
                Dim stringa() As String = {"Uguale a", "Maggiore di", "Maggiore uguale di", "Minore uguale di", _
                    "Minore di", "Diverso da"}
                cmbCriteri.Items.AddRange(stringa)

                ' From now on Cerca takes the code mapped from the selected region description.
                tipoCampo = "combo"
                cmbCriteri.SelectedIndex = 0
                cmbValore.Focus()

            Case Else
                txtValore.Visible = True
                cmbValore.Visible = False

                cmbCriteri.Items.Clear()
                Dim stringa() As String = {"Inizia con", "Contiene", "Finisce con", "Uguale a", "Maggiore di", _
                    "Maggiore uguale di", "Minore uguale di", "Minore di", "Diverso da"}
                cmbCriteri.Items.AddRange(stringa)

                tipoCampo = "testo"
                cmbCriteri.SelectedIndex = 0
                txtValore.Focus()

        End Select

        ' Runs right away, so the grid reflects the new field and criterion with whatever value
        ' the visible control holds.
        Cerca()

    End Sub

    ''' <summary>
    ''' Searches first, then returns focus to whichever value control is visible for the current
    ''' field.
    ''' </summary>
    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        Cerca()

        'Cursor in uscita dalla combo
        Select Case cmbCampo.SelectedItem
            Case "Regione"
                cmbValore.Focus()

            Case Else
                txtValore.Focus()

        End Select

    End Sub

    Private Sub cmbValore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbValore.SelectionChangeCommitted
        Cerca()

    End Sub

    ''' <summary>
    ''' Reapplies the resizer using the original designer width rather than the grid's current size.
    ''' </summary>
    Private Sub dgvComuni_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvComuni.Resize
        GridViewResizer.Resize(dgvComuni, dgvComuniWidth)
    End Sub
End Class

' A search dialog for the Legislazione table. The constructor loads every row once into a cached
' DataTable and shows it in the grid. Each search, whether from the button, a keystroke, a date
' change or a combo change, rebuilds a filter string from the chosen field, criterion and value in
' Cerca. Cerca applies that filter to the cache in memory and reloads the grid with the matching
' copies. A double click on a row stores that row's code and closes the form, and the caller reads
' it through CodiceLegislazioneSelezionata.
Imports System.Data
Imports System.Data.OleDb
Public Class BancaDatiLegislativaRicercaForm

#Region "Proprieta' esposte"
    ''' <summary>
    ''' Returns codLeg, converted to String. If the form closes without a double click on a row,
    ''' this is still the initial -1.
    ''' </summary>
    Public ReadOnly Property CodiceLegislazioneSelezionata() As String
        Get
            Return codLeg
        End Get
    End Property
#End Region

#Region "Variabili private"
    ''' <summary>
    ''' The connection is only used in the constructor, for the count and the initial load. Searches
    ''' never query the database again.
    ''' </summary>
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ' memorizza il codice della legislazione selezionata e ritornata
    Private codLeg As Integer = -1
    ' attiva o disattiva la ricerca al digitarsi della lettera
    Private ricercaAutomatica As Boolean = True
    ' tipo dato del controllo che contiene il valore da cercare
    Private tipoCampo As String = "testo"
    ' numero legislazioni presenti
    Private numLeg As Integer
    ' memorizza tutte le legislazioni presenti in archivio
    Dim dataTable As DataTable
    'memorizza la larghezza originale della griglia
    Dim dgvLegislazioneWidth As Integer = -1
#End Region

#Region "Costruttore"
    ''' <summary>
    ''' numLeg is read before the first loadLegislazione call, because that method writes it into
    ''' the total label.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.opz = opz
        Me.dbCon = dbCon
        ricercaAutomatica = Me.opz.RicercaAutomatica

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' The width is captured right after InitializeComponent, before any search, so it is the
        ' grid's designed width. Until this line runs it is still -1, which is what
        ' GridViewResizer receives if the grid resizes during InitializeComponent.
        dgvLegislazioneWidth = dgvLegislazione.Size.Width

        'Add any initialization after the InitializeComponent() call.
        cmbCampo.SelectedIndex = 3
        ' Index 0 of the starting criteria list is whatever the designer placed there. cmbCriteri
        ' is only refilled in code once the user commits a field choice.
        cmbCriteri.SelectedIndex = 0

        ' Ottieni il numero legislazioni presenti
        numLeg = Legislazione.NumeroLegislazioni(Me.dbCon)

        ' Mostra tutte le legislazioni
        Dim strSel As String = "SELECT LegCod, LegData, LegTipo, LegNumero, LegOggetto" & _
        " FROM Legislazione"
        ' The single SELECT fixes the column names that loadLegislazione looks up by name and that
        ' Cerca filters on.
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(strSel, Me.dbCon)
        da.Fill(ds)
        ' In dataTable memorizzo la tabella di origine
        dataTable = ds.Tables(0)
        ' Disposing the adapter and the DataSet leaves dataTable usable, because the field still
        ' holds the table it refers to.
        ds.Dispose()
        da.Dispose()

        ' carica la griglia
        loadLegislazione(dataTable)
    End Sub
#End Region

#Region "Metodi"

    ''' <summary>
    ''' Carica la griglia con i dati trasmessi e configura le colonne
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Private Sub loadLegislazione(ByVal dt As DataTable)
        ' Columns are found by name, so dt must contain the five selected columns. Both the cache
        ' and its Clone in Cerca do.
        dgvLegislazione.DataSource = dt
        ' LegCod is hidden but kept as the grid's first column, which is where the double-click
        ' handler reads the code from.
        dgvLegislazione.Columns("LegCod").Visible = False

        dgvLegislazione.Columns("LegData").Width = 80
        dgvLegislazione.Columns("LegData").DefaultCellStyle.Format = "d"
        dgvLegislazione.Columns("LegData").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvLegislazione.Columns("LegData").HeaderText = "Data"

        dgvLegislazione.Columns("LegTipo").Width = 150
        dgvLegislazione.Columns("LegTipo").HeaderText = "Tipo"

        dgvLegislazione.Columns("LegNumero").Width = 60
        dgvLegislazione.Columns("LegNumero").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvLegislazione.Columns("LegNumero").HeaderText = "Numero"

        dgvLegislazione.Columns("LegOggetto").Width = 448
        dgvLegislazione.Columns("LegOggetto").HeaderText = "Oggetto"
        ' Shows how many rows match out of the total counted when the form opened, for example "12
        ' di 340".
        labelTotale.Text = dgvLegislazione.RowCount & " di " & numLeg
        ' ridimensiona in base alla larghezza del DataGridView
        Call GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)
    End Sub

    ''' <summary>
    ''' Builds a DataTable.Select filter expression rather than a database query, so the cached
    ''' table is never changed and each search starts again from all rows.
    ''' </summary>
    Private Sub Cerca()
        ' Genera la sql
        Dim sql As String
        Dim table As DataTable
        Dim rows() As DataRow

        With Me

            '===============================================================================
            '   GENERAZIONE STRINGA SQL DA PASSARE AL SELECT DEI DATI
            '===============================================================================
            ' ricava il valore da cercare in base al tipo controllo esistente
            Dim valoreCercare As String

            Select Case tipoCampo
                Case "testo"
                    ' Single quotes are doubled so the value can sit inside a quoted literal. For
                    ' example, L'ente with "Uguale a" on the default field gives LegOggetto  =
                    ' 'L''ente'.
                    valoreCercare = .txtValore.Text.Replace("'", "''")
                Case Else
                    ' Any non-text type takes its value from the date picker, written as
                    ' year/month/day numbers without zero padding and wrapped in # delimiters
                    ' below.
                    valoreCercare = .dtpData.Value.Year & "/" & .dtpData.Value.Month & "/" & .dtpData.Value.Day
            End Select

            ' Inizializzazione stringa di RICERCA
            sql = ""

            ' An empty text value leaves sql as "". Select("") then returns every row, so clearing
            ' the text box shows the whole archive. A date value is never empty, so date searches
            ' always filter.
            If valoreCercare.Length > 0 Then
                Select Case cmbCampo.SelectedItem
                    Case "Data"
                        sql = "LegData "
                    Case "Tipo"
                        sql = "LegTipo "
                    Case "Numero"
                        sql = "LegNumero "
                    ' Any item other than the three listed, including the one selected at
                    ' start-up, searches LegOggetto. The trailing space separates the column from
                    ' the operator.
                    Case Else
                        sql = "LegOggetto "
                End Select

                ' The three LIKE criteria exist only in the text list, so they are reached only
                ' with a text value. The value goes through EscapeLike before the wildcards are
                ' added.
                Select Case cmbCriteri.SelectedItem
                    Case "Contiene"
                        sql += " LIKE '%" & EscapeLike(valoreCercare) & "%'"
                    Case "Inizia con"
                        sql += " LIKE '" & EscapeLike(valoreCercare) & "%'"
                    Case "Finisce con"
                        sql += " LIKE '%" & EscapeLike(valoreCercare) & "'"
                    Case "Uguale a"
                        Select Case tipoCampo
                            Case "testo"
                                sql += " = '" & valoreCercare & "'"
                            Case "data"
                                sql += " = # " & valoreCercare & "#"
                            Case Else
                                sql += " = " & valoreCercare
                        End Select
                    Case "Maggiore di"
                        Select Case tipoCampo
                            Case "testo"
                                sql += " > '" & valoreCercare & "'"
                            Case "data"
                                sql += " > # " & valoreCercare & "#"
                            Case Else
                                sql += " > " & valoreCercare
                        End Select
                    Case "Maggiore uguale di"
                        Select Case tipoCampo
                            Case "testo"
                                sql += " >= '" & valoreCercare & "'"
                            Case "data"
                                sql += " >= # " & valoreCercare & "#"
                            Case Else
                                sql += " >= " & valoreCercare
                        End Select
                    Case "Minore uguale di"
                        Select Case tipoCampo
                            Case "testo"
                                sql += " <= '" & valoreCercare & "'"
                            Case "data"
                                sql += " <= # " & valoreCercare & "#"
                            Case Else
                                sql += " <= " & valoreCercare
                        End Select
                    Case "Minore di"
                        Select Case tipoCampo
                            Case "testo"
                                sql += " < '" & valoreCercare & "'"
                            Case "data"
                                sql += " < # " & valoreCercare & "#"
                            Case Else
                                sql += " < " & valoreCercare
                        End Select
                    ' "Diverso da" and any other unmatched item fall through to <>.
                    Case Else
                        Select Case tipoCampo
                            Case "testo"
                                sql += " <> '" & valoreCercare & "'"
                            Case "data"
                                sql += " <> # " & valoreCercare & "#"
                            Case Else
                                sql += " <> " & valoreCercare
                        End Select
                End Select
            End If

            ' ******************************************************************************
            '   CREAZIONE DATASET
            ' ******************************************************************************

            ' clona la struttura della tabella di origine
            table = dataTable.Clone
            ' crea array con le righe che soddisfano la condizione sql
            rows = dataTable.Select(sql)
            ' imposta la tabella con i dati venuti fuori dal datatable temporaneo
            Dim row As DataRow
            ' ImportRow copies each matching row into the clone, which has the same columns but no
            ' rows, so the grid is bound to a separate table from the cache.
            For Each row In rows
                table.ImportRow(row)
            Next
            ' carica la griglia
            loadLegislazione(table)
        End With
    End Sub
#End Region

#Region "Gestione eventi"

    ''' <summary>
    ''' With automatic search on, every key release runs a full filter and grid reload, including
    ''' keys that do not change the text.
    ''' </summary>
    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        If ricercaAutomatica Then
            CType(sender, TextBox).Cursor = Cursors.WaitCursor
            Call Cerca()
            CType(sender, TextBox).Cursor = Cursors.Default
        End If
    End Sub

    Private Sub dgvLegislazione_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLegislazione.CellMouseDoubleClick, dgvLegislazione.RowHeaderMouseDoubleClick
        ' A negative RowIndex means the column header was clicked, so it is ignored.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = dgvLegislazione.Rows(e.RowIndex)
            ' Cells(0) is LegCod, because it is the first column of the SELECT.
            Dim cod As Integer = row.Cells(0).Value
            ' memorizza il valore 
            codLeg = cod
            ' codLeg is set before Close; the caller reads CodiceLegislazioneSelezionata after
            ' the form is closed.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The button searches even when automatic search is off, which makes it the only trigger from
    ''' typing in that mode.
    ''' </summary>
    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        CType(sender, Button).Cursor = Cursors.WaitCursor
        Call Cerca()
        CType(sender, Button).Cursor = Cursors.Default
    End Sub

    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Clearing the text first means that, after a switch to a text field, the search at the
        ' end returns every row.
        Cursor = Cursors.WaitCursor
        txtValore.Text = ""
        Select Case cmbCampo.SelectedItem
            Case "Data"
                txtValore.Visible = False
                dtpData.Visible = True
                ' The date list leaves out the three LIKE criteria, so Cerca only builds
                ' comparison operators for dates.
                cmbCriteri.Items.Clear()
                Dim criteri() = {"Uguale a", _
                    "Maggiore di", _
                    "Maggiore uguale di", _
                    "Minore uguale di", _
                    "Minore di", _
                    "Diverso da"}
                cmbCriteri.Items.AddRange(criteri)
                ' tipoCampo must be set before Cerca runs, because it decides where the value is
                ' read from and how the literal is quoted.
                tipoCampo = "data"
                cmbCriteri.SelectedIndex = 0
                dtpData.Focus()
            ' Tipo, Numero and Oggetto all get the text control and "testo", so a number is
            ' compared as a quoted string.
            Case Else
                txtValore.Visible = True
                dtpData.Visible = False
                cmbCriteri.Items.Clear()
                Dim criteri = {"Inizia con", _
                         "Contiene", _
                         "Finisce con", _
                         "Uguale a", _
                         "Maggiore di", _
                         "Maggiore uguale di", _
                         "Minore uguale di", _
                         "Minore di", _
                         "Diverso da"}
                cmbCriteri.Items.AddRange(criteri)
                tipoCampo = "testo"
                cmbCriteri.SelectedIndex = 0
                txtValore.Focus()
        End Select
        ' This search runs whether or not automatic search is on.
        Call Cerca()
        Cursor = Cursors.Default
    End Sub

    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        Cursor = Cursors.WaitCursor
        ' A new criterion triggers a search regardless of ricercaAutomatica. Focus then returns to
        ' whichever value control is visible.
        Call Cerca()

        Select Case cmbCampo.SelectedItem
            Case "Data"
                dtpData.Focus()
            Case Else
                txtValore.Focus()
        End Select
        Cursor = Cursors.Default
    End Sub


    Private Sub dtpData_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpData.ValueChanged
        ' Like the text box handler, a date change only searches when automatic search is on.
        If ricercaAutomatica Then
            CType(sender, DateTimePicker).Cursor = Cursors.WaitCursor
            Cerca()
            CType(sender, DateTimePicker).Cursor = Cursors.Default
        End If
    End Sub



    ''' <summary>
    ''' The same resize call as in loadLegislazione, using the width saved in the constructor, so
    ''' the layout follows the form when the grid changes size.
    ''' </summary>
    Private Sub dgvLegislazione_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLegislazione.Resize
        ' ridimensiona in base alla larghezza del DataGridView
        Call GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)
    End Sub

#End Region

End Class

''' <summary>
''' Lets the user pick a company from the Aziende table. The constructor loads every row once into
''' an in-memory DataTable. Each search builds a DataTable.Select filter string from the chosen
''' field, criterion and typed value, copies the matching rows into a clone and rebinds the grid.
''' Changing the field swaps between the text and numeric input boxes and refills the criteria list,
''' while tipoCampo records which box is active so Cerca knows whether to quote the value.
''' Double-clicking a row stores its code and closes the form; CodiceAziendaSelezionata stays -1 if
''' the form closes without a choice.
''' </summary>
Public Class AziendeRicercaForm

    Private dbCon As OleDb.OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Starts at -1 and is set only by the double-click handler.
    ''' </summary>
    Private codAz As Integer = -1
    Private ricercaAutomatica As Boolean = True
    Private numAziende As Integer
    ''' <summary>
    ''' Either "testo" or "numero". It decides which textbox Cerca reads and whether comparison
    ''' values are wrapped in quotes, and it is kept in step with cmbCampo by
    ''' cmbCampo_SelectionChangeCommitted.
    ''' </summary>
    Private tipoCampo As String = "testo"
    ''' <summary>
    ''' Filled once in the constructor; every search filters this copy and never re-queries the
    ''' database.
    ''' </summary>
    Private dataTable As DataTable
    ''' <summary>
    ''' Grid width taken after InitializeComponent, so it is the designer width, passed to
    ''' GridViewResizer on each load and resize.
    ''' </summary>
    Private dgvAziendeWidth As Integer = -1

    'Passaggio o get dell'azienda selezionata
    Public ReadOnly Property CodiceAziendaSelezionata() As Integer
        Get
            Return Me.codAz
        End Get
    End Property

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection)
        Me.dbCon = dbCon
        Me.ricercaAutomatica = opz.RicercaAutomatica
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' SelectionChangeCommitted is raised only by user action, so this programmatic selection
        ' leaves tipoCampo at "testo" and runs no search.
        Me.cmbCampo.SelectedIndex = 1
        Me.cmbCriteri.SelectedIndex = 0
        Me.dgvAziendeWidth = Me.dgvAziende.Size.Width
        ' Counted once and used as the fixed denominator of the "shown of total" label.
        numAziende = Azienda.NumeroAziende(Me.dbCon)

        'Carico la griglia con i dati
        Dim ds As New DataSet
        Dim dbAziende As New OleDb.OleDbDataAdapter("SELECT AzieCod, AzieRaso, AzieInd, AzieFraz, AzieCap, AzieCitta, AzieProv FROM Aziende ORDER BY AzieCod", Me.dbCon)
        dbAziende.Fill(ds)
        Me.dataTable = ds.Tables(0)
        ds.Dispose()
        dbAziende.Dispose()
        LoadAziende(Me.dataTable)
        Me.txtValore.Focus()

    End Sub

    Private Sub LoadAziende(ByVal dt As DataTable)
        ' Setting DataSource rebinds the grid, so widths, headers and alignment are applied again
        ' on every call, including for the filtered clones from Cerca.
        Me.dgvAziende.DataSource = dt

        Me.dgvAziende.Columns("AzieCod").Width = 80
        Me.dgvAziende.Columns("AzieCod").HeaderText = "Codice"
        Me.dgvAziende.Columns("AzieCod").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.dgvAziende.Columns("AzieRaso").Width = 250
        Me.dgvAziende.Columns("AzieRaso").HeaderText = "Ragione Sociale"
        Me.dgvAziende.Columns("AzieInd").Width = 200
        Me.dgvAziende.Columns("AzieInd").HeaderText = "Indirizzo"
        Me.dgvAziende.Columns("AzieFraz").Width = 150
        Me.dgvAziende.Columns("AzieFraz").HeaderText = "Frazione"
        Me.dgvAziende.Columns("AzieCap").Width = 80
        Me.dgvAziende.Columns("AzieCap").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvAziende.Columns("AzieCap").HeaderText = "CAP"
        Me.dgvAziende.Columns("AzieCitta").Width = 200
        Me.dgvAziende.Columns("AzieCitta").HeaderText = "Città"
        Me.dgvAziende.Columns("AzieProv").Width = 50
        Me.dgvAziende.Columns("AzieProv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.dgvAziende.Columns("AzieProv").HeaderText = "Prov."
        ' Positional indexes follow the SELECT column order: index 4 is AzieCap, whose right
        ' alignment set above becomes centered, and index 5 is AzieCitta, which is hidden.
        Me.dgvAziende.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.dgvAziende.Columns(5).Visible = False

        ' For example, a filter matching 12 of 340 companies shows "12 di 340".
        Me.labelTotale.Text = Me.dgvAziende.RowCount & " di " & numAziende

        GridViewResizer.Resize(Me.dgvAziende, Me.dgvAziendeWidth)

    End Sub

    Private Sub Cerca()

        Dim valoreCercato As String
        If Me.tipoCampo.Equals("testo") Then
            ' Doubling single quotes keeps an apostrophe in a name from ending the quoted literal
            ' in the filter expression; the numeric box text is used as typed.
            valoreCercato = Me.txtValore.Text.Replace("'", "''")
        Else
            valoreCercato = Me.txtValoreNumerico.Text
        End If

        Dim condizione As String = ""

        ' An empty value leaves condizione as "", and Select("") returns every row, so clearing
        ' the box restores the full list.
        If valoreCercato.Length > 0 Then
            Select Case Me.cmbCampo.SelectedItem

                Case "Codice"
                    condizione = "AzieCod "
                Case "Ragione Sociale"
                    condizione = "AzieRaso "
                Case "Indirizzo"
                    condizione = "AzieInd "
                Case "Frazione"
                    condizione = "AzieFraz "
                Case "CAP"
                    condizione = "AzieCap "
                Case "Comune"
                    condizione = "AzieCitta "
                Case "Provincia"
                    condizione = "AzieProv"

            End Select
            ' Examples: Comune with "Uguale a" and "Roma" gives "AzieCitta  = 'Roma'"; Codice with
            ' "Maggiore di" and 15 gives "AzieCod  > 15", unquoted because tipoCampo is "numero".
            Select Case Me.cmbCriteri.SelectedItem

                Case "Contiene"
                    condizione &= " LIKE '%" & EscapeLike(valoreCercato) & "%'"
                Case "Inizia con"
                    condizione &= " LIKE '" & EscapeLike(valoreCercato) & "%'"
                Case "Finisce con"
                    condizione &= " LIKE '%" & EscapeLike(valoreCercato) & "'"
                Case "Uguale a"
                    If Me.tipoCampo.Equals("numero") Then
                        condizione &= " = " & valoreCercato
                    Else
                        condizione &= " = '" & valoreCercato & "'"
                    End If
                Case "Maggiore di"
                    If Me.tipoCampo.Equals("numero") Then
                        condizione &= " > " & valoreCercato
                    Else
                        condizione &= " > '" & valoreCercato & "'"
                    End If

                Case "Maggiore uguale di"
                    If Me.tipoCampo.Equals("numero") Then
                        condizione &= " >= " & valoreCercato
                    Else
                        condizione &= " >= '" & valoreCercato & "'"
                    End If

                Case "Minore uguale di"
                    If Me.tipoCampo.Equals("numero") Then
                        condizione &= " <= " & valoreCercato
                    Else
                        condizione &= " <= '" & valoreCercato & "'"
                    End If
                Case "Minore di"
                    If Me.tipoCampo.Equals("numero") Then
                        condizione &= " < " & valoreCercato
                    Else
                        condizione &= " < '" & valoreCercato & "'"
                    End If

                ' In both lists built by cmbCampo_SelectionChangeCommitted, the only entry left
                ' for this branch is "Diverso da", which maps to "<>".
                Case Else
                    If Me.tipoCampo.Equals("numero") Then
                        condizione &= " <> " & valoreCercato
                    Else
                        condizione &= " <> '" & valoreCercato & "'"
                    End If


            End Select
        End If

        ' Clone copies the schema without rows, so the column names LoadAziende formats still
        ' exist. ImportRow copies each match in, since a DataRow can belong to only one table.
        Dim dtC As DataTable = Me.dataTable.Clone
        Dim drSelect() As DataRow = Me.dataTable.Select(condizione)
        Dim dr As DataRow
        For Each dr In drSelect
            dtC.ImportRow(dr)
        Next
        LoadAziende(dtC)

    End Sub

    ''' <summary>
    ''' Handles both input boxes. When RicercaAutomatica is set, the search reruns after every key
    ''' release; otherwise only the button searches.
    ''' </summary>
    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp, txtValoreNumerico.KeyUp
        If Me.ricercaAutomatica Then Cerca()
    End Sub

    Private Sub dgvAziende_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAziende.CellMouseDoubleClick, dgvAziende.RowHeaderMouseDoubleClick

        ' A RowIndex of -1 is the column header, so a double-click there selects nothing.
        If e.RowIndex >= 0 Then

            Dim r As DataGridViewRow = Me.dgvAziende.Rows(e.RowIndex)
            ' Read by column name from the grid row, so the code is correct whether the grid shows
            ' the full table or a filtered clone.
            Dim codice As Integer = CInt(r.Cells("AzieCod").Value)

            Me.codAz = codice

            Me.Close()

        End If
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub

    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Only the text box is cleared; the numeric box keeps whatever was typed before.
        Me.txtValore.Text = ""
        Dim scelto As String = CType(Me.cmbCampo.SelectedItem, String)
        Select Case scelto
            Case "Codice"
                Me.txtValore.Visible = False
                Me.txtValoreNumerico.Visible = True
                Me.cmbCriteri.Items.Clear()
                Dim comboSTR() As String = {"Uguale a", "Maggiore di", "Maggiore uguale di", "Minore uguale di", "Minore di", "Diverso da"}
                Me.cmbCriteri.Items.AddRange(comboSTR)
                Me.tipoCampo = "numero"
                ' Setting SelectedIndex in code does not raise cmbCriteri's
                ' SelectionChangeCommitted, so the search runs just once, below.
                Me.cmbCriteri.SelectedIndex = 0
                Me.txtValoreNumerico.Focus()
            Case Else
                Me.txtValore.Visible = True
                Me.txtValoreNumerico.Visible = False
                Me.cmbCriteri.Items.Clear()
                Dim comboSTR() As String = {"Inizia con", "Contiene", "Finisce con", "Uguale a", "Maggiore di", "Maggiore uguale di", "Minore uguale di", "Minore di", "Diverso da"}
                Me.cmbCriteri.Items.AddRange(comboSTR)
                Me.tipoCampo = "testo"
                Me.cmbCriteri.SelectedIndex = 0
                Me.txtValore.Focus()
        End Select
        ' Refreshes the grid for the new field. With the text box just cleared, a text field shows
        ' all rows, while Codice filters on any value left in the numeric box.
        Cerca()
    End Sub
    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        ' Search first, then return focus to whichever input box matches the selected field so the
        ' user can keep typing.
        Cerca()
        Select Case Me.cmbCampo.SelectedItem
            Case "Codice"
                Me.txtValoreNumerico.Focus()
            Case Else
                Me.txtValore.Focus()
        End Select

    End Sub

    Private Sub cmbValore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)

        Cerca()

    End Sub

    Private Sub dgvAziende_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAziende.Resize
        ' Resizes again from the original designer width rather than the grid's current width.
        GridViewResizer.Resize(Me.dgvAziende, Me.dgvAziendeWidth)
    End Sub

End Class

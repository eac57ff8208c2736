''' <summary>
''' A Windows Forms screen that lists the revisions of one module for one company in a grid and lets
''' the user view, add, edit and delete them. The constructor stores the company code, module code
''' and shared connection, then loadRevisioni fills the grid and shows the first row's detail. Grid
''' clicks show a row's detail through loadRevisione. The buttons switch between a browse state
''' (grid enabled, Nuovo/Modifica/Elimina) and an edit state (grid disabled, Salva/Annulla). The
''' field codRev tracks the current revision across all handlers, and isNew, set by Nuovo or
''' Modifica, decides whether Salva inserts or updates.
''' </summary>
Public Class RevisioniForm

#Region "Variabili Private"
    Private dbCon As OleDb.OleDbConnection
    Private opz As Opzioni
    Private codMod As Integer
    Private codAz As Integer
    Private codRev As String
    ''' <summary>
    ''' While true, row clicks still show a revision's detail but leave codRev and selectedRow
    ''' unchanged; it is set only around the reload that follows an update.
    ''' </summary>
    Private alreadySelected As Boolean
    Private selectedRow As Integer
    Private isNew As Boolean
    Private idSem As Integer
    ''' <summary>
    ''' Width of the grid as laid out in the designer, captured once and passed to GridViewResizer
    ''' each time the layout is recomputed.
    ''' </summary>
    Private dgvRevisioniWidth As Integer = 0
#End Region

#Region "Costruttori"
    Public Sub New(ByVal codAz As Integer, _
                   ByVal codMod As Integer, _
                   ByRef opz As Opzioni, _
                   ByRef dbCon As OleDb.OleDbConnection)
        Me.codAz = codAz
        Me.codMod = codMod
        Me.opz = opz
        Me.dbCon = dbCon
        InitializeComponent()
        ' Must come after InitializeComponent, because the grid control does not exist before it.
        dgvRevisioniWidth = dgvRevisioni.Size.Width
        Call loadRevisioni()
    End Sub
#End Region

#Region "Opzioni"
    'Carica le revisioni
    Private Sub loadRevisioni()

        Dim dsRev As New DataSet
        ' OleDb binds the ? placeholders by position, so the parameters below must be added in
        ' this order; their names are not used for matching.
        Dim daRev As New OleDb.OleDbDataAdapter("SELECT RevCod, RevNum, RevDescr, RevData FROM Revisioni WHERE RevAzCod = ? AND RevModCod = ?", dbCon)
        daRev.SelectCommand.Parameters.AddWithValue("@RevAzCod", codAz)
        daRev.SelectCommand.Parameters.AddWithValue("@RevModCod", codMod)

        daRev.Fill(dsRev)
        dgvRevisioni.DataSource = dsRev.Tables(0)

        dsRev.Dispose()
        daRev.Dispose()

        'formattazione della dgv
        dgvRevisioni.Columns("RevCod").Visible = False

        ' Columns are generated from the query's field names when DataSource is set, so these
        ' lookups by name depend on the SELECT above.
        dgvRevisioni.Columns("RevNum").Width = 70
        dgvRevisioni.Columns("RevNum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvRevisioni.Columns("RevNum").HeaderText = "Numero"

        dgvRevisioni.Columns("RevDescr").Width = 100
        dgvRevisioni.Columns("RevDescr").HeaderText = "Descrizione"

        dgvRevisioni.Columns("RevData").Width = 80
        dgvRevisioni.Columns("RevData").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvRevisioni.Columns("RevData").HeaderText = "Data"
        '--

        If dgvRevisioni.RowCount > 0 Then
            ' Cell 0 is the hidden RevCod key, so after every reload codRev points at the top row;
            ' the save paths set it back afterwards. With no rows, codRev keeps its previous
            ' value.
            codRev = dgvRevisioni.Rows(0).Cells(0).Value
            Call loadRevisione(codRev)
        End If

        'se non ci sono righe disabilito i bottoni di modifica ed eliminazione
        If dgvRevisioni.RowCount = 0 Then
            buttonElimina.Enabled = False
            buttonModifica.Enabled = False
        Else
            buttonElimina.Enabled = True
            buttonModifica.Enabled = True
        End If

        GridViewResizer.Resize(dgvRevisioni, dgvRevisioniWidth)

    End Sub
    'Carica il dettaglio della revisione selezionato
    Private Sub loadRevisione(ByVal codRev As Integer)

        'cancello tutto
        Call clearRevisione()

        'carico le nuove informazioni
        With Tormeza.Revisione.DettaglioRevisione(codRev, dbCon)
            ' Clearing first means a field the lookup leaves unset shows empty instead of the
            ' previous revision's value.
            txtNumero.Text = .Numero
            txtDescrizione.Text = .Descrizione
            txtData.Value = .Data
        End With

    End Sub
    'Pulisce il dettaglio della revisione
    Private Sub clearRevisione()
        txtNumero.Text = ""
        txtDescrizione.Text = ""
        ' The default Date is the "no date" marker that buttonSalva_Click checks before saving.
        txtData.Value = New Date
    End Sub
    'Abilita o meno i fields
    Private Sub enableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        ' Only description and date become editable; the number is always filled in by code.
        txtDescrizione.Enabled = enable
        txtData.Enabled = enable
    End Sub
#End Region

#Region "Gestione Dgv"
    'selezione riga della dgv
    Private Sub dgvRevisioni_CellMouseClick(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRevisioni.CellMouseClick

        ' Row index -1 is the column header, so header clicks are ignored.
        If e.RowIndex >= 0 Then
            Dim codRevLocal As String
            codRevLocal = dgvRevisioni.Item(0, e.RowIndex).Value
            ' During the reload after an update, this keeps the saved code and row from being
            ' replaced, although the clicked row's detail is still shown.
            If Not alreadySelected Then
                codRev = codRevLocal
                selectedRow = e.RowIndex
            End If
            'cancello tutto e carico le informazioni relative alla revisione
            loadRevisione(codRevLocal)
        End If

    End Sub
    'doppiaa selezione riga della dgv
    Private Sub dgvRevisioni_CellMouseDoubleClick(ByVal sender As Object, _
                                                   ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRevisioni.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            'abilito la funzionalità di modifica
            Call Me.buttonModifica_Click(Me.buttonModifica, New EventArgs)
        End If
    End Sub
    'sorting datagridview
    Private Sub dgvRevisioni_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvRevisioni.Sorted
        If dgvRevisioni.RowCount > 0 Then
            Dim trovato As Boolean = False
            Dim x As Integer = 0
            'seleziono l'ultima riga inserita
            While Not trovato
                ' After a sort the rows move, so the row holding codRev is searched for and
                ' reselected to keep the selection on the current revision.
                If dgvRevisioni.Rows(x).Cells(0).Value = codRev Then
                    trovato = True
                Else
                    x += 1
                End If
            End While
            dgvRevisioni.Rows(x).Cells(0).Selected = True
        End If
    End Sub
#End Region

#Region "Gestione bottoni"
    'Nuovo
    Private Sub buttonNuovo_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles buttonNuovo.Click
        ' Disabling the grid stops row clicks from changing codRev while a record is being edited.
        dgvRevisioni.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        buttonElimina.Enabled = False
        enableControl(True, True)
        clearRevisione()
        txtDescrizione.Focus()
        isNew = True
        'Carico il nuovo numero
        txtNumero.Text = Revisione.GetNumber(codMod, codAz, dbCon)
    End Sub
    'Modifica
    Private Sub buttonModifica_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) Handles buttonModifica.Click
        dgvRevisioni.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        enableControl(True, False)
        txtDescrizione.Focus()
        ' isNew False makes Salva update the revision in codRev instead of inserting a new one.
        isNew = False
    End Sub
    'Annulla
    Private Sub buttonAnnulla_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles buttonAnnulla.Click
        dgvRevisioni.Enabled = True
        ' Reloading codRev discards unsaved edits and, after Nuovo, shows the revision that was
        ' current before.
        Me.loadRevisione(codRev)
        buttonNuovo.Enabled = True
        If dgvRevisioni.RowCount > 0 Then
            buttonModifica.Enabled = True
            buttonElimina.Enabled = True
        End If
        buttonSalva.Enabled = False
        buttonAnnulla.Enabled = False
        enableControl(False, True)
    End Sub
    'Elimina
    Private Sub buttonElimina_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles buttonElimina.Click

        ' On success the grid reload resets codRev to the first remaining row and sets
        ' Modifica/Elimina by whether rows remain; on failure the form is left as it was.
        If Revisione.EliminaRevisione(codRev, dbCon) Then
            dgvRevisioni.Enabled = True
            Call clearRevisione()
            Call loadRevisioni()
            buttonNuovo.Enabled = True
            buttonSalva.Enabled = False
            buttonAnnulla.Enabled = False
            enableControl(False, True)
        End If

    End Sub
    'Salva
    Private Sub buttonSalva_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles buttonSalva.Click

        'creo la data se vuota
        If txtData.Value = New Date Then
            ' A date still at the empty marker set by clearRevisione becomes today's date before
            ' the record is built.
            txtData.Value = Today
        End If

        Dim rev As New Tormeza.Revisione
        'creo la revisione da salvare
        With rev
            .CodiceModulo = codMod
            .CodiceAzienda = codAz
            .Numero = txtNumero.Text
            .Descrizione = txtDescrizione.Text
            .Data = txtData.Value
        End With

        If isNew Then

            ' The returned value is the new revision's code; a value of 0 or less counts as
            ' failure and the form stays in edit mode.
            Dim codRevLocal As Integer = Tormeza.Revisione.InserisciRevisione(rev, dbCon)
            If codRevLocal > 0 Then
                dgvRevisioni.Enabled = True
                'carico i dati
                Call loadRevisioni()
                Dim trovato As Boolean = False
                Dim x As Integer = 0
                'seleziono l'ultima revisione inserita
                While Not trovato And x < dgvRevisioni.RowCount
                    If Not dgvRevisioni.Rows(x).Cells("RevCod").Value = codRevLocal Then
                        x += 1
                    Else
                        trovato = True
                    End If
                End While
                dgvRevisioni.Rows(x).Cells("RevNum").Selected = True
                ' loadRevisioni moved codRev to the first row, so it is set back to the inserted
                ' revision.
                codRev = codRevLocal
                'carico nuovamente i dati
                Call loadRevisione(codRevLocal)
                buttonAnnulla.Enabled = False
                buttonSalva.Enabled = False
                buttonModifica.Enabled = True
                buttonNuovo.Enabled = True
                buttonElimina.Enabled = True
                enableControl(False, True)
            End If

        Else

            Dim result As Integer
            ' Only updates ask for confirmation; answering No leaves the form in edit mode.
            result = MsgBox("Salvare le modifiche apportate alla Revisione?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Richiesta Conferma")

            If result = vbYes Then

                rev.Codice = codRev

                If Revisione.ModificaRevisione(rev, dbCon) Then
                    dgvRevisioni.Enabled = True
                    'mi ricordo la riga selezionata
                    alreadySelected = True
                    Dim codRevLocal As String = codRev
                    'carico i dati
                    Call loadRevisioni()
                    Dim x As Integer = 0
                    ' The bound RowCount - 1 stops the scan on the last row if the code is not
                    ' found. For example, with 3 rows x is at most 2, so the index below stays in
                    ' range.
                    While x < dgvRevisioni.RowCount - 1 AndAlso Not dgvRevisioni.Item(0, x).Value = codRevLocal
                        x += 1
                    End While
                    selectedRow = x
                    dgvRevisioni.Rows(selectedRow).Cells("RevNum").Selected = True
                    ' Restores the edited revision, because loadRevisioni set codRev to the first
                    ' row.
                    codRev = codRevLocal
                    Call loadRevisione(codRev)
                    alreadySelected = False

                    buttonAnnulla.Enabled = False
                    buttonSalva.Enabled = False
                    buttonModifica.Enabled = True
                    buttonNuovo.Enabled = True
                    buttonElimina.Enabled = True
                    enableControl(False, False)

                End If

            End If

        End If

    End Sub
#End Region

    Private Sub dgvRevisioni_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRevisioni.Resize
        ' Recomputes the column layout against the original designer width whenever the grid
        ' changes size.
        GridViewResizer.Resize(dgvRevisioni, dgvRevisioniWidth)
    End Sub
End Class

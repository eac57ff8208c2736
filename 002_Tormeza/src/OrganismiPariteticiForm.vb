' Manages the records of the OrganismiParitetici table in a Windows Forms screen. A grid lists
' every row, and the text boxes show the selected record. The form switches between two states. In
' browse state the grid and the Nuovo, Modifica, Elimina and Cerca buttons are active and the text
' boxes are locked. In edit state the grid is locked and only Salva and Annulla act. The handlers
' share codOrgPar as the current record. isNew, set by Nuovo or Modifica, tells Salva whether to
' insert or update. The OrganismoParitetico shared methods do the reading and writing.
Imports System.Data.OleDb

Public Class OrganismiPariteticiForm

    Private dbCon As OleDbConnection
    Private opz As Opzioni

    ''' <summary>
    ''' Code of the record that Annulla reloads, Elimina deletes, Salva updates and the Sorted
    ''' handler reselects.
    ''' </summary>
    Private codOrgPar As Integer

    ''' <summary>
    ''' While true, a cell click still shows the clicked record but leaves codOrgPar and selectedRow
    ''' unchanged. Salva sets it only around the reload after an update.
    ''' </summary>
    Private alreadySelected As Boolean
    Private selectedRow As Integer

    ''' <summary>
    ''' Set to True by Nuovo and to False by Modifica. Salva reads it to choose between insert and
    ''' update.
    ''' </summary>
    Private isNew As Boolean

    Private idSem As Integer

    ''' <summary>
    ''' Design-time width of the grid, passed to GridViewResizer on every load and resize.
    ''' </summary>
    Private dgvOrganismiWidth As Integer = 0

    ''' <summary>
    ''' Exposes PanelloPrincipale so another container can host this form's content.
    ''' </summary>
    Public ReadOnly Property Panel() As Panel
        Get
            Return PanelloPrincipale
        End Get
    End Property

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)

        Me.opz = opz
        Me.dbCon = dbCon

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Must run after InitializeComponent, because the grid does not exist before it.
        dgvOrganismiWidth = dgvOrganismi.Size.Width

        'Carica gli organismi esistenti
        loadOrganismi()
    End Sub

    ''' <summary>
    ''' Refills the grid from the whole table and makes the first row the current record. After any
    ''' reload codOrgPar points to row 0 unless the caller selects another row again, as Salva and
    ''' Cerca do.
    ''' </summary>
    Private Sub loadOrganismi()
        'carica la lista degli organismi
        Dim ds As New DataSet()
        Dim da As New OleDbDataAdapter("SELECT * FROM OrganismiParitetici", dbCon)
        da.Fill(ds)

        dgvOrganismi.DataSource = ds.Tables(0)

        ds.Dispose()
        da.Dispose()

        ' These column names must match the table's field names, because SELECT * binds them
        ' directly.
        dgvOrganismi.Columns("OrgParCod").Visible = False
        dgvOrganismi.Columns("OrgParDescr").Width = 233
        dgvOrganismi.Columns("OrgParDescr").HeaderText = "Descrizione"
        dgvOrganismi.Columns("OrgParInd").Width = 200
        dgvOrganismi.Columns("OrgParInd").HeaderText = "Indirizzo"
        dgvOrganismi.Columns("OrgParCittà").Width = 200
        dgvOrganismi.Columns("OrgParCittà").HeaderText = "Città"

        ' With an empty table codOrgPar keeps its previous value and the text boxes keep their old
        ' content.
        If dgvOrganismi.RowCount > 0 Then
            codOrgPar = CInt(dgvOrganismi.Rows(0).Cells("OrgParCod").Value)
            loadOrganismo(codOrgPar)
        End If

        ' Elimina and Modifica need an existing row to act on.
        If dgvOrganismi.RowCount = 0 Then
            buttonElimina.Enabled = False
            buttonModifica.Enabled = False
        Else
            buttonElimina.Enabled = True
            buttonModifica.Enabled = True
        End If

        GridViewResizer.Resize(dgvOrganismi, dgvOrganismiWidth)

    End Sub

    ''' <summary>
    ''' Clears the boxes first, so nothing from the previous record remains if a field comes back
    ''' empty.
    ''' </summary>
    Private Sub loadOrganismo(ByVal corOrgPar As Integer)
        clearOrganismo()

        ' Carico i dati dell'organismo
        Dim g As OrganismoParitetico = OrganismoParitetico.DettaglioOrganismoParitetico(corOrgPar, dbCon)

        With g
            txtDescrizione.Text = .Descrizione
            txtIndirizzo.Text = .Indirizzo
            txtCittà.Text = .Città
        End With
    End Sub

    Private Sub clearOrganismo()
        txtDescrizione.Text = ""
        txtIndirizzo.Text = ""
        txtCittà.Text = ""
    End Sub

    Private Sub enableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        txtDescrizione.Enabled = enable
        txtIndirizzo.Enabled = enable
        txtCittà.Enabled = enable
    End Sub

    ''' <summary>
    ''' RowIndex is -1 for a header click, so only data rows are handled. The code is read from the
    ''' first grid column.
    ''' </summary>
    Private Sub dgvOrganismi_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvOrganismi.CellMouseClick
        If e.RowIndex >= 0 Then
            Dim id As Integer = dgvOrganismi.Item(0, e.RowIndex).Value
            If Not alreadySelected Then
                codOrgPar = id
                selectedRow = e.RowIndex
            End If
            loadOrganismo(id)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a data row enters edit mode exactly as the Modifica button does.
    ''' </summary>
    Private Sub dgvOrganismi_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvOrganismi.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            buttonModifica_Click(buttonModifica, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Sorting changes the row order. This scans from row 0 for the row whose first cell holds
    ''' codOrgPar and selects it, so the highlight follows the current record.
    ''' </summary>
    Private Sub dgvOrganismi_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOrganismi.Sorted
        If dgvOrganismi.RowCount > 0 Then

            Dim found As Boolean = False
            Dim count As Integer = 0

            While Not found
                If dgvOrganismi.Rows(count).Cells(0).Value = codOrgPar Then
                    found = True
                Else
                    count = count + 1
                End If
            End While

            dgvOrganismi.Rows(count).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Starts insert mode with empty boxes. Elimina is also disabled so no delete can happen
    ''' mid-insert.
    ''' </summary>
    Private Sub buttonNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonNuovo.Click
        dgvOrganismi.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        buttonCerca.Enabled = False
        buttonElimina.Enabled = False

        enableControl(True, True)
        clearOrganismo()
        txtDescrizione.Focus()

        isNew = True
    End Sub

    ''' <summary>
    ''' Edit mode keeps the current values in the boxes. Elimina's state is left as it was.
    ''' </summary>
    Private Sub buttonModifica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonModifica.Click
        dgvOrganismi.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        buttonCerca.Enabled = False

        enableControl(True, False)
        txtDescrizione.Focus()

        isNew = False
    End Sub

    ''' <summary>
    ''' Discards edits by reloading codOrgPar from the database. Modifica and Elimina return only if
    ''' the grid has rows.
    ''' </summary>
    Private Sub buttonAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonAnnulla.Click
        dgvOrganismi.Enabled = True
        loadOrganismo(codOrgPar)
        buttonNuovo.Enabled = True
        If dgvOrganismi.RowCount > 0 Then
            buttonModifica.Enabled = True
            buttonElimina.Enabled = True
        End If
        buttonSalva.Enabled = False
        buttonAnnulla.Enabled = False
        buttonCerca.Enabled = True

        enableControl(False, True)
    End Sub

    ''' <summary>
    ''' Deletes codOrgPar with no confirmation. On success the reload makes the first row current.
    ''' On failure the form stays as it is.
    ''' </summary>
    Private Sub buttonElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonElimina.Click
        If OrganismoParitetico.EliminaOrganismoParitetico(codOrgPar, dbCon) Then
            dgvOrganismi.Enabled = True
            clearOrganismo()
            loadOrganismi()
            buttonNuovo.Enabled = True
            buttonSalva.Enabled = False
            buttonAnnulla.Enabled = False
            buttonCerca.Enabled = True

            enableControl(False, True)
        End If
    End Sub

    ''' <summary>
    ''' Builds the record from the text boxes. Codice is set only on the update path.
    ''' </summary>
    Private Sub buttonSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonSalva.Click

        Dim g As New OrganismoParitetico
        With g
            .Descrizione = txtDescrizione.Text
            .Indirizzo = txtIndirizzo.Text
            .Città = txtCittà.Text
        End With

        If isNew Then
            Dim nuovoCodice As Integer = OrganismoParitetico.InserisciOrganismoParitetico(g, dbCon)
            ' Only a positive new code counts as success. Otherwise the form stays in insert mode.
            If nuovoCodice > 0 Then
                dgvOrganismi.Enabled = True
                loadOrganismi()
                'seleziona l'organismo appena inserito
                Dim flag As Boolean = False
                Dim i As Integer = 0
                ' Linear search for the new code. For example, with code 7 in row 3, i goes from 0
                ' to 3 before flag is set.
                While Not flag And i < dgvOrganismi.RowCount
                    If Not dgvOrganismi.Rows(i).Cells("OrgParCod").Value = nuovoCodice Then
                        i += 1
                    Else
                        flag = True
                    End If
                End While
                ' The description cell is selected because the code column is hidden.
                dgvOrganismi.Rows(i).Cells("OrgParDescr").Selected = True
                ' Needed because loadOrganismi reset codOrgPar to the first row's code.
                codOrgPar = nuovoCodice
                loadOrganismo(nuovoCodice)
                buttonAnnulla.Enabled = False
                buttonSalva.Enabled = False
                buttonModifica.Enabled = True
                buttonNuovo.Enabled = True
                buttonCerca.Enabled = True
                buttonElimina.Enabled = True

                enableControl(False, True)
            End If
        Else
            ' Updates require confirmation. Answering No leaves the form in edit mode with the
            ' edits kept.
            Dim conf As Integer = MsgBox("Salvare le modifiche apportate all'Organismo Paritetico?", vbYesNo + vbQuestion, "Richiesta Conferma")
            If conf = vbYes Then
                g.Codice = codOrgPar

                If OrganismoParitetico.ModificaOrganismoParitetico(g, dbCon) Then
                    dgvOrganismi.Enabled = True

                    alreadySelected = True

                    loadOrganismi()
                    'riseleziona l'organismo modificato
                    selectedRow = RigaConValore(dgvOrganismi, "OrgParCod", g.Codice)
                    ' Column 1 is selected because column 0, the code, is hidden.
                    dgvOrganismi(1, selectedRow).Selected = True
                    Dim value As String = dgvOrganismi.Item(0, selectedRow).Value
                    ' Restores codOrgPar, which loadOrganismi had overwritten with the first row's
                    ' code.
                    codOrgPar = CInt(value)
                    loadOrganismo(codOrgPar)

                    alreadySelected = False

                    buttonAnnulla.Enabled = False
                    buttonSalva.Enabled = False
                    buttonModifica.Enabled = True
                    buttonNuovo.Enabled = True
                    buttonCerca.Enabled = True
                    buttonElimina.Enabled = True

                    enableControl(False, False)
                End If
            End If
        End If
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        'Apre la form di ricerca organismo e poi visualizza l'organismo trovato
        Dim cod As Integer

        Dim formRic As New OrganismiPariteticiRicercaForm(opz, dbCon)
        formRic.Icon = Me.Icon
        ' The dialog is modal, so the chosen code is read only after it closes. A value of 0 or
        ' less means nothing was chosen.
        formRic.ShowDialog()

        cod = formRic.CodiceOrganismoPariteticoSelezionato
        formRic.Dispose()
        If cod > 0 Then
            codOrgPar = cod
            'Prova a selezionare l'organismo trovato
            Dim count As Integer
            Dim found As Boolean = False
            count = 0

            ' Scans the grid for the found code, selecting its description cell and recording the
            ' row in selectedRow.
            While Not found
                If dgvOrganismi.Rows(count).Cells("OrgParCod").Value = codOrgPar Then
                    dgvOrganismi.Rows(count).Cells("OrgParDescr").Selected = True
                    selectedRow = count
                    found = True
                Else
                    count = count + 1
                End If
            End While

            loadOrganismo(codOrgPar)
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the column layout from the original width every time the grid changes size.
    ''' </summary>
    Private Sub dgvOrganismi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOrganismi.Resize
        GridViewResizer.Resize(dgvOrganismi, dgvOrganismiWidth)
    End Sub


End Class

' Runs a form for managing a company's job roles (mansioni), which are sorted into groups and
' stored in an OleDb database. The constructor loads the group list once and builds a group combo
' and a group tree from it, then fills the grid. Choosing a tree node reloads the grid through
' LoadMansioni, and entering a row shows its detail through LoadMansione. The Nuovo and Modifica
' buttons lock the grid and tree to enter edit mode. Salva, Annulla, Elimina, Importa and Copia
' write through the shared Mansione methods, then restore browsing and reselect the affected row.
' The current role id codMans, the isNew flag and alreadySelected link these handlers.
Imports System.Data.OleDb

Public Class MansioniForm

#Region "Variables"
    ''' <summary>
    ''' When False, LoadMansioni never reads the tree selection, so the grid lists every role of the
    ''' company whatever node is chosen.
    ''' </summary>
    Private groupBefore As Boolean = False ' Variabile che indica se il programma chiamante prevede già i gruppi definiti all'utente

    ''' <summary>
    ''' Company code used in the grid query and stamped on every inserted role; -1 until the
    ''' constructor or CodiceAzienda sets it.
    ''' </summary>
    Private codAz As Integer = -1
    Private opz As Opzioni

#End Region

#Region "Properties"
    Public ReadOnly Property PannelloPrincipale() As Panel
        Get
            Return PanelPrincipale
        End Get
    End Property
    ''' <summary>
    ''' Setting this does not reload the grid; the new code only takes effect at the next
    ''' LoadMansioni.
    ''' </summary>
    Public WriteOnly Property CodiceAzienda() As Integer
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property
#End Region

#Region "Type Declarations"
    Private dbCon As OleDbConnection
    ''' <summary>
    ''' Id of the role whose detail is on screen; Annulla, Elimina, Copia and the update in Salva
    ''' all act on it, and it is -1 when the grid is empty.
    ''' </summary>
    Private codMans As Integer = -1
    ''' <summary>
    ''' Filled once in the constructor; both the combo and the tree are built from it, so they do
    ''' not change while the form is open.
    ''' </summary>
    Private listaGruppiMansioni As List(Of GruppoMansione) = Nothing

    ''' <summary>
    ''' Node that was highlighted when the tree last lost focus; AfterSelect restores its normal
    ''' colour.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing

    ''' <summary>
    ''' Kept True while Salva reloads the grid after an edit, so RowEnter events raised by the
    ''' reload do not overwrite codMans and selectedRow.
    ''' </summary>
    Private alreadySelected As Boolean
    Private selectedRow As Integer
    Private isNew As Boolean


    ''' <summary>
    ''' Grid width captured right after InitializeComponent and passed to GridViewResizer as the
    ''' reference width on every resize.
    ''' </summary>
    Private dgvMansioniWidth As Integer = -1

#End Region

#Region "Methods"

    ''' <summary>
    ''' Order matters: the group list must exist before CreateCombo and CreateTree, and a tree node
    ''' must be selected before LoadMansioni reads SelectedNode.Name.
    ''' </summary>
    Public Sub New(ByVal groupBefore As Boolean, ByRef codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)

        Me.groupBefore = groupBefore
        Me.opz = opz
        Me.codAz = codAz
        Me.dbCon = dbCon

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        ' Riempe la lista dei gruppi
        listaGruppiMansioni = GruppoMansione.ListaGruppiMansioni(Me.dbCon)

        ' memorizzo le dimensioni iniziali del datagridview
        dgvMansioniWidth = dgvMansioni.Size.Width

        'Creo il combo con i gruppi
        CreateCombo()
        'Creo la treeview con i gruppi
        CreateTree()
        ' The designer's root node stands for all groups; LoadMansioni adds a group filter only
        ' when the selected node's Name converts to a number above 0.
        Dim mynode As TreeNode = TreeViewGruppi.Nodes(0)
        TreeViewGruppi.SelectedNode = mynode
        mynode.BackColor = Color.LightBlue

        'Carico le mansioni
        LoadMansioni()
    End Sub

    ''' <summary>
    ''' Item 0 is blank, followed by each group with a non-empty description in list order. Salva
    ''' stores SelectedIndex directly as the group code, so it relies on positions matching codes:
    ''' with groups 1, 2 and 3, picking the second group (index 2) saves group code 2.
    ''' </summary>
    Private Sub CreateCombo()
        cmbMansioneGruppo.Items.Clear()
        cmbMansioneGruppo.Items.Add("")
        For i = 0 To listaGruppiMansioni.Count - 1
            If (listaGruppiMansioni.Item(i).Descrizione.Length > 0) Then
                cmbMansioneGruppo.Items.Add(listaGruppiMansioni.Item(i).Descrizione)
            End If
        Next

        cmbMansioneGruppo.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Each child node is keyed by the group's Codice as text, which lets Salva and Copia find a
    ''' group's node with Nodes(index). Groups with an empty description get no node.
    ''' </summary>
    Private Sub CreateTree()
        Dim n As TreeNode = Me.TreeViewGruppi.Nodes(0)
        n.Expand()
        For i = 0 To listaGruppiMansioni.Count - 1
            If (listaGruppiMansioni.Item(i).Descrizione.Length > 0) Then
                n.Nodes.Add(CStr(listaGruppiMansioni.Item(i).Codice), listaGruppiMansioni.Item(i).Descrizione)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the company, filtered to the selected group when groupBefore is set.
    ''' It then shows the first row's detail and enables Elimina and Modifica only when rows exist.
    ''' </summary>
    Sub LoadMansioni()

        ClearMansione()

        Dim codGruppo As Integer = -1
        If (groupBefore) Then
            ' Child node names are group codes, so the root's Name must also convert with CInt or
            ' this line throws.
            codGruppo = CInt(Me.TreeViewGruppi.SelectedNode.Name)
        End If

        Dim query As String = "SELECT MansId, MansNome, MansDes, GruMansDes " & _
                                "FROM Mansioni, Gruppi_Mansioni " & _
                                "WHERE MansCodGru = GruMansCod AND MansAzieCod = " & codAz
        If (codGruppo > 0) Then
            query += " AND MansCodGru = " & codGruppo
        End If
        query += " ORDER BY MansDes"

        Dim ds As New DataSet
        Dim da As New System.Data.OleDb.OleDbDataAdapter(query, dbCon)
        da.Fill(ds)
        Dim dt As DataTable = ds.Tables(0)

        ds.Dispose()
        da.Dispose()

        For Each row As DataRow In dt.Rows
            'elimino eventuali \n o \r
            If (row.Item("MansDes") IsNot DBNull.Value) Then
                ' Puts multi-line descriptions on one grid line; only the in-memory table is
                ' changed, and nothing is written back.
                row.Item("MansDes") = CStr(row.Item("MansDes")).Replace(Environment.NewLine, " ")
            End If
        Next

        'carico il numero di righe nella griglia
        dgvMansioni.DataSource = dt

        dgvMansioni.Columns("MansId").Visible = False
        dgvMansioni.Columns("MansNome").Width = 335
        dgvMansioni.Columns("MansNome").HeaderText = "Mansione/Postazione"
        dgvMansioni.Columns("MansDes").Width = 150
        dgvMansioni.Columns("MansDes").HeaderText = "Descrizione"
        dgvMansioni.Columns("GruMansDes").Width = 150
        dgvMansioni.Columns("GruMansDes").HeaderText = "Gruppo"

        ' On an empty grid codMans becomes -1 and LoadMansione is skipped, so the detail fields
        ' stay as ClearMansione left them.
        If (dgvMansioni.RowCount > 0) Then
            codMans = dgvMansioni.Rows(0).Cells("MansId").Value
            LoadMansione(codMans)
        Else
            codMans = -1
        End If

        If dgvMansioni.RowCount = 0 Then
            Me.ButtonMansioneElimina.Enabled = False
            Me.ButtonMansioneModifica.Enabled = False
        Else
            Me.ButtonMansioneElimina.Enabled = True
            Me.ButtonMansioneModifica.Enabled = True
        End If

        ' Rescales the columns against the width captured in the constructor.
        Utility.GridViewResizer.Resize(dgvMansioni, dgvMansioniWidth)
    End Sub

    ''' <summary>
    ''' Clears the fields and, for an id above 0, fills name, description and group from the stored
    ''' role; for 0 or less the fields stay blank.
    ''' </summary>
    Private Sub LoadMansione(ByVal codMans As Integer)


        ClearMansione()

        If (codMans > 0) Then
            Dim dettaglio As Mansione = Mansione.DettaglioMansione(codMans, dbCon)

            With dettaglio

                txtMansioneNome.Text = .Nome
                txtMansioneDescrizione.Text = .Descrizione
                If (listaGruppiMansioni.Count > 0) Then
                    If (.CodiceGruppo > 0) Then
                        ' Sets the combo to the Codice of the list entry at position CodiceGruppo
                        ' - 1; with codes 1..n stored in order, group 2 reads list(1).Codice = 2
                        ' and selects combo item 2.
                        cmbMansioneGruppo.SelectedIndex = listaGruppiMansioni(.CodiceGruppo - 1).Codice
                    Else
                        cmbMansioneGruppo.SelectedIndex = 0
                    End If
                End If

            End With

        End If
    End Sub

    Private Sub ClearMansione()

        txtMansioneNome.Text = ""
        txtMansioneDescrizione.Text = ""
        ' Index -1 leaves the combo with no item at all, unlike the blank item 0 that CreateCombo
        ' selects.
        cmbMansioneGruppo.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' Only the first argument is read; the inserimento flag has no effect here.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)

        txtMansioneNome.Enabled = enable
        txtMansioneDescrizione.Enabled = enable
        cmbMansioneGruppo.Enabled = enable

    End Sub

#End Region

#Region "Events"

    Private Sub MansioniForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        cmbMansioneGruppo.Refresh()
    End Sub

    Private Sub cmbMansioneGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMansioneGruppo.SelectedIndexChanged
        If (Me.cmbMansioneGruppo.Text.Length > 0) Then
            ' Shows the full group name on hover; choosing the blank item keeps the previous
            ' tooltip.
            ToolTip1.SetToolTip(Me.cmbMansioneGruppo, Me.cmbMansioneGruppo.Text)
        End If
    End Sub

    Private Sub dgvMansioni_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMansioni.Resize
        Utility.GridViewResizer.Resize(dgvMansioni, dgvMansioniWidth)
    End Sub

    Private Sub dgvMansioni_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMansioni.RowEnter

        ' RowIndex is -1 for header cells, which are ignored.
        If (e.RowIndex >= 0) Then

            Dim codiceMansione As Integer = dgvMansioni.Rows(e.RowIndex).Cells("MansId").Value

            ' Detail is always reloaded for the entered row, but the remembered id and row change
            ' only outside a Salva reload.
            If (Not alreadySelected) Then
                Me.codMans = codiceMansione
                Me.selectedRow = e.RowIndex
            End If

            LoadMansione(codiceMansione)
        End If

    End Sub

    'Doppio click sulla riga della griglia
    Private Sub dgvMansioni_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMansioni.CellMouseDoubleClick
        ' Double-clicking a data row enters edit mode exactly as the Modifica button does.
        If ((e.RowIndex >= 0)) Then
            buttonMansioneModifica_Click(Me.ButtonMansioneModifica, New System.EventArgs)
        End If
    End Sub


    ''' <summary>
    ''' Keeps the selection visible after focus leaves the tree by painting it, and remembers that
    ''' node so AfterSelect can reset it later.
    ''' </summary>
    Private Sub TreeViewGruppi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewGruppi.Validating
        Me.TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = Me.TreeViewGruppi.SelectedNode
    End Sub

    ''' <summary>
    ''' Resets the highlight on the two levels under the root, on the remembered node and on the
    ''' root (unless the root itself is selected), then reloads the grid for the new group.
    ''' </summary>
    Private Sub TreeViewGruppi_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewGruppi.AfterSelect
        'resetto il backcolor dei nodi della treeview
        For Each nodo As TreeNode In Me.TreeViewGruppi.Nodes.Item(0).Nodes
            nodo.BackColor = Me.TreeViewGruppi.BackColor
            For Each nodo2 As TreeNode In nodo.Nodes
                nodo2.BackColor = Me.TreeViewGruppi.BackColor
            Next
        Next

        If (previousSeletedNode IsNot Nothing) Then
            previousSeletedNode.BackColor = Me.TreeViewGruppi.BackColor
        End If
        If (Me.TreeViewGruppi.SelectedNode IsNot Me.TreeViewGruppi.Nodes(0)) Then
            Me.TreeViewGruppi.Nodes(0).BackColor = Me.TreeViewGruppi.BackColor
        End If
        LoadMansioni()

    End Sub

    Private Sub ButtonMansioneNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMansioneNuovo.Click
        ' Entering insert mode locks navigation so codMans cannot change before Salva or Annulla.
        dgvMansioni.Enabled = False
        Me.TreeViewGruppi.Enabled = False
        Me.ButtonMansioneNuovo.Enabled = False
        Me.ButtonMansioneModifica.Enabled = False
        Me.ButtonMansioneSalva.Enabled = True
        Me.ButtonMansioneAnnulla.Enabled = True
        Me.ButtonMansioneElimina.Enabled = False

        EnableControl(True, True)
        ClearMansione()
        txtMansioneNome.Focus()

        ' Tells Salva to insert rather than update.
        isNew = True

        Dim codiceGruppo As Integer = CInt(Me.TreeViewGruppi.SelectedNode.Name)

        ' Uses the selected node's group code as the combo position, relying on positions matching
        ' codes.
        cmbMansioneGruppo.SelectedIndex = codiceGruppo

    End Sub

    Private Sub buttonMansioneModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMansioneModifica.Click
        dgvMansioni.Enabled = False
        Me.TreeViewGruppi.Enabled = False
        Me.ButtonMansioneNuovo.Enabled = False
        Me.ButtonMansioneModifica.Enabled = False
        Me.ButtonMansioneSalva.Enabled = True
        Me.ButtonMansioneAnnulla.Enabled = True

        EnableControl(True, False)
        txtMansioneNome.Focus()
        isNew = False

    End Sub


    ''' <summary>
    ''' Discards edits by reloading codMans from the database; Modifica and Elimina come back only
    ''' if the grid has rows.
    ''' </summary>
    Private Sub ButtonMansioneAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMansioneAnnulla.Click
        dgvMansioni.Enabled = True
        Me.TreeViewGruppi.Enabled = True
        LoadMansione(codMans)
        Me.ButtonMansioneNuovo.Enabled = True
        If (dgvMansioni.RowCount > 0) Then
            Me.ButtonMansioneModifica.Enabled = True
            Me.ButtonMansioneElimina.Enabled = True
        End If
        Me.ButtonMansioneSalva.Enabled = False
        Me.ButtonMansioneAnnulla.Enabled = False
        EnableControl(False, True)
        Me.ButtonMansioneNuovo.Focus()
    End Sub

    Private Sub buttonMansioneElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMansioneElimina.Click

        ' Deletes codMans without asking for confirmation; on failure the form is left untouched,
        ' and on success the reload selects the first row.
        If Mansione.EliminaMansione(codMans, dbCon) Then
            dgvMansioni.Enabled = True
            ClearMansione()

            LoadMansioni()

            Me.ButtonMansioneNuovo.Enabled = True
            Me.ButtonMansioneSalva.Enabled = False
            Me.ButtonMansioneAnnulla.Enabled = False
            EnableControl(False, True)

            TreeViewGruppi.Enabled = True
        End If
    End Sub

    Private Sub ButtonMansioneSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMansioneSalva.Click

        Dim codGruppoSelectedIndex As Integer

        ' A name is required; the form stays in edit mode so the user can correct it.
        If Not (txtMansioneNome.Text.Length > 0) Then
            MsgBox("Inserisci la mansione/postazione!", MsgBoxStyle.Exclamation)
            txtMansioneNome.Focus()
            Exit Sub
        End If

        Dim mansioneCorrente As New Mansione

        With mansioneCorrente
            .CodiceAzienda = codAz
            .Nome = txtMansioneNome.Text
            .Descrizione = txtMansioneDescrizione.Text
            ' Index 0 is the blank item, so a group is copied only when a real item is chosen.
            If (cmbMansioneGruppo.SelectedIndex > 0) Then
                .CodiceGruppo = cmbMansioneGruppo.SelectedIndex
            End If
        End With

        ' If CodiceGruppo is still -1 after the combo step, group 3 is used.
        If (mansioneCorrente.CodiceGruppo = -1) Then
            mansioneCorrente.CodiceGruppo = 3
        End If

        If (isNew) Then


            ' The returned id above 0 counts as success and is the MansId searched for in the
            ' reloaded grid.
            Dim codMansione As Integer = Mansione.InserisciMansione(mansioneCorrente, dbCon)

            If (codMansione > 0) Then


                codGruppoSelectedIndex = mansioneCorrente.CodiceGruppo
                Dim index As String = CStr(codGruppoSelectedIndex)
                ' Switches the tree to the new role's group by node key so the new row is in the
                ' reloaded grid.
                TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(index)
                dgvMansioni.Enabled = True
                LoadMansioni()
                'seleziono la riga inserita
                Dim trovata As Boolean = False
                Dim indtmp As Integer = 0
                ' Linear scan stopping at the first row whose MansId matches; indtmp ends as that
                ' row's index.
                While ((Not trovata) And (indtmp < dgvMansioni.RowCount))
                    If (Not (dgvMansioni.Rows(indtmp).Cells("MansId").Value = codMansione)) Then
                        indtmp += 1
                    Else
                        trovata = True
                    End If
                End While

                dgvMansioni.Rows(indtmp).Cells("MansDes").Selected = True
                codMans = codMansione

                LoadMansione(codMansione)
                Me.ButtonMansioneAnnulla.Enabled = False
                Me.ButtonMansioneSalva.Enabled = False
                Me.ButtonMansioneModifica.Enabled = True
                Me.ButtonMansioneNuovo.Enabled = True
                EnableControl(False, True)

                TreeViewGruppi.Enabled = True

            End If
        Else
            'conferma modifica
            Dim bConf As Integer = MsgBox("Salvare le modifiche apportate alla mansione?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If (bConf = vbYes) Then
                mansioneCorrente.Codice = codMans
                If Mansione.ModificaMansione(mansioneCorrente, dbCon) Then
                    ' Blocks RowEnter from changing codMans while the grid is rebound; codMans is
                    ' set explicitly below and the flag cleared afterwards.
                    alreadySelected = True
                    dgvMansioni.Enabled = True
                    codGruppoSelectedIndex = mansioneCorrente.CodiceGruppo

                    Dim index As String = CStr(codGruppoSelectedIndex)
                    TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(index)
                    LoadMansioni()
                    'seleziono la riga inserita
                    Dim trovata As Boolean = False
                    Dim indtmp As Integer = 0
                    While ((Not trovata) And (indtmp < dgvMansioni.RowCount))
                        If (Not (dgvMansioni.Rows(indtmp).Cells("MansId").Value = mansioneCorrente.Codice)) Then
                            indtmp += 1
                        Else
                            trovata = True
                        End If
                    End While

                    dgvMansioni.Rows(indtmp).Cells("MansDes").Selected = True
                    codMans = mansioneCorrente.Codice
                    LoadMansione(codMans)
                    alreadySelected = False

                    Me.ButtonMansioneAnnulla.Enabled = False
                    Me.ButtonMansioneSalva.Enabled = False
                    Me.ButtonMansioneModifica.Enabled = True
                    Me.ButtonMansioneNuovo.Enabled = True
                    EnableControl(False, False)

                    TreeViewGruppi.Enabled = True

                End If
            End If


        End If
    End Sub

    Private Sub ButtonImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImporta.Click
        ' Opens the search dialog in mode "M"; its selection is read after it closes and before it
        ' is disposed.
        Dim myForm As New SostanzeAttrezziMansioniRicercaForm("M", opz, dbCon)
        myForm.ShowDialog()
        Dim CodSostMans As Integer = myForm.CodiceSostanzaAttrezzoSelezionato
        myForm.Dispose()
        ' Zero or less means nothing was chosen, so no role is created.
        If (CodSostMans > 0) Then
            Dim mansImportata As Mans = Mans.DettaglioMans(CodSostMans, dbCon)
            Dim dm As New Mansione
            With dm
                .CodiceAzienda = codAz
                ' An imported role always goes to group 1 and this company, with name and
                ' description from the selected record.
                .CodiceGruppo = 1
                .Nome = mansImportata.Nome
                .Descrizione = mansImportata.Descrizione
            End With
            'inserisco
            Dim codMansione As Integer = Mansione.InserisciMansione(dm, dbCon)
            ' Moves the tree to the root so the imported row is listed whatever group was showing.
            TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0)
            TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
            dgvMansioni.Enabled = True
            LoadMansioni()
            'seleziono la riga inserita
            Dim trovata As Boolean = False
            Dim indtmp As Integer = 0
            While ((Not trovata) And (indtmp < dgvMansioni.RowCount))
                If (Not (dgvMansioni.Rows(indtmp).Cells("MansId").Value = codMansione)) Then
                    indtmp += 1
                Else
                    trovata = True
                End If
            End While
            ' Unlike Salva and Copia, the new row is selected only when the scan found it.
            If trovata Then
                dgvMansioni.Rows(indtmp).Cells("MansNome").Selected = True
                codMans = dgvMansioni.Rows(indtmp).Cells("MansId").Value
                LoadMansione(codMans)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Duplicates the current role with a "Copia di " name prefix in the same group, then shows
    ''' that group and selects the copy; the wait cursor applies to the button only.
    ''' </summary>
    Private Sub ButtonMansioneCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMansioneCopia.Click
        ButtonMansioneCopia.Cursor = Cursors.WaitCursor
        Dim m As Mansione = Mansione.DettaglioMansione(codMans, dbCon)
        m.Nome = "Copia di " & m.Nome
        Dim codMansione As Integer = Mansione.InserisciMansione(m, dbCon)
        If (codMansione > 0) Then
            Dim index As String = CStr(m.CodiceGruppo)
            TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(index)
            dgvMansioni.Enabled = True
            LoadMansioni()
            'seleziono la riga inserita
            Dim trovata As Boolean = False
            Dim indtmp As Integer = 0
            While ((Not trovata) And (indtmp < dgvMansioni.RowCount))
                If (Not (dgvMansioni.Rows(indtmp).Cells("MansId").Value = codMansione)) Then
                    indtmp += 1
                Else
                    trovata = True
                End If
            End While
            dgvMansioni.Rows(indtmp).Cells("MansDes").Selected = True
            codMans = codMansione
            LoadMansione(codMansione)
        End If
        ButtonMansioneCopia.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the colours of the root and its direct children, then highlights the selected node so
    ''' the selection stays visible while the tree is disabled or re-enabled.
    ''' </summary>
    Private Sub TreeViewGruppi_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewGruppi.EnabledChanged
        Me.TreeViewGruppi.Nodes.Item(0).BackColor = Me.TreeViewGruppi.BackColor
        For Each nodo As TreeNode In Me.TreeViewGruppi.Nodes.Item(0).Nodes
            nodo.BackColor = Me.TreeViewGruppi.BackColor
        Next
        TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
    End Sub


#End Region
End Class

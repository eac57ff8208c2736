' Windows Forms screen for browsing and maintaining the raw-material records of one company,
' filtered through a tree of groups and subgroups. The constructor loads the group and subgroup
' lists once, builds the group combo and the tree from them, selects the root node and calls
' LoadMateriePrime. LoadMateriePrime queries the database, binds the grid and shows the first row
' through LoadMateriaPrima, which fills the detail fields. Tree selection reloads the grid, and
' entering a row reloads the details. New and Edit lock the grid and tree and unlock the fields;
' Save or Cancel restore them. The handlers share codMat (current record id), isNew and
' alreadySelected, which decide what Save writes and which row stays current.
Imports System.Data.OleDb


Public Class MateriePrimeForm

    'Radice delle propietà
    Public ReadOnly Property PannelloPrincipale() As Panel
        Get
            PannelloPrincipale = PanelPrincipale
        End Get
    End Property

    ''' <summary>
    ''' Only changes codAz. The grid is not reloaded here; the new value takes effect on the next
    ''' LoadMateriePrime and on the next record saved or imported.
    ''' </summary>
    Public WriteOnly Property CodiceAzienda() As Integer
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property

    'Variabili gestione del controllo
    Private groupBefore As Boolean = False
    Private codAz As Integer = -1
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Id of the material shown in the detail fields, or -1 when the grid is empty; Delete, Cancel
    ''' and Copy act on this id.
    ''' </summary>
    Private codMat As Integer = -1
    ''' <summary>
    ''' Both lists are read once in the constructor and are the only source for the combos and the
    ''' tree; they are not refreshed later.
    ''' </summary>
    Dim listaGruppoMateriePrime As List(Of GruppoMateriePrime) = Nothing
    Dim listaSottogruppiMateriePrime As List(Of SottogruppoMateriePrime) = Nothing
    ''' <summary>
    ''' Remembered in TreeViewGruppi_Validating so AfterSelect can clear its highlight colour.
    ''' </summary>
    Dim previousSeletedNode As TreeNode = Nothing
    ''' <summary>
    ''' While True, RowEnter still shows the entered row but leaves codMat unchanged; Save sets it
    ''' around its reload.
    ''' </summary>
    Dim alreadySelected As Boolean
    Private selectedRow As Integer
    ''' <summary>
    ''' Chooses between insert (True, set by New) and update (False, set by Edit) in
    ''' ButtonMaterieSalva_Click.
    ''' </summary>
    Private isNew As Boolean
    ''' <summary>
    ''' Width the grid has right after InitializeComponent; every GridViewResizer.Resize call
    ''' receives it as the reference width.
    ''' </summary>
    Dim dgvMaterieWidth As Integer = -1

    ''' <summary>
    ''' The ByRef arguments are only copied into fields. The order is required: dbCon must be stored
    ''' before the lists are read, and the lists must exist before the combo and tree are built from
    ''' them.
    ''' </summary>
    Public Sub New(ByVal groupBefore As Boolean, ByRef codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection)

        'Inizializza variabili di contesto
        Me.groupBefore = groupBefore
        Me.codAz = codAz
        Me.dbCon = dbCon
        Me.opz = opz

        'Inizializza componenti
        InitializeComponent()

        'Carico liste
        listaGruppoMateriePrime = GruppoMateriePrime.ListaGruppiMateriePrime(Me.dbCon)
        listaSottogruppiMateriePrime = SottogruppoMateriePrime.ListaSottogruppiMateriePrime(Me.dbCon)

        ' Captured before any data is bound, so later resizes scale from the width set in the
        ' designer.
        dgvMaterieWidth = dgvMaterie.Size.Width

        'Costruisco Combo dei gruppi
        CreateCombo()

        'Costruisco treeview gruppi
        CreateTree()

        'Seleziono Nodo tutti e carico dati
        Dim selectedNode As TreeNode = TreeViewGruppi.Nodes(0)
        ' Nodes(0) is the root node created in the designer; LightBlue is the colour the tree
        ' handlers use to mark the selected node.
        TreeViewGruppi.SelectedNode = selectedNode
        selectedNode.BackColor = Color.LightBlue

        'Carico dati
        LoadMateriePrime()

    End Sub

#Region "Funzioni e Subroutine"

    'Crea combo
    Private Sub CreateCombo()

        ' Index 0 is a blank item meaning "no group". ButtonMaterieSalva_Click stores
        ' SelectedIndex directly as the group code, so item k must correspond to group code k.
        cmbMaterieGruppo.Items.Clear()
        cmbMaterieGruppo.Items.Add("")

        For i As Integer = 0 To listaGruppoMateriePrime.Count - 1 Step 1
            If listaGruppoMateriePrime(i).Descrizione.Length > 0 Then
                cmbMaterieGruppo.Items.Add(listaGruppoMateriePrime(i).Descrizione)
            End If
        Next i

        'Seleziono primo elemento
        cmbMaterieGruppo.SelectedIndex = 0

    End Sub

    'Crea combo
    Private Sub CreateComboSottogruppi()

        ' Rebuilt with every subgroup in the list; the items are not filtered by the chosen group.
        ' The selection goes back to the blank item.
        cmbMaterieSottogruppo.Items.Clear()
        cmbMaterieSottogruppo.Items.Add("")

        For i As Integer = 0 To listaSottogruppiMateriePrime.Count - 1 Step 1
            If listaSottogruppiMateriePrime(i).Descrizione.Length > 0 Then
                cmbMaterieSottogruppo.Items.Add(listaSottogruppiMateriePrime(i).Descrizione)
            End If
        Next i

        'Seleziono primo elemento
        cmbMaterieSottogruppo.SelectedIndex = 0

    End Sub

    'Crea tree
    Private Sub CreateTree()

        ' Builds the tree under the designer's root node, which is expanded so the groups are
        ' visible at once.
        Dim myNode As TreeNode = TreeViewGruppi.Nodes(0)
        myNode.Expand()

        Dim id As Integer
        For i As Integer = 0 To listaGruppoMateriePrime.Count - 1 Step 1
            If listaGruppoMateriePrime(i).Descrizione.Length > 0 Then
                ' The group code becomes the node key, which is converted to text, so
                ' Nodes(CStr(code)) finds the node again, as Save and Copy do.
                myNode.Nodes.Add(listaGruppoMateriePrime(i).Codice, listaGruppoMateriePrime(i).Descrizione)
                id = listaGruppoMateriePrime(i).Codice

                For j As Integer = 0 To listaSottogruppiMateriePrime.Count - 1 Step 1
                    ' Every group with a description gets one child for each subgroup, keyed
                    ' "group.subgroup". For group 3 and subgroup 2 the key is "3.2", which
                    ' LoadMateriePrime and New split at the dot.
                    myNode.Nodes(id.ToString).Nodes.Add(CStr(id) + "." + CStr(listaSottogruppiMateriePrime(j).Codice), listaSottogruppiMateriePrime(j).Descrizione)
                Next j
            End If
        Next i

    End Sub

    'Carica dati
    Public Sub LoadMateriePrime()

        'Pulisco dati elemento
        ClearMateriaPrima()

        Dim codGru As Integer = -1
        Dim codSgru As Integer = -1

        If groupBefore = True Then
            Try
                ' A group key such as "3" parses directly. A subgroup key "3.2" makes
                ' Integer.Parse throw, and the Catch splits it into codGru 3 and codSgru 2.
                codGru = Integer.Parse(TreeViewGruppi.SelectedNode.Name.ToString)
            Catch ex As Exception
                Dim arr As String() = TreeViewGruppi.SelectedNode.Name.ToString.Split(".")
                codGru = CInt(arr(0))
                codSgru = CInt(arr(1))
            End Try
        End If

        'Apro il datareader
        Dim myQuery As String = "SELECT MaprId, MaprNome, MaprProd, GruMaprDes, MaprSostId FROM Materie_Prime, Gruppi_Materie_Prime WHERE MaprCodGru = GruMaprCod AND MaprAzieCod = " & codAz
        ' codGru and codSgru stay -1 when groupBefore is False or when the node is a plain group,
        ' so the matching filter is left out.
        If codGru > 0 Then
            myQuery = myQuery & " AND MaprCodGru = " & codGru
        End If
        If codSgru > 0 Then
            myQuery = myQuery & " AND MaprCodSgru = " & codSgru
        End If
        ' Rows are sorted by MaprDes, which is not one of the selected columns.
        myQuery = myQuery & " ORDER BY MaprDes"

        Dim tables As New DataSet
        Dim d As New OleDbDataAdapter(myQuery, dbCon)
        ' OleDbDataAdapter.Fill opens dbCon itself if it is closed and closes it again afterwards.
        d.Fill(tables)

        'collego il datagridview con il datamember di tabella se è definito un membro ripetitore nel database selezionato
        dgvMaterie.DataSource = tables.Tables(0)

        tables.Dispose()
        d.Dispose()

        'Ridimensiono colonne
        dgvMaterie.Columns("MaprId").Visible = False
        dgvMaterie.Columns("MaprNome").Width = 335
        dgvMaterie.Columns("MaprNome").HeaderText = "Materiale/Sostanza"
        dgvMaterie.Columns("MaprProd").Width = 150
        dgvMaterie.Columns("MaprProd").HeaderText = "Produttore"
        dgvMaterie.Columns("GruMaprDes").Width = 150
        dgvMaterie.Columns("GruMaprDes").HeaderText = "Gruppo"
        dgvMaterie.Columns("MaprSostId").Visible = False

        'Carico il primo
        If dgvMaterie.RowCount > 0 Then
            ' The first row becomes current, so after every reload codMat points to the first
            ' material and not to the one shown before.
            codMat = dgvMaterie.Rows(0).Cells("MaprId").Value
            LoadMateriaPrima(codMat)
        Else
            codMat = -1
        End If

        'Disabilito bottoni se necessario
        If dgvMaterie.RowCount = 0 Then
            ButtonMaterieElimina.Enabled = False
            ButtonMaterieModifica.Enabled = False
        Else
            ButtonMaterieElimina.Enabled = True
            ButtonMaterieModifica.Enabled = True
        End If

        'Ridimensiono la GriDView
        GridViewResizer.Resize(dgvMaterie, dgvMaterieWidth)

    End Sub

    'Carica singola materia prima
    Private Sub LoadMateriaPrima(ByVal codMat As Integer)

        ClearMateriaPrima()

        ' The fields are cleared first, so an id of 0 or -1 leaves the detail area blank.
        If codMat > 0 Then

            Dim m As MateriaPrima = MateriaPrima.DettaglioMateriaPrima(codMat, dbCon)
            With m
                txtMaterieNome.Text = .Nome
                txtMaterieDescrizione.Text = .Descrizione
                txtMaterieProduttore.Text = .Produttore
                ' CodiceGruppo 4 reads listaGruppoMateriePrime(3).Codice; with the list held in
                ' code order this gives 4, the index of group 4 in the combo.
                If listaGruppoMateriePrime.Count > 0 Then
                    If .CodiceGruppo > 0 Then
                        ' The group is set before the subgroup because its SelectedIndexChanged
                        ' handler rebuilds the subgroup items and resets their selection.
                        cmbMaterieGruppo.SelectedIndex = listaGruppoMateriePrime(.CodiceGruppo - 1).Codice
                    Else
                        cmbMaterieGruppo.SelectedIndex = 0
                    End If
                End If
                If listaSottogruppiMateriePrime.Count > 0 Then
                    If .CodiceSottogruppo > 0 Then
                        cmbMaterieSottogruppo.SelectedIndex = listaSottogruppiMateriePrime(.CodiceSottogruppo - 1).Codice
                    Else
                        ' With no subgroup the subgroup combo gets no selection (-1), while a
                        ' missing group selects the blank item 0.
                        cmbMaterieSottogruppo.SelectedIndex = -1
                    End If
                End If

                txtMaterieProcUt.Text = .ProceduraUtilizzo
            End With

        End If

    End Sub

    'Pulisci materia prima
    Private Sub ClearMateriaPrima()

        txtMaterieNome.Text = ""
        txtMaterieDescrizione.Text = ""
        txtMaterieProduttore.Text = ""
        ' Setting -1 raises the group handler, which empties the subgroup items as well.
        cmbMaterieGruppo.SelectedIndex = -1
        cmbMaterieSottogruppo.SelectedIndex = -1
        txtMaterieProcUt.Text = ""

    End Sub

    ''' <summary>
    ''' Switches all detail fields together; outside New and Edit they stay disabled, so the panel
    ''' only displays data.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)

        txtMaterieNome.Enabled = enable
        txtMaterieDescrizione.Enabled = enable
        txtMaterieProduttore.Enabled = enable
        cmbMaterieGruppo.Enabled = enable
        cmbMaterieSottogruppo.Enabled = enable
        txtMaterieProcUt.Enabled = enable

    End Sub

#End Region

#Region "Gestione"
    'Ridimensiono la Combo
    Private Sub MateriePrimeForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The combos are redrawn after the form changes size.
        cmbMaterieGruppo.Refresh()
        cmbMaterieSottogruppo.Refresh()
    End Sub

    ''' <summary>
    ''' A real group choice shows its name as a tooltip and reloads the subgroup items. Choosing
    ''' blank or clearing the selection removes all subgroup items, so Save then stores no subgroup.
    ''' </summary>
    Private Sub cmbMaterieGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMaterieGruppo.SelectedIndexChanged

        'Se ho fatto una selezione impostoil testo della Tooltip
        If cmbMaterieGruppo.Text.Length > 0 Then
            ToolTip1.SetToolTip(cmbMaterieGruppo, cmbMaterieGruppo.Text)

            'Carico sottogruppi
            CreateComboSottogruppi()
        Else
            cmbMaterieSottogruppo.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Sets the tooltip only for a non-blank subgroup, so the tooltip keeps the previous text
    ''' otherwise.
    ''' </summary>
    Private Sub cmbMaterieSottogruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMaterieSottogruppo.SelectedIndexChanged

        'Se ho fatto una selezione impostoil testo della Tooltip
        If cmbMaterieSottogruppo.Text.Length > 0 Then
            ToolTip1.SetToolTip(cmbMaterieSottogruppo, cmbMaterieSottogruppo.Text)
        End If

    End Sub

    Private Sub dgvMaterie_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMaterie.Resize

        ' Rescales the columns from the design width whenever the grid itself changes size.
        GridViewResizer.Resize(dgvMaterie, dgvMaterieWidth)

    End Sub

    Private Sub dgvMaterie_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMaterie.RowEnter

        ' RowIndex -1 (the header) is ignored. Every real row shows its details, but codMat
        ' changes only when alreadySelected is False.
        If e.RowIndex >= 0 Then

            Dim myRow As Integer = dgvMaterie.Rows(e.RowIndex).Cells("MaprId").Value

            If alreadySelected = False Then
                codMat = myRow
                selectedRow = e.RowIndex
            End If

            'Dettaglio materia prima
            LoadMateriaPrima(myRow)
        End If

    End Sub

    Private Sub dgvMaterie_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMaterie.CellMouseDoubleClick

        ' A double-click on a data row acts like pressing Edit; header clicks have RowIndex -1 and
        ' are ignored.
        If e.RowIndex >= 0 Then
            ButtonMaterieModifica_Click(ButtonMaterieModifica, New System.EventArgs)
        End If

    End Sub

    Private Sub TreeViewGruppi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewGruppi.Validating

        ' Runs when the tree loses focus. It keeps the selected node visible in LightBlue and
        ' remembers it so the next AfterSelect can clear it.
        TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = TreeViewGruppi.SelectedNode

    End Sub

    ''' <summary>
    ''' Resets the colour of every group and subgroup node and of the remembered node. The root
    ''' colour is reset only when another node is chosen, so the root keeps the highlight set in the
    ''' constructor. The grid is then reloaded for the new node.
    ''' </summary>
    Private Sub TreeViewGruppi_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewGruppi.AfterSelect

        'Rimuovo colore da nodi "genitori" dei nodi "figli"
        For Each parentNode As TreeNode In TreeViewGruppi.Nodes(0).Nodes
            parentNode.BackColor = TreeViewGruppi.BackColor
            For Each childNode As TreeNode In parentNode.Nodes
                childNode.BackColor = TreeViewGruppi.BackColor
            Next childNode
        Next parentNode

        If Not previousSeletedNode Is Nothing Then
            previousSeletedNode.BackColor = TreeViewGruppi.BackColor
        End If

        'Eventulamente rimuovo colore dal nodo genitore
        If Not TreeViewGruppi.SelectedNode Is TreeViewGruppi.Nodes(0) Then
            TreeViewGruppi.Nodes(0).BackColor = TreeViewGruppi.BackColor
        End If

        'Carico dati
        LoadMateriePrime()

    End Sub

    ''' <summary>
    ''' Enters insert mode. The grid, tree and other actions are locked until Save or Cancel.
    ''' </summary>
    Private Sub ButtonMaterieNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaterieNuovo.Click

        'Apro scheda specifiche per sostanza
        dgvMaterie.Enabled = False
        TreeViewGruppi.Enabled = False
        ButtonMaterieNuovo.Enabled = False
        ButtonMaterieModifica.Enabled = False
        ButtonMaterieSalva.Enabled = True
        ButtonMaterieAnnulla.Enabled = True
        ButtonMaterieElimina.Enabled = False
        ButtonImporta.Enabled = False

        EnableControl(True, True)

        ClearMateriaPrima()
        txtMaterieNome.Focus()
        isNew = True

        ' Prefills the combos from the tree key. Node "3.2" selects group item 3 and then subgroup
        ' item 2. The group is set first so its handler has rebuilt the subgroup list before the
        ' subgroup index is applied.
        Dim name As String = TreeViewGruppi.SelectedNode.Name
        If name.Contains(".") = False Then
            cmbMaterieGruppo.SelectedIndex = CInt(name)
        Else
            Dim arr As String() = name.Split(".")
            cmbMaterieGruppo.SelectedIndex = CInt(arr(0))
            cmbMaterieSottogruppo.SelectedIndex = CInt(arr(1))
        End If

    End Sub

    ''' <summary>
    ''' Enters edit mode on the record already shown; the fields keep their values and isNew becomes
    ''' False so Save updates instead of inserting.
    ''' </summary>
    Private Sub ButtonMaterieModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaterieModifica.Click

        'Apro scheda specifiche per sostanza
        dgvMaterie.Enabled = False
        TreeViewGruppi.Enabled = False
        ButtonMaterieNuovo.Enabled = False
        ButtonMaterieModifica.Enabled = False
        ButtonMaterieSalva.Enabled = True
        ButtonMaterieAnnulla.Enabled = True
        ButtonImporta.Enabled = False

        EnableControl(True, False)

        txtMaterieNome.Focus()
        isNew = False
    End Sub

    ''' <summary>
    ''' Discards unsaved changes by reloading codMat from the database and restores browse mode;
    ''' Edit and Delete come back only if the grid has rows.
    ''' </summary>
    Private Sub buttonMaterieAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMaterieAnnulla.Click

        dgvMaterie.Enabled = True
        TreeViewGruppi.Enabled = True

        'Ricarico dati
        LoadMateriaPrima(codMat)

        ButtonMaterieNuovo.Enabled = True
        If dgvMaterie.RowCount > 0 Then
            ButtonMaterieModifica.Enabled = True
            ButtonMaterieElimina.Enabled = True
        End If
        ButtonMaterieSalva.Enabled = False
        ButtonMaterieAnnulla.Enabled = False
        ButtonImporta.Enabled = True

        EnableControl(False, True)
        ButtonMaterieNuovo.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the current record. Only on success is the grid reloaded, which makes its first row
    ''' current and re-enables browsing.
    ''' </summary>
    Private Sub ButtonMaterieElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaterieElimina.Click

        'Elimino materia Prima
        Dim eliminazione As Boolean = MateriaPrima.EliminaMateriaPrima(codMat, dbCon)

        If eliminazione = True Then

            dgvMaterie.Enabled = True
            ClearMateriaPrima()

            'Ricarico dati
            LoadMateriePrime()

            ButtonMaterieNuovo.Enabled = True
            ButtonMaterieSalva.Enabled = False
            ButtonMaterieAnnulla.Enabled = False
            ButtonImporta.Enabled = True

            EnableControl(False, True)
            TreeViewGruppi.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Saves the fields as a new record or as an update of codMat, depending on isNew.
    ''' </summary>
    Private Sub ButtonMaterieSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaterieSalva.Click

        'CTRL: campo obbligatorio
        If txtMaterieNome.Text.Length = 0 Then
            MsgBox("Inserisci il/la materiale/sostanza!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
            txtMaterieNome.Focus()
            Exit Sub
        End If

        'Dichiaro nuova materia prima
        Dim mp As New MateriaPrima
        With mp
            .CodiceAzienda = codAz
            .Nome = txtMaterieNome.Text
            .Descrizione = txtMaterieDescrizione.Text
            .Produttore = txtMaterieProduttore.Text
            ' The combo index is written as the code, so the blank item 0 assigns no group or
            ' subgroup.
            If cmbMaterieGruppo.SelectedIndex > 0 Then .CodiceGruppo = cmbMaterieGruppo.SelectedIndex
            If cmbMaterieSottogruppo.SelectedIndex > 0 Then .CodiceSottogruppo = cmbMaterieSottogruppo.SelectedIndex
            .ProceduraUtilizzo = txtMaterieProcUt.Text
        End With

        ' A record that ends up with no group (CodiceGruppo -1) is saved under group code 6.
        If mp.CodiceGruppo = -1 Then
            mp.CodiceGruppo = 6
        End If

        'Distinguo casi Modifica e Inserimento
        If isNew = True Then
            'Inserisco nuova materia prima
            Dim ins As Integer = MateriaPrima.InserisciMateriaPrima(mp, dbCon)

            'Carico dati
            If ins > 0 Then

                'Mi sposto sul gruppo giusto
                Dim id As String = CStr(mp.CodiceGruppo)
                ' Moves the tree to the saved group's node, found by its code key, so the filtered
                ' grid contains the new row.
                TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(id)

                'Carico dati grid
                dgvMaterie.Enabled = True

                LoadMateriePrime()

                Dim trovato As Boolean = False
                Dim rowCount As Integer = 0

                'Scorro la lista per mettere riga in primo piano
                While trovato = False And rowCount < dgvMaterie.RowCount
                    If dgvMaterie.Rows(rowCount).Cells("MaprId").Value <> ins Then
                        rowCount = rowCount + 1
                    Else
                        trovato = True
                    End If
                End While

                'Seleziono riga
                dgvMaterie.Rows(rowCount).Cells("MaprNome").Selected = True

                'Carico materia prima
                codMat = ins
                LoadMateriaPrima(ins)

                'Modifico stato pulsanti
                ButtonMaterieAnnulla.Enabled = False
                ButtonMaterieSalva.Enabled = False
                ButtonMaterieModifica.Enabled = True
                ButtonMaterieNuovo.Enabled = True
                ButtonImporta.Enabled = True

                EnableControl(False, True)

                TreeViewGruppi.Enabled = True

            End If

        Else

            ' No is the default button; answering No leaves the form in edit mode with the typed
            ' values.
            Dim conferma As Integer = MsgBox("Salvare le modifiche apportate alla materia prima?", _
            MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

            If conferma = MsgBoxResult.Yes Then

                'Modifico dati e aggiorno grid
                mp.Codice = codMat

                'Salvataggio dati
                Dim mod_ricerca As Boolean = MateriaPrima.ModificaMateriaPrima(mp, dbCon)

                If mod_ricerca = True Then

                    ' Keeps the RowEnter events raised by the reload and row selection from
                    ' overwriting codMat; it is reset once codMat is set explicitly.
                    alreadySelected = True

                    'Carico dati grid
                    dgvMaterie.Enabled = True

                    'Mi sposto sul gruppo giusto
                    Dim id As String = CStr(mp.CodiceGruppo)
                    TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(id)

                    LoadMateriePrime()

                    Dim trovato As Boolean = False
                    Dim rowCount As Integer = 0

                    'Scorro la lista per mettere riga in primo piano
                    While trovato = False And rowCount < dgvMaterie.RowCount
                        If dgvMaterie.Rows(rowCount).Cells("MaprId").Value <> mp.Codice Then
                            rowCount = rowCount + 1
                        Else
                            trovato = True
                        End If
                    End While

                    'Seleziono riga
                    dgvMaterie.Rows(rowCount).Cells("MaprNome").Selected = True

                    'Carico dati materia prima
                    codMat = mp.Codice
                    LoadMateriaPrima(codMat)
                    alreadySelected = False

                    'Modifico stato pulsanti
                    ButtonMaterieAnnulla.Enabled = False
                    ButtonMaterieSalva.Enabled = False
                    ButtonMaterieModifica.Enabled = True
                    ButtonMaterieNuovo.Enabled = True
                    ButtonImporta.Enabled = True

                    EnableControl(False, False)

                    TreeViewGruppi.Enabled = True

                End If
            End If

        End If

    End Sub

    Private Sub ButtonImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImporta.Click

        'Apro form a scelta
        Dim sceltaSostanze As New SostanzeAttrezziMansioniRicercaForm("S", opz, dbCon)
        ' The search dialog is modal, so the chosen code is read only after it closes and before
        ' it is disposed; a value not greater than 0 means nothing was chosen.
        sceltaSostanze.ShowDialog()

        'Prelievo sostanza
        Dim codSost As Integer = sceltaSostanze.CodiceSostanzaAttrezzoSelezionato
        sceltaSostanze.Dispose()

        If codSost > 0 Then

            'Dettaglio Sostanza
            Dim s As Sostanza = Sostanza.DettaglioSostanza(codSost, dbCon)

            'Inserisco nuova materia prima
            Dim mp As New MateriaPrima
            With mp
                .CodiceAzienda = codAz
                ' Curly apostrophes become straight ones. The Sostanza object's own fields are
                ' changed in place.
                s.Nome = s.Nome.Replace("’", "'")
                .Nome = s.Nome
                s.Descrizione = s.Descrizione.Replace("’", "'")
                .Descrizione = s.Descrizione
                .CodiceSostanza = s.Codice
                ' Group and subgroup come from the substance, so the new record keeps the grouping
                ' stored with it.
                .CodiceGruppo = s.CodiceGruppoMateriePrime
                .CodiceSottogruppo = s.CodiceSottoGruppoMateriePrime
                s.MisurePreventive = s.MisurePreventive.Replace("’", "'")
                .ProceduraUtilizzo = s.MisurePreventive
            End With

            ' The returned id is not used; the new row is found below through its MaprSostId.
            MateriaPrima.InserisciMateriaPrima(mp, dbCon)

            ' Selecting the root shows the whole list, so the imported row appears whatever its
            ' group.
            TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0)
            TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue

            'Carico dati grid
            dgvMaterie.Enabled = True

            LoadMateriePrime()

            Dim trovato As Boolean = False
            Dim rowCount As Integer = 0

            'Scorro la lista per mettere riga in primo piano
            While trovato = False And rowCount < dgvMaterie.RowCount
                ' The match is on the substance id, so if several materials come from the same
                ' substance, the first in MaprDes order is selected.
                If dgvMaterie.Rows(rowCount).Cells("MaprSostId").Value <> codSost Then
                    rowCount = rowCount + 1
                Else
                    trovato = True
                End If
            End While

            'Seleziono riga
            If trovato = True Then
                dgvMaterie.Rows(rowCount).Cells("MaprNome").Selected = True
                codMat = dgvMaterie.Rows(rowCount).Cells("MaprId").Value
                LoadMateriaPrima(codMat)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the current record: it reads codMat, prefixes the name with "Copia di " and inserts
    ''' it as a new record.
    ''' </summary>
    Private Sub ButtonMaterieCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaterieCopia.Click

        ' The wait cursor applies only over the Copy button while the copy is inserted and the
        ' grid reloaded.
        ButtonMaterieCopia.Cursor = Cursors.WaitCursor

        'Leggo materia prima e la reinserisco come "Copia di"
        Dim elementToCopy As MateriaPrima = MateriaPrima.DettaglioMateriaPrima(codMat, dbCon)

        elementToCopy.Nome = "Copia di " + elementToCopy.Nome

        'A questo punto inserisco nel datatabase
        Dim ins As Integer = MateriaPrima.InserisciMateriaPrima(elementToCopy, dbCon)

        If ins > 0 Then

            'Mi sposto sul gruppo giusto
            Dim id As String = CStr(elementToCopy.CodiceGruppo)
            ' As in Save, the tree moves to the copy's group so the filtered grid contains it
            ' before the row search.
            TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(id)

            LoadMateriePrime()

            Dim trovato As Boolean = False
            Dim rowCount As Integer = 0

            'Scorro la lista per mettere riga in primo piano
            While trovato = False And rowCount < dgvMaterie.RowCount
                If dgvMaterie.Rows(rowCount).Cells("MaprId").Value <> ins Then
                    rowCount = rowCount + 1
                Else
                    trovato = True
                End If
            End While

            'Seleziono riga
            dgvMaterie.Rows(rowCount).Cells("MaprNome").Selected = True

            'Carico dati materia prima
            codMat = ins
            LoadMateriaPrima(codMat)

        End If

        ButtonMaterieCopia.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs when New, Edit, Save, Cancel or Delete lock or unlock the tree. It resets the root and
    ''' group colours, leaving subgroup nodes alone, and marks the selected node LightBlue again.
    ''' </summary>
    Private Sub TreeViewGruppi_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewGruppi.EnabledChanged

        TreeViewGruppi.Nodes(0).BackColor = TreeViewGruppi.BackColor
        For Each parentNode As TreeNode In TreeViewGruppi.Nodes(0).Nodes
            parentNode.BackColor = TreeViewGruppi.BackColor
        Next parentNode
        TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue

    End Sub

#End Region

End Class

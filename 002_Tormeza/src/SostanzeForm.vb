' Maintains substances, their risks and the DPI entries linked to each risk, reading and writing
' everything through one OleDb connection. CreateTree shows groups and substances as a two-level
' tree. Selecting a substance node sets codSost and loads its fields, its risk list into
' dgvRischi, and the first risk's details and DPI list. Selecting a risk row sets codRisSost and
' reloads the risk detail panel. On each level, the New and Modifica buttons lock the tree, the
' grid and the other tab and enable Salva and Annulla. Salva saves through the Sostanza and
' RischioSostanza shared methods, rebuilds the tree or grid, and reselects the saved item by its
' code; both levels share the isNew flag.
Imports System.Data.OleDb

Public Class SostanzeForm

#Region " Variabili generali "

    ''' <summary>
    ''' Connection passed in by the caller and used by every query and every data call in the form;
    ''' the form itself never opens or closes it.
    ''' </summary>
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Code of the substance in the detail panel, or -1 when none is loaded. LoadRischi reads this
    ''' field, not a parameter, so it must be set before LoadSostanza runs.
    ''' </summary>
    Private codSost As Integer = -1
    ''' <summary>
    ''' Maps group code to group description. CreateTree fills it, and it is used to preselect
    ''' cmbCategoria from a substance's CodiceGruppo or from a tree node key.
    ''' </summary>
    Private insCodDescrCateSost As New Hashtable
    ''' <summary>
    ''' Reverse map, from description to code, used by Save to turn the chosen category text back
    ''' into CodiceGruppo. Hashtable.Add throws on a repeated key, so two groups with the same
    ''' description make CreateTree fail.
    ''' </summary>
    Private insDescrCodCateSost As New Hashtable
    ''' <summary>
    ''' Set by both the substance and the risk New/Modifica buttons. It tells ButtonSalva_Click and
    ''' ButtonRischioSalva_Click whether to insert or update, according to whichever edit mode was
    ''' entered last.
    ''' </summary>
    Private isNew As Boolean = False
    ''' <summary>
    ''' Code of the current risk row, or -1 when the grid is empty; it is the target of risk delete,
    ''' risk update, DPI add and DPI reload.
    ''' </summary>
    Private codRisSost As Integer = -1
    ''' <summary>
    ''' While True, RowEnter still loads the entered row's details but leaves codRisSost and
    ''' selectedRow unchanged. Only the risk update path sets it, around the grid reload.
    ''' </summary>
    Private alreadySelected As Boolean
    Private selectedRow As Integer
    Private isNewRisSost As Boolean = False
    ''' <summary>
    ''' Designer widths, captured once in the constructor and passed to GridViewResizer on every
    ''' resize of the matching grid.
    ''' </summary>
    Private dgvRischiWidth As Integer
    Private dgvDPIWidth As Integer

    ''' <summary>
    ''' Node that was highlighted when the tree last lost focus, so AfterSelect can clear its light
    ''' blue background when the selection moves.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing

#End Region

#Region " Costruttore "

    ''' <summary>
    ''' MdiParent is set before InitializeComponent. The grid widths are read right after it, before
    ''' LoadRischi or any resize can change the grids, and CreateTree runs last so the combos are
    ''' already initialised.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection, ByRef father As Form)
        ' Lettura dati della connessione
        MdiParent = father
        Me.opz = opz
        Me.dbCon = dbCon

        ' Chiamata richiesta da Windows Form Designer.
        InitializeComponent()

        'ComboBoxTermineAttuazioneRischio
        cmbRischiTermine.SelectedIndex = 0

        ' Rischi - Sorveglianza generico
        cmbRischiSorveglianza.SelectedIndex = 0

        'Ricorda larghezza originale
        dgvRischiWidth = dgvRischi.Size.Width
        dgvDPIWidth = dgvDPI.Size.Width

        '********************** ColorPicker *************************

        LoadColorPicker()

        'Carica albero
        CreateTree()

        'Disabilita tab rischi
        TabPageRischi.Enabled = False

    End Sub

#End Region

#Region " Creazione albero famiglie - sottogruppi - gruppi "

    ''' <summary>
    ''' Rebuilds the tree from the database. Under the root it adds one node per group, keyed
    ''' "code.description", each holding one node per substance keyed by the substance code. In the
    ''' same pass it refills cmbCategoria and both category maps, so they stay in step with the
    ''' tree; other handlers find nodes again by these exact keys.
    ''' </summary>
    Private Sub CreateTree()
        cmbCategoria.Items.Clear()
        insCodDescrCateSost.Clear()
        insDescrCodCateSost.Clear()
        ' Caricamento dell'albero
        Dim objNode As TreeNode
        Dim listaGruppi As List(Of GruppoSostanze)
        Dim i As GruppoSostanze
        Dim listaGruppiDue As List(Of Sostanza)
        Dim j As Sostanza

        ' Radice dell'albero
        objNode = TreeViewFamiglie.Nodes(0)
        ' The root is selected before its children are cleared, so the selection never points at a
        ' removed node. If this changes the selection, AfterSelect clears the substance panel and
        ' resets codSost to -1.
        TreeViewFamiglie.SelectedNode = objNode
        objNode.Nodes.Clear()
        ' Lettura dal database
        listaGruppi = GruppoSostanze.ListaGruppiSostanze(dbCon)
        ' Definizione dell'albero
        For Each i In listaGruppi
            objNode.Nodes.Add(i.Codice & "." & i.Descrizione, i.Descrizione)
            listaGruppiDue = Sostanza.ListaSostanze(i.Codice, dbCon)
            For Each j In listaGruppiDue
                ' The group node is looked up by the key just used to add it. The substance code
                ' becomes the child key, which AfterSelect reads back with CInt(e.Node.Name).
                objNode.Nodes(i.Codice & "." & i.Descrizione).Nodes.Add(j.Codice, j.Nome)
            Next j
            ' Inserisco la categoria tra quelle selezionabili
            cmbCategoria.Items.Add(i.Descrizione)
            insCodDescrCateSost.Add(i.Codice, i.Descrizione)
            insDescrCodCateSost.Add(i.Descrizione, i.Codice)
        Next i
        ' Highlights and expands the root, which is the selection after every rebuild, so the
        ' groups are shown.
        If Not TreeViewFamiglie.SelectedNode Is Nothing Then
            TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
            TreeViewFamiglie.SelectedNode.Expand()
        End If
    End Sub

#End Region

#Region " Clear & Load "
    ''' <summary>
    ''' Empties the substance fields and, through ClearRischioSostanza, the risk detail and the DPI
    ''' grid. The risks tab is disabled so no risk can be edited without a loaded substance.
    ''' </summary>
    Private Sub ClearSostanza()
        txtNome.Text = ""
        txtDescrizione.Text = ""
        cmbCategoria.SelectedIndex = -1
        txtMisure.Text = ""
        dgvRischi.DataSource = Nothing

        ClearRischioSostanza()

        'Disabilita tab rischi
        TabPageRischi.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads a substance's fields and then its risks; a code of zero or less leaves the panel
    ''' cleared. LoadRischi queries by the codSost field, so callers set that field first, as the
    ''' tree, search, cancel and save handlers do.
    ''' </summary>
    Private Sub LoadSostanza(ByVal codSost As Integer)
        ClearSostanza()
        If codSost > 0 Then
            Dim s As Sostanza
            s = Sostanza.DettaglioSostanza(codSost, dbCon)
            With s
                txtNome.Text = .Nome
                txtDescrizione.Text = .Descrizione
                ' Selects the combo item whose text is the group description. If the code is
                ' missing from the map, the lookup gives Nothing and no category is selected.
                cmbCategoria.SelectedItem = insCodDescrCateSost.Item(.CodiceGruppo)
                txtMisure.Text = .MisurePreventive
            End With
            ' Loading a substance makes Modifica and Elimina usable; elsewhere they are enabled
            ' only after such a load or when codSost is positive.
            ButtonModifica.Enabled() = True
            ButtonElimina.Enabled() = True

            'Abilita tab rischi
            TabPageRischi.Enabled = True

            LoadRischi()
        End If
    End Sub

    ''' <summary>
    ''' Toggles only the four substance inputs; each caller sets the buttons and the tree itself.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean)
        txtNome.Enabled = enable
        txtDescrizione.Enabled = enable
        cmbCategoria.Enabled() = enable
        txtMisure.Enabled = enable
    End Sub

#End Region

#Region " Load ColorPicker "

    ''' <summary>
    ''' Fills the three pickers. Index 0 is a blank entry with Color.Empty, meaning not set, and
    ''' indexes 1 to 4 run from green to red. SelectedIndex is stored as Danno and Probabilità, and
    ''' the product of the two chooses the cpGravità index, so the order of these items matters.
    ''' </summary>
    Private Sub LoadColorPicker()

        'cpProb
        Dim colorInfo As ColorPicker.ColorInfo
        ' This one blank entry object is added to all three pickers.
        colorInfo = New ColorPicker.ColorInfo("", Color.Empty)
        cpProb.Items.Add(colorInfo)
        cpDanno.Items.Add(colorInfo)
        cpGravità.Items.Add(colorInfo)


        colorInfo = New ColorPicker.ColorInfo("Improbabile", Color.Green)
        cpProb.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Possibile", Color.Yellow)
        cpProb.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Probabile", Color.Orange)
        cpProb.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Molto probabile", Color.Red)
        cpProb.Items.Add(colorInfo)

        colorInfo = New ColorPicker.ColorInfo("Lieve", Color.Green)
        cpDanno.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Modesto", Color.Yellow)
        cpDanno.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Grave", Color.Orange)
        cpDanno.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Gravissimo", Color.Red)
        cpDanno.Items.Add(colorInfo)

        colorInfo = New ColorPicker.ColorInfo("Molto basso", Color.Green)
        cpGravità.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Basso", Color.Yellow)
        cpGravità.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Medio", Color.Orange)
        cpGravità.Items.Add(colorInfo)
        colorInfo = New ColorPicker.ColorInfo("Alto", Color.Red)
        cpGravità.Items.Add(colorInfo)

    End Sub

#End Region

#Region " Rischi sostanze "

    ''' <summary>
    ''' Binds dgvRischi to the risks of the substance in codSost, hides the id column and turns on
    ''' row wrapping. It then loads the first row's detail and DPI list; with no rows it sets
    ''' codRisSost to -1 and disables the DPI add and row buttons.
    ''' </summary>
    Private Sub LoadRischi()

        Dim sql As String = "SELECT RisSostId, RisSostDescr FROM Rischi_Sostanze WHERE RisSostSostId = " & codSost

        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(sql, dbCon)
        da.Fill(ds)

        dgvRischi.DataSource = ds.Tables(0)
        ds.Dispose()
        da.Dispose()

        'Non visualizzo l'Id
        dgvRischi.Columns("RisSostId").Visible = False

        ' Fixed width for the description column; GridViewResizer is then called with the designer
        ' width captured in the constructor.
        dgvRischi.Columns("RisSostDescr").Width = 873
        dgvRischi.Columns("RisSostDescr").HeaderText = "Descrizione"

        Dim row As DataGridViewRow
        For Each row In dgvRischi.Rows
            row.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Next

        If dgvRischi.RowCount > 0 Then
            ' After each reload the first row becomes the current risk. Callers that want another
            ' row select it afterwards and set codRisSost again.
            codRisSost = dgvRischi.Rows(0).Cells("RisSostId").Value

            'Carica dettaglio
            LoadRischioSostanza(codRisSost)
            ButtonAddDPI.Enabled() = True
        Else
            codRisSost = -1
            ButtonAddDPI.Enabled() = False
        End If

        If dgvRischi.RowCount = 0 Then
            ButtonRischioElimina.Enabled = False
            ButtonRischioModifica.Enabled = False
        Else
            ButtonRischioElimina.Enabled = True
            ButtonRischioModifica.Enabled = True
        End If


        'Forziamo Resize
        GridViewResizer.Resize(dgvRischi, dgvRischiWidth)
    End Sub

    ''' <summary>
    ''' Fills the risk detail from the database, then its DPI grid; a code of zero or less leaves
    ''' the cleared panel. Danno and Probabilità are picker indexes, so a positive value selects
    ''' that level and zero or less keeps the blank entry set by ClearRischioSostanza.
    ''' </summary>
    Private Sub LoadRischioSostanza(ByVal codRisSost As Integer)
        ClearRischioSostanza()
        If codRisSost > 0 Then

            Dim r As RischioSostanza = RischioSostanza.DettaglioRischioSostanza(codRisSost, dbCon)
            Dim valore As Integer
            With r
                txtRischioDescr.Text = .Descrizione
                txtRischioMisure.Text = .Misure

                If .Danno > 0 Then
                    cpDanno.SelectedIndex = .Danno
                End If

                If .Probabilità > 0 Then
                    cpProb.SelectedIndex = .Probabilità
                End If

                ' Risk value is the damage index times the probability index, the same product
                ' cpProb_SelectionChangeCommitted uses. For example, Grave (3) times Possibile (2)
                ' gives 6, which selects cpGravità index 3, Medio.
                valore = .Danno * .Probabilità

                ' The second clause rejects a positive product of two negative values, such as -1
                ' times -1 giving 1, which would otherwise select Molto basso.
                If valore > 0 And (.Danno > -1 Or .Probabilità > -1) Then

                    ' Bands are 1-2 Molto basso, 3-4 Basso, 6-9 Medio and 12-16 Alto. With factors
                    ' from 1 to 4, the products that can occur are 1, 2, 3, 4, 6, 8, 9, 12 and 16.
                    Select Case valore

                        Case 1, 2

                            cpGravità.SelectedIndex = 1

                        Case 3, 4

                            cpGravità.SelectedIndex = 2

                        Case 6, 7, 8, 9

                            cpGravità.SelectedIndex = 3

                        Case 12, 13, 14, 15, 16

                            cpGravità.SelectedIndex = 4

                    End Select

                End If


                txtRischiSupporto.Text = .StrumentiSupporto

                'Tab MisureAttuate
                chkRischiInformazione.Checked = .Informazione
                chkRischiFormazione.Checked = .Formazione
                chkRischiAddestramento.Checked = .Addestramento
                chkRischiSorveglianza.Checked = .SorveglianzaSanitaria
                cmbRischiSorveglianza.Text = .SorveglianzaSanitariaDescrizione
                txtRischiMiglioramento.Text = .MisureMiglioramento

                'Termine di attuazione
                If .TermineAttuazione = -1 Then

                    ' A stored term of -1 means none was chosen, so one is derived from the risk
                    ' value with the bands reversed: a value of 12 gives index 1 and a value of 2
                    ' gives index 4. Values 5, 10, 11 and zero or less match no case and keep the
                    ' index 0 set by ClearRischioSostanza.
                    Select Case valore

                        Case 1, 2

                            cmbRischiTermine.SelectedIndex = 4

                        Case 3, 4

                            cmbRischiTermine.SelectedIndex = 3

                        Case 6, 7, 8, 9

                            cmbRischiTermine.SelectedIndex = 2

                        Case 12, 13, 14, 15, 16

                            cmbRischiTermine.SelectedIndex = 1

                        Case 5, 10, 11

                            Exit Select

                    End Select

                Else

                    ' Otherwise the stored combo index is used as it is; ButtonRischioSalva_Click
                    ' writes it from cmbRischiTermine.SelectedIndex.
                    cmbRischiTermine.SelectedIndex = .TermineAttuazione

                End If

                ' The date is assigned whatever the term is; the picker's visibility is set
                ' separately by cmbRischiTermine_SelectedIndexChanged.
                txtRischiDataTermine.Value = .TerminaAttuazioneData
                txtRischiIncaricati.Text = .Incaricati

            End With

            'Carica DPI
            Call loadDPI(codRisSost)

        End If
    End Sub

    ''' <summary>
    ''' Resets every risk input to its empty state: index 0 on the three pickers and the term combo,
    ''' a hidden date picker, and an unbound DPI grid with delete disabled.
    ''' </summary>
    Private Sub ClearRischioSostanza()
        txtRischioDescr.Text = ""
        txtRischioMisure.Text = ""
        chkRischiInformazione.Checked = False
        chkRischiFormazione.Checked = False
        chkRischiAddestramento.Checked = False
        chkRischiSorveglianza.Checked = False
        cmbRischiSorveglianza.Text = ""
        txtRischiSupporto.Text = ""
        txtRischiMiglioramento.Text = ""
        cmbRischiTermine.SelectedIndex = 0
        txtRischiDataTermine.Value = Date.MinValue
        ' Hidden explicitly because resetting the term index to 0 hides the picker through
        ' SelectedIndexChanged only when the index actually changes.
        txtRischiDataTermine.Visible = False
        txtRischiIncaricati.Text = ""

        cpDanno.SelectedIndex = 0
        cpProb.SelectedIndex = 0
        cpGravità.SelectedIndex = 0

        'DPI
        dgvDPI.DataSource = Nothing
        ButtonDelDPI.Enabled = False

    End Sub

    ''' <summary>
    ''' Binds dgvDPI to the DPI rows of one risk and hides the row id and DPI id columns.
    ''' ButtonDelDPI_Click uses the row id and ButtonAddDPI_Click checks the DPI id for duplicates;
    ''' a code of zero or less just unbinds the grid.
    ''' </summary>
    Private Sub loadDPI(ByVal codRiSost As Integer)

        If codRiSost > 0 Then

            Dim sql As String = "SELECT DPIRiSostId, DPIRiSostDPIId, DPIRiSostDescr FROM DPI_Rischi_Sostanze " & _
                                "WHERE DPIRiSostRisSostId = " & codRiSost

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter(sql, dbCon)
            da.Fill(ds)

            dgvDPI.DataSource = ds.Tables(0)
            ds.Dispose()
            da.Dispose()

            'Non visualizzo gli id
            dgvDPI.Columns("DPIRiSostId").Visible = False
            dgvDPI.Columns("DPIRiSostDPIId").Visible = False

            dgvDPI.Columns("DPIRiSostDescr").Width = 204
            dgvDPI.Columns("DPIRiSostDescr").HeaderText = "Descrizione"

            ' Delete is available only while at least one DPI row is listed.
            If dgvDPI.RowCount = 0 Then
                ButtonDelDPI.Enabled = False
            Else
                ButtonDelDPI.Enabled = True
            End If

            'Forziamo Resize
            GridViewResizer.Resize(dgvDPI, dgvDPIWidth)

        Else

            dgvDPI.DataSource = Nothing

        End If

    End Sub

#End Region

#Region " Enable control rischio "

    ''' <summary>
    ''' Toggles the risk inputs for edit mode. cpGravità is not included because this form sets it
    ''' only from damage and probability.
    ''' </summary>
    Private Sub EnableControlRischi(ByVal enable As Boolean)
        txtRischioDescr.Enabled = enable
        cpDanno.Enabled = enable
        cpProb.Enabled = enable
        txtRischioMisure.Enabled = enable
        chkRischiInformazione.Enabled = enable
        chkRischiFormazione.Enabled = enable
        chkRischiAddestramento.Enabled = enable
        chkRischiSorveglianza.Enabled = enable
        cmbRischiSorveglianza.Enabled = enable
        txtRischiSupporto.Enabled = enable
        txtRischiMiglioramento.Enabled = enable
        cmbRischiTermine.Enabled = enable
        txtRischiDataTermine.Enabled = enable
        txtRischiIncaricati.Enabled = enable
    End Sub

#End Region

#Region " Form "

    Private Sub SostanzeForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' No other child listed means this form was the only MDI child still open.
        If Array.TrueForAll(MdiParent.MdiChildren, Function(c) c Is Me) Then
            ' The cast requires the MDI parent to be a MainForm.
            CType(MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub
#End Region

#Region " Button cerca "

    ''' <summary>
    ''' Opens the search dialog in mode "S" and, for a returned code of zero or more, loads that
    ''' substance and moves the tree highlight to its node. The node is found through a group key
    ''' rebuilt from the group's description, which must match the key CreateTree built.
    ''' </summary>
    Private Sub ButtonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCerca.Click
        Dim obj As New SostanzeAttrezziMansioniRicercaForm("S", opz, dbCon)
        obj.Icon = Icon
        obj.ShowDialog()
        Dim codice As Integer = obj.CodiceSostanzaAttrezzoSelezionato
        Dim codGruppo As Integer = obj.CodiceGruppoSelezionato
        obj.Dispose()
        If codice >= 0 Then
            codSost = codice
            LoadSostanza(codice)
            Dim ss As GruppoSostanze = GruppoSostanze.DettaglioGruppoSostanze(codGruppo, dbCon)
            TreeViewFamiglie.SelectedNode.BackColor = TreeViewFamiglie.BackColor
            ' When the selection changes, AfterSelect also sets codSost and reloads the same
            ' substance from the node's name.
            TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes.Item(codGruppo & "." & ss.Descrizione).Nodes.Item(codice.ToString)
            TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
        End If
    End Sub

#End Region

#Region " Treeview famiglie sottofamiglie sostanze "

    ''' <summary>
    ''' Handles every selection. It clears all highlight colours, then loads the substance for a
    ''' node two levels below the root; for the root or a group node it resets codSost to -1,
    ''' disables the editing buttons and clears the panel.
    ''' </summary>
    Private Sub TreeViewFamiglie_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewFamiglie.AfterSelect
        Dim objNodeGruppo As TreeNode
        Dim objNodeSottoGruppo As TreeNode

        '  set back color of all group nodes to the tree back color
        For Each objNodeGruppo In TreeViewFamiglie.Nodes(0).Nodes
            objNodeGruppo.BackColor = TreeViewFamiglie.BackColor
            '  set back color of all items in every group to the tree back color
            For Each objNodeSottoGruppo In objNodeGruppo.Nodes
                objNodeSottoGruppo.BackColor = TreeViewFamiglie.BackColor
            Next
        Next
        ' set back color of previous selected node to the tree back color
        If Not previousSeletedNode Is Nothing Then
            previousSeletedNode.BackColor = TreeViewFamiglie.BackColor
        End If
        ' reset back color of the root node when it is not selected
        If TreeViewFamiglie.SelectedNode IsNot TreeViewFamiglie.Nodes(0) Then
            TreeViewFamiglie.Nodes(0).BackColor = TreeViewFamiglie.BackColor
        End If

        Dim readOnlyData As Boolean = True

        ' Substance nodes are the only ones that are neither the root nor a direct child of it,
        ' and their Name is the substance code set in CreateTree.
        If Not e.Node Is TreeViewFamiglie.Nodes(0) AndAlso Not e.Node.Parent Is TreeViewFamiglie.Nodes(0) Then
            readOnlyData = False
            Dim value As Integer = CInt(e.Node.Name)
            codSost = value
            LoadSostanza(value)
        End If

        If readOnlyData Then
            codSost = -1
            ButtonModifica.Enabled = False
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonElimina.Enabled = False
            ' Clear Sostanza controls
            ClearSostanza()
        End If
    End Sub

    Private Sub TreeViewFamiglie_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeViewFamiglie.NodeMouseDoubleClick
    End Sub

    Private Sub TreeViewFamiglie_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewFamiglie.Validating
        ' mantieni colore azzurro quando TreeView perde il Focus		
        TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
        ' save selected node as previous node
        previousSeletedNode = TreeViewFamiglie.SelectedNode
    End Sub

#End Region

#Region " Button nuovo "

    ''' <summary>
    ''' Enters insert mode. The tree, search, edit and delete are locked until Salva or Annulla, the
    ''' panel is cleared, and the category is preset from the tree selection; codSost is left
    ''' unchanged.
    ''' </summary>
    Private Sub ButtonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNuovo.Click
        TreeViewFamiglie.Enabled = False
        ButtonNuovo.Enabled() = False
        ButtonModifica.Enabled() = False
        ButtonSalva.Enabled() = True
        ButtonAnnulla.Enabled() = True
        ButtonCerca.Enabled() = False
        ButtonElimina.Enabled() = False
        EnableControl(True)
        ClearSostanza()
        txtNome.Focus()
        isNew = True

        If Not TreeViewFamiglie.SelectedNode Is TreeViewFamiglie.Nodes(0) Then
            If TreeViewFamiglie.SelectedNode.Parent Is TreeViewFamiglie.Nodes(0) Then
                ' For a group node, the code is the part of its "code.description" key before the
                ' first dot. For example, a key "7.Acidi" gives 7, and the map turns that back
                ' into the description to select.
                cmbCategoria.SelectedItem = insCodDescrCateSost.Item(Integer.Parse(TreeViewFamiglie.SelectedNode.Name.Split(New Char() {"."c})(0)))
            Else
                ' For a substance node, the parent group's key is parsed the same way.
                cmbCategoria.SelectedItem = insCodDescrCateSost.Item(Integer.Parse(TreeViewFamiglie.SelectedNode.Parent.Name.Split(New Char() {"."c})(0)))
            End If
        Else
            cmbCategoria.SelectedIndex = -1
        End If

    End Sub
#End Region

#Region " Button modifica "

    ''' <summary>
    ''' Enters update mode for the loaded substance. The risks tab is disabled so risk editing
    ''' cannot start while substance changes are pending, and isNew is reset because the risk
    ''' buttons share it.
    ''' </summary>
    Private Sub ButtonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click
        TreeViewFamiglie.Enabled = False
        ButtonNuovo.Enabled() = False
        ButtonModifica.Enabled() = False
        ButtonSalva.Enabled() = True
        ButtonAnnulla.Enabled() = True
        ButtonCerca.Enabled() = False
        EnableControl(True)
        txtNome.Focus()
        isNew = False

        'Disabilita il tab rischi
        TabPageRischi.Enabled = False

    End Sub

#End Region

#Region " Button annulla "

    ''' <summary>
    ''' Discards edits by reloading codSost from the database. Because Nuovo does not reset codSost,
    ''' cancelling an insert brings back the substance shown before it; with no substance loaded,
    ''' the panel stays empty and Modifica and Elimina stay disabled.
    ''' </summary>
    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        TreeViewFamiglie.Enabled = True
        LoadSostanza(codSost)
        ButtonNuovo.Enabled() = True
        If codSost > 0 Then
            ButtonModifica.Enabled() = True
            ButtonElimina.Enabled() = True
        End If
        ButtonSalva.Enabled() = False
        ButtonAnnulla.Enabled() = False
        ButtonCerca.Enabled() = True
        EnableControl(False)
        ButtonNuovo.Focus()
    End Sub

#End Region

#Region " Button elimina sostanze "
    ''' <summary>
    ''' Deletes the current substance. The panel, tree and buttons are reset only when the delete
    ''' call reports success; otherwise the form is left as it was.
    ''' </summary>
    Private Sub ButtonElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonElimina.Click
        If Sostanza.EliminaSostanza(codSost, dbCon) = True Then
            codSost = -1
            ClearSostanza()
            ' Rebuilding removes the deleted substance's node and reselects the root.
            CreateTree()
            ButtonNuovo.Enabled() = True
            ButtonModifica.Enabled() = False
            ButtonSalva.Enabled() = False
            ButtonAnnulla.Enabled() = False
            ButtonElimina.Enabled() = False
            ButtonCerca.Enabled() = True
            EnableControl(False)
            TreeViewFamiglie.Enabled = True
        End If
    End Sub

#End Region

#Region " Button salva "

    ''' <summary>
    ''' Checks the name and category, builds a Sostanza from the inputs, then inserts or updates it
    ''' according to isNew. On success it rebuilds the tree, finds and highlights the saved
    ''' substance's node by group key and code, and reloads the substance so the risks tab and
    ''' buttons follow the saved data.
    ''' </summary>
    Private Sub ButtonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click

        If txtNome.Text.Length = 0 Then
            MsgBox("Inserisci il nome della sostanza!", MsgBoxStyle.Exclamation)
            txtNome.Focus()
            Exit Sub
        End If

        If cmbCategoria.SelectedIndex = -1 Then
            MsgBox("Seleziona la categoria di appartenenza!", MsgBoxStyle.Exclamation)
            cmbCategoria.Focus()
            Exit Sub
        End If

        Dim s As New Sostanza
        With s
            .Nome = txtNome.Text
            .Descrizione = txtDescrizione.Text
            .MisurePreventive = txtMisure.Text
            ' The category text selected in the combo is mapped back to its group code.
            .CodiceGruppo = insDescrCodCateSost.Item(cmbCategoria.SelectedItem)
        End With

        If isNew Then

            ' A positive return is taken as the new substance's code; zero or less leaves the form
            ' in insert mode so the user can retry or cancel.
            Dim codFornitura As Integer = Sostanza.InserisciSostanza(s, dbCon)

            If codFornitura > 0 Then

                'Ricarica albero
                CreateTree()

                'Carica dettaglio
                Dim gruppo As GruppoSostanze = GruppoSostanze.DettaglioGruppoSostanze(s.CodiceGruppo, dbCon)

                ' The group is read again to rebuild the "code.description" key of its tree node,
                ' and the old highlight is removed before the new node is selected.
                If Not TreeViewFamiglie.SelectedNode Is Nothing Then
                    TreeViewFamiglie.SelectedNode.BackColor = TreeViewFamiglie.BackColor
                End If

                ' The rebuild left the root selected, so selecting this node raises AfterSelect,
                ' which already sets codSost and loads the substance; the assignments below repeat
                ' that.
                TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes.Item(gruppo.Codice & "." & gruppo.Descrizione).Nodes.Item(codFornitura.ToString)
                TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
                codSost = codFornitura

                'Carica dettaglio
                LoadSostanza(codFornitura)

                ButtonAnnulla.Enabled() = False
                ButtonSalva.Enabled() = False
                ButtonModifica.Enabled() = True
                ButtonNuovo.Enabled() = True
                ButtonCerca.Enabled() = True
                ButtonCerca.Enabled() = True
                EnableControl(False)
                TreeViewFamiglie.Enabled = True
                ButtonNuovo.Focus()
            End If

        Else
            ' Updates ask for confirmation with No as the default button; answering No leaves the
            ' form in update mode.
            Dim answer As Integer = MsgBox("Salvare le modifiche apportate alla sostanza?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If answer = MsgBoxResult.Yes Then
                ' The update targets the substance that was loaded when Modifica was pressed.
                s.Codice = codSost
                If Sostanza.ModificaSostanza(s, dbCon) = True Then

                    'Ricarica albero
                    CreateTree()

                    'Carica dettaglio
                    Dim gruppo As GruppoSostanze = GruppoSostanze.DettaglioGruppoSostanze(s.CodiceGruppo, dbCon)

                    If Not TreeViewFamiglie.SelectedNode Is Nothing Then
                        TreeViewFamiglie.SelectedNode.BackColor = TreeViewFamiglie.BackColor
                    End If

                    TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes.Item(gruppo.Codice & "." & gruppo.Descrizione).Nodes.Item(s.Codice.ToString)
                    TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue

                    codSost = s.Codice

                    'Carica dettaglio
                    LoadSostanza(codSost)

                    ButtonAnnulla.Enabled() = False
                    ButtonSalva.Enabled() = False
                    ButtonModifica.Enabled() = True
                    ButtonNuovo.Enabled() = True
                    ButtonCerca.Enabled() = True
                    EnableControl(False)
                    TreeViewFamiglie.Enabled = True
                    ButtonNuovo.Focus()
                End If
            End If
        End If
    End Sub

#End Region

#Region " Resize DataGridView "

    ''' <summary>
    ''' Keeps the risk grid columns fitted to the designer width whenever the grid is resized.
    ''' </summary>
    Private Sub dgvRischi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRischi.Resize
        GridViewResizer.Resize(dgvRischi, dgvRischiWidth)
    End Sub

#End Region

#Region " dgvRischi row enter "

    ''' <summary>
    ''' Loads the entered row's risk details, reading the code from the hidden RisSostId column.
    ''' During the risk update reload alreadySelected is True, so codRisSost keeps the edited risk's
    ''' code.
    ''' </summary>
    Private Sub dgvRischi_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRischi.RowEnter
        If e.RowIndex >= 0 Then
            Dim codice As Integer = dgvRischi.Rows(e.RowIndex).Cells("RisSostId").Value
            If Not alreadySelected Then
                codRisSost = codice
                selectedRow = e.RowIndex
            End If
            LoadRischioSostanza(codice)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a data row enters risk update mode by calling the Modifica handler directly;
    ''' header cells have RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub dgvRischi_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRischi.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            'Forzo il click sul pulsante modifica
            ButtonRischioModifica_Click(ButtonRischioModifica, New System.EventArgs)
        End If
    End Sub
#End Region

#Region " Buttons rischi "

    ''' <summary>
    ''' Enters risk insert mode. The grid, tree, substance tab and the other risk and DPI buttons
    ''' are locked until Salva or Annulla, and the inputs are cleared; isNew is the same flag the
    ''' substance Save reads.
    ''' </summary>
    Private Sub ButtonRischioNuovo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonRischioNuovo.Click
        dgvRischi.Enabled = False
        TreeViewFamiglie.Enabled = False
        ButtonRischioNuovo.Enabled = False
        ButtonRischioImporta.Enabled = False
        ButtonRischioModifica.Enabled = False
        ButtonRischioSalva.Enabled = True
        ButtonRischioAnnulla.Enabled = True
        ButtonRischioElimina.Enabled = False
        ButtonAddDPI.Enabled = False
        ButtonDelDPI.Enabled = False
        EnableControlRischi(True)
        TabPageSostanza.Enabled = False
        ClearRischioSostanza()
        txtRischioDescr.Focus()
        isNew = True

    End Sub

    ''' <summary>
    ''' Enters risk update mode on the current risk without clearing, so the loaded values are
    ''' edited in place; unlike Nuovo it does not change Elimina.
    ''' </summary>
    Private Sub ButtonRischioModifica_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonRischioModifica.Click
        dgvRischi.Enabled = False
        TreeViewFamiglie.Enabled = False
        ButtonRischioNuovo.Enabled = False
        ButtonRischioImporta.Enabled = False
        ButtonRischioModifica.Enabled = False
        ButtonRischioSalva.Enabled = True
        ButtonRischioAnnulla.Enabled = True
        ButtonAddDPI.Enabled = False
        ButtonDelDPI.Enabled = False
        EnableControlRischi(True)
        TabPageSostanza.Enabled = False
        txtRischioDescr.Focus()
        isNew = False
    End Sub

#Region " Button rischi annulla "

    ''' <summary>
    ''' Reloads codRisSost to discard edits and restores the buttons from the grid contents: edit,
    ''' delete and DPI add need at least one risk, and DPI delete needs at least one DPI row. After
    ''' a cancelled insert, codRisSost still holds the risk shown before, so that risk comes back.
    ''' </summary>
    Private Sub ButtonRischioAnnulla_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonRischioAnnulla.Click
        dgvRischi.Enabled = True
        TreeViewFamiglie.Enabled = True
        LoadRischioSostanza(codRisSost)
        ButtonRischioNuovo.Enabled() = True
        ButtonRischioImporta.Enabled() = True
        If dgvRischi.RowCount > 0 Then
            ButtonRischioModifica.Enabled() = True
            ButtonRischioElimina.Enabled() = True
        End If
        ButtonRischioSalva.Enabled() = False
        ButtonRischioAnnulla.Enabled() = False

        'DPI
        If dgvRischi.RowCount > 0 Then
            ButtonAddDPI.Enabled() = True
        End If

        If dgvDPI.RowCount > 0 Then
            ButtonDelDPI.Enabled() = True
        End If

        TabPageSostanza.Enabled = True
        EnableControlRischi(False)
        ButtonRischioNuovo.Focus()
    End Sub

#End Region

#Region " Button rischi elimina "

    ''' <summary>
    ''' Deletes the current risk. On success, LoadRischi reselects the first remaining risk, or sets
    ''' codRisSost to -1 and disables the row buttons when none is left.
    ''' </summary>
    Private Sub ButtonRischioElimina_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonRischioElimina.Click
        If RischioSostanza.EliminaRischioSostanza(codRisSost, dbCon) = True Then
            dgvRischi.Enabled = True
            ClearRischioSostanza()
            LoadRischi()
            ButtonRischioNuovo.Enabled() = True
            ButtonRischioImporta.Enabled() = True
            ButtonRischioSalva.Enabled() = False
            ButtonRischioAnnulla.Enabled() = False
            EnableControlRischi(False)
            TreeViewFamiglie.Enabled = True
        End If

    End Sub

#End Region

#Region " Button rischi salva "

    ''' <summary>
    ''' Checks the description, builds a RischioSostanza for the substance in codSost and inserts or
    ''' updates it according to isNew. Afterwards the grid is reloaded, the saved risk is reselected
    ''' and shown, and the view-mode buttons come back.
    ''' </summary>
    Private Sub ButtonRischioSalva_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonRischioSalva.Click

        If txtRischioDescr.Text.Length = 0 Then
            MsgBox("Inserisci la descrizione del rischio!", MsgBoxStyle.Exclamation)
            txtRischioDescr.Focus()
            Exit Sub
        End If

        Dim r As New RischioSostanza
        With r
            .CodiceSostanza = codSost
            .Descrizione = txtRischioDescr.Text
            ' Index 0 is the blank picker entry, so Danno and Probabilità are set only for a real
            ' level and otherwise keep the object's default.
            If cpDanno.SelectedIndex > 0 Then
                .Danno = cpDanno.SelectedIndex
            End If
            If cpProb.SelectedIndex > 0 Then
                .Probabilità = cpProb.SelectedIndex
            End If
            .Misure = txtRischioMisure.Text
            .StrumentiSupporto = txtRischiSupporto.Text
            .Informazione = chkRischiInformazione.Checked
            .Formazione = chkRischiFormazione.Checked
            .Addestramento = chkRischiAddestramento.Checked
            .SorveglianzaSanitaria = chkRischiSorveglianza.Checked
            .SorveglianzaSanitariaDescrizione = cmbRischiSorveglianza.Text
            .StrumentiSupporto = txtRischiSupporto.Text
            .MisureMiglioramento = txtRischiMiglioramento.Text
            ' The term is stored as the combo index, and LoadRischioSostanza assigns it back
            ' directly unless it is -1.
            .TermineAttuazione = cmbRischiTermine.SelectedIndex
            ' The date is stored only for term index 5; for other terms TerminaAttuazioneData
            ' keeps the object's default.
            If .TermineAttuazione = 5 Then
                .TerminaAttuazioneData = txtRischiDataTermine.Value
            End If
            .Incaricati = txtRischiIncaricati.Text
        End With

        If isNew Then
            ' A positive return is the new risk's code; zero or less leaves the form in risk
            ' insert mode.
            Dim codice As Integer = RischioSostanza.InserisciRischioSostanza(r, dbCon)
            If codice > 0 Then
                dgvRischi.Enabled = True

                'Ricarica lista
                LoadRischi()

                'Seleziono la riga corrispondente
                Dim trovato As Boolean = False
                ' LoadRischi selects the first row, so the new risk's row is searched for by id
                ' and selected here instead.
                Dim i As Integer = 0
                While (Not trovato And i < dgvRischi.RowCount)
                    If Not dgvRischi.Rows(i).Cells("RisSostId").Value = codice Then
                        i = i + 1
                    Else
                        trovato = True
                    End If
                End While
                dgvRischi.Rows(i).Cells("RisSostDescr").Selected = True

                ' Set explicitly because LoadRischi left codRisSost on the first row.
                codRisSost = codice

                'Carica dettaglio
                LoadRischioSostanza(codRisSost)

                ButtonRischioAnnulla.Enabled = False
                ButtonRischioSalva.Enabled = False
                ButtonRischioModifica.Enabled = True
                ButtonRischioNuovo.Enabled = True
                ButtonRischioImporta.Enabled = True

                'DPI
                If dgvRischi.RowCount > 0 Then
                    ButtonAddDPI.Enabled() = True
                End If

                If dgvDPI.RowCount > 0 Then
                    ButtonDelDPI.Enabled() = True
                End If

                TabPageSostanza.Enabled = True
                EnableControlRischi(False)
                TreeViewFamiglie.Enabled = True
            End If
        Else
            ' Confirmation defaults to No; answering No keeps the risk in update mode.
            Dim answer As Integer = MsgBox("Salvare le modifiche apportate al rischio?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If answer = MsgBoxResult.Yes Then
                r.Codice = codRisSost
                If RischioSostanza.ModificaRischioSostanza(r, dbCon) Then

                    ' Keeps RowEnter from changing the current risk while LoadRischi rebinds the
                    ' grid; the edited risk is then found again by its code.
                    alreadySelected = True

                    dgvRischi.Enabled = True

                    'Ricarica lista
                    LoadRischi()

                    'Seleziono la riga corrispondente
                    selectedRow = RigaConValore(dgvRischi, "RisSostId", r.Codice)
                    dgvRischi.Rows(selectedRow).Cells("RisSostDescr").Selected = True
                    Dim stringCodice As String = dgvRischi.Rows(selectedRow).Cells("RisSostId").Value
                    codRisSost = CInt(stringCodice)

                    'Carica dettaglio
                    LoadRischioSostanza(codRisSost)

                    ' Cleared only after the detail load, so any RowEnter raised by the reload and
                    ' the selection above leaves codRisSost alone.
                    alreadySelected = False

                    ButtonRischioAnnulla.Enabled() = False
                    ButtonRischioSalva.Enabled() = False
                    ButtonRischioModifica.Enabled() = True
                    ButtonRischioNuovo.Enabled() = True
                    ButtonRischioImporta.Enabled() = True

                    'DPI
                    If dgvRischi.RowCount > 0 Then
                        ButtonAddDPI.Enabled() = True
                    End If

                    If dgvDPI.RowCount > 0 Then
                        ButtonDelDPI.Enabled() = True
                    End If

                    EnableControlRischi(False)
                    TabPageSostanza.Enabled = True
                    TreeViewFamiglie.Enabled = True
                End If
            End If
        End If
    End Sub

#End Region

#End Region

#Region " Button rischi importa "

    ''' <summary>
    ''' Copies a risk chosen in RischiRicercaForm, together with its DPI list, onto this substance.
    ''' The duplicate check compares description text, not ids, and a match only shows a warning.
    ''' </summary>
    Private Sub ButtonRischioImporta_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonRischioImporta.Click

        Dim obj As New RischiRicercaForm(opz, dbCon)
        obj.Icon = Icon
        obj.ShowDialog()
        Dim codice As Integer = obj.CodiceRischioSelezionato

        If codice > 0 Then

            Dim descrizione As String = obj.DescrizioneRischioSelezionato
            'Inserisco il Rischio, solo se non è già stato inserito
            Dim presente As Boolean = False
            For Each row As DataGridViewRow In dgvRischi.Rows
                If CStr(row.Cells("RisSostDescr").Value).Equals(descrizione) Then
                    presente = True
                End If
            Next

            If presente Then
                MsgBox("Il rischio è già stato inserito!", MsgBoxStyle.Exclamation)
            Else
                ' Every field except the code is copied from the chosen risk into a new substance
                ' risk, including its stored term and date.
                Dim r As Rischio = Rischio.DettaglioRischio(codice, dbCon)

                Dim rs As New RischioSostanza
                With rs
                    .CodiceSostanza = codSost
                    .Descrizione = r.Descrizione
                    .Danno = r.Danno
                    .Probabilità = r.Probabilità
                    .Misure = r.Misure
                    .StrumentiSupporto = r.StrumentiSupporto
                    .Informazione = r.Informazione
                    .Formazione = r.Formazione
                    .Addestramento = r.Addestramento
                    .SorveglianzaSanitaria = r.SorveglianzaSanitaria
                    .SorveglianzaSanitariaDescrizione = r.SorveglianzaSanitariaDescrizione
                    .MisureMiglioramento = r.MisureMiglioramento
                    .TermineAttuazione = r.TermineAttuazione
                    .TerminaAttuazioneData = r.TerminaAttuazioneData
                    .Incaricati = r.Incaricati
                End With
                Dim codiceRischioSostanza As Integer = RischioSostanza.InserisciRischioSostanza(rs, dbCon)
                ' If the insert fails, no DPI rows are copied and the grid is not reloaded.
                If codiceRischioSostanza <= 0 Then Exit Sub

                'Copio DPI
                Dim listaDpi As List(Of DPIRischi) = DPIRischi.ListaDPIRischi(r.Codice, dbCon)
                For Each dpiRischio As DPIRischi In listaDpi
                    Dim dpiRischioSostanza As New DPIRischiSostanze
                    With dpiRischioSostanza
                        .CodiceRischioSostanza = codiceRischioSostanza
                        .CodiceDPI = dpiRischio.CodiceDPI
                        .Descrizione = dpiRischio.Descrizione
                    End With
                    DPIRischiSostanze.InserisciDPIRischiSostanze(dpiRischioSostanza, dbCon)
                Next

                'Ricarica lista
                LoadRischi()

                'Seleziono la riga corrispondente
                Dim trovato As Boolean = False
                Dim i As Integer = 0
                While (Not trovato And i < dgvRischi.RowCount)
                    If Not dgvRischi.Rows(i).Cells("RisSostId").Value = codiceRischioSostanza Then
                        i = i + 1
                    Else
                        trovato = True
                    End If
                End While
                dgvRischi.Rows(i).Cells("RisSostDescr").Selected = True

                ' After the reload, the imported risk becomes current and its details and copied
                ' DPI list are shown.
                codRisSost = codiceRischioSostanza
                'Carica dettaglio
                LoadRischioSostanza(codRisSost)

                ButtonRischioAnnulla.Enabled = False
                ButtonRischioSalva.Enabled = False
                ButtonRischioModifica.Enabled = True
                ButtonRischioNuovo.Enabled = True
                ButtonRischioImporta.Enabled = True


            End If
        End If

    End Sub

#End Region

#Region " cpProb SelectionChangeCommitted "

    ''' <summary>
    ''' Recomputes gravity and the suggested term whenever the user commits a damage or probability
    ''' choice. Code that sets SelectedIndex does not raise this event, so loading a risk never
    ''' overwrites its stored term. For example, Modesto (2) times Probabile (3) gives 6, which sets
    ''' gravity index 3 and term index 2.
    ''' </summary>
    Private Sub cpProb_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpProb.SelectionChangeCommitted, cpDanno.SelectionChangeCommitted

        If cpDanno.SelectedIndex > 0 And cpProb.SelectedIndex > 0 Then
            Dim val As Integer = cpDanno.SelectedIndex * cpProb.SelectedIndex
            Select Case val

                Case 1, 2

                    cpGravità.SelectedIndex = 1
                    'Rischio
                    cmbRischiTermine.SelectedIndex = 4

                Case 3, 4

                    cpGravità.SelectedIndex = 2
                    'Rischio
                    cmbRischiTermine.SelectedIndex = 3

                Case 6, 7, 8, 9

                    cpGravità.SelectedIndex = 3
                    'Rischio
                    cmbRischiTermine.SelectedIndex = 2

                Case 12, 13, 14, 15, 16

                    'Gravissimo!
                    cpGravità.SelectedIndex = 4
                    'Rischio
                    cmbRischiTermine.SelectedIndex = 1

                Case 5, 10, 11

                    Exit Select

            End Select
        Else
            ' With either picker blank, gravity returns to the blank entry while the term is left
            ' as it was.
            cpGravità.SelectedIndex = 0
        End If

    End Sub

#End Region

#Region " Sorveglianza "

    ''' <summary>
    ''' The surveillance description combo is visible only while the box is ticked, but its text is
    ''' saved either way.
    ''' </summary>
    Private Sub chkRischiSorveglianza_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles chkRischiSorveglianza.CheckedChanged
        cmbRischiSorveglianza.Visible = chkRischiSorveglianza.Checked
    End Sub

#End Region

#Region " Termine di attuazione "

    ''' <summary>
    ''' Shows the date picker only for the "Data fissa" item; the check is skipped when no item is
    ''' selected and the index is -1.
    ''' </summary>
    Private Sub cmbRischiTermine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmbRischiTermine.SelectedIndexChanged

        If cmbRischiTermine.SelectedIndex >= 0 Then

            If cmbRischiTermine.SelectedItem.Equals("Data fissa") Then
                txtRischiDataTermine.Visible = True
            Else
                txtRischiDataTermine.Visible = False
            End If
        End If

    End Sub

#End Region

#Region " Resize DataGridView DPI "

    ''' <summary>
    ''' Keeps the DPI grid columns fitted to the designer width captured in the constructor.
    ''' </summary>
    Private Sub dgvDPI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDPI.Resize
        GridViewResizer.Resize(dgvDPI, dgvDPIWidth)
    End Sub

#End Region

#Region " Button aggiungi dispositivo "

    ''' <summary>
    ''' Picks a DPI in DPIRicercaForm and links it to the current risk, unless a row with the same
    ''' DPI id is already present. After the insert, the grid is reloaded and the new link row,
    ''' found by the id the insert returned, is selected; if it is not found, the first row is
    ''' selected.
    ''' </summary>
    Private Sub ButtonAddDPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddDPI.Click

        Dim obj As New DPIRicercaForm(dbCon)
        obj.Icon = Icon
        obj.ShowDialog()
        Dim codice As Integer = obj.CodiceDPISelezionato
        Dim nuovoNome As String = obj.NomeDPISelezionato
        obj.Dispose()

        If codice > 0 Then

            Dim presente As Boolean = False
            For Each row As DataGridViewRow In dgvDPI.Rows
                If row.Cells("DPIRiSostDPIId").Value = codice Then
                    presente = True
                End If
            Next

            If presente Then
                MsgBox("Il DPI è già associato al rischio!", MsgBoxStyle.Exclamation)
            Else
                Dim dpi As New DPIRischiSostanze
                With dpi
                    ' The link goes to codRisSost, the risk shown in the detail panel.
                    .CodiceRischioSostanza = codRisSost
                    .CodiceDPI = codice
                    .Descrizione = nuovoNome
                End With
                'Inserisco
                Dim c As Integer = DPIRischiSostanze.InserisciDPIRischiSostanze(dpi, dbCon)
                loadDPI(codRisSost)
                Dim ok As Boolean = False
                Dim i As Integer = 0
                While (Not ok And i < dgvDPI.RowCount)
                    If Not dgvDPI.Rows(i).Cells("DPIRiSostId").Value = c Then
                        i = i + 1
                    Else
                        ok = True
                    End If
                End While
                If ok Then
                    dgvDPI.Rows(i).Cells("DPIRiSostDescr").Selected = True
                ElseIf dgvDPI.RowCount > 0 Then
                    dgvDPI.Rows(0).Cells("DPIRiSostDescr").Selected = True
                End If
            End If
        End If

    End Sub

#End Region

#Region " Button Elimina DPI Rischio "

    ''' <summary>
    ''' Deletes the link row that comes first in the grid's SelectedRows, then reloads the current
    ''' risk's DPI list. loadDPI enables this button only when rows exist.
    ''' </summary>
    Private Sub ButtonDelDPI_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonDelDPI.Click

        If dgvDPI.RowCount > 0 Then
            Dim c As Integer = dgvDPI.SelectedRows(0).Cells("DPIRiSostId").Value
            If DPIRischiSostanze.EliminaDPIRischiSostanze(c, dbCon) Then
                loadDPI(codRisSost)
            End If
        End If

    End Sub

#End Region

End Class

''' <summary>
''' Windows Forms MDI child that maintains equipment items sorted into groups and subgroups, the
''' risks attached to each item, and the DPI entries attached to each risk, all through the shared
''' OleDb connection. A tree keyed by group code, "group.subgroup" and item code drives selection.
''' Picking an item node sets codAttr and loads the item, whose risk grid makes a risk current in
''' codRisAttr and loads that risk's DPI grid. The Nuovo and Modifica buttons lock the tree and
''' grids until Salva or Annulla, and the isNew flag they set tells the matching Salva handler
''' whether to insert or update. Combo and picker positions double as stored codes: a group's index
''' is its code minus one, while the subgroup combo and the level pickers keep a blank entry at
''' index 0 so that index equals code.
''' </summary>
Public Class AttrezziForm
    ''' <summary>
    ''' Connection supplied by the caller; it is passed to each list, detail, insert, update and
    ''' delete call below, and both grid loaders fill their adapters from it.
    ''' </summary>
    Private dbCon As OleDb.OleDbConnection
    ''' <summary>
    ''' Options object that this form only passes on to the two search dialogs it opens.
    ''' </summary>
    Private opz As Opzioni

    ' Codice dell'attrezzatura su cui si sta lavorando
    Private codAttr As Integer = -1

    ''' <summary>
    ''' Set by ButtonNuovo_Click and ButtonModifica_Click, and also by ButtonRischioNuovo_Click and
    ''' ButtonRischioModifica_Click. ButtonSalva_Click and ButtonRischioSalva_Click each read it to
    ''' choose between insert and update, so it holds the mode of whichever edit was entered last.
    ''' </summary>
    Private isNew As Boolean = False

    ' Riferimento al rischio su cui si sta lavorando
    Private codRisAttr As Integer = -1

    Private isNewRisSost As Boolean = False

    ''' <summary>
    ''' While True, dgvRischi_RowEnter still shows the entered row but leaves codRisAttr and
    ''' selectedRow unchanged; the update branch of ButtonRischioSalva_Click raises it around its
    ''' grid reload.
    ''' </summary>
    Private alreadySelected As Boolean
    ''' <summary>
    ''' Grid row index of the current risk, written by dgvRischi_RowEnter when alreadySelected is
    ''' False and by the update branch of ButtonRischioSalva_Click.
    ''' </summary>
    Private selectedRow As Integer

    ' Dimensioni iniziali delle griglie
    Private dgvRischiWidth As Integer
    ''' <summary>
    ''' Both widths are captured once in the constructor, before any data is bound, and are handed
    ''' to GridViewResizer.Resize on every reload and every Resize event of the matching grid.
    ''' </summary>
    Private dgvDPIWidth As Integer

    ''' <summary>
    ''' Node that was selected when the tree last lost focus. TreeViewFamiglie_AfterSelect clears
    ''' its highlight, which covers item nodes that the two-level reset loop there does not reach.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection, ByRef father As Form)

        Me.MdiParent = father
        Me.opz = opz
        Me.dbCon = dbCon

        'Questa chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Both combos start on their first entry; ClearRischioAttrezzo later returns
        ' cmbRischiTermine to index 0 whenever the risk panel is emptied.
        cmbRischiTermine.SelectedIndex = 0
        cmbRischiSorveglianza.SelectedIndex = 0

        ' The widths are read right after InitializeComponent, so GridViewResizer always receives
        ' the designer width as its reference rather than a width changed by a later resize.
        dgvRischiWidth = dgvRischi.Size.Width
        dgvDPIWidth = dgvDPI.Size.Width

        ' The pickers are filled before CreateTree. ClearRischioAttrezzo, which the tree's
        ' selection handler can reach through ClearAttrezzo, sets each picker's SelectedIndex to 0
        ' and needs that entry to exist.
        LoadColorPicker()
        CreateTree()
        ' The group combo is filled in list order, and the rest of the form treats position i as
        ' group code i + 1.
        LoadGruppiAttrezzature()
        ' The risks tab stays locked until LoadAttrezzo shows a real item.
        TabPageRischi.Enabled = False

    End Sub

#Region "Albero attrezzature"

    ''' <summary>
    ''' Crea l'albero delle attrezzature
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateTree()
        Dim attrezzature As List(Of Attrezzo)
        Dim gruppiAttrezzature As List(Of GruppoAttrezzatura)
        Dim sottogruppiAttrezzature As List(Of SottogruppoAttrezzature)
        Dim root As TreeNode
        Dim codGruppoAttrezzature As Integer
        Dim codSottogruppoAttrezzature As Integer

        ' Pulisce l'albero
        root = TreeViewFamiglie.Nodes(0)
        ' The root is selected before its children are removed, so the selection never refers to a
        ' discarded node, and every rebuild ends with the root selected.
        TreeViewFamiglie.SelectedNode = root
        root.Nodes.Clear()


        ' Groups are read again from the database here, independently of the group combo, so each
        ' rebuild reflects the stored data.
        gruppiAttrezzature = GruppoAttrezzatura.ListaGruppiAttrezzature(dbCon)
        attrezzature = Nothing

        Dim i As Integer
        For i = 0 To gruppiAttrezzature.Count - 1
            ' Groups with an empty description or the description "Altro" get no node, so their
            ' items never appear in the tree even though the group combo still lists them. And
            ' evaluates both sides, so Descrizione must not be Nothing.
            If gruppiAttrezzature(i).Descrizione.Length > 0 And Not gruppiAttrezzature(i).Descrizione.Equals("Altro") Then

                ' The node key is the group code as text, for example code 2 gives key "2"; the
                ' subgroup and item lookups below find this node through that key.
                root.Nodes.Add(gruppiAttrezzature(i).Codice, gruppiAttrezzature(i).Descrizione)
                codGruppoAttrezzature = gruppiAttrezzature(i).Codice

                sottogruppiAttrezzature = SottogruppoAttrezzature.ListaSottogruppiAttrezzature(codGruppoAttrezzature, dbCon)

                Dim j As Integer
                For j = 0 To sottogruppiAttrezzature.Count - 1

                    codSottogruppoAttrezzature = sottogruppiAttrezzature(j).CodiceSottogruppo
                    ' Aggiunge il sottogruppo
                    root.Nodes(codGruppoAttrezzature.ToString).Nodes.Add(codGruppoAttrezzature & "." & codSottogruppoAttrezzature, sottogruppiAttrezzature(j).Descrizione)

                    ' Attrezzature con codice gruppo e sottogruppo specificati
                    attrezzature = Attrezzo.ListaAttrezzi(codGruppoAttrezzature, codSottogruppoAttrezzature, dbCon)

                    ' Aggiunge le attrezzature del sottogruppo e del gruppo
                    For Each attrezzo As Attrezzo In attrezzature
                        ' Example: group 2, subgroup 3, item 15 gives the path "2", then "2.3",
                        ' then "15". Items are added only inside the subgroup loop, so an item
                        ' outside its group's subgroup list has no node; the search and save
                        ' handlers then fall back to the root.
                        root.Nodes(codGruppoAttrezzature.ToString).Nodes(codGruppoAttrezzature & "." & codSottogruppoAttrezzature).Nodes.Add(attrezzo.Codice, attrezzo.Nome)
                    Next
                Next
            End If
        Next

        ' After a rebuild the selection is the root set above, so the root is highlighted and
        ' expanded to show the groups.
        If TreeViewFamiglie.SelectedNode IsNot Nothing Then
            TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
            TreeViewFamiglie.SelectedNode.Expand()
        End If

    End Sub

    ''' <summary>
    ''' Empties the item fields and, through ClearRischioAttrezzo, the risk panel and the DPI grid,
    ''' then locks the risks tab. Setting cmbGruAttr to -1 raises its SelectedIndexChanged, whose
    ''' guard skips rebuilding the subgroup list. codAttr and the buttons are left to the callers.
    ''' </summary>
    Private Sub ClearAttrezzo()
        txtNome.Text = ""
        txtDescrizione.Text = ""
        txtMisure.Text = ""
        cmbGruAttr.SelectedIndex = -1
        cmbSottoGruAttr.SelectedIndex = -1
        dgvRischi.DataSource = Nothing
        ClearRischioAttrezzo()

        TabPageRischi.Enabled = False
    End Sub

    ''' <summary>
    ''' Always clears first, so a code of 0 or below leaves an empty form with the risks tab locked.
    ''' LoadRischi reads the field codAttr rather than this parameter, which is why each caller
    ''' assigns Me.codAttr before calling.
    ''' </summary>
    Private Sub LoadAttrezzo(codAttr As Integer)

        ClearAttrezzo()

        If codAttr > 0 Then

            Dim attrezzo As Attrezzo
            attrezzo = Attrezzo.DettaglioAttrezzo(codAttr, dbCon)

            With attrezzo
                txtNome.Text = .Nome
                txtDescrizione.Text = .Descrizione
                txtMisure.Text = .MisurePreventive
                ' Group code to position: code 3 selects index 2. This must come before the
                ' subgroup line, because the change rebuilds the subgroup list with a blank entry
                ' at index 0 and resets it to that entry.
                cmbGruAttr.SelectedIndex = .CodiceGruppoAttrezzature - 1
                ' With the blank entry first, the subgroup code is the index itself: subgroup 4
                ' selects index 4, and code 0 selects the blank.
                cmbSottoGruAttr.SelectedIndex = .CodiceSottoGruppoAttrezzature
            End With

            ' Only loading an existing item enables editing and deleting; ClearAttrezzo does not
            ' disable them, so callers without an item do that themselves.
            ButtonModifica.Enabled = True
            ButtonElimina.Enabled = True

            TabPageRischi.Enabled = True
            LoadRischi()
        End If
    End Sub

    ''' <summary>
    ''' Toggles only the five item detail inputs; each caller sets the button states itself.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean)
        txtNome.Enabled = enable
        txtDescrizione.Enabled = enable
        cmbGruAttr.Enabled = enable
        cmbSottoGruAttr.Enabled = enable
        txtMisure.Enabled = enable
    End Sub

    ''' <summary>
    ''' Each picker gets a blank first entry, so index 0 means "not set" and levels 1 to 4 sit at
    ''' indices 1 to 4, the same numbers stored as Danno and Probabilità and used in the gravity
    ''' bands.
    ''' </summary>
    Private Sub LoadColorPicker()

        Dim colInfo As ColorPicker.ColorInfo = New ColorPicker.ColorInfo("", Nothing)
        ' livello di probabilità
        cpProb.Items.Add(colInfo)
        ' livello di pericolosità
        cpDanno.Items.Add(colInfo)
        ' valore di gravità
        cpGravità.Items.Add(colInfo)

        ' livello di probabilità
        colInfo = New ColorPicker.ColorInfo("Improbabile", Color.Green)
        ' Probability levels from lowest to highest; the position is the stored level.
        cpProb.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Possibile", Color.Yellow)
        cpProb.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Probabile", Color.Orange)
        cpProb.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Molto probabile", Color.Red)
        cpProb.Items.Add(colInfo)

        ' livello di pericolosità
        colInfo = New ColorPicker.ColorInfo("Lieve", Color.Green)
        ' Damage levels in the same order, so Danno times Probabilità ranges from 1 to 16.
        cpDanno.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Modesto", Color.Yellow)
        cpDanno.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Grave", Color.Orange)
        cpDanno.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Gravissimo", Color.Red)
        cpDanno.Items.Add(colInfo)

        ' valore di gravità
        colInfo = New ColorPicker.ColorInfo("Molto basso", Color.Green)
        ' Gravity entries 1 to 4 are chosen from the damage-probability product in
        ' LoadRischioAttrezzo and cpProb_SelectionChangeCommitted; EnableControlRischi never
        ' toggles this picker.
        cpGravità.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Basso", Color.Yellow)
        cpGravità.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Medio", Color.Orange)
        cpGravità.Items.Add(colInfo)
        colInfo = New ColorPicker.ColorInfo("Alto", Color.Red)
        cpGravità.Items.Add(colInfo)

    End Sub

    ''' <summary>
    ''' Carica i gruppi delle attrezzature
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadGruppiAttrezzature()

        ' Every group returned is added, including those the tree skips, in the order the list
        ' returns them. The form relies on this position, not on the code, mapping index + 1 to
        ' the group code.
        Dim gruppi As List(Of GruppoAttrezzatura) = GruppoAttrezzatura.ListaGruppiAttrezzature(dbCon)

        For Each gruppo As GruppoAttrezzatura In gruppi
            cmbGruAttr.Items.Add(gruppo.Descrizione)
        Next

    End Sub

    ''' <summary>
    ''' Carica i rischi dell'attrezzatura selezionata
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadRischi()
        ' Fills the risk grid for the item in the field codAttr and hides the id column. When any
        ' row exists, the first risk becomes current and its details and DPI grid are loaded; with
        ' none, codRisAttr becomes -1 and the DPI add button and the risk edit and delete buttons
        ' are disabled.
        Dim strSQL As String
        Dim myDS As DataSet
        Dim myDA As OleDb.OleDbDataAdapter

        ' Carica il dataset dei rischi
        strSQL = "SELECT RisAttrId, RisAttrDescr FROM Rischi_Attrezzature WHERE RisAttrAttrId = " & codAttr
        myDS = New DataSet
        myDA = New OleDb.OleDbDataAdapter(strSQL, dbCon)
        myDA.Fill(myDS)
        ' Visualizza il dataset dei rischi
        dgvRischi.DataSource = myDS.Tables(0)
        myDS.Dispose()
        myDA.Dispose()

        ' The id column stays in the grid, hidden, because RowEnter, the save handlers and the
        ' import handler read it to identify rows.
        dgvRischi.Columns("RisAttrId").Visible = False
        dgvRischi.Columns("RisAttrDescr").Width = 873
        ' Visualizza descrizione e misure
        dgvRischi.Columns("RisAttrDescr").HeaderText = "Descrizione"

        ' Abilita il campo a capo
        For Each riga As DataGridViewRow In dgvRischi.Rows
            ' Wrapping is set on the rows present now; every reload rebinds the grid and repeats
            ' this loop.
            riga.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Next

        If dgvRischi.RowCount > 0 Then
            ' The first row becomes current: codRisAttr takes its id and its details fill the
            ' panel.
            codRisAttr = CInt(dgvRischi.Rows(0).Cells("RisAttrId").Value)
            LoadRischioAttrezzo(codRisAttr)
            ButtonAddDPI.Enabled = True
        Else
            codRisAttr = -1
            ButtonAddDPI.Enabled = False
        End If

        If dgvRischi.RowCount = 0 Then
            ButtonRischioElimina.Enabled = False
            ButtonRischioModifica.Enabled = False
        Else
            ButtonRischioElimina.Enabled = True
            ButtonRischioModifica.Enabled = True
        End If

        ' Columns are rescaled against the width recorded at construction; the same call runs on
        ' every resize of the grid.
        GridViewResizer.Resize(dgvRischi, dgvRischiWidth)
    End Sub

    ''' <summary>
    ''' Clears the risk panel, then for a code above 0 fills it from the stored risk and loads that
    ''' risk's DPI grid. Damage and probability stay blank when their stored value is 0 or below.
    ''' </summary>
    Private Sub LoadRischioAttrezzo(codRisAttr As Integer)
        Dim attrezzo As RischioAttrezzo
        Dim gravità As Integer

        ClearRischioAttrezzo()

        If codRisAttr > 0 Then

            attrezzo = RischioAttrezzo.DettaglioRischioAttrezzo(codRisAttr, dbCon)

            With attrezzo

                txtRischioDescr.Text = .Descrizione
                txtRischioMisure.Text = .Misure

                If .Danno > 0 Then
                    ' The stored level is the picker index itself, since index 0 is the blank
                    ' entry.
                    cpDanno.SelectedIndex = .Danno

                End If

                If .Probabilità > 0 Then
                    cpProb.SelectedIndex = .Probabilità
                End If

                ' Example: damage 3 and probability 2 give 6, which falls in the 6 to 9 band.
                gravità = .Danno * .Probabilità

                ' The second test excludes a positive product made from two negative values, for
                ' example -1 times -1 = 1, which would otherwise select the lowest gravity.
                If gravità > 0 And (.Danno > -1 Or .Probabilità > -1) Then
                    ' With both levels in 1 to 4 the only possible products are 1, 2, 3, 4, 6, 8,
                    ' 9, 12 and 16, so the four bands cover all of them; 5, 10 and 11 cannot
                    ' occur. Example: 6 selects gravity index 3.
                    Select Case gravità
                        Case 1 To 2
                            cpGravità.SelectedIndex = 1
                        Case 3 To 4
                            cpGravità.SelectedIndex = 2
                        Case 6 To 9
                            cpGravità.SelectedIndex = 3
                        Case 12 To 16
                            cpGravità.SelectedIndex = 4
                    End Select
                End If

                txtRischiSupporto.Text = .StrumentiSupporto

                chkRischiInformazione.Checked = .Informazione
                chkRischiFormazione.Checked = .Formazione
                chkRischiAddestramento.Checked = .Addestramento
                chkRischiSorveglianza.Checked = .SorveglianzaSanitaria
                cmbRischiSorveglianza.Text = .SorveglianzaSanitariaDescrizione
                txtRischiMiglioramento.Text = .MisureMiglioramento

                ' -1 means no stored deadline, so one is derived from the gravity: the higher the
                ' band, the lower the index, for example product 12 selects index 1. With a
                ' product of 0 no case matches and the index stays 0 from ClearRischioAttrezzo.
                If .TermineAttuazione = -1 Then
                    ' Imposta l'indice in funzione della gravità
                    Select Case gravità
                        Case 1 To 2
                            cmbRischiTermine.SelectedIndex = 4
                        Case 3 To 4
                            cmbRischiTermine.SelectedIndex = 3
                        Case 6 To 9
                            cmbRischiTermine.SelectedIndex = 2
                        Case 12 To 16
                            cmbRischiTermine.SelectedIndex = 1
                        Case 5, 10, 11
                    End Select
                Else
                    ' Any other stored deadline is used directly as the combo index.
                    cmbRischiTermine.SelectedIndex = .TermineAttuazione
                End If

                ' The date is assigned whatever the deadline index is; the picker is only shown
                ' when cmbRischiTermine_SelectedIndexChanged sees the "Data fissa" entry.
                txtRischiDataTermine.Value = .TerminaAttuazioneData
                txtRischiIncaricati.Text = .Incaricati

            End With

            ' The DPI grid follows the risk and is loaded with the same code.
            loadDPI(codRisAttr)
        End If

    End Sub

    ''' <summary>
    ''' Resets the risk fields and the three pickers to their blank state, unbinds the DPI grid and
    ''' disables DPI deletion; codRisAttr is not touched. The date picker is hidden explicitly after
    ''' the deadline combo returns to index 0.
    ''' </summary>
    Private Sub ClearRischioAttrezzo()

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
        txtRischiDataTermine.Value = Nothing
        txtRischiDataTermine.Visible = False
        txtRischiIncaricati.Text = ""

        cpDanno.SelectedIndex = 0
        cpProb.SelectedIndex = 0
        cpGravità.SelectedIndex = 0

        dgvDPI.DataSource = Nothing
        ButtonDelDPI.Enabled = False

    End Sub

    ''' <summary>
    ''' For a risk code above 0, binds that risk's DPI links to the grid and enables deletion only
    ''' when a row exists; otherwise it just unbinds the grid. The DPI id column is kept, hidden, so
    ''' ButtonAddDPI_Click can detect a DPI that is already linked.
    ''' </summary>
    Private Sub loadDPI(ByVal codRiAttr As Integer)

        If codRiAttr > 0 Then
            Dim strSQL As String
            Dim myDS As DataSet
            Dim myDA As OleDb.OleDbDataAdapter

            ' Carica il dataset dei dpi
            strSQL = "SELECT DPIRiAttrId, DPIRiAttrDPIId, DPIRiAttrDescr FROM DPI_Rischi_Attrezzi " & _
                    "WHERE DPIRiAttrRisAttrId = " & codRiAttr
            myDS = New DataSet
            myDA = New OleDb.OleDbDataAdapter(strSQL, dbCon)
            myDA.Fill(myDS)
            ' Visualizza il dataset dei dpi
            dgvDPI.DataSource = myDS.Tables(0)
            myDS.Dispose()
            myDA.Dispose()

            dgvDPI.Columns("DPIRiAttrId").Visible = False
            dgvDPI.Columns("DPIRiAttrDPIId").Visible = False
            ' The visible column gets a fixed width before GridViewResizer rescales it against the
            ' width recorded at construction.
            dgvDPI.Columns("DPIRiAttrDescr").Width = 204
            ' Visualizza la descrizione
            dgvDPI.Columns("DPIRiAttrDescr").HeaderText = "Descrizione"

            If dgvDPI.RowCount = 0 Then
                ButtonDelDPI.Enabled = False
            Else
                ButtonDelDPI.Enabled = True
            End If

            GridViewResizer.Resize(dgvDPI, dgvDPIWidth)
        Else
            dgvDPI.DataSource = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Abilita o meno i controlli legati ai rischi
    ''' </summary>
    ''' <param name="enable"></param>
    ''' <remarks></remarks>
    Private Sub EnableControlRischi(ByVal enable As Boolean)

        ' The gravity picker is not in this list: its value only follows from damage and
        ' probability.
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

#Region "Eventi"

    ' Chiude il form
    Private Sub AttrezziForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' No other child is listed (Mono drops the closing form before FormClosed, .NET after), so
        ' this was the last open child and the main menu is restored.
        If Array.TrueForAll(MdiParent.MdiChildren, Function(c) c Is Me) Then
            ' The parent must be a MainForm, since the cast fails for any other form.
            CType(MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub

    ''' <summary>
    ''' Opens the search dialog modally, reads the chosen item, group and subgroup codes once it
    ''' closes, then loads that item and moves the tree highlight to its node.
    ''' </summary>
    Private Sub ButtonCerca_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCerca.Click
        Dim gruppoAttrSostSoggSelezionato As Integer
        Dim sottogruppoAttrSostSoggSelezionato As Integer
        Dim attrezzoSostSoggSelezionato As Integer


        Dim ricerca As New SostanzeAttrezziMansioniRicercaForm("A", opz, dbCon)
        ricerca.Icon = Me.Icon
        ricerca.ShowDialog()
        attrezzoSostSoggSelezionato = ricerca.CodiceSostanzaAttrezzoSelezionato
        gruppoAttrSostSoggSelezionato = ricerca.CodiceGruppoSelezionato
        sottogruppoAttrSostSoggSelezionato = ricerca.CodiceSottogruppoSelezionato
        ricerca.Dispose()

        ' The dialog's code is tested with >= 0, but LoadAttrezzo fills the form only for codes
        ' above 0, so a code of 0 leaves the form empty.
        If attrezzoSostSoggSelezionato >= 0 Then
            codAttr = attrezzoSostSoggSelezionato
            LoadAttrezzo(attrezzoSostSoggSelezionato)
            ' The highlight is a BackColor set by hand, so the old node is reset before the
            ' selection moves.
            TreeViewFamiglie.SelectedNode.BackColor = TreeViewFamiglie.BackColor
            ' This looks up the item through group, "group.subgroup" and item keys, the same path
            ' CreateTree builds; with no node for it the root stays selected.
            TreeViewFamiglie.SelectedNode = If(TreeViewFamiglie.Nodes(0).Nodes(gruppoAttrSostSoggSelezionato.ToString)?.Nodes(gruppoAttrSostSoggSelezionato & "." & sottogruppoAttrSostSoggSelezionato)?.Nodes(attrezzoSostSoggSelezionato.ToString), TreeViewFamiglie.Nodes(0))
            TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
        End If
    End Sub

    ' Evento scatenato quando si seleziona una voce dell'albero delle attrezzature
    Private Sub TreeViewFamiglie_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewFamiglie.AfterSelect
        ' Resets the hand-set highlight on groups, subgroups, the previously remembered node and,
        ' unless it is reselected, the root, then decides by depth. Only a node three levels below
        ' the root is an item: its name is its code, which goes into codAttr before loading. Any
        ' other node sets codAttr to -1, disables the item buttons and empties the form.
        Dim continua As Boolean
        Dim node1, node2 As TreeNode
        ' Local that shadows the field; the field is set explicitly through Me.
        Dim codAttr As Integer

        For Each node1 In TreeViewFamiglie.Nodes(0).Nodes
            node1.BackColor = TreeViewFamiglie.BackColor
            For Each node2 In node1.Nodes
                node2.BackColor = TreeViewFamiglie.BackColor
            Next
        Next

        If previousSeletedNode IsNot Nothing Then
            previousSeletedNode.BackColor = TreeViewFamiglie.BackColor
        End If

        If TreeViewFamiglie.SelectedNode IsNot TreeViewFamiglie.Nodes(0) Then
            TreeViewFamiglie.Nodes(0).BackColor = TreeViewFamiglie.BackColor
        End If

        continua = True
        If e.Node IsNot TreeViewFamiglie.Nodes(0) Then
            ' Depth test: for an item, Parent is the subgroup and Parent.Parent is the group,
            ' neither the root nor Nothing. For a subgroup Parent.Parent is the root, and for a
            ' group it is Nothing because the root has no parent.
            If e.Node.Parent.Parent IsNot Nothing And e.Node.Parent.Parent IsNot TreeViewFamiglie.Nodes(0) Then
                continua = False
                ' Item node names are the item codes as text, as CreateTree adds them.
                codAttr = CInt(e.Node.Name)
                Me.codAttr = codAttr
                LoadAttrezzo(codAttr)
            End If
        End If

        If continua Then
            Me.codAttr = -1
            ButtonModifica.Enabled = False
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonElimina.Enabled = False
            ClearAttrezzo()
        End If
    End Sub

    'Evento scatenato al doppio click su un nodo dell'albero di un attrezzatura
    Private Sub TreeViewFamiglie_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeViewFamiglie.NodeMouseDoubleClick

    End Sub

    'Evento scatenato quando il treeNodeSelezionato ha perso il focus
    Private Sub TreeViewFamiglie_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles TreeViewFamiglie.Validating
        ' Losing focus keeps the selected node visibly highlighted and remembers it, so the next
        ' AfterSelect can clear that highlight at any depth.
        TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = TreeViewFamiglie.SelectedNode
    End Sub


#Region "Gestione Attrezzature"


    ''' <summary>
    ''' Enters insert mode: locks the tree and the search, empties the form, sets isNew and
    ''' pre-fills group and subgroup from the node selected in the tree.
    ''' </summary>
    Private Sub ButtonNuovo_Click(sender As System.Object, e As System.EventArgs) Handles ButtonNuovo.Click

        TreeViewFamiglie.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonCerca.Enabled = False
        ButtonElimina.Enabled = False

        EnableControl(True)

        ClearAttrezzo()

        ' Imposta il gruppo selezionato dall'albero
        txtNome.Focus()
        isNew = True
        ' Group node names are codes, so code 2 selects index 1. Subgroup node names are
        ' "group.subgroup", and the part after the dot is the subgroup index: "2.3" selects group
        ' index 1 and subgroup index 3. The string-to-number conversions are implicit.
        If TreeViewFamiglie.SelectedNode IsNot TreeViewFamiglie.Nodes(0) Then
            If TreeViewFamiglie.SelectedNode.Parent Is TreeViewFamiglie.Nodes(0) Then
                'nodo selezionato è un gruppo
                cmbGruAttr.SelectedIndex = TreeViewFamiglie.SelectedNode.Name - 1
            ElseIf TreeViewFamiglie.SelectedNode.Parent.Parent Is TreeViewFamiglie.Nodes(0) Then
                'nodo selezionato è un sottogruppo
                cmbGruAttr.SelectedIndex = TreeViewFamiglie.SelectedNode.Parent.Name - 1
                ' The group was set on the line before; that change rebuilt this list and reset it
                ' to 0, so the subgroup must be chosen afterwards.
                cmbSottoGruAttr.SelectedIndex = TreeViewFamiglie.SelectedNode.Name.Split(CChar("."))(1)
            ElseIf TreeViewFamiglie.SelectedNode.Parent.Parent.Parent Is TreeViewFamiglie.Nodes(0) Then
                'nodo selezionato è un'attrezzatura
                cmbGruAttr.SelectedIndex = TreeViewFamiglie.SelectedNode.Parent.Parent.Name - 1
                ' For an item node the grandparent is the group and the parent is the subgroup,
                ' read in the same way.
                cmbSottoGruAttr.SelectedIndex = TreeViewFamiglie.SelectedNode.Parent.Name.Split(CChar("."))(1)
            End If
        Else
            ' With the root selected nothing is pre-filled.
            cmbGruAttr.SelectedIndex = -1
            cmbSottoGruAttr.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Enters update mode on the current item. The risks tab stays locked while the item is edited
    ''' and is unlocked again by the LoadAttrezzo call in Salva or Annulla.
    ''' </summary>
    Private Sub ButtonModifica_Click(sender As System.Object, e As System.EventArgs) Handles ButtonModifica.Click
        TreeViewFamiglie.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonCerca.Enabled = False
        EnableControl(True)
        txtNome.Focus()

        isNew = False
        TabPageRischi.Enabled = False
    End Sub

    ''' <summary>
    ''' Discards edits by reloading codAttr from the database. After an aborted insert this shows
    ''' the item that was selected before, or an empty form when codAttr is -1.
    ''' </summary>
    Private Sub ButtonAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAnnulla.Click
        TreeViewFamiglie.Enabled = True
        LoadAttrezzo(codAttr)

        ButtonNuovo.Enabled = True
        If codAttr > 0 Then
            ButtonModifica.Enabled = True
            ButtonElimina.Enabled = True
        End If

        ButtonSalva.Enabled = False
        ButtonAnnulla.Enabled = False
        ButtonCerca.Enabled = True
        EnableControl(False)

        ButtonNuovo.Focus()
    End Sub

    ''' <summary>
    ''' On success the form is emptied and the tree rebuilt, which leaves the root selected; on
    ''' failure nothing changes.
    ''' </summary>
    Private Sub ButtonElimina_Click(sender As System.Object, e As System.EventArgs) Handles ButtonElimina.Click

        If Attrezzo.EliminaAttrezzo(codAttr, dbCon) Then
            codAttr = -1
            ClearAttrezzo()
            ' Ricostruisce l'albero delle attrezzature
            CreateTree()
            ButtonNuovo.Enabled = True
            ButtonModifica.Enabled = False
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonElimina.Enabled = False
            ButtonCerca.Enabled = True
            EnableControl(False)
            TreeViewFamiglie.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Checks the name and group, builds an Attrezzo from the inputs and inserts or updates it
    ''' according to isNew. On success the tree is rebuilt, the saved item's node highlighted and
    ''' the item reloaded in view mode. A failed call or a No answer leaves the form in edit mode.
    ''' </summary>
    Private Sub ButtonSalva_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSalva.Click
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserisci il nome dell'attrezzatura!", MsgBoxStyle.Exclamation)
            txtNome.Focus()
            Exit Sub
        End If

        If cmbGruAttr.SelectedIndex = -1 Then
            MsgBox("Seleziona il gruppo di appartenenza!", MsgBoxStyle.Exclamation)
            cmbGruAttr.Focus()
            Exit Sub
        End If

        ' A blank subgroup is replaced by the last entry in the list unless the last group is
        ' selected. Example: with four subgroups the list holds five entries, blank plus four, so
        ' index 4 is chosen; a group with no subgroups has only the blank, so the index stays 0.
        If (cmbSottoGruAttr.SelectedIndex = -1 Or cmbSottoGruAttr.SelectedItem = "") AndAlso (cmbGruAttr.SelectedIndex <> cmbGruAttr.Items.Count - 1) Then
            cmbSottoGruAttr.SelectedIndex = cmbSottoGruAttr.Items.Count - 1
        End If

        Dim codice As Integer
        Dim attrezzoDaInserireOModificare As New Attrezzo

        With attrezzoDaInserireOModificare
            .Nome = txtNome.Text
            .Descrizione = txtDescrizione.Text
            .MisurePreventive = txtMisure.Text
            ' Position back to code: index 2 is stored as group 3.
            .CodiceGruppoAttrezzature = cmbGruAttr.SelectedIndex + 1

            ' Index 0 is the blank entry, so a subgroup is copied only when a real one is chosen;
            ' otherwise the property keeps the new Attrezzo's initial value.
            If cmbSottoGruAttr.SelectedIndex > 0 Then
                .CodiceSottoGruppoAttrezzature = cmbSottoGruAttr.SelectedIndex
            End If
        End With

        If isNew Then
            ' Inserimento nuova attrezzatura
            codice = Attrezzo.InserisciAttrezzo(attrezzoDaInserireOModificare, dbCon)
            ' A code above 0 is the new item's key; any other result leaves the form in insert
            ' mode.
            If codice > 0 Then
                ' Ricostruisce l'albero delle attrezzature
                CreateTree()

                If TreeViewFamiglie.SelectedNode IsNot Nothing Then
                    TreeViewFamiglie.SelectedNode.BackColor = TreeViewFamiglie.BackColor
                End If

                ' With a subgroup, the new item is found under group, then "group.subgroup", then
                ' its code. An item with no node (no subgroup, or the group "Altro") leaves the
                ' root selected, as CreateTree does.
                If attrezzoDaInserireOModificare.CodiceSottoGruppoAttrezzature > 0 Then
                    TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes(attrezzoDaInserireOModificare.CodiceGruppoAttrezzature.ToString).Nodes(attrezzoDaInserireOModificare.CodiceGruppoAttrezzature & "." & attrezzoDaInserireOModificare.CodiceSottoGruppoAttrezzature).Nodes(codice.ToString)
                Else
                    TreeViewFamiglie.SelectedNode = If(TreeViewFamiglie.Nodes(0).Nodes(attrezzoDaInserireOModificare.CodiceGruppoAttrezzature.ToString)?.Nodes(codice.ToString), TreeViewFamiglie.Nodes(0))
                End If

                TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue

                ' Imposta il codice dell'attrezzatura inserita
                codAttr = codice
                ' codAttr is set before LoadAttrezzo because the risk loading reads the field.
                LoadAttrezzo(codice)

                ButtonAnnulla.Enabled = False
                ButtonSalva.Enabled = False

                ButtonModifica.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonCerca.Enabled = True
                ButtonCerca.Enabled = True

                EnableControl(False)
                TreeViewFamiglie.Enabled = True
                ButtonNuovo.Focus()

            End If
        Else
            ' Modifica attrezzatura

            Dim scelta As Integer

            ' DefaultButton2 makes No the default answer, so pressing Enter does not save.
            scelta = MsgBox("Salvare le modifiche apportate all'attrezzatura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

            If scelta = vbYes Then

                ' The update targets the item being edited, identified by codAttr.
                attrezzoDaInserireOModificare.Codice = codAttr
                If Attrezzo.ModificaAttrezzo(attrezzoDaInserireOModificare, dbCon) Then

                    CreateTree()

                    If TreeViewFamiglie.SelectedNode IsNot Nothing Then
                        TreeViewFamiglie.SelectedNode.BackColor = TreeViewFamiglie.BackColor
                    End If

                    ' The node path is rebuilt from the saved values, so it follows the item if
                    ' its group or subgroup changed; with no node for it the root stays selected.
                    TreeViewFamiglie.SelectedNode = If(TreeViewFamiglie.Nodes(0).Nodes(attrezzoDaInserireOModificare.CodiceGruppoAttrezzature.ToString)?.Nodes(attrezzoDaInserireOModificare.CodiceGruppoAttrezzature & "." & attrezzoDaInserireOModificare.CodiceSottoGruppoAttrezzature)?.Nodes(attrezzoDaInserireOModificare.Codice.ToString), TreeViewFamiglie.Nodes(0))
                    TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue

                    ' Ricarica l'attrezzatura modificata
                    codAttr = attrezzoDaInserireOModificare.Codice
                    LoadAttrezzo(codAttr)

                    ButtonAnnulla.Enabled = False
                    ButtonSalva.Enabled = False

                    ButtonModifica.Enabled = True
                    ButtonNuovo.Enabled = True
                    ButtonCerca.Enabled = True

                    EnableControl(False)
                    TreeViewFamiglie.Enabled = True
                    ButtonNuovo.Focus()

                End If
            End If
        End If

    End Sub
#End Region

#Region "ComboBox Box tabPageSostanza"


    ''' <summary>
    ''' Shows the full group name as a tooltip, then rebuilds the subgroup list for the chosen
    ''' group: a blank entry first, then its subgroups in list order, so each subgroup's position
    ''' equals its code. The subgroup returns to the blank, which is why callers select the group
    ''' before the subgroup. With no selection the list is left unchanged.
    ''' </summary>
    Private Sub cmbGruAttr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbGruAttr.SelectedIndexChanged
        Dim codGruAttr As Integer
        Dim sottogruppiAttr As List(Of SottogruppoAttrezzature)

        If cmbGruAttr.Text.Length > 0 Then
            ToolTip1.SetToolTip(cmbGruAttr, cmbGruAttr.Text)
        Else
            ToolTip1.SetToolTip(cmbGruAttr, "")
        End If

        If cmbGruAttr.Items.Count > 0 AndAlso cmbGruAttr.SelectedIndex >= 0 Then

            cmbSottoGruAttr.Items.Clear()
            cmbSottoGruAttr.Items.Add("")
            ' Group code from position: index 0 is group 1.
            codGruAttr = cmbGruAttr.SelectedIndex + 1

            sottogruppiAttr = SottogruppoAttrezzature.ListaSottogruppiAttrezzature(codGruAttr, dbCon)

            For Each sottogruppo As SottogruppoAttrezzature In sottogruppiAttr
                cmbSottoGruAttr.Items.Add(sottogruppo.Descrizione)
            Next

            cmbSottoGruAttr.SelectedIndex = 0

        End If

    End Sub


    ''' <summary>
    ''' Mirrors the group combo: the tooltip shows the full subgroup name, or nothing for the blank
    ''' entry.
    ''' </summary>
    Private Sub cmbSottoGruAttr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSottoGruAttr.SelectedIndexChanged
        If cmbSottoGruAttr.Text.Length > 0 Then
            ToolTip1.SetToolTip(cmbSottoGruAttr, cmbSottoGruAttr.Text)
        Else
            ToolTip1.SetToolTip(cmbSottoGruAttr, "")
        End If
    End Sub

#End Region

#Region "Gestione Rischio"

    Private Sub dgvRischi_Resize(sender As System.Object, e As System.EventArgs) Handles dgvRischi.Resize
        ' Keeps the column layout in step with the grid's size, using the width recorded at
        ' construction.
        GridViewResizer.Resize(dgvRischi, dgvRischiWidth)
    End Sub

    ' Evento scatenato all'entrata nella cella
    Private Sub dgvRischi_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRischi.RowEnter
        ' La funzione è usata solo per mostrare informazioni quindi non è necessario fare nessun controllo
        If e.RowIndex >= 0 Then

            ' Local that shadows the field; the field is updated only when alreadySelected is
            ' False, but the entered row's details are shown in either case.
            Dim codRisAttr As Integer = CInt(dgvRischi.Rows(e.RowIndex).Cells("RisAttrId").Value)
            If Not alreadySelected Then
                Me.codRisAttr = codRisAttr
                selectedRow = e.RowIndex
            End If

            LoadRischioAttrezzo(codRisAttr)
        End If
    End Sub

    ' Evento scatenato al doppio click su una cella
    Private Sub dgvRischi_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRischi.CellMouseDoubleClick
        ' Double-clicking a data row enters edit mode exactly as the Modifica button does; the
        ' header row has index -1 and is ignored.
        If e.RowIndex >= 0 Then
            ButtonRischioModifica_Click(ButtonRischioModifica, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Enters insert mode for a risk of the current item. The tree, the risk grid and the item tab
    ''' are locked so codAttr and codRisAttr cannot change until Salva or Annulla, and isNew is set,
    ''' the same flag the item buttons use.
    ''' </summary>
    Private Sub ButtonRischioNuovo_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioNuovo.Click
        TreeViewFamiglie.Enabled = False

        dgvRischi.Enabled = False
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
        ClearRischioAttrezzo()

        txtRischioDescr.Focus()
        isNew = True
    End Sub

    ''' <summary>
    ''' Enters update mode on the current risk with the same locks as insert mode; isNew is cleared
    ''' so Salva updates codRisAttr.
    ''' </summary>
    Private Sub ButtonRischioModifica_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioModifica.Click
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

    ''' <summary>
    ''' Reloads codRisAttr, discarding edits; after an aborted insert this shows the risk that was
    ''' current before. Buttons that need a risk or a DPI row are enabled only when such rows exist.
    ''' </summary>
    Private Sub ButtonRischioAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioAnnulla.Click
        dgvRischi.Enabled = True
        TreeViewFamiglie.Enabled = True

        LoadRischioAttrezzo(codRisAttr)

        ButtonRischioNuovo.Enabled = True
        ButtonRischioImporta.Enabled = True
        If dgvRischi.RowCount > 0 Then
            ButtonRischioModifica.Enabled = True
            ButtonRischioElimina.Enabled = True
        End If
        ButtonRischioSalva.Enabled = False
        ButtonRischioAnnulla.Enabled = False
        If dgvRischi.RowCount > 0 Then
            ButtonAddDPI.Enabled = True
        End If
        If dgvDPI.RowCount > 0 Then
            ButtonDelDPI.Enabled = True
        End If

        TabPageSostanza.Enabled = True
        EnableControlRischi(False)

        ButtonRischioNuovo.Focus()
    End Sub

    ''' <summary>
    ''' On success LoadRischi makes the first remaining risk current, or sets codRisAttr to -1 when
    ''' none remain, and the panel returns to view mode.
    ''' </summary>
    Private Sub ButtonRischioElimina_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioElimina.Click
        If RischioAttrezzo.EliminaRischioAttrezzo(codRisAttr, dbCon) Then
            dgvRischi.Enabled = True
            ClearRischioAttrezzo()
            LoadRischi()

            ButtonRischioNuovo.Enabled = True
            ButtonRischioImporta.Enabled = True
            ButtonRischioSalva.Enabled = False
            ButtonRischioAnnulla.Enabled = False

            EnableControlRischi(False)
            TreeViewFamiglie.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Requires a description, copies the panel into a RischioAttrezzo tied to codAttr, and inserts
    ''' or updates by isNew. After success the grid is reloaded, the saved risk reselected and
    ''' reloaded, and the panel returned to view mode; a failure or a No answer keeps edit mode.
    ''' </summary>
    Private Sub ButtonRischioSalva_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioSalva.Click

        If txtRischioDescr.Text.Length = 0 Then
            MsgBox("Inserisci la descrizione del rischio!", MsgBoxStyle.Exclamation)
            txtRischioDescr.Focus()
            Exit Sub
        End If

        Dim codice As Integer
        Dim attrezzoRiDaInserireOModificare As New RischioAttrezzo

        With attrezzoRiDaInserireOModificare
            .CodiceAttrezzo = codAttr
            .Descrizione = txtRischioDescr.Text

            ' Index 0 is the blank entry, so damage and probability are stored only when chosen;
            ' LoadRischioAttrezzo treats 0 or below as not set.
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
            ' The deadline index is stored as is, and a date is stored with it only when the index
            ' is 5.
            .TermineAttuazione = cmbRischiTermine.SelectedIndex
            If .TermineAttuazione = 5 Then
                .TerminaAttuazioneData = txtRischiDataTermine.Value
            End If
            .Incaricati = txtRischiIncaricati.Text
        End With

        If isNew Then
            ' Inserimento nuovo rischio
            codice = RischioAttrezzo.InserisciRischioAttrezzo(attrezzoRiDaInserireOModificare, dbCon)
            If codice > 0 Then

                dgvRischi.Enabled = True
                ' Ricostruisce la griglia
                LoadRischi()
                Dim i As Integer = 0
                Dim trovato As Boolean = False
                ' Linear search for the row whose hidden id equals the new code; the loop stops at
                ' the first match with i on that row. The comparison relies on implicit conversion
                ' of the cell value.
                While Not trovato And i < dgvRischi.RowCount
                    If Not dgvRischi.Rows(i).Cells("RisAttrId").Value = codice Then
                        i += 1
                    Else
                        trovato = True
                    End If
                End While

                ' Selecting a cell of that row marks it in the grid; codRisAttr is then set and
                ' the risk loaded explicitly.
                dgvRischi.Rows(i).Cells("RisAttrDescr").Selected = True

                codRisAttr = codice
                LoadRischioAttrezzo(codRisAttr)

                ButtonRischioAnnulla.Enabled = False
                ButtonRischioSalva.Enabled = False
                ButtonRischioModifica.Enabled = True
                ButtonRischioNuovo.Enabled = True
                ButtonRischioImporta.Enabled = True
                If dgvRischi.RowCount > 0 Then
                    ButtonAddDPI.Enabled = True
                End If
                If dgvDPI.RowCount > 0 Then
                    ButtonDelDPI.Enabled = True
                End If

                TabPageSostanza.Enabled = True
                EnableControlRischi(False)
                TreeViewFamiglie.Enabled = True

            End If
        Else
            ' Modifica rischio
            Dim scelta As Integer
            Dim codRischio As String

            ' DefaultButton2 makes No the default, so pressing Enter does not overwrite the risk.
            scelta = MsgBox("Salvare le modifiche apportate al rischio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

            If scelta = vbYes Then

                attrezzoRiDaInserireOModificare.Codice = codRisAttr
                If RischioAttrezzo.ModificaRischioAttrezzo(attrezzoRiDaInserireOModificare, dbCon) Then

                    ' The edited risk is found again by its code after the reload. The flag must be
                    ' reset afterwards, or later clicks would stop updating the current risk.
                    alreadySelected = True
                    dgvRischi.Enabled = True
                    LoadRischi()

                    selectedRow = RigaConValore(dgvRischi, "RisAttrId", attrezzoRiDaInserireOModificare.Codice)
                    dgvRischi.Rows(selectedRow).Cells("RisAttrDescr").Selected = True
                    codRischio = CStr(dgvRischi.Rows(selectedRow).Cells("RisAttrId").Value)
                    codRisAttr = CInt(codRischio)
                    LoadRischioAttrezzo(codRisAttr)
                    alreadySelected = False

                    ButtonRischioAnnulla.Enabled = False
                    ButtonRischioSalva.Enabled = False
                    ButtonRischioModifica.Enabled = True
                    ButtonRischioNuovo.Enabled = True
                    ButtonRischioImporta.Enabled = True
                    If dgvRischi.RowCount > 0 Then
                        ButtonAddDPI.Enabled = True
                    End If
                    If dgvDPI.RowCount > 0 Then
                        ButtonDelDPI.Enabled = True
                    End If

                    EnableControlRischi(False)
                    TabPageSostanza.Enabled = True
                    TreeViewFamiglie.Enabled = True
                End If

            End If
        End If

    End Sub

    ' Bottone importa
    Private Sub ButtonRischioImporta_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioImporta.Click
        ' Picks a general risk in a dialog and refuses it when a risk with the same description is
        ' already listed. Otherwise it copies all its fields into a new risk of the current item,
        ' copies its DPI links onto that new risk, reloads the grid and selects the new row.
        Dim codicePrecedente As Integer

        Dim ricerca As New RischiRicercaForm(opz, dbCon)
        ricerca.Icon = Me.Icon
        ricerca.ShowDialog()
        codicePrecedente = ricerca.CodiceRischioSelezionato

        If codicePrecedente > 0 Then
            Dim descrizionePrecedente As String = ricerca.DescrizioneRischioSelezionato

            Dim isInRischi As Boolean = False
            Dim row As DataGridViewRow
            For Each row In dgvRischi.Rows
                ' Duplicates are detected by description text alone, with an exact, case-sensitive
                ' match; codes are not compared.
                If CStr(row.Cells("RisAttrDescr").Value).Equals(descrizionePrecedente) Then
                    isInRischi = True
                End If
            Next

            If isInRischi Then
                MsgBox("Il rischio è già stato inserito!", MsgBoxStyle.Exclamation)
            Else
                Dim codice As Integer
                Dim attrezzoRiDaInserireOModificare As RischioAttrezzo
                Dim DPIRischio As DPIRischiAttrezzi
                Dim rischioEseguito As Rischio

                ' Ottiene i dettagli del rischio importato
                rischioEseguito = Rischio.DettaglioRischio(codicePrecedente, dbCon)
                ' Popola il rischio dell'attrezzatura in funzione del rischio importato
                ' e inserisce il rischio
                attrezzoRiDaInserireOModificare = New RischioAttrezzo
                With attrezzoRiDaInserireOModificare
                    .CodiceAttrezzo = codAttr
                    .Descrizione = rischioEseguito.Descrizione
                    .Danno = rischioEseguito.Danno
                    .Probabilità = rischioEseguito.Probabilità
                    .Misure = rischioEseguito.Misure
                    .StrumentiSupporto = rischioEseguito.StrumentiSupporto
                    .Informazione = rischioEseguito.Informazione
                    .Formazione = rischioEseguito.Formazione
                    .Addestramento = rischioEseguito.Addestramento
                    .SorveglianzaSanitaria = rischioEseguito.SorveglianzaSanitaria
                    .SorveglianzaSanitariaDescrizione = rischioEseguito.SorveglianzaSanitariaDescrizione
                    .MisureMiglioramento = rischioEseguito.MisureMiglioramento
                    .TermineAttuazione = rischioEseguito.TermineAttuazione
                    .TerminaAttuazioneData = rischioEseguito.TerminaAttuazioneData
                    .Incaricati = rischioEseguito.Incaricati
                End With
                codice = RischioAttrezzo.InserisciRischioAttrezzo(attrezzoRiDaInserireOModificare, dbCon)
                ' If the insert fails the DPI links are not copied and the grid is left as it was.
                If codice <= 0 Then Exit Sub

                ' Ottiene la lista dei dpi associati al rischio
                Dim listaDPIRischio As List(Of DPIRischi)
                ' The DPI links are read by the source risk's code and each is re-created under
                ' the new risk's code.
                listaDPIRischio = DPIRischi.ListaDPIRischi(rischioEseguito.Codice, dbCon)

                ' Aggiunge i dpi al rischio dell'attrezzatura
                For Each dpi As DPIRischi In listaDPIRischio
                    DPIRischio = New DPIRischiAttrezzi
                    With DPIRischio
                        .CodiceRischioAttrezzo = codice
                        .CodiceDPI = dpi.CodiceDPI
                        .Descrizione = dpi.Descrizione
                    End With
                    DPIRischiAttrezzi.InserisciDPIRischiAttrezzi(DPIRischio, dbCon)
                Next

                ' Ricostruisce la griglia dei rischi
                LoadRischi()

                ' Seleziona l'elemento appena inserito
                Dim i As Integer = 0
                Dim trovato As Boolean
                trovato = False
                While Not trovato And i < dgvRischi.RowCount
                    If Not dgvRischi.Rows(i).Cells("RisAttrId").Value = codice Then
                        i += 1
                    Else
                        trovato = True
                    End If
                End While

                dgvRischi.Rows(i).Cells("RisAttrDescr").Selected = True

                codRisAttr = codice
                LoadRischioAttrezzo(codRisAttr)

                ButtonRischioAnnulla.Enabled = False
                ButtonRischioSalva.Enabled = False

                ButtonRischioModifica.Enabled = True
                ButtonRischioNuovo.Enabled = True
                ButtonRischioImporta.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both pickers. SelectionChangeCommitted is raised only by user choices, so values set
    ''' in code by LoadRischioAttrezzo do not arrive here. With both levels set, the product chooses
    ''' the gravity and overwrites the deadline: damage 4 and probability 3 give 12, gravity index 4
    ''' and deadline index 1. If either is blank the gravity goes blank and the deadline is kept.
    ''' </summary>
    Private Sub cpProb_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cpProb.SelectionChangeCommitted, cpDanno.SelectionChangeCommitted
        If cpDanno.SelectedIndex > 0 And cpProb.SelectedIndex > 0 Then
            Select Case cpDanno.SelectedIndex * cpProb.SelectedIndex
                Case 1 To 2
                    cpGravità.SelectedIndex = 1
                    cmbRischiTermine.SelectedIndex = 4
                Case 3 To 4
                    cpGravità.SelectedIndex = 2
                    cmbRischiTermine.SelectedIndex = 3
                Case 6 To 9
                    cpGravità.SelectedIndex = 3
                    cmbRischiTermine.SelectedIndex = 2
                Case 12 To 16
                    cpGravità.SelectedIndex = 4
                    cmbRischiTermine.SelectedIndex = 1
            End Select
        Else
            cpGravità.SelectedIndex = 0
        End If
    End Sub

    ' Abilita comboBox
    Private Sub chkRischiSorveglianza_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRischiSorveglianza.CheckedChanged
        ' The description combo is visible only while health surveillance is ticked, but its text
        ' is saved either way.
        cmbRischiSorveglianza.Visible = chkRischiSorveglianza.Checked
    End Sub

    ' Abilita datetimepicker
    Private Sub cmbRischiTermine_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRischiTermine.SelectedIndexChanged
        ' The date picker is shown only for the "Data fissa" entry, while the save handler stores
        ' the date only for index 5.
        If cmbRischiTermine.SelectedIndex >= 0 Then
            If cmbRischiTermine.SelectedItem.Equals("Data fissa") Then
                txtRischiDataTermine.Visible = True
            Else
                txtRischiDataTermine.Visible = False
            End If
        End If
    End Sub

#End Region

#Region "Gestione DPI"

    Private Sub dgvDPI_Resize(sender As System.Object, e As System.EventArgs) Handles dgvDPI.Resize
        ' Keeps the DPI grid's layout in step with its size, using the width recorded at
        ' construction.
        GridViewResizer.Resize(dgvDPI, dgvDPIWidth)
    End Sub

    ''' <summary>
    ''' Picks a DPI in a dialog and, unless it is already linked to the current risk, links it to
    ''' codRisAttr, reloads the DPI grid and selects the new row.
    ''' </summary>
    Private Sub ButtonAddDPI_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddDPI.Click
        Dim codiceDPI As Integer
        Dim nomeDPI As String

        Dim ricerca As New DPIRicercaForm(dbCon)
        ricerca.Icon = Me.Icon
        ricerca.ShowDialog()
        codiceDPI = ricerca.CodiceDPISelezionato
        nomeDPI = ricerca.NomeDPISelezionato
        ricerca.Dispose()


        If codiceDPI > 0 Then
            ' Verifica se il dpi non sia stato precedentemente inserito
            Dim isInDPI As Boolean = False
            Dim row As DataGridViewRow
            For Each row In dgvDPI.Rows
                ' Duplicates are detected through the hidden DPI id column that loadDPI keeps for
                ' this purpose.
                If row.Cells("DPIRiAttrDPIId").Value = codiceDPI Then
                    isInDPI = True
                End If
            Next

            If isInDPI Then
                MsgBox("Il DPI è già associato al rischio!", MsgBoxStyle.Exclamation)
            Else
                Dim codRisDPI As Integer
                ' Aggiunge il nuovo DPI
                Dim dpiRiSost As DPIRischiAttrezzi
                dpiRiSost = New DPIRischiAttrezzi
                With dpiRiSost
                    .CodiceRischioAttrezzo = codRisAttr
                    .CodiceDPI = codiceDPI
                    .Descrizione = nomeDPI
                End With
                ' The returned code is the new link's id, used below to find its row after the
                ' reload.
                codRisDPI = DPIRischiAttrezzi.InserisciDPIRischiAttrezzi(dpiRiSost, dbCon)
                ' Ricarica la griglia
                loadDPI(codRisAttr)
                ' Seleziona il DPI inserito
                Dim i As Integer = 0
                Dim trovato As Boolean = False
                While Not trovato And i < dgvDPI.RowCount
                    If Not dgvDPI.Rows(i).Cells("DPIRiAttrId").Value = codRisDPI Then
                        i += 1
                    Else
                        trovato = True
                    End If
                End While

                ' If the new row is not found, the first row is selected instead when the grid has
                ' one.
                If trovato Then
                    ' Inserimento
                    dgvDPI.Rows(i).Cells("DPIRiAttrDescr").Selected = True
                ElseIf dgvDPI.RowCount > 0 Then
                    ' Modifica o cancellazione non deve rappresentarsi nulla
                    dgvDPI.Rows(0).Cells("DPIRiAttrDescr").Selected = True
                End If
            End If
        End If

    End Sub

    ' Bottone elimina DPI
    Private Sub ButtonDelDPI_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelDPI.Click
        ' Deletes the link in the first selected row, identified by its hidden DPIRiAttrId, then
        ' reloads the grid for the current risk; an empty grid or a failed delete changes nothing.
        Dim codRisSostDPI As Integer

        If dgvDPI.RowCount > 0 Then
            codRisSostDPI = CInt(dgvDPI.SelectedRows(0).Cells("DPIRiAttrId").Value)
            If DPIRischiAttrezzi.EliminaDPIRischiAttrezzi(codRisSostDPI, dbCon) Then
                ' Ricarica la griglia
                loadDPI(codRisAttr)
            End If
        End If

    End Sub

#End Region

#End Region


End Class

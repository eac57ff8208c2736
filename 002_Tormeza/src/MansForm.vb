' Shows the job catalogue as a tree of group, subgroup and job nodes and edits one job at a time
' with the Mans and SottoGruppoMansioneDB data helpers. CreateTree reads every level from the
' database and keys each node by its codes, so a job in group 3, subgroup 7, code 12 is found
' under keys "3", "3.7" and "3.7.12". Selecting a job node, or picking one in the search dialog,
' loads it into the fields through LoadMansione. The New and Edit buttons unlock the fields, Save
' inserts or updates according to isNew, and Save and Delete rebuild the tree. Paired hashtables
' translate between codes and the descriptions shown in the combo boxes.
Imports ZenreLin.DB

Public Class MansForm
    ''' <summary>
    ''' Connection shared with the caller and passed to every data helper call.
    ''' </summary>
    Private dbCon As OleDb.OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Chooses between insert and update in ButtonSalva_Click; set by the New and Edit buttons.
    ''' </summary>
    Private isNew As Boolean = False
    ''' <summary>
    ''' Code of the job shown in the fields, or -1 when none is loaded.
    ''' </summary>
    Private codMans As Integer = -1
    ''' <summary>
    ''' Node highlighted when the tree last lost focus, so its colour can be reset on the next
    ''' selection.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing

    ''' <summary>
    ''' Group code to description; filled only by CreateTree.
    ''' </summary>
    Private insCodDescrGruMans As New Hashtable
    ''' <summary>
    ''' Description to group code, used to read back the group picked in cmbGruppo; Hashtable.Add
    ''' throws if two groups share a description.
    ''' </summary>
    Private insDescrCodGruMans As New Hashtable
    ''' <summary>
    ''' Subgroup code to description for the group currently chosen in cmbGruppo; refilled on each
    ''' group change.
    ''' </summary>
    Private insCodDescrSottoGruMans As New Hashtable
    ''' <summary>
    ''' Description to subgroup code for the same group, used when saving.
    ''' </summary>
    Private insDescrCodSottoGruMans As New Hashtable

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection, ByRef father As Form)
        Me.MdiParent = father
        Me.opz = opz
        Me.dbCon = dbCon
        InitializeComponent()
        CreateTree()
    End Sub


#Region "Metodi"
    'Funzione che crea l'albero delle Mansioni
    Private Sub CreateTree()

        ' Group combo and lookup tables are rebuilt from scratch so they match the tree built
        ' below.
        cmbGruppo.Items.Clear()
        cmbSottoGruppo.Items.Clear()
        insCodDescrGruMans.Clear()
        insDescrCodGruMans.Clear()

        'Cancello il nodo
        Me.TreeViewMansioni.Nodes.Item(0).Nodes.Clear()
        ' The root node is kept from the designer; only its children are rebuilt.
        Dim nodeSel As TreeNode = Me.TreeViewMansioni.Nodes.Item(0)
        'Mi imposto come selezionato il Nodo principale
        Me.TreeViewMansioni.SelectedNode = nodeSel
        'Coloro lo sfondo della Label
        nodeSel.BackColor = Color.LightBlue
        nodeSel.Expand()
        'Elenco dei Gruppi
        Dim listaGruppi As List(Of GruppoMansioneDB) = GruppoMansioneDB.ListaGruppiMansioni(dbCon)
        For Each gruppo As GruppoMansioneDB In listaGruppi
            cmbGruppo.Items.Add(gruppo.Descrizione)
            insCodDescrGruMans.Add(gruppo.Codice, gruppo.Descrizione)
            insDescrCodGruMans.Add(gruppo.Descrizione, gruppo.Codice)
            'Aggiungo il gruppo della mansione come figlio del nodo principale
            nodeSel.Nodes.Add(gruppo.Codice, gruppo.Descrizione)
            ' One query per group, then one per subgroup for its jobs, so the number of queries
            ' grows with the size of the catalogue.
            Dim listaSottoGruppiMans As List(Of SottoGruppoMansioneDB) = SottoGruppoMansioneDB.ListaSottoGruppiMansioni(gruppo.Codice, dbCon)
            For Each sottoGruppo As SottoGruppoMansioneDB In listaSottoGruppiMans
                'Aggiungo il sottogruppo come figlio del gruppo
                nodeSel.Nodes(gruppo.Codice.ToString).Nodes.Add(CStr(gruppo.Codice) & "." & CStr(sottoGruppo.Codice), sottoGruppo.Descrizione)
                Dim listaMansioni As List(Of Mans) = Mans.ListaMansioni(sottoGruppo.Codice, dbCon)
                For Each mans As Mans In listaMansioni
                    'Aggiungo la mansione come figlio del sottogruppo
                    nodeSel.Nodes(gruppo.Codice.ToString).Nodes(CStr(gruppo.Codice) & "." & CStr(sottoGruppo.Codice)).Nodes.Add(CStr(gruppo.Codice) & "." & CStr(sottoGruppo.Codice) & "." & CStr(mans.Codice), mans.Nome)
                Next
            Next
        Next
    End Sub

    'Funzione che pulisce i campi
    Private Sub ClearMansione()
        txtNome.Text = ""
        txtDescrizione.Text = ""
        ' Setting the index to -1 here makes the next group assignment a real change, so
        ' cmbGruppo_SelectedIndexChanged always runs and refills the subgroup list.
        cmbGruppo.SelectedIndex = -1
        cmbSottoGruppo.SelectedIndex = -1
    End Sub

    'Funzione che abilita o disabilita i controlli che inseriscono dati
    Private Sub EnableControl(ByVal enable As Boolean)
        txtNome.Enabled = enable
        txtDescrizione.Enabled = enable
        cmbGruppo.Enabled = enable
        cmbSottoGruppo.Enabled = enable
    End Sub

    'Funzione che carica la mansione
    Private Sub LoadMansione(ByVal codMans As Integer)
        'Pulisco la form
        ClearMansione()
        ' Codes of zero or below only clear the form, which is how Annulla behaves when no job is
        ' loaded.
        If codMans > 0 Then
            Dim mans As Mans = Mans.DettaglioMans(codMans, dbCon)
            With mans
                txtNome.Text = .Nome
                txtDescrizione.Text = .Descrizione
                Dim sottoGruppo As SottoGruppoMansioneDB = SottoGruppoMansioneDB.DettaglioGruppoMansioni(.CodiceSottoGruppo, dbCon)
                ' The group must be selected first: its change event fills
                ' insCodDescrSottoGruMans, which the subgroup lookup on the next line depends on.
                cmbGruppo.SelectedItem = insCodDescrGruMans(sottoGruppo.CodiceGruppo)
                cmbSottoGruppo.SelectedItem = insCodDescrSottoGruMans(.CodiceSottoGruppo)
                ' Loading a job is what unlocks Edit and Delete.
                ButtonModifica.Enabled = True
                ButtonElimina.Enabled = True
            End With
        End If
    End Sub

#End Region

#Region "Gestione Form"
    'Gestisco la chiusura della Form
    Private Sub MansForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Mi accerto di ripristinare le funzionalità del menù se è stata chiusa l'ultima form
        If Array.TrueForAll(Me.MdiParent.MdiChildren, Function(c) c Is Me) Then
            ' No other MDI child is left (this form may still be listed).
            CType(Me.MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub


    'Gestisco il ripristino dell'altezza dei Combo
    Private Sub MansForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        cmbGruppo.Refresh()
        cmbSottoGruppo.Refresh()
    End Sub
#End Region


#Region "Button"

    ''' <summary>
    ''' Opens the shared search dialog in mode "M" and, if a job was chosen, loads it and moves the
    ''' tree highlight to its node.
    ''' </summary>
    Private Sub ButtonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCerca.Click
        Dim finestraRicerca As SostanzeAttrezziMansioniRicercaForm = New SostanzeAttrezziMansioniRicercaForm("M", opz, dbCon)
        finestraRicerca.Icon = Me.Icon
        finestraRicerca.ShowDialog()
        ' Codes are read before Dispose; a negative job code means nothing was picked.
        Dim sostanzaSelezionata As Integer = finestraRicerca.CodiceSostanzaAttrezzoSelezionato
        Dim gruppoSelezionato As Integer = finestraRicerca.CodiceGruppoSelezionato
        Dim sottogruppoSelezionato As Integer = finestraRicerca.CodiceSottogruppoSelezionato
        finestraRicerca.Dispose()
        If sostanzaSelezionata >= 0 Then
            codMans = sostanzaSelezionata
            LoadMansione(sostanzaSelezionata)
            'Tolgo il backcolore all'attuale selezionato
            TreeViewMansioni.SelectedNode.BackColor = TreeViewMansioni.BackColor
            ' Walks down the tree by the same keys CreateTree assigned, from the group, subgroup
            ' and job codes the dialog returned.
            TreeViewMansioni.SelectedNode = TreeViewMansioni.Nodes(0).Nodes(gruppoSelezionato.ToString).Nodes(CStr(gruppoSelezionato) & "." & CStr(sottogruppoSelezionato)).Nodes(CStr(gruppoSelezionato) & "." & CStr(sottogruppoSelezionato) & "." & CStr(sostanzaSelezionata))
            'Coloro lo sfondo della Label
            TreeViewMansioni.SelectedNode.BackColor = Color.LightBlue
        End If
    End Sub

#End Region

#Region "TreeView"

    'Gestisco l'afterselect della TreeView
    Private Sub TreeViewMansioni_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewMansioni.AfterSelect
        'Coloro di bianco tutti i nodi
        For Each nodoGruppi As TreeNode In Me.TreeViewMansioni.Nodes.Item(0).Nodes
            ' Resets the colour of groups and subgroups; job nodes are reset through
            ' previousSeletedNode instead.
            nodoGruppi.BackColor = TreeViewMansioni.BackColor
            For Each nodoMansioni As TreeNode In nodoGruppi.Nodes
                nodoMansioni.BackColor = TreeViewMansioni.BackColor
            Next
        Next

        If Not previousSeletedNode Is Nothing Then
            previousSeletedNode.BackColor = TreeViewMansioni.BackColor
        End If
        'Se non ho selezionato il nodo principale coloro lo sfondo di bianco
        If TreeViewMansioni.SelectedNode IsNot TreeViewMansioni.Nodes.Item(0) Then
            TreeViewMansioni.Nodes.Item(0).BackColor = TreeViewMansioni.BackColor
        End If

        Dim pulisciCampi As Boolean = True

        ' True only for nodes three levels below the root, that is job nodes; for a group the
        ' second test stops evaluation, for a subgroup the third, so Parent.Parent is never read
        ' on the root.
        If Not e.Node Is TreeViewMansioni.Nodes.Item(0) AndAlso Not e.Node.Parent Is TreeViewMansioni.Nodes.Item(0) AndAlso Not e.Node.Parent.Parent Is TreeViewMansioni.Nodes.Item(0) Then
            pulisciCampi = False
            'Carico la mansione
            Dim codMans As Integer = e.Node.Name.Split(".")(2)
            Me.codMans = codMans
            LoadMansione(codMans)
        End If

        'Pulisco i campi e disabilito i Button
        If pulisciCampi Then
            ' Root, group and subgroup selections leave no job loaded, so every action that needs
            ' one is disabled.
            Me.codMans = -1
            ButtonModifica.Enabled = False
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonElimina.Enabled = False
            ClearMansione()
        End If
    End Sub

    Private Sub TreeViewMansioni_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeViewMansioni.NodeMouseDoubleClick
        ' Double-clicking while a job is loaded enters edit mode as if Edit had been pressed.
        If Me.codMans >= 0 Then
            ButtonModifica_Click(Me.ButtonModifica, New System.EventArgs())
        End If
    End Sub

    'Gestisco il validate della TreeView
    Private Sub TreeViewMansioni_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewMansioni.Validating
        'Coloro lo sfondo della Label
        TreeViewMansioni.SelectedNode.BackColor = Color.LightBlue
        ' Validating runs as focus leaves the tree, so the selection stays highlighted and is
        ' remembered for AfterSelect to clear later.
        previousSeletedNode = TreeViewMansioni.SelectedNode
    End Sub

#End Region

#Region "Gestione della form"

    ''' <summary>
    ''' Enters insert mode: locks the tree and other buttons and prefills group and subgroup from
    ''' where the tree selection sits.
    ''' </summary>
    Private Sub ButtonNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNuovo.Click
        TreeViewMansioni.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonCerca.Enabled = False
        ButtonElimina.Enabled = False
        EnableControl(True)
        ClearMansione()
        txtNome.Focus()
        isNew = True

        ' The depth of the selected node decides what can be prefilled: a group node gives only
        ' the group, a subgroup node gives both from its key, and a job node gives both from its
        ' parent's key.
        If TreeViewMansioni.SelectedNode IsNot TreeViewMansioni.Nodes.Item(0) Then
            If TreeViewMansioni.SelectedNode.Parent Is TreeViewMansioni.Nodes.Item(0) Then
                ' A group node's key is just the group code, so it parses directly.
                cmbGruppo.SelectedItem = insCodDescrGruMans(Integer.Parse(TreeViewMansioni.SelectedNode.Name))
                cmbSottoGruppo.SelectedIndex = -1
            ElseIf TreeViewMansioni.SelectedNode.Parent.Parent Is TreeViewMansioni.Nodes.Item(0) Then
                ' Group is set before subgroup so the subgroup tables are filled for this group
                ' before the lookup.
                cmbGruppo.SelectedItem = insCodDescrGruMans(Integer.Parse(TreeViewMansioni.SelectedNode.Name.Split(".")(0)))
                cmbSottoGruppo.SelectedItem = insCodDescrSottoGruMans(Integer.Parse(TreeViewMansioni.SelectedNode.Name.Split(".")(1)))
            ElseIf TreeViewMansioni.SelectedNode.Parent.Parent.Parent Is TreeViewMansioni.Nodes.Item(0) Then
                cmbGruppo.SelectedItem = insCodDescrGruMans(Integer.Parse(TreeViewMansioni.SelectedNode.Parent.Name.Split(".")(0)))
                cmbSottoGruppo.SelectedItem = insCodDescrSottoGruMans(Integer.Parse(TreeViewMansioni.SelectedNode.Parent.Name.Split(".")(1)))
            End If
        Else
            cmbGruppo.SelectedIndex = -1
            cmbSottoGruppo.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Edit keeps the loaded fields and codMans, and isNew = False makes Save update that job.
    ''' </summary>
    Private Sub ButtonModifica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click
        TreeViewMansioni.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonCerca.Enabled = False
        EnableControl(True)
        txtNome.Focus()
        isNew = False
    End Sub


    Private Sub ButtonAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        TreeViewMansioni.Enabled = True
        ' Reloads the stored job to discard unsaved edits, or just clears the fields when codMans
        ' is -1.
        LoadMansione(codMans)
        ButtonNuovo.Enabled = True
        If codMans > 0 Then
            ButtonModifica.Enabled = True
            ButtonElimina.Enabled = True
        End If
        ButtonSalva.Enabled = False
        ButtonAnnulla.Enabled = False
        ButtonCerca.Enabled = True
        EnableControl(False)
        ButtonNuovo.Focus()
    End Sub

    Private Sub ButtonElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonElimina.Click
        ' Deletes the job in codMans; when the helper returns False the form stays as it is.
        If Mans.EliminaMansione(codMans, dbCon) Then
            codMans = -1
            ClearMansione()
            ' The deleted node disappears because the whole tree is rebuilt, and the selection
            ' returns to the root.
            CreateTree()
            ButtonNuovo.Enabled = True
            ButtonModifica.Enabled = False
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonElimina.Enabled = False
            ButtonCerca.Enabled = True
            EnableControl(False)
            TreeViewMansioni.Enabled = True
        End If
    End Sub

    Private Sub ButtonSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click
        ' Name, group and subgroup are required, checked in that order, and focus goes to the
        ' first one missing.
        If (txtNome.Text.Length = 0) Then
            MsgBox("Inserisci il nome della Mansione!", MsgBoxStyle.Exclamation)
            txtNome.Focus()
            Exit Sub
        End If

        If cmbGruppo.SelectedIndex = -1 Then
            MsgBox("Seleziona il gruppo di appartenenza!", MsgBoxStyle.Exclamation)
            cmbGruppo.Focus()
            Exit Sub
        End If

        If cmbSottoGruppo.SelectedIndex = -1 Then
            MsgBox("Seleziona il sottogruppo di appartenenza!", MsgBoxStyle.Exclamation)
            cmbSottoGruppo.Focus()
            Exit Sub
        End If

        ' Read before CreateTree, which clears cmbGruppo's items and so its selection, yet the
        ' code is still needed to find the saved node.
        Dim codGruppo As Integer = CInt(insDescrCodGruMans(cmbGruppo.SelectedItem))

        Dim mansione As New Mans
        With mansione
            .Nome = txtNome.Text
            .Descrizione = txtDescrizione.Text
            ' Subgroup code comes from the description-to-code table of the current group.
            .CodiceSottoGruppo = insDescrCodSottoGruMans(cmbSottoGruppo.SelectedItem)
        End With

        If isNew Then
            Dim cod As Integer = Mans.InserisciMansione(mansione, dbCon)
            ' A returned code above zero counts as success; otherwise the form stays in insert
            ' mode with the data kept.
            If cod > 0 Then
                CreateTree()
                'tolgo il backcolore all'attuale selezionato
                If Not TreeViewMansioni.SelectedNode Is Nothing Then
                    TreeViewMansioni.SelectedNode.BackColor = TreeViewMansioni.BackColor
                End If
                ' Selects the new job by key, for example group 3, subgroup 7 and new code 15 give
                ' "3", "3.7", "3.7.15".
                TreeViewMansioni.SelectedNode = TreeViewMansioni.Nodes(0).Nodes(codGruppo.ToString).Nodes(CStr(codGruppo) & "." & mansione.CodiceSottoGruppo).Nodes(CStr(codGruppo) & "." & mansione.CodiceSottoGruppo & "." & cod)
                'Coloro lo sfondo della Label
                TreeViewMansioni.SelectedNode.BackColor = Color.LightBlue
                Me.codMans = cod
                ' LoadMansione also re-enables Delete for the saved job.
                LoadMansione(cod)
                ButtonAnnulla.Enabled = False
                ButtonSalva.Enabled = False
                ButtonModifica.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonCerca.Enabled = True
                EnableControl(False)
                TreeViewMansioni.Enabled = True
                ButtonNuovo.Focus()
            End If
        Else
            ' DefaultButton2 makes No the default, so pressing Enter does not save; answering No
            ' leaves the form in edit mode.
            Dim risp As Integer = MsgBox("Salvare le modifiche apportate alla Mansione?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "Richiesta Conferma")
            If risp = vbYes Then
                ' The update targets the job loaded before editing; its group and subgroup may
                ' change, so its node is found again under the new keys after the rebuild.
                mansione.Codice = codMans
                If Mans.ModificaMansione(mansione, dbCon) Then
                    CreateTree()
                    'tolgo il backcolore all'attuale selezionato
                    If Not TreeViewMansioni.SelectedNode Is Nothing Then
                        TreeViewMansioni.SelectedNode.BackColor = TreeViewMansioni.BackColor
                    End If
                    TreeViewMansioni.SelectedNode = TreeViewMansioni.Nodes(0).Nodes(codGruppo.ToString).Nodes(CStr(codGruppo) & "." & mansione.CodiceSottoGruppo).Nodes(CStr(codGruppo) & "." & mansione.CodiceSottoGruppo & "." & mansione.Codice)
                    'Coloro lo sfondo della Label
                    TreeViewMansioni.SelectedNode.BackColor = Color.LightBlue
                    Me.codMans = mansione.Codice
                    LoadMansione(Me.codMans)
                    ButtonAnnulla.Enabled = False
                    ButtonSalva.Enabled = False
                    ButtonModifica.Enabled = True
                    ButtonNuovo.Enabled = True
                    ButtonCerca.Enabled = True
                    EnableControl(False)
                    TreeViewMansioni.Enabled = True
                    ButtonNuovo.Focus()
                End If
            End If
        End If
    End Sub
#End Region

#Region "ComboBox"
    Private Sub cmbGruppo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGruppo.SelectedIndexChanged
        ' Both subgroup tables are emptied on every group change, so they never hold subgroups of
        ' another group.
        cmbSottoGruppo.Items.Clear()
        insCodDescrSottoGruMans.Clear()
        insDescrCodSottoGruMans.Clear()
        ' With no group selected (index -1) the subgroup list stays empty.
        If cmbGruppo.SelectedIndex >= 0 Then
            Dim codGruppo As Integer = CInt(insDescrCodGruMans(cmbGruppo.SelectedItem))
            Dim listaSottoGruppi As List(Of SottoGruppoMansioneDB) = SottoGruppoMansioneDB.ListaSottoGruppiMansioni(codGruppo, dbCon)
            For Each sottoGruppo As SottoGruppoMansioneDB In listaSottoGruppi
                cmbSottoGruppo.Items.Add(sottoGruppo.Descrizione)
                insCodDescrSottoGruMans.Add(sottoGruppo.Codice, sottoGruppo.Descrizione)
                insDescrCodSottoGruMans.Add(sottoGruppo.Descrizione, sottoGruppo.Codice)
            Next
        End If
    End Sub

#End Region
End Class

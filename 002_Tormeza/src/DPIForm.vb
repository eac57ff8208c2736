''' <summary>
''' An MDI child form for browsing, searching, creating, editing and deleting DPI items, shown in a
''' tree with a root node, group nodes and item nodes. CreateTree rebuilds the tree, the group combo
''' and two hashtables that map group code to description and back; later lookups find nodes by the
''' same keys it assigns. The codDPI field holds the item shown in the detail fields (-1 for none),
''' and isNew tells ButtonSalva_Click whether to insert or update. New and Modify lock the tree and
''' search, and Save or Cancel unlock them. After a successful save, the tree is rebuilt and the
''' saved item is reselected and highlighted light blue.
''' </summary>
Public Class DPIForm

    Dim dbCon As OleDb.OleDbConnection
    Dim opz As Opzioni
    Dim isNew As Boolean = False
    ''' <summary>
    ''' Set to -1 when the root or a group node is selected or an item is deleted; LoadDPI fills the
    ''' fields only for values above 0.
    ''' </summary>
    Dim codDPI As Integer = -1
    ''' <summary>
    ''' Set by TreeViewDPI_Validating so that the next AfterSelect can remove the highlight left on
    ''' that node.
    ''' </summary>
    Dim previousSeletedNode As TreeNode = Nothing
    ''' <summary>
    ''' Hashtable.Add throws on a duplicate key, so two groups with the same code, or with the same
    ''' description in the reverse table, make CreateTree fail.
    ''' </summary>
    Dim insCodDescrGruDPI As New Hashtable
    Dim insDescrCodGruDPI As New Hashtable

    ''' <summary>
    ''' CreateTree must run after InitializeComponent because it relies on the designer's tree
    ''' already having a root node at index 0.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection, ByRef father As Form)
        Me.MdiParent = father
        Me.opz = opz
        Me.dbCon = dbCon
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        CreateTree()
    End Sub

    ''' <summary>
    ''' Only the root's children are cleared and rebuilt; the root node itself comes from the
    ''' designer. Each group node is keyed "code-description", e.g. group 3 "Guanti" gets
    ''' "3-Guanti", and each item node is keyed by its code as text, e.g. "12". There is one item
    ''' query per group. The root ends up selected and highlighted.
    ''' </summary>
    Private Sub CreateTree()
        cmbGruppo.Items.Clear()
        insCodDescrGruDPI.Clear()
        insDescrCodGruDPI.Clear()
        TreeViewDPI.Nodes.Item(0).Nodes.Clear()
        Dim root As TreeNode = TreeViewDPI.Nodes.Item(0)
        TreeViewDPI.SelectedNode = root
        root.BackColor = Color.LightBlue
        root.Expand()
        Dim listaGruppi As List(Of GruppoDPI)
        listaGruppi = GruppoDPI.ListaGruppiDPI(dbCon)
        For Each gruppo As GruppoDPI In listaGruppi
            cmbGruppo.Items.Add(gruppo.Descrizione)
            insCodDescrGruDPI.Add(gruppo.Codice, gruppo.Descrizione)
            insDescrCodGruDPI.Add(gruppo.Descrizione, gruppo.Codice)
            ' This key format is rebuilt in ButtonCerca_Click and ButtonSalva_Click to find a
            ' group node again, so it must stay identical in all three places.
            root.Nodes.Add(gruppo.Codice & "-" & gruppo.Descrizione, gruppo.Descrizione)
            Dim listaDPI As List(Of DPI)
            listaDPI = DPI.ListaDPI(gruppo.Codice, dbCon)
            For Each elemDPI As DPI In listaDPI
                root.Nodes.Item(gruppo.Codice & "-" & gruppo.Descrizione).Nodes.Add(CStr(elemDPI.Codice), elemDPI.Nome)
            Next
        Next
    End Sub

#Region "Form operations"

    ''' <summary>
    ''' Clears values only; enabled state is left to EnableControl and the button handlers.
    ''' </summary>
    Private Sub ClearDPI()
        txtNome.Text = ""
        txtDescrizione.Text = ""
        txtRequisiti.Text = ""
        txtDurata.Text = ""
        cmbDurataUM.Text = ""
        cmbDurataUM.SelectedIndex = -1
        cmbGruppo.SelectedIndex = -1
    End Sub

    Private Sub EnableControl(ByVal enable As Boolean)
        txtNome.Enabled = enable
        txtDescrizione.Enabled = enable
        txtRequisiti.Enabled = enable
        txtDurata.Enabled = enable
        cmbDurataUM.Enabled = enable
        cmbGruppo.Enabled = enable
    End Sub

    ''' <summary>
    ''' A code of 0 or less, such as -1, just leaves the fields empty. Modify and Delete are enabled
    ''' only when an item loads; they are never disabled here.
    ''' </summary>
    Private Sub LoadDPI(ByVal codDPI As Integer)
        ClearDPI()
        If codDPI > 0 Then
            Dim currDPI As DPI = DPI.DettaglioDPI(codDPI, dbCon)
            With currDPI
                txtNome.Text = .Nome
                txtDescrizione.Text = .Descrizione
                ' The combo holds descriptions, so the group code is translated through the
                ' code-to-description table built by CreateTree.
                cmbGruppo.SelectedItem = insCodDescrGruDPI.Item(.CodiceGruppo)
                txtRequisiti.Text = .Requisiti
                ' A duration of 0 or less is treated as absent, so both duration fields stay
                ' blank.
                If .Durata > 0 Then
                    txtDurata.Text = CStr(.Durata)
                    cmbDurataUM.Text = .UnitàMisura
                End If
                ButtonModifica.Enabled = True
                ButtonElimina.Enabled = True
            End With
        End If
    End Sub

#End Region

#Region "Form events"

    Private Sub DPIForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The menu is restored only when the parent has no other MDI child left.
        If Array.TrueForAll(MdiParent.MdiChildren, Function(c) c Is Me) Then
            CType(MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub

    Private Sub DPIForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        cmbGruppo.Refresh()
    End Sub

    ''' <summary>
    ''' The search dialog reports the chosen code through CodiceDPISelezionato, and a negative value
    ''' means nothing was chosen.
    ''' </summary>
    Private Sub ButtonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCerca.Click
        Dim result As Integer
        Dim ricercaForm As New DPIRicercaForm(dbCon)
        ricercaForm.Icon = Me.Icon
        ricercaForm.ShowDialog()
        result = ricercaForm.CodiceDPISelezionato
        ricercaForm.Dispose()
        If result >= 0 Then
            codDPI = result
            LoadDPI(result)
            ' LoadDPI has just put the group description in the combo, and the reverse table turns
            ' it back into the code needed for the node key. For example, "Guanti" gives 3, which
            ' builds "3-Guanti", and the item node is then found under it by its code text.
            Dim gruppo As Integer = CInt(insDescrCodGruDPI.Item(cmbGruppo.SelectedItem))
            TreeViewDPI.SelectedNode.BackColor = TreeViewDPI.BackColor
            TreeViewDPI.SelectedNode = TreeViewDPI.Nodes.Item(0).Nodes.Item(gruppo & "-" & cmbGruppo.SelectedItem).Nodes(result.ToString)
            TreeViewDPI.SelectedNode.BackColor = Color.LightBlue
        End If
    End Sub

#End Region

#Region "TreeView"

    ''' <summary>
    ''' First every node loses its highlight. A node that is neither the root nor a direct child of
    ''' the root is an item node, and its name is parsed as the item code and loaded. The root and
    ''' group nodes both go through the reset branch, which clears the fields and disables the edit
    ''' buttons.
    ''' </summary>
    Private Sub TreeViewDPI_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDPI.AfterSelect
        For Each cod As TreeNode In TreeViewDPI.Nodes.Item(0).Nodes
            cod.BackColor = TreeViewDPI.BackColor
            For Each DPI As TreeNode In cod.Nodes
                DPI.BackColor = TreeViewDPI.BackColor
            Next
        Next
        If previousSeletedNode IsNot Nothing Then
            previousSeletedNode.BackColor = TreeViewDPI.BackColor
        End If
        If TreeViewDPI.SelectedNode IsNot TreeViewDPI.Nodes.Item(0) Then
            TreeViewDPI.Nodes.Item(0).BackColor = TreeViewDPI.BackColor
        End If
        Dim root As Boolean = True
        If Not e.Node Is TreeViewDPI.Nodes.Item(0) AndAlso Not e.Node.Parent Is TreeViewDPI.Nodes.Item(0) Then
            root = False
            ' Item node names are the code text assigned in CreateTree, so CInt("12") yields 12.
            Dim codice As Integer = CInt(e.Node.Name)
            codDPI = codice
            LoadDPI(codice)
        End If
        If root Then
            codDPI = -1
            ButtonModifica.Enabled = False
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonElimina.Enabled = False
            ClearDPI()
        End If
    End Sub

    Private Sub TreeViewDPI_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeViewDPI.NodeMouseDoubleClick
        ' After AfterSelect, codDPI is -1 for the root and group nodes, so only a double-click on
        ' an item node opens editing.
        If codDPI >= 0 Then
            ButtonModifica_Click(ButtonModifica, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the tree, the selected node keeps a visible highlight and is remembered
    ''' for AfterSelect to reset.
    ''' </summary>
    Private Sub TreeViewDPI_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewDPI.Validating
        TreeViewDPI.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = TreeViewDPI.SelectedNode
    End Sub

#End Region


#Region "Buttons"

    ''' <summary>
    ''' The group is preselected from the current node: a group node gives its own text, an item
    ''' node gives its parent's text, and the root gives no group.
    ''' </summary>
    Private Sub ButtonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNuovo.Click
        TreeViewDPI.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonCerca.Enabled = False
        ButtonElimina.Enabled = False
        EnableControl(True)
        ' ClearDPI resets the group combo, so the preselection below must come after this call.
        ClearDPI()
        txtNome.Focus()
        isNew = True
        If TreeViewDPI.SelectedNode IsNot TreeViewDPI.Nodes.Item(0) Then
            If TreeViewDPI.SelectedNode.Parent Is TreeViewDPI.Nodes.Item(0) Then
                cmbGruppo.SelectedItem = TreeViewDPI.SelectedNode.Text
            Else
                cmbGruppo.SelectedItem = TreeViewDPI.SelectedNode.Parent.Text
            End If
        Else
            cmbGruppo.SelectedIndex = -1
        End If

    End Sub

    Private Sub ButtonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click
        TreeViewDPI.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonCerca.Enabled = False
        EnableControl(True)
        txtNome.Focus()
        isNew = False
    End Sub

    ''' <summary>
    ''' Reloads the stored item, discarding edits; with codDPI at -1 the fields are simply cleared.
    ''' </summary>
    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        TreeViewDPI.Enabled = True
        LoadDPI(codDPI)
        ButtonNuovo.Enabled = True
        If codDPI > 0 Then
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
        ' Nothing changes unless the deletion reports success. Afterwards CreateTree reselects the
        ' root.
        If DPI.EliminaDPI(codDPI, dbCon) = True Then
            codDPI = -1
            ClearDPI()
            CreateTree()
            ButtonNuovo.Enabled = True
            ButtonModifica.Enabled = False
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonElimina.Enabled = False
            ButtonCerca.Enabled = True
            EnableControl(False)
            TreeViewDPI.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: name, then group, then duration. The first failure shows a message,
    ''' focuses the field and stops. Duration is optional, but when given it must parse as a
    ''' positive integer and needs a unit. For example, "0" gets the "greater than 0" message, and
    ''' "abc" makes Integer.Parse throw, which leads to the "valid duration" message.
    ''' </summary>
    Private Sub ButtonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click
        If txtNome.Text.Length = 0 Then
            MsgBox("Inserisci il nome del DPI!", MsgBoxStyle.Exclamation)
            txtNome.Focus()
            Exit Sub
        End If
        If cmbGruppo.SelectedIndex = -1 Then
            MsgBox("Seleziona il gruppo di appartenenza!", MsgBoxStyle.Exclamation)
            cmbGruppo.Focus()
            Exit Sub
        End If
        ' If Integer.Parse rejects the text, the user is warned and the item is not saved.
        If txtDurata.Text.Length > 0 Then
            Try
                Dim durata As Integer = Integer.Parse(txtDurata.Text)
                If durata <= 0 Then
                    MsgBox("Inserisci una durata superiore a 0!", MsgBoxStyle.Exclamation)
                    txtDurata.Focus()
                    Exit Sub
                End If
                If cmbDurataUM.Text.Length = 0 Then
                    MsgBox("Seleziona l'unità di misura per la durata!", MsgBoxStyle.Exclamation)
                    cmbDurataUM.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Inserisci una durata valida!", MsgBoxStyle.Exclamation)
                txtDurata.Focus()
                Exit Sub
            End Try
        End If
        Dim currDPI As New DPI
        With currDPI
            .Nome = txtNome.Text
            .Descrizione = txtDescrizione.Text
            ' The chosen description is turned back into a group code through the reverse table.
            .CodiceGruppo = CInt(insDescrCodGruDPI.Item(cmbGruppo.SelectedItem))
            .Requisiti = txtRequisiti.Text
            ' The duration is parsed again here. The checks above have already passed for this
            ' text, so it is stored together with its unit.
            If txtDurata.Text.Length > 0 Then
                Try
                    Dim durata As Integer = Integer.Parse(txtDurata.Text)
                    If durata > 0 Then
                        .Durata = durata
                        .UnitàMisura = cmbDurataUM.Text
                    End If
                Catch ex As Exception

                End Try
            End If
        End With
        ' InserisciDPI returns the new item's code, and only a value above 0 is handled as
        ' success.
        If isNew Then
            Dim result As Integer = DPI.InserisciDPI(currDPI, dbCon)
            If result > 0 Then
                CreateTree()
                ' The group is read back so that its code and description can rebuild the node
                ' key. For example, group 3 "Guanti" with new item 45 selects node "45" under
                ' "3-Guanti".
                Dim gruppoSel As GruppoDPI = GruppoDPI.DettaglioGruppoDPI(currDPI.CodiceGruppo, dbCon)
                If TreeViewDPI.SelectedNode IsNot Nothing Then
                    TreeViewDPI.SelectedNode.BackColor = TreeViewDPI.BackColor
                End If

                TreeViewDPI.SelectedNode = TreeViewDPI.Nodes.Item(0).Nodes.Item(gruppoSel.Codice & "-" & gruppoSel.Descrizione).Nodes.Item(result.ToString)
                TreeViewDPI.SelectedNode.BackColor = Color.LightBlue
                codDPI = result
                LoadDPI(result)
                ButtonAnnulla.Enabled = False
                ButtonSalva.Enabled = False
                ButtonModifica.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonCerca.Enabled = True
                EnableControl(False)
                TreeViewDPI.Enabled = True
                ButtonNuovo.Focus()
            End If
        Else
            ' DefaultButton2 makes No the default. Answering No saves nothing and leaves the form
            ' in edit mode.
            Select Case MsgBox("Salvare le modifiche apportate al DPI?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
                Case MsgBoxResult.Yes
                    ' An update targets the item loaded before editing began, which is held in
                    ' codDPI.
                    currDPI.Codice = codDPI
                    If DPI.ModificaDPI(currDPI, dbCon) Then
                        CreateTree()
                        Dim gruppoSel As GruppoDPI = GruppoDPI.DettaglioGruppoDPI(currDPI.CodiceGruppo, dbCon)
                        If TreeViewDPI.SelectedNode IsNot Nothing Then
                            TreeViewDPI.SelectedNode.BackColor = TreeViewDPI.BackColor
                        End If
                        TreeViewDPI.SelectedNode = TreeViewDPI.Nodes.Item(0).Nodes.Item(gruppoSel.Codice & "-" & gruppoSel.Descrizione).Nodes.Item(currDPI.Codice.ToString)
                        TreeViewDPI.SelectedNode.BackColor = Color.LightBlue
                        codDPI = currDPI.Codice
                        LoadDPI(codDPI)
                        ButtonAnnulla.Enabled = False
                        ButtonSalva.Enabled = False
                        ButtonModifica.Enabled = True
                        ButtonNuovo.Enabled = True
                        ButtonCerca.Enabled = True
                        EnableControl(False)
                        TreeViewDPI.Enabled = True
                        ButtonNuovo.Focus()
                    End If
            End Select
        End If

    End Sub

#End Region

End Class

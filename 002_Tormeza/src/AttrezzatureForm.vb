' Shows a company's work equipment in a grid, filtered by a group/subgroup tree, with the selected
' item's details in fields below. The user can add, edit, copy, delete or import items from a
' catalogue. The constructor loads the groups once and builds the group combo and the tree from
' them, then calls LoadAttrezzature, which queries the database, fills the grid and shows the
' first row through LoadAttrezzatura. New and Modifica lock the grid and tree and unlock the
' fields. Salva or Annulla unlock them again, and the save, copy and import paths reload the grid
' and search it for the affected row. codAttr, isNew and alreadySelected carry state between these
' handlers, and across the file the group combo's index is used as the group code.
Option Explicit On

Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridView

Public Class AttrezzatureForm

#Region "  Dati  "

    ''' <summary>
    ''' When True, LoadAttrezzature narrows the query to the group or subgroup of the selected tree
    ''' node; when False it lists all of the company's equipment.
    ''' </summary>
    Private groupBefore As Boolean = False

    ''' <summary>
    ''' Company code used in every query and insert; -1 until set by the constructor or
    ''' CodiceAzienda.
    ''' </summary>
    Private codAz As Integer = -1

    Private dbCon As OleDbConnection

    Private opz As Opzioni

    ''' <summary>
    ''' Id of the equipment the form acts on (edit, delete, copy, cancel); -1 when the grid is
    ''' empty.
    ''' </summary>
    Private codAttr As Integer = -1

    ''' <summary>
    ''' Loaded once in the constructor. CreateCombo, CreateTree and LoadAttrezzatura all read it, so
    ''' it is not refreshed after new groups are added.
    ''' </summary>
    Private listaGruppoAttrezzature As List(Of GruppoAttrezzatura) = Nothing

    ''' <summary>
    ''' Node highlighted by TreeViewGruppi_Validating, so AfterSelect can clear its highlight when
    ''' another node is chosen.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing

    ''' <summary>
    ''' Set only while a modification is saved, so the RowEnter events raised by reloading the grid
    ''' don't overwrite codAttr and selectedRow.
    ''' </summary>
    Private alreadySelected As Boolean

    Private selectedRow As Integer

    ''' <summary>
    ''' True after New and False after Modifica; ButtonAttrSalva_Click uses it to choose between
    ''' insert and update.
    ''' </summary>
    Private isNew As Boolean

    ''' <summary>
    ''' Grid width as designed, captured once in the constructor, so every GridViewResizer.Resize
    ''' call receives the same base width rather than the current one.
    ''' </summary>
    Private dgvAttrezzatureWidth As Integer = -1

#End Region

#Region "  Proprieta'  "

    Public ReadOnly Property PannelloPrincipale() As Panel
        Get
            Return PanelPrincipale
        End Get
    End Property

    ''' <summary>
    ''' Setting this only stores the code; the grid keeps its old rows until LoadAttrezzature is
    ''' called.
    ''' </summary>
    Public WriteOnly Property CodiceAzienda() As Integer
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property

#End Region

#Region "  Costruttore  "

    ''' <summary>
    ''' Order matters: the controls must exist before the combo and tree are built, the groups must
    ''' be loaded before either is built, and the width is read before LoadAttrezzature first
    ''' resizes the grid.
    ''' </summary>
    Public Sub New(ByVal groupBefore As Boolean, ByRef codAz As Integer, ByRef opz As Opzioni, _
                   ByRef dbCon As OleDbConnection)
        Me.groupBefore = groupBefore
        Me.codAz = codAz
        Me.dbCon = dbCon
        Me.opz = opz

        Me.InitializeComponent()

        Me.listaGruppoAttrezzature = GruppoAttrezzatura.ListaGruppiAttrezzature(Me.dbCon)

        Me.dgvAttrezzatureWidth = Me.dgvAttrezzature.Size.Width

        Me.CreateCombo()
        Me.CreateTree()

        ' LoadAttrezzature reads TreeViewGruppi.SelectedNode, so a node must be selected before it
        ' runs.
        Me.TreeViewGruppi.SelectedNode = Me.TreeViewGruppi.Nodes(0)

        Dim tmpNodo As TreeNode = Me.TreeViewGruppi.Nodes(0)
        tmpNodo.BackColor = Color.LightBlue

        Me.LoadAttrezzature()
    End Sub

#End Region

#Region "  Metodi  "

    ''' <summary>
    ''' Item 0 is a blank entry meaning "no group". Groups with an empty description are skipped, so
    ''' a group's combo index matches its code only when the codes run 1, 2, 3… in list order with
    ''' none skipped.
    ''' </summary>
    Private Sub CreateCombo()
        Me.cmbAttrGruppo.Items.Clear()
        Me.cmbAttrGruppo.Items.Add("")

        For i As Integer = 0 To Me.listaGruppoAttrezzature.Count - 1
            If (Me.listaGruppoAttrezzature(i).Descrizione.Length > 0) Then
                Me.cmbAttrGruppo.Items.Add(Me.listaGruppoAttrezzature(i).Descrizione)
            End If
        Next

        Me.cmbAttrGruppo.SelectedIndex = 0

        ' A code of -1 leaves the subgroup combo with only its blank entry.
        Me.LoadComboSottogruppiAttrezzatura(-1)
    End Sub

    ''' <summary>
    ''' Group nodes are keyed by the group code as text, and subgroup nodes by "group.subgroup". For
    ''' example, group 4 subgroup 2 gets the key "4.2". LoadAttrezzature and ButtonAttrNuovo_Click
    ''' parse these keys back into codes.
    ''' </summary>
    Private Sub CreateTree()
        Me.TreeViewGruppi.Nodes(0).Expand()
        Dim tree As TreeNode = Me.TreeViewGruppi.Nodes(0)

        For i As Integer = 0 To Me.listaGruppoAttrezzature.Count - 1
            If (Me.listaGruppoAttrezzature(i).Descrizione.Length > 0) Then
                tree.Nodes.Add(CStr(Me.listaGruppoAttrezzature(i).Codice), Me.listaGruppoAttrezzature(i).Descrizione)
                Dim codice As Integer = Me.listaGruppoAttrezzature(i).Codice

                Dim listaSottosgruppo As List(Of SottogruppoAttrezzature) = SottogruppoAttrezzature.ListaSottogruppiAttrezzature(codice, Me.dbCon)

                For j As Integer = 0 To listaSottosgruppo.Count - 1
                    ' The new subgroup node is attached by looking up its parent through the key
                    ' just given to the group node.
                    tree.Nodes(codice.ToString).Nodes.Add(CStr(codice) + "." + CStr(listaSottosgruppo(j).CodiceSottogruppo), listaSottosgruppo(j).Descrizione)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the subgroup list for a group code. Any code of 0 or less leaves only the blank
    ''' entry, which is then selected.
    ''' </summary>
    Private Sub LoadComboSottogruppiAttrezzatura(ByVal codGru As Integer)
        Me.cmbAttrSottogruppo.Items.Clear()
        Me.cmbAttrSottogruppo.Items.Add("")
        If (codGru > 0) Then
            Dim listaSottogruppiAttrezzature As List(Of SottogruppoAttrezzature) = SottogruppoAttrezzature.ListaSottogruppiAttrezzature(codGru, Me.dbCon)

            For i As Integer = 0 To listaSottogruppiAttrezzature.Count - 1
                If (listaSottogruppiAttrezzature(i).Descrizione.Length > 0) Then
                    Me.cmbAttrSottogruppo.Items.Add(listaSottogruppiAttrezzature(i).Descrizione)
                End If
            Next
        End If

        Me.cmbAttrSottogruppo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database for the current company and tree selection, then shows
    ''' the first row's details and sets the edit buttons from the row count.
    ''' </summary>
    Public Sub LoadAttrezzature()
        Me.ClearAttrezzatura()

        Dim codGru As Integer = -1
        Dim codSgru As Integer = -1

        If (groupBefore) Then
            Try
                ' A group node's key such as "3" parses directly. A subgroup key such as "3.2"
                ' makes Integer.Parse throw, and the Catch splits it instead, giving codGru 3 and
                ' codSgru 2.
                codGru = Integer.Parse(Me.TreeViewGruppi.SelectedNode.Name.ToString())
            Catch ex As Exception
                Dim vetSottogruppo() As String = Me.TreeViewGruppi.SelectedNode.Name.ToString().Split(CChar("."))

                codGru = CInt(vetSottogruppo(0))
                codSgru = CInt(vetSottogruppo(1))
            End Try
        End If

        ' The group table is joined so the grid can show the group description. The codes are
        ' integers, and each filter is appended only when it is above 0.
        Dim strSQL As String = "SELECT AttrId, AttrNome, AttrMamo, AttrMatr, GruAttrDes, AttrAtrrId " & _
                               "FROM Attrezzature, Gruppi_Attrezzature " & _
                               "WHERE AttrCodGru = GruAttrCod AND AttrAzieCod = " & Me.codAz
        If (codGru > 0) Then
            strSQL += " AND AttrCodGru = " & codGru
        End If
        If (codSgru > 0) Then
            strSQL += " AND AttrCodSgru = " & codSgru
        End If
        strSQL += " ORDER BY AttrDes"

        Dim ds As New DataSet()
        Dim da As New OleDbDataAdapter(strSQL, Me.dbCon)
        da.Fill(ds)

        Me.dgvAttrezzature.DataSource = ds.Tables(0)
        ' The DataTable stays bound to the grid after the DataSet and adapter are disposed.
        ds.Dispose()
        da.Dispose()

        Me.dgvAttrezzature.Columns("AttrId").Visible = False

        Me.dgvAttrezzature.Columns("AttrNome").Width = 215
        Me.dgvAttrezzature.Columns("AttrNome").HeaderText = "Attrezzatura di Lavoro"

        Me.dgvAttrezzature.Columns("AttrMamo").Width = 120
        Me.dgvAttrezzature.Columns("AttrMamo").HeaderText = "Marca/Modello"

        Me.dgvAttrezzature.Columns("AttrMatr").Width = 120
        Me.dgvAttrezzature.Columns("AttrMatr").HeaderText = "Matricola"

        Me.dgvAttrezzature.Columns("GruAttrDes").Width = 120
        Me.dgvAttrezzature.Columns("GruAttrDes").HeaderText = "Gruppo"

        Me.dgvAttrezzature.Columns("AttrAtrrId").Visible = False

        ' The first row is loaded explicitly so codAttr and the detail fields match the grid right
        ' after a reload.
        If (Me.dgvAttrezzature.RowCount > 0) Then
            Me.codAttr = CInt(Me.dgvAttrezzature.Rows(0).Cells("AttrId").Value)
            Me.LoadAttrezzatura(Me.codAttr)
        Else
            Me.codAttr = -1
        End If

        If (Me.dgvAttrezzature.RowCount = 0) Then
            Me.ButtonAttrElimina.Enabled = False
            Me.ButtonAttrModifica.Enabled = False
            Me.ButtonAttrCopia.Enabled = False
        Else
            Me.ButtonAttrElimina.Enabled = True
            Me.ButtonAttrModifica.Enabled = True
            Me.ButtonAttrCopia.Enabled = True
        End If

        GridViewResizer.Resize(Me.dgvAttrezzature, Me.dgvAttrezzatureWidth)
    End Sub

    ''' <summary>
    ''' Fills the detail fields for one equipment id. The fields are cleared first, so an id of 0 or
    ''' less leaves the form blank.
    ''' </summary>
    Private Sub LoadAttrezzatura(ByVal codAttr As Integer)
        Me.ClearAttrezzatura()

        If (codAttr > 0) Then
            With Attrezzatura.DettaglioAttrezzatura(codAttr, Me.dbCon)
                Me.txtAttrNome.Text = .Nome
                Me.txtAttrDescrizione.Text = .Descrizione
                Me.txtAttrMarcaMod.Text = .MarcaModello
                Me.txtAttrMatricola.Text = .Matricola
                Me.chkAttrCE.Checked = .MarcataCE
                Me.chkAttrConforme.Checked = .Conforme

                If (Me.listaGruppoAttrezzature.Count > 0) Then
                    If (.CodiceGruppo > 0) Then
                        ' Takes the group's code from the group list at position CodiceGruppo - 1
                        ' and uses it as the combo index.
                        Me.cmbAttrGruppo.SelectedIndex = Me.listaGruppoAttrezzature(.CodiceGruppo - 1).Codice
                    Else
                        Me.cmbAttrGruppo.SelectedIndex = 0
                    End If
                End If

                ' The subgroups are reloaded for the stored group before the subgroup index is
                ' set, because the group change above may have left a different list.
                Me.LoadComboSottogruppiAttrezzatura(.CodiceGruppo)
                If (.CodiceSottogruppo > 0) Then
                    ' The subgroup code is used directly as the index into the subgroup combo,
                    ' whose item 0 is the blank entry.
                    Me.cmbAttrSottogruppo.SelectedIndex = .CodiceSottogruppo
                Else
                    Me.cmbAttrSottogruppo.SelectedIndex = -1
                End If

                Me.txtAttrProcUt.Text = .ProceduraUtilizzo
            End With
        End If
    End Sub

    Private Sub ClearAttrezzatura()
        Me.txtAttrNome.Text = ""
        Me.txtAttrDescrizione.Text = ""
        Me.txtAttrMarcaMod.Text = ""
        Me.txtAttrMatricola.Text = ""
        Me.chkAttrCE.Checked = False
        Me.chkAttrConforme.Checked = False

        ' An index of -1 shows no item at all, unlike index 0, which shows the blank entry. The
        ' group change also reloads the subgroup combo through its SelectedIndexChanged handler.
        Me.cmbAttrGruppo.SelectedIndex = -1
        Me.cmbAttrSottogruppo.SelectedIndex = -1

        Me.txtAttrProcUt.Text = ""
    End Sub

    ''' <summary>
    ''' Switches the detail fields between read-only display and editing.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        Me.txtAttrNome.Enabled = enable
        Me.txtAttrDescrizione.Enabled = enable
        Me.txtAttrMarcaMod.Enabled = enable
        Me.txtAttrMatricola.Enabled = enable
        Me.chkAttrCE.Enabled = enable
        Me.chkAttrConforme.Enabled = enable

        Me.cmbAttrGruppo.Enabled = enable
        Me.cmbAttrSottogruppo.Enabled = enable

        Me.txtAttrProcUt.Enabled = enable
    End Sub

#End Region

#Region "  Gestione Eventi  "

    Private Sub AttrezzatureForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.cmbAttrGruppo.Refresh()
        Me.cmbAttrSottogruppo.Refresh()
    End Sub

    ''' <summary>
    ''' The tooltip shows the chosen text; an empty selection leaves the previous tooltip in place.
    ''' </summary>
    Private Sub cmbAttrGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAttrGruppo.SelectedIndexChanged
        If (Me.cmbAttrGruppo.Text.Length > 0) Then
            Me.ToolTip1.SetToolTip(Me.cmbAttrGruppo, Me.cmbAttrGruppo.Text)
        End If

        ' The combo index is passed as the group code, so index 0 (blank) or -1 (none) leaves only
        ' the blank subgroup entry.
        Me.LoadComboSottogruppiAttrezzatura(Me.cmbAttrGruppo.SelectedIndex)
    End Sub

    Private Sub cmbAttrSottogruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAttrSottogruppo.SelectedIndexChanged
        If (Me.cmbAttrSottogruppo.Text.Length > 0) Then
            Me.ToolTip1.SetToolTip(Me.cmbAttrSottogruppo, Me.cmbAttrSottogruppo.Text)
        End If
    End Sub

    Private Sub dgvAttrezzature_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAttrezzature.Resize
        GridViewResizer.Resize(Me.dgvAttrezzature, Me.dgvAttrezzatureWidth)
    End Sub

    ''' <summary>
    ''' Every row entered reloads the details. codAttr and selectedRow are updated only when no save
    ''' is in progress, as alreadySelected describes.
    ''' </summary>
    Private Sub dgvAttrezzature_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAttrezzature.RowEnter
        If (e.RowIndex >= 0) Then
            Dim codAttr As Integer = CInt(Me.dgvAttrezzature.Rows(e.RowIndex).Cells("AttrId").Value)
            If (Not (Me.alreadySelected)) Then
                Me.codAttr = codAttr
                Me.selectedRow = e.RowIndex
            End If

            Me.LoadAttrezzatura(codAttr)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a data row (not the header) enters edit mode exactly like the Modifica
    ''' button.
    ''' </summary>
    Private Sub dgvAttrezzature_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAttrezzature.CellMouseDoubleClick
        If (e.RowIndex >= 0) Then
            Me.ButtonAttrModifica_Click(Me.ButtonAttrModifica, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' When the tree loses focus, the selected node is painted light blue so the current filter
    ''' stays visible, and it is remembered so AfterSelect can reset it later.
    ''' </summary>
    Private Sub TreeViewGruppi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewGruppi.Validating
        Me.TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
        Me.previousSeletedNode = Me.TreeViewGruppi.SelectedNode
    End Sub

    ''' <summary>
    ''' Resets the colours of every group and subgroup node and of the previous highlight, then
    ''' reloads the grid for the new selection. The root is reset separately because the loops cover
    ''' only its children.
    ''' </summary>
    Private Sub TreeViewGruppi_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewGruppi.AfterSelect
        For Each tmpTree As TreeNode In Me.TreeViewGruppi.Nodes(0).Nodes
            tmpTree.BackColor = Me.TreeViewGruppi.BackColor
            For Each tmpSottoTree As TreeNode In tmpTree.Nodes
                tmpSottoTree.BackColor = Me.TreeViewGruppi.BackColor
            Next
        Next

        If (Not (Me.previousSeletedNode Is Nothing)) Then
            Me.previousSeletedNode.BackColor = Me.TreeViewGruppi.BackColor
        End If

        If (Me.TreeViewGruppi.SelectedNode IsNot Me.TreeViewGruppi.Nodes(0)) Then
            Me.TreeViewGruppi.Nodes(0).BackColor = Me.TreeViewGruppi.BackColor
        End If

        Me.LoadAttrezzature()
    End Sub

    ''' <summary>
    ''' Enters insert mode: the grid, tree and the other actions are locked, the fields are cleared
    ''' and unlocked, and the group and subgroup are preset from the tree node.
    ''' </summary>
    Private Sub ButtonAttrNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttrNuovo.Click
        Me.dgvAttrezzature.Enabled = False
        Me.TreeViewGruppi.Enabled = False

        Me.ButtonAttrNuovo.Enabled = False
        Me.ButtonAttrModifica.Enabled = False
        Me.ButtonAttrCopia.Enabled = False
        Me.ButtonAttrSalva.Enabled = True
        Me.ButtonAttrAnnulla.Enabled = True
        Me.ButtonAttrElimina.Enabled = False

        Me.ButtonImporta.Enabled = False

        Me.EnableControl(True, True)

        Me.ClearAttrezzatura()

        Me.txtAttrNome.Focus()

        Me.isNew = True

        Dim nodoName As String = Me.TreeViewGruppi.SelectedNode.Name

        If (Not (nodoName.Contains("."))) Then
            ' A group node key such as "3" becomes combo index 3, which the save later reads back
            ' as group code 3.
            Me.cmbAttrGruppo.SelectedIndex = CInt(nodoName)
        Else
            Dim vetGruSgru() As String = nodoName.Split(CChar("."))
            Me.cmbAttrGruppo.SelectedIndex = CInt(vetGruSgru(0))
            ' The subgroup must be set after the group, because setting the group raises its
            ' change handler, which rebuilds the subgroup list.
            Me.cmbAttrSottogruppo.SelectedIndex = CInt(vetGruSgru(1))
        End If
    End Sub

    ''' <summary>
    ''' Enters update mode on the details already shown; codAttr stays on the row being edited.
    ''' </summary>
    Private Sub ButtonAttrModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttrModifica.Click
        Me.dgvAttrezzature.Enabled = False
        Me.TreeViewGruppi.Enabled = False

        Me.ButtonAttrNuovo.Enabled = False
        Me.ButtonAttrModifica.Enabled = False
        Me.ButtonAttrCopia.Enabled = False
        Me.ButtonAttrSalva.Enabled = True
        Me.ButtonAttrAnnulla.Enabled = True

        Me.ButtonImporta.Enabled = False

        Me.EnableControl(True, False)

        Me.txtAttrNome.Focus()

        Me.isNew = False
    End Sub

    ''' <summary>
    ''' Discards edits by reloading codAttr from the database. Modifica, Copia and Elimina come back
    ''' only if the grid has rows.
    ''' </summary>
    Private Sub ButtonAttrAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttrAnnulla.Click
        Me.dgvAttrezzature.Enabled = True
        Me.TreeViewGruppi.Enabled = True
        Me.LoadAttrezzatura(Me.codAttr)

        Me.ButtonAttrNuovo.Enabled = True
        If (Me.dgvAttrezzature.RowCount > 0) Then
            Me.ButtonAttrModifica.Enabled = True
            Me.ButtonAttrCopia.Enabled = True
            Me.ButtonAttrElimina.Enabled = True
        End If
        Me.ButtonAttrSalva.Enabled = False
        Me.ButtonAttrAnnulla.Enabled = False

        Me.ButtonImporta.Enabled = True

        Me.EnableControl(False, True)

        Me.ButtonAttrNuovo.Focus()
    End Sub

    ''' <summary>
    ''' The form is refreshed only when the delete reports success. LoadAttrezzature then moves
    ''' codAttr to the new first row, or to -1 if the grid is empty.
    ''' </summary>
    Private Sub ButtonAttrElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttrElimina.Click
        If (Attrezzatura.EliminaAttrezzatura(Me.codAttr, Me.dbCon)) Then

            Me.dgvAttrezzature.Enabled = True
            Me.ClearAttrezzatura()
            Me.LoadAttrezzature()

            Me.ButtonAttrNuovo.Enabled = True
            Me.ButtonAttrSalva.Enabled = False
            Me.ButtonAttrAnnulla.Enabled = False

            Me.ButtonImporta.Enabled = True

            Me.EnableControl(False, True)

            Me.TreeViewGruppi.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the detail fields as a new equipment item or as an update to codAttr, depending on
    ''' isNew. It then reloads the grid on the item's group and reselects the saved row.
    ''' </summary>
    Private Sub ButtonAttrSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttrSalva.Click
        If (Me.txtAttrNome.Text.Length = 0) Then
            MsgBox("Inserisci l'attrezzatura!", MsgBoxStyle.Exclamation)
            Me.txtAttrNome.Focus()
        Else
            Dim att As New Attrezzatura()
            With att
                .CodiceAzienda = Me.codAz
                .Nome = Me.txtAttrNome.Text
                .Descrizione = Me.txtAttrDescrizione.Text
                .MarcaModello = Me.txtAttrMarcaMod.Text
                .Matricola = Me.txtAttrMatricola.Text
                .MarcataCE = Me.chkAttrCE.Checked
                .Conforme = Me.chkAttrConforme.Checked
                ' Group and subgroup codes are taken from the combo indexes. Index 0 (blank) and
                ' -1 leave the Attrezzatura defaults.
                If (Me.cmbAttrGruppo.SelectedIndex > 0) Then
                    .CodiceGruppo = Me.cmbAttrGruppo.SelectedIndex
                End If
                If (Me.cmbAttrSottogruppo.SelectedIndex > 0) Then
                    .CodiceSottogruppo = Me.cmbAttrSottogruppo.SelectedIndex
                End If
                .ProceduraUtilizzo = Me.txtAttrProcUt.Text
            End With

            If (att.CodiceGruppo = -1) Then
                ' A save whose group is still -1 is stored under group code 7.
                att.CodiceGruppo = 7
            End If

            If (Me.isNew) Then
                Dim codAtt As Integer = Attrezzatura.InserisciAttrezzatura(att, Me.dbCon)
                If (codAtt > 0) Then
                    Dim codGruppo As String = CStr(att.CodiceGruppo)

                    ' Selecting the group node raises AfterSelect, which reloads the grid, so the
                    ' new item appears in its group's filtered list.
                    Me.TreeViewGruppi.SelectedNode = Me.TreeViewGruppi.Nodes(0).Nodes(codGruppo)

                    Me.dgvAttrezzature.Enabled = True
                    Me.LoadAttrezzature()

                    Dim trovato As Boolean = False
                    Dim i As Integer = 0
                    ' Linear search for the grid row whose AttrId equals the id returned by the
                    ' insert; i ends on that row.
                    While Not (trovato) And (i < Me.dgvAttrezzature.RowCount)
                        If Not (Me.dgvAttrezzature.Rows(i).Cells("AttrId").Value = codAtt) Then
                            i += 1
                        Else
                            trovato = True
                        End If
                    End While
                    Me.dgvAttrezzature.Rows(i).Cells("AttrNome").Selected = True
                    Me.codAttr = codAtt
                    Me.LoadAttrezzatura(codAtt)

                    Me.ButtonAttrAnnulla.Enabled = False
                    Me.ButtonAttrSalva.Enabled = False
                    Me.ButtonAttrModifica.Enabled = True
                    Me.ButtonAttrCopia.Enabled = True
                    Me.ButtonAttrNuovo.Enabled = True

                    Me.ButtonImporta.Enabled = True

                    Me.EnableControl(False, True)

                    Me.TreeViewGruppi.Enabled = True
                End If

            Else
                ' DefaultButton2 makes No the default, so pressing Enter does not save.
                Dim result As Integer = CInt(MsgBox("Salvare le modifiche apportate all'attrezzatura?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma"))

                If (result = CInt(MsgBoxResult.Yes)) Then
                    att.Codice = Me.codAttr
                    If Attrezzatura.ModificaAttrezzatura(att, Me.dbCon) Then
                        ' Stops the RowEnter events raised by the reloads below from moving
                        ' codAttr to the first row.
                        Me.alreadySelected = True

                        Me.dgvAttrezzature.Enabled = True

                        Dim codGruppo As String = CStr(att.CodiceGruppo)
                        Me.TreeViewGruppi.SelectedNode = Me.TreeViewGruppi.Nodes(0).Nodes(codGruppo)

                        Me.LoadAttrezzature()

                        Me.TreeViewGruppi.SelectedNode = Me.TreeViewGruppi.Nodes(0).Nodes(codGruppo)

                        Dim trovato As Boolean = False
                        Dim i As Integer = 0
                        While Not (trovato) And (i < Me.dgvAttrezzature.RowCount)
                            ' Finds the updated row by its unchanged id, so it is reselected even
                            ' when the group has changed.
                            If Not (Me.dgvAttrezzature.Rows(i).Cells("AttrId").Value = att.Codice) Then
                                i += 1
                            Else
                                trovato = True
                            End If
                        End While
                        Me.dgvAttrezzature.Rows(i).Cells("AttrNome").Selected = True
                        Me.codAttr = att.Codice
                        Me.LoadAttrezzatura(Me.codAttr)

                        ' Cleared only on this path; if the update fails, the flag was never set.
                        Me.alreadySelected = False

                        Me.ButtonAttrAnnulla.Enabled = False
                        Me.ButtonAttrSalva.Enabled = False
                        Me.ButtonAttrModifica.Enabled = True
                        Me.ButtonAttrCopia.Enabled = True
                        Me.ButtonAttrNuovo.Enabled = True
                        Me.ButtonImporta.Enabled = True

                        Me.EnableControl(False, False)

                        Me.TreeViewGruppi.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Imports a catalogue item picked in the search dialog as a new equipment item for this
    ''' company. A returned code of 0 or less means nothing was picked.
    ''' </summary>
    Private Sub ButtonImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImporta.Click
        Dim formRicercaAttrezzi As New SostanzeAttrezziMansioniRicercaForm("A", Me.opz, Me.dbCon)
        formRicercaAttrezzi.ShowDialog()

        Dim codiceSostanzaAttrezzoSelezionato As Integer = formRicercaAttrezzi.CodiceSostanzaAttrezzoSelezionato
        formRicercaAttrezzi.Dispose()
        If (codiceSostanzaAttrezzoSelezionato > 0) Then
            With Attrezzo.DettaglioAttrezzo(codiceSostanzaAttrezzoSelezionato, Me.dbCon)
                Dim att As New Attrezzatura()

                att.CodiceAzienda = Me.codAz

                ' Typographic apostrophes are turned into plain ones, here and in the description
                ' and preventive measures.
                .Nome = .Nome.Replace("’", "'")
                att.Nome = .Nome

                .Descrizione = .Descrizione.Replace("’", "'")
                att.Descrizione = .Descrizione

                ' The catalogue code is kept on the new item and appears in the hidden AttrAtrrId
                ' column, which is how the imported row is found after the reload.
                att.CodiceAttrezzo = .Codice

                att.CodiceGruppo = .CodiceGruppoAttrezzature
                att.CodiceSottogruppo = .CodiceSottoGruppoAttrezzature

                .MisurePreventive = .MisurePreventive.Replace("’", "'")
                ' The catalogue's preventive measures become the new item's usage procedure.
                att.ProceduraUtilizzo = .MisurePreventive

                Attrezzatura.InserisciAttrezzatura(att, Me.dbCon)

                ' Selecting the root before the reload clears any narrower group or subgroup
                ' filter.
                Me.TreeViewGruppi.SelectedNode = Me.TreeViewGruppi.Nodes(0)
                Me.TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
                Me.dgvAttrezzature.Enabled = True
                Me.LoadAttrezzature()

                Dim trovato As Boolean = False
                Dim i As Integer = 0
                While Not (trovato) And (i < Me.dgvAttrezzature.RowCount)
                    ' The match is on the catalogue code, not the new id, so if the same catalogue
                    ' item was imported more than once the first matching row in the grid's order
                    ' is chosen.
                    If Not (Me.dgvAttrezzature.Rows(i).Cells("AttrAtrrId").Value = codiceSostanzaAttrezzoSelezionato) Then
                        i += 1
                    Else
                        trovato = True
                    End If
                End While

                ' Unlike the save and copy paths, the row is selected only when the search found
                ' it.
                If (trovato) Then
                    Me.dgvAttrezzature.Rows(i).Cells("AttrNome").Selected = True
                    Me.codAttr = CInt(Me.dgvAttrezzature.Rows(i).Cells("AttrId").Value)
                    Me.LoadAttrezzatura(Me.codAttr)
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Duplicates the current item with every detail copied and its name prefixed with "Copia di ".
    ''' The copy is then reselected in its group's list. The wait cursor is shown only over the
    ''' button.
    ''' </summary>
    Private Sub ButtonAttrCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttrCopia.Click
        Me.ButtonAttrCopia.Cursor = Cursors.WaitCursor
        If (Me.codAttr > 0) Then
            ' The record is read fresh from the database rather than from the fields, so edits not
            ' yet saved are not copied.
            Dim att As Attrezzatura = Attrezzatura.DettaglioAttrezzatura(Me.codAttr, Me.dbCon)
            att.Nome = "Copia di " & att.Nome
            Dim codAtt As Integer
            codAtt = Attrezzatura.InserisciAttrezzatura(att, Me.dbCon)
            If (codAtt > 0) Then
                Me.dgvAttrezzature.Enabled = True
                Dim codGruppo As String = CStr(att.CodiceGruppo)
                Me.TreeViewGruppi.SelectedNode = Me.TreeViewGruppi.Nodes(0).Nodes(codGruppo)

                Me.LoadAttrezzature()

                Dim trovato As Boolean = False
                Dim i As Integer = 0
                While Not (trovato) And (i < Me.dgvAttrezzature.RowCount)
                    If Not (Me.dgvAttrezzature.Rows(i).Cells("AttrId").Value = codAtt) Then
                        i += 1
                    Else
                        trovato = True
                    End If
                End While
                Me.dgvAttrezzature.Rows(i).Cells("AttrNome").Selected = True
                Me.codAttr = codAtt
                Me.LoadAttrezzatura(Me.codAttr)
            End If
        End If

        Me.ButtonAttrCopia.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs when New or Modifica disables the tree and when Annulla or Salva enables it again. It
    ''' resets the root and group colours and highlights the selected node; subgroup colours are not
    ''' reset here.
    ''' </summary>
    Private Sub TreeViewGruppi_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewGruppi.EnabledChanged
        Me.TreeViewGruppi.Nodes(0).BackColor = Me.TreeViewGruppi.BackColor
        For Each tmpTree As TreeNode In Me.TreeViewGruppi.Nodes(0).Nodes
            tmpTree.BackColor = Me.TreeViewGruppi.BackColor
        Next
        Me.TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
    End Sub

#End Region

End Class

' Lets the user pick one substance, piece of equipment or task, chosen by the type code "S", "A"
' or "M" given to the constructor, and exposes the picked item, group and subgroup codes through
' read-only properties once the form closes. The constructor builds a group, subgroup and item
' tree from list methods of the domain classes, then loads the full item table once into dataTable
' and shows it in the grid. Every search, whether from the tree, the text box, the combos or the
' button, goes through Cerca. Cerca builds a DataTable.Select filter from the text criteria plus
' the selected tree node and binds the grid to a new table of matching rows. A double-click on a
' grid row or on a leaf tree node stores the codes and closes the form.
Option Explicit On
Imports System.Data.OleDb
Imports System.ComponentModel

Public Class SostanzeAttrezziMansioniRicercaForm

#Region " Membri "
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Stays -1 until a row or leaf node is double-clicked, so -1 after closing means nothing was
    ''' picked; codSottoGru also stays -1 for type "S", which has no subgroups.
    ''' </summary>
    Private codSost As Integer = -1 'id della sostanza
    Private codGru As Integer = -1 'Codice Gruppo
    Private codSottoGru As Integer = -1 'Codice del SottoGruppo
    ''' <summary>
    ''' Copied from the options in the constructor; when False, typing does not filter, and only the
    ''' button, the combos and the tree run Cerca.
    ''' </summary>
    Private ricercaAutomatica As Boolean = True
    ''' <summary>
    ''' Total item count, shown as the second number in labelTotale.
    ''' </summary>
    Private numSost As Integer 'numero sostanze
    ''' <summary>
    ''' Only ever "testo" in this class, so Cerca always quotes comparison values and always applies
    ''' the quote doubling.
    ''' </summary>
    Private tipoCampo As String = "testo"
    ''' <summary>
    ''' Full unfiltered result of the constructor's query; Cerca never changes it and only copies
    ''' matching rows, so each search starts from every item.
    ''' </summary>
    Private dataTable As DataTable
    ''' <summary>
    ''' Grid width captured right after InitializeComponent, before any data is bound, and passed to
    ''' GridViewResizer on every bind and resize.
    ''' </summary>
    Private dgvSostanzeWidth As Integer = -1
    ''' <summary>
    ''' Search kind "S", "A" or "M"; every Select Case in the class branches on it.
    ''' </summary>
    Private type As String
    ''' <summary>
    ''' Node marked light blue when the tree last lost focus; AfterSelect restores its normal
    ''' colour.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing
#End Region

#Region " Proprietà "
    ''' <summary>
    ''' Codice della sostanza selezionata
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property CodiceSostanzaAttrezzoSelezionato() As Integer
        Get
            Return codSost
        End Get
    End Property

    ''' <summary>
    ''' Codice del gruppo della sostanza selezionata
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property CodiceGruppoSelezionato() As Integer
        Get
            Return codGru
        End Get
    End Property

    ''' <summary>
    ''' Codice del sottogruppo della sostanza selezionata
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property CodiceSottogruppoSelezionato() As Integer
        Get
            Return codSottoGru
        End Get
    End Property
#End Region

#Region " Costruttori "
    ''' <summary>
    ''' Costruttore della Maschera
    ''' </summary>
    ''' <param name="type">Tipo della ricerca</param>
    ''' <param name="Opz">Opzioni</param>
    ''' <param name="dbCon">Connessione col DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal type As String, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.type = type
        Me.dbCon = dbCon
        ricercaAutomatica = opz.RicercaAutomatica
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Index 0 gives the default field and criterion; Cerca matches the selected item text of
        ' these combos against literal strings.
        cmbCampo.SelectedIndex = 0
        cmbCriteri.SelectedIndex = 0
        dgvSostanzeWidth = dgvSostanze.Size.Width
        CreateTree()
        'ottengo ñil numero di sostanze 
        Select Case type
            ' numSost must be set before loadElementi runs, because that method writes it into the
            ' count label.
            Case "S" : numSost = Sostanza.NumeroSostanze(Me.dbCon)
            Case "A" : numSost = Attrezzo.NumeroAttrezzi(Me.dbCon)
            Case "M" : numSost = Mans.NumeroMansioni(Me.dbCon)
        End Select
        'ottengo ñil campo descrizione  data table contenente le sostanze
        Dim dataSet As New DataSet
        Dim strSQL As String = ""
        Select Case type
            ' The column names in each query are the ones loadElementi, Cerca and the grid
            ' double-click handler look up by name.
            Case "S" : strSQL = "SELECT SostId, SostNome, SostDescr, SostGruSostId FROM Sostanze" : Me.Text = "Ricerca Sostanze"
            Case "A" : strSQL = "SELECT AtrrId, AtrrNome, AtrrDescr, AtrrGruAttrCod, AtrrSgruAttrCodGru FROM Attrezzi" : Me.Text = "Ricerca Attrezzature"
            ' The tasks query joins each task to its subgroup to obtain the group code
            ' SoGruGruMansCod, so a task whose subgroup code matches no row in
            ' SottoGruppi_DB_Mansioni is left out of the table.
            Case "M" : strSQL = "SELECT MansCod, MansNome, MansDescr, SoGruGruMansCod, MansSoGruMansCod FROM Mans, SottoGruppi_DB_Mansioni WHERE MansSoGruMansCod = SoGruMansCod" : Me.Text = "Ricerca Mansioni"
        End Select
        Dim dbDataAdapter As New OleDbDataAdapter(strSQL, Me.dbCon)
        ' Fill opens the connection if it is closed and returns it to its previous state
        ' afterwards.
        dbDataAdapter.Fill(dataSet)
        dataTable = dataSet.Tables(0)
        dataSet.Dispose()
        dbDataAdapter.Dispose()
        ' The first bind shows every item with no filter.
        loadElementi(dataTable)
        txtValore.Focus()
    End Sub

    ''' <summary>
    ''' Fills the root node Nodes(0) with groups and, under them, either items (S) or subgroups with
    ''' items (A, M), with one query per group or subgroup. Node keys carry the codes that Cerca and
    ''' the tree double-click handler parse later: a substance group is keyed "code.description", an
    ''' equipment or task group by its bare code, a subgroup by "group.subgroup" and an item by its
    ''' own code.
    ''' </summary>
    Private Sub CreateTree()
        Dim trn As TreeNode = TreeViewFamiglie.Nodes(0) 'radice
        TreeViewFamiglie.SelectedNode = trn
        Select Case type
            Case "S"
                Dim listGruppi As List(Of GruppoSostanze) = GruppoSostanze.ListaGruppiSostanze(dbCon)
                For Each gruppo As GruppoSostanze In listGruppi
                    ' Key example: group 4 described "Acidi" gets key "4.Acidi"; Cerca and the
                    ' double-click handler take the part before the first dot to get 4.
                    trn.Nodes.Add(gruppo.Codice & "." & gruppo.Descrizione, gruppo.Descrizione)
                    Dim listSostanza As List(Of Sostanza) = Sostanza.ListaSostanze(gruppo.Codice, dbCon)
                    For Each sost As Sostanza In listSostanza
                        ' The string-key lookup returns the group node just added, so the
                        ' substances go under it.
                        trn.Nodes(gruppo.Codice & "." & gruppo.Descrizione).Nodes.Add(sost.Codice, sost.Nome)
                    Next
                Next
            Case "A"
                Dim listSottoGruppo As List(Of SottogruppoAttrezzature)
                Dim listAttrezzo As List(Of Attrezzo) = Nothing
                Dim listGruppi As List(Of GruppoAttrezzatura) = GruppoAttrezzatura.ListaGruppiAttrezzature(dbCon)
                For Each gruppo As GruppoAttrezzatura In listGruppi
                    ' Groups described exactly "Altro" get no node, though their equipment is
                    ' still in the grid table, whose query has no such exclusion.
                    If Not gruppo.Descrizione.Equals("Altro") Then
                        trn.Nodes.Add(gruppo.Codice, gruppo.Descrizione)
                        Dim codGruppo As Integer = gruppo.Codice
                        listSottoGruppo = SottogruppoAttrezzature.ListaSottogruppiAttrezzature(codGruppo, dbCon)
                        For j As Integer = 0 To listSottoGruppo.Count - 1
                            Dim codSottogruppo As Integer = listSottoGruppo(j).CodiceSottogruppo
                            ' Subgroup key example: group 3 with subgroup 7 gives "3.7"; the
                            ' subgroup code is later read as the part after the dot.
                            trn.Nodes(codGruppo.ToString).Nodes.Add(codGruppo & "." & codSottogruppo, listSottoGruppo(j).Descrizione)
                            ' Equipment is fetched by the group and subgroup pair, one query per
                            ' subgroup.
                            listAttrezzo = Attrezzo.ListaAttrezzi(codGruppo, codSottogruppo, dbCon)
                            For Each attrezzo As Attrezzo In listAttrezzo
                                trn.Nodes(codGruppo.ToString).Nodes(codGruppo & "." & codSottogruppo).Nodes.Add(attrezzo.Codice, attrezzo.Nome)
                            Next
                        Next
                    End If
                Next
            Case "M"
                Dim listSottoGruppo As List(Of SottoGruppoMansioneDB)
                Dim listMansioni As List(Of Mans) = Nothing
                Dim listGruppi As List(Of GruppoMansioneDB) = GruppoMansioneDB.ListaGruppiMansioni(dbCon)
                For Each gruppo As GruppoMansioneDB In listGruppi
                    trn.Nodes.Add(gruppo.Codice, gruppo.Descrizione)
                    listSottoGruppo = SottoGruppoMansioneDB.ListaSottoGruppiMansioni(gruppo.Codice, dbCon)
                    For Each sottogruppo As SottoGruppoMansioneDB In listSottoGruppo
                        trn.Nodes(gruppo.Codice.ToString).Nodes.Add(gruppo.Codice & "." & sottogruppo.Codice, sottogruppo.Descrizione)
                        ' Tasks are fetched by subgroup code alone, unlike equipment.
                        listMansioni = Mans.ListaMansioni(sottogruppo.Codice, dbCon)
                        For Each mansione As Mans In listMansioni
                            trn.Nodes(gruppo.Codice.ToString).Nodes(gruppo.Codice & "." & sottogruppo.Codice).Nodes.Add(mansione.Codice, mansione.Nome)
                        Next
                    Next
                Next
        End Select
        ' The root was selected at the start, so it is highlighted and expanded to show the
        ' groups.
        If TreeViewFamiglie.SelectedNode IsNot Nothing Then
            TreeViewFamiglie.SelectedNode.BackColor = System.Drawing.Color.LightBlue
            TreeViewFamiglie.SelectedNode.Expand()
        End If
    End Sub

    ''' <summary>
    ''' Binds dt to the grid, hides the code columns that Cerca filters on and the double-click
    ''' handler reads, and names and sizes the two visible columns. It is called with the full table
    ''' at start and with each filtered copy from Cerca, so the column setup is redone on every
    ''' bind.
    ''' </summary>
    Private Sub loadElementi(ByVal dt As DataTable)
        dgvSostanze.DataSource = dt
        Select Case type
            Case "S"
                dgvSostanze.Columns("SostId").Visible = False
                dgvSostanze.Columns("SostNome").Width = 300
                dgvSostanze.Columns("SostNome").HeaderText = "Nome"
                dgvSostanze.Columns("SostDescr").Width = 324
                dgvSostanze.Columns("SostDescr").HeaderText = "Descrizione"
                dgvSostanze.Columns("SostGruSostId").Visible = False
            Case "A"
                dgvSostanze.Columns("AtrrId").Visible = False
                dgvSostanze.Columns("AtrrNome").Width = 300
                dgvSostanze.Columns("AtrrNome").HeaderText = "Nome"
                dgvSostanze.Columns("AtrrDescr").Width = 324
                dgvSostanze.Columns("AtrrDescr").HeaderText = "Descrizione"
                dgvSostanze.Columns("AtrrGruAttrCod").Visible = False
                dgvSostanze.Columns("AtrrSgruAttrCodGru").Visible = False
            Case "M"
                dgvSostanze.Columns("MansCod").Visible = False
                dgvSostanze.Columns("MansNome").Width = 300
                dgvSostanze.Columns("MansNome").HeaderText = "Nome"
                dgvSostanze.Columns("MansDescr").Width = 324
                dgvSostanze.Columns("MansDescr").HeaderText = "Descrizione"
                dgvSostanze.Columns("SoGruGruMansCod").Visible = False
                dgvSostanze.Columns("MansSoGruMansCod").Visible = False
        End Select
        ' Example: 12 visible rows out of 340 items shows "12 di 340".
        labelTotale.Text = dgvSostanze.RowCount & " di " & numSost
        ' Refits the columns of the new binding against the width captured at construction.
        Tormeza.GridViewResizer.Resize(Me.dgvSostanze, dgvSostanzeWidth)
    End Sub

    ''' <summary>
    ''' Builds a filter from two parts, the text condition on name or description and the tree
    ''' condition on group and subgroup codes, joins them with AND when both exist, and rebinds the
    ''' grid to the matching rows. With no text and the root selected, the filter is empty and every
    ''' row is shown.
    ''' </summary>
    Private Sub Cerca()
        ' Under Mono, Expand in CreateTree creates the tree's handle and raises AfterSelect before the table is read
        If dataTable Is Nothing Then Exit Sub
        'cosa cercare
        Dim valore As String = ""
        If tipoCampo.Equals("testo") Then
            ' Doubling single quotes keeps the typed text inside the quoted literal of the filter
            ' expression; l'acqua becomes l''acqua.
            valore = txtValore.Text.Replace("'", "''")
        End If

        'Creating the filter
        Dim criteria As String = ""
        ' Empty text adds no text condition, so only the tree filter applies.
        If valore.Length > 0 Then
            ' Picks the column for the chosen field and search kind; the trailing space separates
            ' it from the operator added next.
            Select Case cmbCampo.SelectedItem
                Case "Nome"
                    Select Case type
                        Case "S" : criteria = "SostNome "
                        Case "A" : criteria = "AtrrNome "
                        Case "M" : criteria = "MansNome "
                    End Select
                Case "Descrizione"
                    Select Case type
                        Case "S" : criteria = "SostDescr "
                        Case "A" : criteria = "AtrrDescr "
                        Case "M" : criteria = "MansDescr "
                    End Select
            End Select

            Select Case cmbCriteri.SelectedItem
                ' Example for "S", field Nome, criterion Contiene and text acido: "SostNome  LIKE
                ' '%" & EscapeLike("acido") & "%'".
                Case "Contiene" : criteria = criteria & " LIKE '%" & EscapeLike(valore) & "%'"
                Case "Inizia con" : criteria = criteria & " LIKE '" & EscapeLike(valore) & "%'"
                Case "Finisce con" : criteria = criteria & " LIKE '%" & EscapeLike(valore) & "'"
                ' With tipoCampo at "testo" the value is always quoted, as in "SostNome  =
                ' 'acido'", so the ordering operators below compare as strings.
                Case "Uguale a" : criteria = criteria & If(tipoCampo.Equals("numero"), " = " & valore, " = '" & valore & "'")
                Case "Maggiore di" : criteria = criteria & If(tipoCampo.Equals("numero"), " > " & valore, " > '" & valore & "'")
                Case "Maggiore uguale di" : criteria = criteria & If(tipoCampo.Equals("numero"), " >= " & valore, " >= '" & valore & "'")
                Case "Minore uguale di" : criteria = criteria & If(tipoCampo.Equals("numero"), " <= " & valore, " <= '" & valore & "'")
                Case "Minore di" : criteria = criteria & If(tipoCampo.Equals("numero"), " < " & valore, " < '" & valore & "'")
                ' Any criterion not listed above, including the "diverso da" entry, lands here and
                ' uses <>.
                Case Else 'diverso da ...
                    criteria = criteria & If(tipoCampo.Equals("numero"), " <> " & valore, " <> '" & valore & "'")
            End Select
        End If

        'prendo il nodo selezionato
        Dim criteriaType As String = ""
        Dim selectedNode As TreeNode = TreeViewFamiglie.SelectedNode
        ' With the root selected there is no tree filter; otherwise the node's depth decides which
        ' codes to take.
        If Not selectedNode Is TreeViewFamiglie.Nodes(0) Then
            Select Case type
                Case "S"
                    ' A group node holds its code before the dot, and a substance node takes it
                    ' from its parent group, so key "4.Acidi" gives "SostGruSostId = 4".
                    If selectedNode.Parent Is TreeViewFamiglie.Nodes(0) Then
                        criteriaType = "SostGruSostId = " & selectedNode.Name.Split(".")(0)
                    Else
                        criteriaType = "SostGruSostId = " & selectedNode.Parent.Name.Split(".")(0)
                    End If
                Case "A"
                    If selectedNode.Parent Is TreeViewFamiglie.Nodes(0) Then
                        ' Equipment group keys are the bare code, so the name is used as is.
                        criteriaType = "AtrrGruAttrCod = " & selectedNode.Name
                    ElseIf selectedNode.Parent.Parent Is TreeViewFamiglie.Nodes(0) Then
                        ' Subgroup node "3.7" under group "3" gives "AtrrGruAttrCod = 3 AND
                        ' AtrrSgruAttrCodGru = 7".
                        criteriaType = "AtrrGruAttrCod = " & selectedNode.Parent.Name & " AND AtrrSgruAttrCodGru = " & selectedNode.Name.Split(".")(1)
                    Else
                        ' An equipment leaf filters by its subgroup, not by itself, so the grid
                        ' shows the whole subgroup.
                        criteriaType = "AtrrGruAttrCod = " & selectedNode.Parent.Parent.Name & " AND AtrrSgruAttrCodGru = " & selectedNode.Parent.Name.Split(".")(1)
                    End If
                Case "M"
                    If selectedNode.Parent Is TreeViewFamiglie.Nodes(0) Then
                        ' Same three-level scheme as equipment, using the task group and subgroup
                        ' columns.
                        criteriaType = "SoGruGruMansCod = " & selectedNode.Name
                    ElseIf selectedNode.Parent.Parent Is TreeViewFamiglie.Nodes(0) Then
                        criteriaType = "SoGruGruMansCod = " & selectedNode.Parent.Name & " AND MansSoGruMansCod = " & selectedNode.Name.Split(".")(1)
                    Else
                        criteriaType = "SoGruGruMansCod = " & selectedNode.Parent.Parent.Name & " AND MansSoGruMansCod = " & selectedNode.Parent.Name.Split(".")(1)
                    End If
            End Select
        End If
        'Aggìiungo il filtro dell'albero
        If criteriaType.Length > 0 Then
            If criteria.Length = 0 Then
                criteria = criteriaType
            Else
                ' Example result: the LIKE condition on SostNome followed by " AND SostGruSostId =
                ' 4".
                criteria = criteria & " AND " & criteriaType
            End If
        End If

        ' Clone copies only the schema, so the copy keeps the column names loadElementi sets up,
        ' while dataTable keeps all rows for later searches.
        Dim dtr As DataTable = dataTable.Clone()
        Dim dra As DataRow()
        ' An empty criteria string selects every row.
        dra = dataTable.Select(criteria)
        For Each drRes As DataRow In dra
            dtr.ImportRow(drRes)
        Next
        loadElementi(dtr)
    End Sub
#End Region

#Region " Gestione Eventi "
    ''' <summary>
    ''' Gestisce la modifica della selezione del TreeView
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TreeViewFamiglie_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TreeViewFamiglie.Validating
        ' Validating runs when focus leaves the tree; marking and remembering the selected node
        ' keeps the active tree filter visible while another control has focus.
        TreeViewFamiglie.SelectedNode.BackColor = System.Drawing.Color.LightBlue
        previousSeletedNode = TreeViewFamiglie.SelectedNode
    End Sub

    ''' <summary>
    ''' Gestisce la modifica della selezione del TreeView
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TreeViewFamiglie_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeViewFamiglie.AfterSelect
        If previousSeletedNode IsNot Nothing Then
            ' Clears the mark left by the last Validating before the new selection is filtered.
            previousSeletedNode.BackColor = TreeViewFamiglie.BackColor
        End If
        If TreeViewFamiglie.SelectedNode IsNot TreeViewFamiglie.Nodes(0) Then
            ' CreateTree highlighted the root, and it loses that colour once another node is
            ' chosen.
            TreeViewFamiglie.Nodes(0).BackColor = TreeViewFamiglie.BackColor
        End If
        Cerca()
    End Sub

    ''' <summary>
    ''' Gestisce il cambiamento del valore da ricercare
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        ' KeyUp fires for every released key, arrows included, so the grid is filtered again on
        ' each keystroke.
        If ricercaAutomatica Then
            Cerca()
        End If
    End Sub

    ''' <summary>
    ''' Selezione della sostanza/attrezzo/mansione
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSostanze_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSostanze.CellMouseDoubleClick, dgvSostanze.RowHeaderMouseDoubleClick
        Dim riga As DataGridViewRow
        Dim indice As Integer
        ' RowIndex is -1 for the column header row, and those double-clicks are ignored.
        indice = e.RowIndex
        If (indice >= 0) Then
            riga = dgvSostanze.Rows(indice)
            Select Case type
                Case "S"
                    ' The code columns are hidden but still bound, so their cells hold the values.
                    codSost = CInt(riga.Cells("SostId").Value)
                    codGru = CInt(riga.Cells("SostGruSostId").Value)
                Case "A"
                    codSost = CInt(riga.Cells("AtrrId").Value)
                    codGru = CInt(riga.Cells("AtrrGruAttrCod").Value)
                    codSottoGru = CInt(riga.Cells("AtrrSgruAttrCodGru").Value)
                Case "M"
                    codSost = CInt(riga.Cells("MansCod").Value)
                    codGru = CInt(riga.Cells("SoGruGruMansCod").Value)
                    codSottoGru = CInt(riga.Cells("MansSoGruMansCod").Value)
            End Select
            ' The codes stay readable after Close, since the properties only return the stored
            ' fields.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Cerca una sostanza
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonCerca_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonCerca.Click
        Cerca()
    End Sub

    ''' <summary>
    ''' Gestisce il cambiamento nella "scelta del tipo di ricerca" (una sostanza per un valore, una sostanza per un gruppi, ..)  
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCampo.SelectionChangeCommitted
        ' Clearing the text before Cerca drops the text condition, so only the tree filter applies
        ' until the user types again.
        txtValore.Text = ""
        txtValore.Focus()
        Cerca()
    End Sub

    ''' <summary>
    ''' Gestisce il cambiamento del tipo di ricerca (maggiore di, minore di, ...)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        ' Filters again at once, using the current text under the newly chosen operator.
        Cerca()
        txtValore.Focus()
    End Sub

    ''' <summary>
    ''' effettua la ricerca quando cambia il valore da cercare
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbValore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        Cerca()
    End Sub

    ''' <summary>
    ''' Aggìiusta il resize del dgv
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSostanze_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSostanze.Resize
        ' Keeps the columns fitted while the form is resized, against the width captured at
        ' construction.
        Tormeza.GridViewResizer.Resize(Me.dgvSostanze, dgvSostanzeWidth)
    End Sub

    ''' <summary>
    ''' Controllo se si è fatto il DoubleClick su una sostanza del TreeView
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TreeViewFamiglie_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TreeViewFamiglie.DoubleClick
        ' Accepts only leaf item nodes. Depth is checked by comparing ancestor names with "Root",
        ' the root node's name: substances sit two levels below the root, equipment and tasks
        ' three.
        Dim nodeSelected As TreeNode = TreeViewFamiglie.SelectedNode
        If nodeSelected IsNot Nothing Then
            Select Case type
                Case "S"
                    If nodeSelected.Name.Equals("Root") Then
                        MsgBox("Seleziona una sostanza!", MsgBoxStyle.Exclamation)
                    Else
                        Dim parentNode As TreeNode = nodeSelected.Parent
                        If parentNode.Name.Equals("Root") Then
                            MsgBox("Seleziona una sostanza, non il gruppo di appartenenza!", MsgBoxStyle.Exclamation)
                        Else
                            ' Substance keys are their codes, and the parent key "4.Acidi" yields
                            ' group 4.
                            codSost = CInt(nodeSelected.Name)
                            codGru = CInt(nodeSelected.Parent.Name.Split(".")(0))
                            Me.Close()
                        End If
                    End If
                Case "A"
                    If nodeSelected.Name.Equals("Root") Then
                        MsgBox("Seleziona un'attrezzatura!", MsgBoxStyle.Exclamation)
                    Else
                        Dim nodeAttr As TreeNode = nodeSelected.Parent
                        If nodeAttr.Name.Equals("Root") Then
                            MsgBox("Seleziona un'attrezzatura, non il gruppo di appartenenza!", MsgBoxStyle.Exclamation)
                        Else
                            If nodeAttr.Parent.Name.Equals("Root") Then
                                MsgBox("Seleziona un'attrezzatura, non il sottogruppo di appartenenza!", MsgBoxStyle.Exclamation)
                            Else
                                ' Example: node "15" under subgroup "3.7" gives codSost 15, codGru
                                ' 3 and codSottoGru 7.
                                codSost = CInt(nodeSelected.Name)
                                codGru = CInt(nodeSelected.Parent.Name.Split(".")(0))
                                codSottoGru = CInt(nodeSelected.Parent.Name.Split(".")(1))
                                Me.Close()
                            End If

                        End If
                    End If
                Case "M"
                    If nodeSelected.Name.Equals("Root") Then
                        MsgBox("Seleziona una mansione!", MsgBoxStyle.Exclamation)
                    Else
                        Dim parentNode As TreeNode = nodeSelected.Parent
                        If parentNode.Name.Equals("Root") Then
                            MsgBox("Seleziona una mansione, non il gruppo di appartenenza!", MsgBoxStyle.Exclamation)
                        Else
                            Dim nodeSottoGruppo As TreeNode = nodeSelected.Parent
                            If nodeSottoGruppo.Parent.Name.Equals("Root") Then
                                MsgBox("Seleziona una mansione, non il sottogruppo di appartenenza!", MsgBoxStyle.Exclamation)
                            Else
                                ' Same parsing as equipment: the leaf key is the task code, and
                                ' the parent key "group.subgroup" splits into the other two codes.
                                codSost = CInt(nodeSelected.Name)
                                codGru = CInt(nodeSelected.Parent.Name.Split(".")(0))
                                codSottoGru = CInt(nodeSelected.Parent.Name.Split(".")(1))
                                Me.Close()
                            End If
                        End If
                    End If
            End Select
        End If
    End Sub
#End Region

End Class

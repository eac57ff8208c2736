' A modal dialog lets the user tick items of one kind belonging to one company: work areas,
' equipment, materials or job roles, chosen by a two-letter type code. The constructor loads the
' group lists for that type, builds the group tree under the designer's root node and fills the
' grid from the database. The overload that takes a previous selection then re-ticks those ids.
' Selecting a tree node hides grid rows outside that group or subgroup, while confirming turns the
' ticked ids back into a semicolon-terminated string and sets the confirmation flag read by the
' caller.
Imports System.Data.OleDb
Imports System.ComponentModel

Public Class SelezionaElementiForm

#Region "Variabili locali"

    ''' <summary>
    ''' Two-letter code "AR", "AT", "MP" or "MA" that every Select Case branches on to pick the
    ''' window title, the group lists, the query and the edit form.
    ''' </summary>
    Private type As String
    ''' <summary>
    ''' Company code concatenated into each query's WHERE clause and handed to the edit forms.
    ''' </summary>
    Private codAz As Integer

    Private dbCon As OleDbConnection

    Private opz As Opzioni

    ''' <summary>
    ''' Stays True throughout this class and is passed as the first argument to every edit form.
    ''' </summary>
    Private groupBefore As Boolean = True

    Private listaIdElementi As New List(Of Integer)
    ''' <summary>
    ''' Only the list matching the type is loaded in the constructor and the others stay Nothing, so
    ''' CreateTree must read only the list for the same type.
    ''' </summary>
    Private listaGruppiAree As List(Of GruppoAreaLavoro) = Nothing
    Private listaGruppiMansioni As List(Of GruppoMansione) = Nothing
    Private listaGruppoMateriePrime As List(Of GruppoMateriePrime) = Nothing
    Private listaSottogruppiMateriePrime As List(Of SottogruppoMateriePrime) = Nothing
    Private listaGruppoAttrezzature As List(Of GruppoAttrezzatura) = Nothing

    ''' <summary>
    ''' Grid width captured right after InitializeComponent, used as the reference width on every
    ''' resize.
    ''' </summary>
    Private dgvElementiWidth As Integer

    ''' <summary>
    ''' Node that held the highlight when the tree last lost focus, so AfterSelect can restore its
    ''' colour.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing

#End Region

#Region "Proprieta"

    ''' <summary>
    ''' After confirmation, each ticked id followed by ";", e.g. "4;9;"; otherwise the string passed
    ''' in, or "".
    ''' </summary>
    Public ReadOnly Property ElementiSelezionati As String
        Get
            Return elem
        End Get
    End Property

    ''' <summary>
    ''' Becomes True only through ButtonConferma_Click; closing by any other route leaves it False.
    ''' </summary>
    Public ReadOnly Property OperazioneConfermata As Boolean
        Get
            Return conf
        End Get
    End Property

    ''' <summary>
    ''' Set once the edit form has been opened, so the caller knows the underlying data may have
    ''' changed.
    ''' </summary>
    Public ReadOnly Property Ricarica As Boolean
        Get
            Return reload
        End Get
    End Property

#End Region

#Region "Costruttore"

    ''' <summary>
    ''' Order matters here: controls exist only after InitializeComponent, the group lists must be
    ''' loaded before CreateTree reads them, and the tree's root node must already come from the
    ''' designer because Nodes(0) is used directly.
    ''' </summary>
    Public Sub New(ByVal type As String, ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.type = type
        Me.codAz = codAz
        Me.opz = opz
        Me.dbCon = dbCon

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ' set grid property
        dgvElementiWidth = dgvElementi.Size.Width

        ' setta titolo finestra
        Select Case type
            Case "AR"
                Me.Text = "Ambienti di Lavoro"
                ' carica gruppi aree
                listaGruppiAree = GruppoAreaLavoro.ListaGruppiAreeLavoro(Me.dbCon)
                ToolTip1.SetToolTip(ButtonGesticiElementi, "Gestisci le aree")
            Case "AT"
                Me.Text = "Attrezzature di Lavoro"
                ' carica gruppi attrezzature
                listaGruppoAttrezzature = GruppoAttrezzatura.ListaGruppiAttrezzature(Me.dbCon)
                ToolTip1.SetToolTip(Me.ButtonGesticiElementi, "Gestisci le attrezzature")
            Case "MP"
                Me.Text = "Materiali e Sostanze"
                ' carica gruppi/sottogruppi materie prime
                listaGruppoMateriePrime = GruppoMateriePrime.ListaGruppiMateriePrime(Me.dbCon)
                listaSottogruppiMateriePrime = SottogruppoMateriePrime.ListaSottogruppiMateriePrime(Me.dbCon)
                ToolTip1.SetToolTip(Me.ButtonGesticiElementi, "Gestisci le materie prime")
            Case "MA"
                Me.Text = "Mansioni/Postazioni"
                ' carica gruppi man.
                listaGruppiMansioni = GruppoMansione.ListaGruppiMansioni(Me.dbCon)
                ToolTip1.SetToolTip(Me.ButtonGesticiElementi, "Gestisci le mansioni")
        End Select
        ' The root is selected and highlighted before the tree is filled, and since LoadElementi
        ' adds rows visible, the grid starts showing every element.
        Dim firstNode As TreeNode = TreeViewGruppi.Nodes(0)
        TreeViewGruppi.SelectedNode = firstNode
        firstNode.BackColor = Color.LightBlue
        ' crea il tree
        CreateTree()
        ' carica gli elementi
        LoadElementi()
        ' set grid ui
        Select Case type
            Case "AR"
                dgvElementi.Columns("ColumnNome").HeaderText = "Ambiente di lavoro"
            Case "AT"
                dgvElementi.Columns("ColumnNome").HeaderText = "Attrezzatura di lavoro"
            Case "MP"
                dgvElementi.Columns("ColumnNome").HeaderText = "Materiale/Sostanza"
            Case "MA"
                dgvElementi.Columns("ColumnNome").HeaderText = "Mansione/Postazione"
        End Select
    End Sub

    ''' <summary>
    ''' Runs the main constructor first, so the grid is already filled when the old selection is
    ''' applied; elem must not be Nothing because SelezionaElementiFase reads its Length.
    ''' </summary>
    Public Sub New(ByVal elem As String, ByVal type As String, ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.New(type, codAz, opz, dbCon)
        ' set old elements selected
        Me.elem = elem
        ' selezione elementi
        SelezionaElementiFase()
    End Sub
#End Region

#Region "Metodi"

    ''' <summary>
    ''' Splits elem on ";" and, for each non-empty id, scans the grid top-down for the first row
    ''' whose id matches and ticks it, ignoring ids with no row. For example "4;9;" gives "4", "9"
    ''' and a trailing "" that is skipped.
    ''' </summary>
    Private Sub SelezionaElementiFase()
        If Me.dgvElementi.RowCount > 0 And elem.Length > 0 Then
            Dim elemIds As String() = elem.Split(";")

            For i As Integer = 0 To elemIds.Length - 1
                If elemIds(i).Length > 0 Then
                    Dim j As Integer = 0
                    Dim trovata As Boolean = False
                    While trovata = False And j <= Me.dgvElementi.RowCount - 1
                        ' The cell value is an Object compared to a string, so VB's loose
                        ' comparison lets a numeric id match its text form.
                        If Me.dgvElementi.Rows(j).Cells("ColumnId").Value = elemIds(i) Then
                            trovata = True
                        Else
                            j = j + 1
                        End If
                    End While
                    If trovata = True Then
                        Me.dgvElementi.Rows(j).Cells("ColumnSel").Value = True
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the root's children: one node per group whose description is non-empty, keyed by
    ''' the group code so SelezionaElementi can parse the node's Name back into numbers. Only "AT"
    ''' and "MP" groups get subgroup children, keyed "group.subgroup".
    ''' </summary>
    Private Sub CreateTree()
        Dim firstNode As TreeNode = TreeViewGruppi.Nodes(0)
        firstNode.Nodes.Clear()
        firstNode.Expand()
        Select Case type
            Case "AR"
                ' ciclo for i gruppi
                For i As Integer = 0 To listaGruppiAree.Count - 1
                    If listaGruppiAree(i).Descrizione.Length > 0 Then
                        ' Nodes.Add(key, text) stores the code as the node's Name, which is what
                        ' the filter later reads.
                        firstNode.Nodes.Add(listaGruppiAree(i).Codice, listaGruppiAree(i).Descrizione)
                    End If
                Next
            Case "AT"
                For i As Integer = 0 To listaGruppoAttrezzature.Count - 1
                    If listaGruppoAttrezzature(i).Descrizione.Length > 0 Then
                        firstNode.Nodes.Add(listaGruppoAttrezzature(i).Codice, listaGruppoAttrezzature(i).Descrizione)

                        Dim codGru As Integer = listaGruppoAttrezzature(i).Codice
                        ' Subgroups are queried per group, so each equipment group only lists its
                        ' own subgroups.
                        Dim listaSugruppoAttrezzature As List(Of SottogruppoAttrezzature) = SottogruppoAttrezzature.ListaSottogruppiAttrezzature(codGru, dbCon)
                        ' loop i sottogrup attrez
                        For j As Integer = 0 To listaSugruppoAttrezzature.Count - 1
                            ' Item looks up the group node just added by its key; group 3 with
                            ' subgroup 5 gives the child key "3.5".
                            firstNode.Nodes.Item(codGru.ToString).Nodes.Add(codGru & "." & listaSugruppoAttrezzature(j).CodiceSottogruppo, listaSugruppoAttrezzature(j).Descrizione)
                        Next

                    End If
                Next

            Case "MP"

                For i As Integer = 0 To listaGruppoMateriePrime.Count - 1

                    If listaGruppoMateriePrime(i).Descrizione.Length > 0 Then
                        firstNode.Nodes.Add(listaGruppoMateriePrime(i).Codice, listaGruppoMateriePrime(i).Descrizione)
                        ' A group whose description is exactly "Altro" gets no children, while
                        ' every other materials group receives the full subgroup list loaded once
                        ' in the constructor.
                        If Not listaGruppoMateriePrime(i).Descrizione.Equals("Altro") Then
                            Dim codGru As Integer = listaGruppoMateriePrime(i).Codice
                            ' loop i sottogruppi materie prime
                            For j As Integer = 0 To listaSottogruppiMateriePrime.Count - 1
                                firstNode.Nodes.Item(codGru.ToString).Nodes.Add(codGru & "." & listaSottogruppiMateriePrime(j).Codice, listaSottogruppiMateriePrime(j).Descrizione)
                            Next
                        End If
                    End If
                Next
            Case "MA"
                ' ciclo i gruppi mansioni
                For i As Integer = 0 To listaGruppiMansioni.Count - 1
                    If listaGruppiMansioni(i).Descrizione.Length > 0 Then
                        firstNode.Nodes.Add(listaGruppiMansioni(i).Codice, listaGruppiMansioni(i).Descrizione)
                    End If

                Next
        End Select
    End Sub

    ''' <summary>
    ''' Builds the type's SELECT, restricted to the company and ordered by description, and copies
    ''' each result row into the grid with its tick cleared. The grid relies on column position: 0
    ''' id, 1 name, 2 description, 3 group, 4 subgroup.
    ''' </summary>
    Private Sub LoadElementi()

        Dim strSql As String = ""

        Select Case type
            Case "AR"
                ' The group column is selected twice, so the subgroup cell repeats the group; the
                ' "AR" and "MA" filters never read it.
                strSql = "SELECT AreaId, AreaNome, AreaDes, AreaCodGru, AreaCodGru FROM Aree_Lavoro WHERE AreAzieCod = " & codAz & " ORDER BY AreaDes"
            Case "AT"
                strSql = "SELECT AttrId, AttrNome, AttrDes, AttrCodGru, AttrCodSgru FROM Attrezzature WHERE AttrAzieCod = " & codAz & " ORDER BY AttrDes"
            Case "MP"
                strSql = "SELECT MaprId, MaprNome, MaprDes, MaprCodGru, MaprCodSgru FROM Materie_Prime WHERE MaprAzieCod = " & codAz & " ORDER BY MaprDes"
            Case "MA"
                strSql = "SELECT MansId, MansNome, MansDes, MansCodGru, MansCodGru FROM Mansioni WHERE MansAzieCod = " & codAz & " ORDER BY MansDes"
        End Select

        ' carica elementi
        Dim ds As New DataSet

        Dim da As New OleDbDataAdapter(strSql, dbCon)

        da.Fill(ds)

        Dim dt As DataTable = ds.Tables(0)

        ' close
        ds.Dispose()
        da.Dispose()

        ' 5. fill grid
        dgvElementi.Rows.Clear()
        ' j indexes the row just added, which holds only because the grid was emptied first.
        Dim j As Integer = 0
        For Each row As DataRow In dt.Rows
            Me.dgvElementi.Rows.Add()
            Me.dgvElementi.Rows(j).Cells("ColumnId").Value = row(0)
            Me.dgvElementi.Rows(j).Cells("ColumnSel").Value = False
            Me.dgvElementi.Rows(j).Cells("ColumnNome").Value = row(1)
            Dim descr As String = ""
            If Not row(2) Is DBNull.Value Then
                ' Line breaks become spaces to keep each description on one grid line, and a
                ' DBNull description shows as "".
                descr = CType(row(2), String).Replace(Environment.NewLine, " ")
            End If
            Me.dgvElementi.Rows(j).Cells("ColumnDescr").Value = descr
            Me.dgvElementi.Rows(j).Cells("ColumnGruppo").Value = row(3)
            ' ColumnSottogruppo
            Me.dgvElementi.Rows(j).Cells("ColumnSottogruppo").Value = row(4)

            j = j + 1
        Next

        dt.Dispose()

    End Sub

    ''' <summary>
    ''' Turns the selected node's Name into a group and an optional subgroup, then hides every row
    ''' that does not match. The value -1 means no filter, so the root, or any node whose code is
    ''' not positive, shows all rows.
    ''' </summary>
    Private Sub SelezionaElementi()
        Dim gruppo As Integer = -1
        Dim sottogruppo As Integer = -1

        Select Case type
            Case "AR", "MA"
                gruppo = CType(TreeViewGruppi.SelectedNode.Name, Integer)
            Case "AT", "MP"
                ' se sei nodo del sottogruppo ricorda che il nome è formato 
                ' codGruppo.CodiceSottogruppo
                Try
                    ' A group node's Name parses directly; a subgroup Name such as "3.5" fails
                    ' here and the catch splits it into group 3 and subgroup 5.
                    gruppo = Integer.Parse(TreeViewGruppi.SelectedNode.Name.ToString)
                Catch ex As Exception
                    Dim parts As String() = TreeViewGruppi.SelectedNode.Name.ToString.Split(".")
                    gruppo = CType(parts(0), Integer)
                    sottogruppo = CType(parts(1), Integer)
                End Try
        End Select

        ' nascondi le righe
        For Each row As DataGridViewRow In Me.dgvElementi.Rows
            Dim show As Boolean = True
            If gruppo > 0 Then
                If sottogruppo > 0 Then
                    ' On a subgroup node a row stays visible only if both its group and its
                    ' subgroup match.
                    If Not (row.Cells("ColumnGruppo").Value = gruppo And row.Cells("ColumnSottogruppo").Value = sottogruppo) Then
                        show = False
                    End If
                Else
                    If Not row.Cells("ColumnGruppo").Value = gruppo Then
                        show = False
                    End If
                End If
            End If
            If Not show Then
                row.Visible = False
            Else
                row.Visible = True
            End If
        Next

    End Sub

#End Region

#Region "TreeView"
    ''' <summary>
    ''' When focus leaves the tree, the current node is painted and remembered so the active group
    ''' stays marked while the user works in the grid.
    ''' </summary>
    Private Sub TreeViewGruppi_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewGruppi.Validating
        TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = TreeViewGruppi.SelectedNode
    End Sub
    ''' <summary>
    ''' Clears the remembered node's colour, and the root's initial highlight once another node is
    ''' chosen, then reapplies the row filter for the new node.
    ''' </summary>
    Private Sub TreeViewGruppi_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewGruppi.AfterSelect
        If Not previousSeletedNode Is Nothing Then
            previousSeletedNode.BackColor = TreeViewGruppi.BackColor
        End If
        If Not TreeViewGruppi.SelectedNode Is TreeViewGruppi.Nodes(0) Then
            TreeViewGruppi.Nodes(0).BackColor = TreeViewGruppi.BackColor
        End If

        ' selezionaelementi
        SelezionaElementi()

    End Sub
#End Region

#Region "Eventi"

    ''' <summary>
    ''' Ticks or unticks only visible rows, so "select all" acts on the group currently shown.
    ''' </summary>
    Private Sub chkSelTutti_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelTutti.CheckedChanged
        chkSelTutti.Cursor = Cursors.WaitCursor
        If Me.dgvElementi.RowCount > 0 Then

            For Each row As DataGridViewRow In Me.dgvElementi.Rows
                If row.Visible Then
                    row.Cells("ColumnSel").Value = chkSelTutti.Checked
                End If
            Next

        End If
        chkSelTutti.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub SelezionaElementiForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Passes the original width so column sizes are recomputed against the designer layout.
        GridViewResizer.Resize(Me.dgvElementi, dgvElementiWidth)
    End Sub

    ''' <summary>
    ''' Holds the incoming selection until confirmation, then the newly built one; read by
    ''' ElementiSelezionati and SelezionaElementiFase.
    ''' </summary>
    Private elem As String = ""
    Private conf As Boolean = False
    Private reload As Boolean = False

    ''' <summary>
    ''' Rebuilds elem from scratch with every ticked row, hidden rows included, each id followed by
    ''' ";"; ticking ids 4 and 9 gives "4;9;".
    ''' </summary>
    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        elem = ""
        ' ricava gli elementi selezionati
        For Each row As DataGridViewRow In Me.dgvElementi.Rows
            If row.Cells("ColumnSel").Value = True Then
                elem = elem & row.Cells("ColumnId").Value & ";"
            End If
        Next
        conf = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the edit form for the current type modally, then reloads the grid from the database
    ''' and re-ticks from elem, so ticks changed in this dialog but not yet confirmed are replaced
    ''' by the stored selection.
    ''' </summary>
    Private Sub ButtonGesticiElementi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGesticiElementi.Click
        Select Case type
            Case "AR"
                Dim form As New AreeForm(Me.groupBefore, Me.codAz, Me.dbCon)
                form.Icon = Me.Icon
                form.ShowDialog()
            Case "AT"
                Dim form As New AttrezzatureForm(Me.groupBefore, Me.codAz, Me.opz, Me.dbCon)
                form.Icon = Me.Icon
                form.ShowDialog()
            Case "MP"
                Dim form As New MateriePrimeForm(Me.groupBefore, Me.codAz, Me.opz, Me.dbCon)
                form.Icon = Me.Icon
                form.ShowDialog()
            Case "MA"
                Dim form As New MansioniForm(Me.groupBefore, Me.codAz, Me.opz, Me.dbCon)
                form.Icon = Me.Icon
                form.ShowDialog()
        End Select

        ' select le nuove righe
        Call LoadElementi()
        ' selezione elementi selezionati
        SelezionaElementiFase()

        ' Lets the caller know the element tables may have been edited through this dialog.
        reload = True

    End Sub


#End Region

End Class

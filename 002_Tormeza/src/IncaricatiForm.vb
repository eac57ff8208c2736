''' <summary>
''' Lets the user choose safety roles and workers of one company, read through the given OleDb
''' connection, from a tree whose designer-made root holds one group node per role with that role's
''' workers beneath it. The click handlers on the tree keep group checks and member checks apart, so
''' a checked group stands for the whole role. Confirming, by button or double click, joins the
''' texts of checked nodes into one comma-separated string and marks the operation confirmed.
''' Cancelling clears both. Callers read ElementiSelezionati and OperazioneConfermata after the form
''' closes.
''' </summary>
Public Class IncaricatiForm

    Private codAz As Int32 = -1
    Private dbCon As System.Data.OleDb.OleDbConnection
    Private previousSeletedNode As TreeNode = Nothing
    Private elem As String = ""
    Private conf As Boolean = False


    Public ReadOnly Property ElementiSelezionati() As String
        Get
            Return elem
        End Get
    End Property

    Public ReadOnly Property OperazioneConfermata() As Boolean
        Get
            Return conf
        End Get
    End Property


    ''' <summary>
    ''' The fields are set first because CreateTree queries with them. CreateTree runs after
    ''' InitializeComponent because it needs the root node the designer creates.
    ''' </summary>
    Public Sub New(ByVal codAz As Int32, ByRef dbCon As System.Data.OleDb.OleDbConnection)
        Me.codAz = codAz
        Me.dbCon = dbCon
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CreateTree()
    End Sub


    Private Sub CreateTree()
        Dim root As TreeNode = treeviewfamiglie.Nodes(0)
        TreeViewFamiglie.SelectedNode = root

        Dim lav As List(Of Lavoratore) = Nothing
        root.Nodes.Add("DL", "Datore di Lavoro")
        ' Only the first worker returned is shown for this role and for RSPP. The other roles list
        ' every worker returned.
        lav = Lavoratore.ListaLavoratori("DL", codAz, dbCon)
        If lav.Count > 0 Then
            ' Nodes are found by key, not by text. The RSPP group is keyed "RSPP" but queried with
            ' role code "RP".
            root.Nodes("DL").Nodes.Add(lav(0).Nominativo)
        End If

        root.Nodes.Add("RSPP", "RSPP")
        lav = Lavoratore.ListaLavoratori("RP", codAz, dbCon)
        If lav.Count > 0 Then
            root.Nodes("RSPP").Nodes.Add(lav(0).Nominativo)
        End If

        root.Nodes.Add("ASPP", "ASPP")
        lav = Lavoratore.ListaLavoratori("AP", codAz, dbCon)
        ' This loop variable shadows the elem field only inside the loop.
        For Each elem As Lavoratore In lav
            root.Nodes("ASPP").Nodes.Add(elem.Nominativo)
        Next

        root.Nodes.Add("DIR", "Dirigenti")
        lav = Lavoratore.ListaLavoratori("DI", codAz, dbCon)
        For Each elem As Lavoratore In lav
            root.Nodes("DIR").Nodes.Add(elem.Nominativo)
        Next

        root.Nodes.Add("PR", "Preposti")
        lav = Lavoratore.ListaLavoratori("PR", codAz, dbCon)
        For Each elem As Lavoratore In lav
            root.Nodes("PR").Nodes.Add(elem.Nominativo)
        Next

        TreeViewFamiglie.ExpandAll()


    End Sub


    Private Sub TreeViewFamiglie_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewFamiglie.Validating
        ' While focus is away, the selected node stays highlighted. AfterSelect later restores its
        ' colour.
        TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = TreeViewFamiglie.SelectedNode
    End Sub

    Private Sub TreeViewFamiglie_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewFamiglie.AfterSelect
        If Not previousSeletedNode Is Nothing Then
            previousSeletedNode.BackColor = TreeViewFamiglie.BackColor
        End If
        ' The root starts out selected and may still carry the highlight.
        If Not TreeViewFamiglie.SelectedNode Is TreeViewFamiglie.Nodes(0) Then
            TreeViewFamiglie.Nodes(0).BackColor = TreeViewFamiglie.BackColor
        End If
    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        Dim root As TreeNode = TreeViewFamiglie.Nodes(0)
        For Each n As TreeNode In root.Nodes
            If n.Checked Then
                ' Group texts and worker names are appended in tree order. Checking Preposti and
                ' RSPP gives "RSPP, Preposti, ".
                elem &= n.Text & ", "
            End If

            For Each g As TreeNode In n.Nodes
                If g.Checked Then
                    elem &= g.Text & ", "
                End If
            Next
        Next

        If elem.Length > 0 Then
            ' Removes the trailing ", ". If nothing was checked the string stays empty, yet the
            ' operation still counts as confirmed.
            elem = elem.Substring(0, elem.Length - 2)
        End If
        conf = True
        Me.Close()
    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        conf = False
        elem = ""
        Me.Close()
    End Sub

    Private Sub TreeViewFamiglie_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewFamiglie.DoubleClick
        ' Confirms with whatever is checked at that moment.
        ButtonConferma_Click(ButtonConferma, New EventArgs())
    End Sub

    Private Sub TreeViewFamiglie_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeViewFamiglie.NodeMouseClick
        Dim root As TreeNode = TreeViewFamiglie.Nodes(0)

        ' A click on the root copies its check state to every group and unchecks every worker.
        If e.Node Is root Then
            For Each n As TreeNode In root.Nodes
                n.Checked = root.Checked
                For Each g As TreeNode In n.Nodes
                    g.Checked = False
                Next
            Next

        ElseIf e.Node.Parent Is root Then
            ' A click on a group unchecks the root. If the group is checked, its workers are
            ' unchecked too.
            If (root.Checked) Then
                root.Checked = False
            End If
            If e.Node.Checked Then
                For Each g As TreeNode In e.Node.Nodes
                    g.Checked = False
                Next
            End If
        Else
            ' A click on a worker unchecks its group.
            Dim parent As TreeNode = e.Node.Parent
            parent.Checked = False
        End If

    End Sub
End Class

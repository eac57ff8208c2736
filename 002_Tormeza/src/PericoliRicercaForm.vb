' Shows a picker form where Pericolo entries are listed under their Famiglia in a TreeView loaded
' from the connection passed to the constructor, and hands the chosen item back through the
' read-only properties. The tree has three levels: a designer-made root named "Root", one node per
' Famiglia keyed "Codice.Descrizione", and Pericolo leaves keyed by their code. Confirming parses
' these keys back into codes. A text search walks the tree depth first using the criterion picked
' in cmbCriteri, and the alreadyFound list kept between clicks makes repeated searches step to the
' next match and then wrap around. Cancelling, or closing without confirming, leaves the codes at
' -1.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class PericoliRicercaForm
    Inherits System.Windows.Forms.Form

#Region " Fields "
    Dim dbCon As OleDbConnection
    Dim previousSeletedNode As TreeNode = Nothing
    Dim per As String = ""
    ''' <summary>
    ''' -1 here and in codFam means no Pericolo was confirmed.
    ''' </summary>
    Dim codPer As Integer = -1
    Dim codFam As Integer = -1
    Dim prevSearch As String = ""
    ''' <summary>
    ''' Nodes already returned for the current search text; it is emptied when the text changes or
    ''' when no further match exists.
    ''' </summary>
    Dim alreadyFound As New List(Of TreeNode)
#End Region

#Region " Properties "
    Public ReadOnly Property PericoloSelezionato() As String
        Get
            Return per
        End Get
    End Property
    ''' <summary>
    ''' The integer code is returned as text, so no selection reads as "-1".
    ''' </summary>
    Public ReadOnly Property CodicePericoloSelezionato() As String
        Get
            Return codPer
        End Get
    End Property

    Public ReadOnly Property CodiceFamigliaPericoloSelezionato() As Integer
        Get
            Return codFam
        End Get
    End Property
#End Region

#Region " Constructors "
    Public Sub New(ByVal idGru As Integer, ByRef dbCon As OleDbConnection)
        Me.dbCon = dbCon
        InitializeComponent()
        Me.CreatePericoliTree(idGru)
        ' The default criterion is the second entry of the designer's list.
        Me.cmbCriteri.SelectedIndex = 1
    End Sub
#End Region

#Region " Methods "
    Private Sub CreatePericoliTree(ByVal idGru As Integer)
        'carica le famiglie e visualizza nel treeview
        Dim root As TreeNode = Me.TreeViewFamiglie.Nodes(0)
        ' The root stays selected, and is expanded below, when idGru matches no Famiglia.
        Me.TreeViewFamiglie.SelectedNode = root
        Dim famiglie = Famiglia.ListaFamiglie(dbCon)
        For Each grTmp As Famiglia In famiglie
            ' The key joins code and description; ButtonConferma_Click recovers the code by
            ' splitting it on the first '.'.
            root.Nodes.Add(grTmp.Codice & "." & grTmp.Descrizione, grTmp.Descrizione)
            ' An idGru of zero or less preselects no Famiglia.
            If idGru > 0 Then
                If grTmp.Codice = idGru Then
                    Me.TreeViewFamiglie.SelectedNode = root.Nodes(grTmp.Codice & "." & grTmp.Descrizione)
                End If
            End If
            Dim pericoli = Pericolo.ListaPericoliFamiglia(grTmp.Codice, dbCon)
            For Each perTmp As Pericolo In pericoli
                ' The leaf key is the Pericolo code, which becomes codPer on confirm.
                root.Nodes(grTmp.Codice & "." & grTmp.Descrizione).Nodes.Add(perTmp.Codice, perTmp.Descrizione)
            Next
        Next

        If Not TreeViewFamiglie.SelectedNode Is Nothing Then
            TreeViewFamiglie.SelectedNode.Expand()
        End If

    End Sub
    ''' <summary>
    ''' Returns the first node in depth-first order that matches text and is not yet in
    ''' alreadyFound, adding it to the list, or Nothing when every match has been used.
    ''' </summary>
    Private Function GetNode(ByVal text As String, ByVal listaNodi As TreeNodeCollection) As TreeNode
        Dim nodo As TreeNode = Nothing
        Dim founded As TreeNode = Nothing
        For Each subNodo As TreeNode In listaNodi
            If Match(subNodo.Text.ToLower, text) Then
                If alreadyFound.Count > 0 Then
                    If Not alreadyFound.Contains(subNodo) Then
                        alreadyFound.Add(subNodo)
                        founded = subNodo
                    Else
                        If subNodo.GetNodeCount(False) > 0 Then 'getchildren = false
                            founded = GetNode(text, subNodo.Nodes)
                        End If
                    End If
                Else
                    alreadyFound.Add(subNodo)
                    founded = subNodo
                End If
            Else
                If subNodo.GetNodeCount(False) > 0 Then 'getchildren = false
                    founded = GetNode(text, subNodo.Nodes)
                End If
            End If
            If Not founded Is Nothing Then
                nodo = founded
                Exit For
            End If
        Next

        Return nodo
    End Function
    ''' <summary>
    ''' Applies the operator chosen in cmbCriteri; an unknown item falls to Case Else, which matches
    ''' any text that differs.
    ''' </summary>
    Private Function Match(ByVal sourceText As String, ByVal text As String) As Boolean
        Dim result As Boolean = False
        Select Case cmbCriteri.SelectedItem
            Case "Contiene"
                If sourceText.Contains(text) = True Then result = True
            Case "Inizia con"
                If sourceText.StartsWith(text) = True Then result = True
            Case "Finisce con"
                If sourceText.EndsWith(text) = True Then result = True
            Case "Uguale a"
                If sourceText.Equals(text) = True Then result = True
            Case "Maggiore di"
                ' The relational cases compare strings according to the project's Option Compare
                ' setting.
                If sourceText > text Then result = True
            Case "Maggiore uguale di"
                If sourceText >= text Then result = True
            Case "Minore uguale di"
                If sourceText <= text Then result = True
            Case "Minore di"
                If sourceText < text Then result = True
            Case Else
                If sourceText.Equals(text) = False Then result = True
        End Select

        Return result
    End Function
#End Region

#Region " Form Events "
    'Eventi da gestire per la form:
    'TreeView - AfterSelect
    'TreeView - Validating
    'Button - Click
#End Region

#Region " TreeView Events "
    Private Sub TreeViewFamiglie_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeViewFamiglie.Validating
        ' Marks the current node while the tree loses focus, because the selection is otherwise
        ' hard to see.
        TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = TreeViewFamiglie.SelectedNode
    End Sub
    ''' <summary>
    ''' Undoes the Validating highlight on the previous node and on the root once a new node is
    ''' chosen.
    ''' </summary>
    Private Sub TreeViewFamiglie_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewFamiglie.AfterSelect
        If Not previousSeletedNode Is Nothing Then
            previousSeletedNode.BackColor = TreeViewFamiglie.BackColor
        End If
        If Not TreeViewFamiglie.SelectedNode Is TreeViewFamiglie.Nodes(0) Then
            TreeViewFamiglie.Nodes(0).BackColor = TreeViewFamiglie.BackColor
        End If
    End Sub
#End Region

#Region " Button Events "
    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        Dim nodo As TreeNode = Me.TreeViewFamiglie.SelectedNode
        If nodo Is Nothing Then Return

        If nodo.Name.Equals("Root") Then
            MsgBox("Seleziona un pericolo!", MsgBoxStyle.Exclamation)
            Return
        End If

        Dim parent As TreeNode = nodo.Parent
        ' A Famiglia's parent is the root, so only Pericolo leaves get past this check.
        If parent.Name.Equals("Root") Then
            MsgBox("Seleziona un pericolo, non la famiglia di appartenenza!", MsgBoxStyle.Exclamation)
            Return
        End If

        'non sono root e nemmeno family
        Me.codPer = nodo.Name
        Me.per = nodo.Text
        ' For example, a parent key of "12.Descr" gives codFam 12; codPer takes the leaf key
        ' converted to an integer.
        Me.codFam = nodo.Parent.Name.Split(".")(0)
        Me.Close()
    End Sub
    Private Sub ButtonAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        ' Clears any values so the caller sees no selection.
        Me.codPer = -1
        Me.per = ""
        Me.codFam = -1
        Me.Close()
    End Sub
#End Region

#Region " Other Events "
    Private Sub TreeViewFamiglie_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewFamiglie.DoubleClick
        ' Double-clicking runs the same checks as the confirm button.
        ButtonConferma_Click(ButtonConferma, New EventArgs)
    End Sub
    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        buttonCerca.Cursor = Windows.Forms.Cursors.WaitCursor
        Dim text As String = txtValore.Text.ToLower
        ' Starting a different search text restarts the cycle from the first match.
        If prevSearch.Length > 0 Then
            If Not prevSearch.Equals(text) Then
                alreadyFound.Clear()
            End If
        End If
        prevSearch = text
        Dim nodoTrovato As TreeNode = Nothing
        nodoTrovato = GetNode(text, TreeViewFamiglie.Nodes)
        If Not nodoTrovato Is Nothing Then
            TreeViewFamiglie.SelectedNode = nodoTrovato
            TreeViewFamiglie.Select()
        Else
            ' Every match has been returned, so the list is emptied and the search wraps around.
            ' For example, with matches A, B and C, four clicks select A, B, C, then A.
            alreadyFound.Clear()
            nodoTrovato = GetNode(text, TreeViewFamiglie.Nodes)
            If Not nodoTrovato Is Nothing Then
                TreeViewFamiglie.SelectedNode = nodoTrovato
                TreeViewFamiglie.Select()
            End If
        End If
        buttonCerca.Cursor = Windows.Forms.Cursors.Default
    End Sub
#End Region

End Class

Imports System.Data.OleDb

''' <summary>
''' Permette la ricerca e la selezione di un DPI.
''' </summary>
Public Class DPIRicercaForm

#Region "Variables"

    Private dbCon As OleDbConnection = Nothing
    ''' <summary>
    ''' Stays -1 if the form is closed without choosing a DPI.
    ''' </summary>
    Private codDPI As Integer = -1
    Private nomeDPI As String = ""

    Private prevSearch As String = ""
    Private alreadyFound As New List(Of TreeNode)

#End Region

#Region "Properties"
    ''' <summary>
    ''' Permette di conoscere il codice del DPI selezionato
    ''' </summary>
    ReadOnly Property CodiceDPISelezionato() As Integer
        Get
            Return codDPI
        End Get
    End Property

    ''' <summary>
    ''' Permette di conoscere il nome del DPI selezionato
    ''' </summary>
    ReadOnly Property NomeDPISelezionato() As String
        Get
            Return nomeDPI
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Inizializza la form e crea l'albero dei DPI.
    ''' </summary>
    Public Sub New(ByRef dbCon As OleDbConnection)
        Me.dbCon = dbCon

        ' Creazione dei componenti nella form
        InitializeComponent()

        ' Creazione dell'albero
        CreateTree()
        ' Must follow InitializeComponent, which fills the list; index 1 makes "Contiene" the
        ' default criterion.
        cmbCriteri.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Crea il contenuto dell'albero, dove vengono caricati i DPI suddivisi per raggruppamenti.
    ''' </summary>
    Private Sub CreateTree()
        Dim rootNode As TreeNode = TreeViewDPI.Nodes(0)
        rootNode.Expand()

        Dim listaGruppi As List(Of GruppoDPI) = GruppoDPI.ListaGruppiDPI(dbCon)
        For Each gruppo As GruppoDPI In listaGruppi
            rootNode.Nodes.Add(gruppo.Codice & "-" & gruppo.Descrizione, gruppo.Descrizione)

            Dim listaDPI As List(Of DPI) = DPI.ListaDPI(gruppo.Codice, dbCon)
            For Each elementoDPI As DPI In listaDPI
                ' The DPI node name holds only the code, which the double click parses back to an
                ' integer.
                rootNode.Nodes(gruppo.Codice & "-" & gruppo.Descrizione).Nodes.Add(CStr(elementoDPI.Codice), elementoDPI.Nome)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Cerca e ritorna il nodo partendo dal filtro e dalla lista dei nodi figli. 
    ''' </summary>
    Private Function GetNode(ByVal text As String, ByVal listaNodi As TreeNodeCollection) As TreeNode
        Dim resultNode As TreeNode = Nothing

        For Each node As TreeNode In listaNodi
            ' Both texts are lowercase (the search text is lowered by the caller), so the text
            ' criteria ignore case.
            If Match(node.Text.ToLower, text) Then
                If alreadyFound.Count > 0 Then
                    ' A match not yet visited is returned without looking at its children; they
                    ' are searched only on a later click, once this node is in alreadyFound.
                    If Not alreadyFound.Contains(node) Then
                        alreadyFound.Add(node)
                        resultNode = node
                    ElseIf node.GetNodeCount(False) > 0 Then
                        ' Se il nodo e' gia' stato trovato allora scende subito dentro cercando di trovare un'altra corrispondenza nella catena dei figli
                        resultNode = GetNode(text, node.Nodes)
                    End If
                Else
                    alreadyFound.Add(node)
                    resultNode = node
                End If
            ElseIf node.GetNodeCount(False) > 0 Then
                ' Scende ad un livello piu' in fondo solo nel caso in cui il corrente non ha nessuna corrispondenza
                resultNode = GetNode(text, node.Nodes)
            End If

            ' Esce se e' stato trovato il nodo
            If Not resultNode Is Nothing Then Exit For
        Next

        Return resultNode
    End Function

    ''' <summary>
    ''' Verifica se il testo richiesto corrisponde al nodo che ha come testo sourceText. <br/>
    ''' Il confronto usa il criterio selezionato.
    ''' </summary>
    Private Function Match(ByVal sourceText As String, ByVal text As String) As Boolean
        Dim res As Boolean = False
        ' These strings must stay equal to the items added to cmbCriteri in the designer. Any
        ' other item, here "Diverso da", falls to Case Else.
        Select Case cmbCriteri.SelectedItem
            Case "Contiene"
                If sourceText.Contains(text) Then res = True
            Case "Inizia con"
                If sourceText.StartsWith(text) Then res = True
            Case "Finisce con"
                If sourceText.EndsWith(text) Then res = True
            Case "Uguale a"
                If sourceText.Equals(text) Then res = True
            Case "Maggiore di"
                If sourceText > text Then res = True
            Case "Maggiore uguale di"
                If sourceText >= text Then res = True
            Case "Minore uguale di"
                If sourceText <= text Then res = True
            Case "Minore di"
                If sourceText < text Then res = True
            Case Else
                If Not sourceText.Equals(text) Then res = True
        End Select

        Return res
    End Function

#End Region

#Region "Events"
    ''' <summary>
    ''' Consente la selezione di un DPI dal raggruppamento.
    ''' </summary>
    Private Sub TreeViewDPI_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewDPI.MouseDoubleClick
        Dim selNode As TreeNode = TreeViewDPI.SelectedNode
        Try
            ' Group nodes are named "code-description" and the root is "DPI", so parsing fails and
            ' they are ignored. A double click with no selected node also ends in the Catch.
            Integer.Parse(selNode.Name)
            codDPI = CInt(selNode.Name)
            nomeDPI = selNode.Text
            Me.Close()
        Catch ex As Exception
            ' Si tratta del nodo del gruppo. Nessuna azione
        End Try
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        buttonCerca.Cursor = Cursors.WaitCursor
        Dim searchTextLower As String = txtValore.Text.ToLower

        ' Verifica se e' necessario svuotare la cache
        If prevSearch.Length > 0 AndAlso Not prevSearch.Equals(searchTextLower) Then alreadyFound.Clear()
        prevSearch = searchTextLower

        Dim nodoTrovato As TreeNode = GetNode(searchTextLower, TreeViewDPI.Nodes)
        If Not nodoTrovato Is Nothing Then
            TreeViewDPI.SelectedNode = nodoTrovato
            TreeViewDPI.Select()
        Else
            ' Reimposta la cache e prova nuovamente
            alreadyFound.Clear()
            nodoTrovato = GetNode(searchTextLower, TreeViewDPI.Nodes)

            If Not nodoTrovato Is Nothing Then
                TreeViewDPI.SelectedNode = nodoTrovato
                TreeViewDPI.Select()
            End If
        End If
        buttonCerca.Cursor = Cursors.Default
    End Sub
#End Region
End Class

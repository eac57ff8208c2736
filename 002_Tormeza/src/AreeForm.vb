Option Explicit On

Imports System.ComponentModel

Public Class AreeForm

#Region "Variabili"

    ''' <summary>
    ''' When False, LoadAree ignores the tree selection and lists every area of the company.
    ''' </summary>
    Dim groupBefore As Boolean = False ' tiene conto della visualizzazione del tree view con gruppi
    Dim codAz As Integer = -1 ' codice dell'azienda
    Dim dbCon As OleDb.OleDbConnection ' connessione al db
    Dim codArea As Integer = -1 ' codice dell'area di lavoro
    Dim listaGruppiAree As List(Of GruppoAreaLavoro) = Nothing ' conterra' i gruppi delle aree
    Dim previousSeletedNode As TreeNode = Nothing ' conterra' il nodo precedentemente selezionato
    Dim alreadySelected As Boolean ' non devono verificarsi eventi se true
    Dim selectedRow As Integer ' conterra' il numero di riga selezionato in modo tale da simulare una selezione mediante tastiera
    Dim isNew As Boolean ' indica se si e' verificato o meno un inserimento
    Dim dgvAreeWidth As Integer = -1 ' width basilare del dgv area

#End Region

#Region "Proprietà"

    Public ReadOnly Property PannelloPrincipale() As Panel
        Get
            Return Me.PanelPrincipale
        End Get
    End Property

    ''' <summary>
    ''' Setting the company does not reload the grid; LoadAree has to be called afterwards.
    ''' </summary>
    Public WriteOnly Property CodiceAzienda() As Integer
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property

#End Region

#Region "Costruttore"

    ''' <summary>
    ''' Costruttore del form degli ambienti di lavoro
    ''' </summary>
    ''' <param name="groupBefore">Se raggruppare prima per gruppo</param>
    ''' <param name="codAz">Codice azienda selezionata</param>
    ''' <param name="dbCon">Connessione al db</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal groupBefore As Boolean, ByRef codAz As Integer, ByRef dbCon As OleDb.OleDbConnection)

        Me.groupBefore = groupBefore
        Me.codAz = codAz
        Me.dbCon = dbCon

        InitializeComponent() ' inizializza i componenti di questo form

        ' The group list must be loaded before CreateCombo and CreateTree, which iterate it.
        listaGruppiAree = GruppoAreaLavoro.ListaGruppiAreeLavoro(Me.dbCon)
        GestioneGruppi() ' gestione dei gruppi

        ' The designer width is kept as the baseline for GridViewResizer before any load or resize
        ' changes the grid.
        dgvAreeWidth = dgvAree.Size.Width ' misura del dgvArea

        CreateCombo() ' riempie la combobox con i gruppi (ove presenti)
        CreateTree() ' crea l'albero che contiene i gruppi

        Dim nodeRadice As TreeNode = TreeViewGruppi.Nodes(0) ' nodo radice dell'albero
        ' The root is named "-1" in the designer, so this default selection means no group filter.
        TreeViewGruppi.SelectedNode = nodeRadice ' seleziona come default il nodo radice dell'albero
        nodeRadice.BackColor = Color.LightBlue

        ' A company code of -1 means no company is set, so the grid stays empty.
        If codAz > -1 Then LoadAree() ' carica le aree disponibili per il gruppo selezionato (se l'azienda è stata definita)

    End Sub

#End Region

#Region "Gestione gruppi"

    ''' <summary>
    ''' Gestione dei gruppi in modo tale da decidere se creare o meno un albero ed una combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GestioneGruppi()

    End Sub

    ''' <summary>
    ''' Crea la combobox che contiene i gruppi di appartenenza
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateCombo()

        ' Combo positions: 0 is the empty entry, then each group with a description in list order.
        ' A group with an empty description is skipped, so the positions after it move up by one.
        cmbAreaGruppo.Items.Clear() ' pulisce la combo
        cmbAreaGruppo.Items.Add("") ' aggiunge il valore vuoto all'inizio
        For i As Integer = 0 To listaGruppiAree.Count - 1 ' scorre l'elenco dei gruppi
            ' aggiunge il gruppo solo se presente una descrizione
            If listaGruppiAree(i).Descrizione.Length > 0 Then cmbAreaGruppo.Items.Add(listaGruppiAree(i).Descrizione)
        Next
        cmbAreaGruppo.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Crea l'albero dei gruppi
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateTree()

        Dim rootNode As TreeNode = TreeViewGruppi.Nodes(0) ' nodo radice
        rootNode.Expand() ' espande il nodo radice

        For i As Integer = 0 To listaGruppiAree.Count - 1 ' scorre l'elenco dei gruppi
            ' aggiunge il gruppo solo se presente una descrizione
            If listaGruppiAree(i).Descrizione.Length > 0 Then _
                rootNode.Nodes.Add(listaGruppiAree(i).Codice, listaGruppiAree(i).Descrizione)
        Next

    End Sub

#End Region

#Region "Ricerca"

    ''' <summary>
    ''' Carica l'elenco delle aree disponibili (filtrato per gruppo se selezionato) con le sue informazioni
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadAree()

        ClearArea()

        Dim codGru As Integer = -1 ' codice del gruppo
        ' Only when grouping is on does the tree filter the list; otherwise every area of the
        ' company is loaded.
        If groupBefore Then codGru = TreeViewGruppi.SelectedNode.Name

        Dim sql As String = "" & _
            "SELECT AreaId, AreaNome, AreaDes, GruAreaDes " & _
            "FROM Aree_Lavoro, Gruppi_Area " & _
            "WHERE AreaCodGru = GruAreaCod AND AreAzieCod = " & codAz
        ' The test is "> 0", so the root node (-1) applies no group filter.
        If codGru > 0 Then sql = sql & " AND AreaCodGru = " & codGru
        ' Rows are sorted by description, not by name.
        sql = sql & " ORDER BY AreaDes" ' ordine alfabetico

        Dim dst As New DataSet ' dataset che conterra' i dati
        Dim dad As New OleDb.OleDbDataAdapter(sql, dbCon) ' adapter
        dad.Fill(dst) ' riempimento del dataset
        Dim dt As DataTable = dst.Tables(0) ' estrazione dei dati in memoria
        dst.Dispose() ' dispose del dataset
        dad.Dispose() ' dispose dell'adapter

        ' pulisce la stringa relativa alla descrizione: rimuove i ritorni a capo e li sostituisce con spazi
        For Each row As DataRow In dt.Rows
            ' CStr would throw on DBNull, hence the check. Newlines become spaces so each
            ' description shows on one grid line.
            If row("AreaDes") IsNot DBNull.Value Then row("AreaDes") = CStr(row("AreaDes")).Replace(Environment.NewLine, " ")
        Next

        dgvAree.DataSource = dt ' dt -> dgv
        ' These column names must match the SELECT list above; renaming a column in the query
        ' breaks these lookups.
        dgvAree.Columns("AreaId").Visible = False
        dgvAree.Columns("AreaNome").Width = 285
        dgvAree.Columns("AreaNome").HeaderText = "Ambiente di Lavoro"
        dgvAree.Columns("AreaDes").Width = 200
        dgvAree.Columns("AreaDes").HeaderText = "Descrizione"
        dgvAree.Columns("GruAreaDes").Width = 150
        dgvAree.Columns("GruAreaDes").HeaderText = "Gruppo"

        ' carica il primo record
        If dgvAree.RowCount > 0 Then
            ' The first row becomes the current area, so Modifica, Elimina and Copia act on it
            ' until the user picks another row.
            codArea = dgvAree.Rows(0).Cells("AreaId").Value
            LoadArea(codArea)
        Else
            codArea = -1
        End If

        ' disabilita il pulsante modifica, elimina e copia qualora non esista il record
        If dgvAree.RowCount = 0 Then
            ButtonAreaElimina.Enabled = False
            ButtonAreaModifica.Enabled = False
            ButtonAreaCopia.Enabled = False
        Else
            ButtonAreaElimina.Enabled = True
            ButtonAreaModifica.Enabled = True
            ButtonAreaCopia.Enabled = True
        End If

        GridViewResizer.Resize(dgvAree, dgvAreeWidth) ' ridimensiona dgv

    End Sub

    ''' <summary>
    ''' Carica la singola area con il suo identificativo
    ''' </summary>
    ''' <param name="codArea">Codice dell'area da caricare</param>
    ''' <remarks></remarks>
    Private Sub LoadArea(ByVal codArea As Integer)

        ClearArea() ' pulisce tutti gli oggetti

        ' carica i campi della presente area
        If codArea > 0 Then
            ' Only positive codes are loaded; any other value leaves the fields cleared.
            Dim objArea As Area = Area.DettaglioArea(codArea, dbCon) ' carica l'oggetto area
            With objArea
                txtAreaNome.Text = .Nome
                txtAreaDescrizione.Text = .Descrizione
                If listaGruppiAree.Count > 0 Then
                    ' A group code of 0 or less shows the empty entry.
                    If .CodiceGruppo > 0 Then
                        ' Several places here treat a combo index as a group code (index 0 is the
                        ' empty entry). That holds only while the groups are numbered from 1 in
                        ' list order and each has a description.
                        cmbAreaGruppo.SelectedIndex = listaGruppiAree(.CodiceGruppo - 1).Codice
                    Else
                        cmbAreaGruppo.SelectedIndex = 0
                    End If
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Pulisce tutti gli oggetti
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearArea()

        txtAreaNome.Text = ""
        txtAreaDescrizione.Text = ""
        ' Index -1 clears the combo. The tooltip handler skips empty text, so the previous tooltip
        ' stays.
        cmbAreaGruppo.SelectedIndex = -1

    End Sub

#End Region

#Region "Componenti"

    ''' <summary>
    ''' Abilita o disabilita tutti i controlli presenti
    ''' </summary>
    ''' <param name="enable">Indica se abilitare o disabilitare i controlli</param>
    ''' <param name="inserimento">Indica se i controlli sono utilizzati durante la fase di inserimento (True) o modifica (False)</param>
    ''' <remarks></remarks>
    Private Sub EnableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        txtAreaNome.Enabled = enable
        txtAreaDescrizione.Enabled = enable
        cmbAreaGruppo.Enabled = enable
    End Sub

#End Region

#Region "Eventi form"

    ''' <summary>
    ''' Alla modifica delle dimensioni della finestra, ridimensiona i controlli
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub AreeForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Resize
        cmbAreaGruppo.Refresh()
    End Sub

#End Region

#Region "Eventi combobox"

    ''' <summary>
    ''' Controlla il testo del combobox, se troppo lungo aggiunge come tooltip il testo completo
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub cmbAreaGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cmbAreaGruppo.SelectedIndexChanged

        ' Clearing the selection leaves the last tooltip in place.
        If cmbAreaGruppo.Text.Length > 0 Then
            ToolTip1.SetToolTip(cmbAreaGruppo, cmbAreaGruppo.Text) ' tooltip al controllo
        End If

    End Sub

#End Region

#Region "Eventi gridView"

    ''' <summary>
    ''' Ridimensiona il dgv delle aree
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub dgvAree_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAree.Resize
        ' Column widths are recomputed against the width kept in the constructor.
        GridViewResizer.Resize(dgvAree, dgvAreeWidth)
    End Sub

    ''' <summary>
    ''' Visualizza e valorizza i controlli dell'area selezionata
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub dgvAree_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles dgvAree.RowEnter

        ' RowIndex is negative for the header row, which has no AreaId.
        If e.RowIndex < 0 Then Exit Sub

        Dim codiceArea As Integer = dgvAree.Rows(e.RowIndex).Cells("AreaId").Value
        ' While alreadySelected is True (only during the save of an edit), row entries raised by
        ' reloading the grid leave codArea and selectedRow untouched; the detail fields are still
        ' reloaded for the entered row.
        If Not alreadySelected Then
            codArea = codiceArea
            selectedRow = e.RowIndex
        End If
        LoadArea(codiceArea)

    End Sub

    ''' <summary>
    ''' Doppio click alla modifica del record
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub dgvAree_CellMouseDoubleClick(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
                                             Handles dgvAree.CellMouseDoubleClick
        ' Header double-clicks (RowIndex -1) are ignored. Row double-clicks go through the same
        ' path as the Modifica button.
        If e.RowIndex >= 0 Then buttonAreaModifica_Click(ButtonAreaModifica, New EventArgs())
    End Sub

#End Region

#Region "Eventi Treeview"

    ''' <summary>
    ''' Vado a colorare il nodo relativo al gruppo selezionato
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub TreeViewGruppi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles TreeViewGruppi.Validating

        ' Validating fires when the tree loses focus. The selected node is painted light blue and
        ' remembered, so it stays visible and AfterSelect can reset it later.
        TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
        previousSeletedNode = TreeViewGruppi.SelectedNode

    End Sub

    ''' <summary>
    '''Ricarica l'elenco delle aree relative a quel gruppo di appartenenza
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub TreeViewGruppi_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) _
    Handles TreeViewGruppi.AfterSelect

        ' ripulisce l'albero
        For Each node As TreeNode In TreeViewGruppi.Nodes(0).Nodes
            node.BackColor = TreeViewGruppi.BackColor
            For Each subNode As TreeNode In node.Nodes
                subNode.BackColor = TreeViewGruppi.BackColor
            Next
        Next
        If previousSeletedNode IsNot Nothing Then previousSeletedNode.BackColor = TreeViewGruppi.BackColor
        ' The root keeps its highlight only while it is the selected node.
        If TreeViewGruppi.SelectedNode IsNot TreeViewGruppi.Nodes(0) Then
            TreeViewGruppi.Nodes(0).BackColor = TreeViewGruppi.BackColor
        End If

        ' ricarica le aree attinenti al gruppo selezionato
        LoadAree()

    End Sub

#End Region

#Region "Eventi pulsanti"

    ''' <summary>
    ''' Nuovo: Abilita il salvataggio del record
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub ButtonAreaNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonAreaNuovo.Click

        ' disabilita la possibilita' di selezionare un'area o un gruppo
        dgvAree.Enabled = False
        ' The grid and tree stay disabled while editing, so a row or group change cannot move
        ' codArea during an insert or edit.
        TreeViewGruppi.Enabled = False

        ' Gestione pulsanti
        ButtonAreaNuovo.Enabled = False
        ButtonAreaModifica.Enabled = False
        ButtonAreaCopia.Enabled = False
        ButtonAreaSalva.Enabled = True
        ButtonAreaAnnulla.Enabled = True
        ButtonAreaElimina.Enabled = False

        ' abilita i controlli e ne preimposta alcuni
        EnableControl(True, True)
        ClearArea()
        txtAreaNome.Focus()
        isNew = True ' si sta effettuando un inserimento
        ' The node Name is a group code held as text and is used directly as a combo index; with
        ' the root "Tutti" (Name "-1") selected, index -1 leaves the combo empty.
        Dim codiceGruppo As Integer = TreeViewGruppi.SelectedNode.Name
        cmbAreaGruppo.SelectedIndex = codiceGruppo

    End Sub

    ''' <summary>
    ''' Modifica: Abilita la modifica del record presente
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub buttonAreaModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonAreaModifica.Click

        ' Gestione dgv
        dgvAree.Enabled = False
        TreeViewGruppi.Enabled = False
        ' Gestione pulsanti
        ButtonAreaNuovo.Enabled = False
        ButtonAreaModifica.Enabled = False
        ButtonAreaCopia.Enabled = False
        ButtonAreaSalva.Enabled = True
        ButtonAreaAnnulla.Enabled = True
        ' abilita i controlli 
        EnableControl(True, False)
        txtAreaNome.Focus()
        ' modifica
        isNew = False

    End Sub

    ''' <summary>
    ''' Annulla la modifica/inserimento e ricarica i dati precedenti
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub buttonAreaAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonAreaAnnulla.Click

        ' Gestione dgv
        dgvAree.Enabled = True
        TreeViewGruppi.Enabled = True
        ' With codArea at -1 (empty grid) LoadArea only clears the fields.
        LoadArea(codArea) ' ricarica i valori precedenti sui controlli
        ' Gestione pulsanti
        ButtonAreaNuovo.Enabled = True
        If dgvAree.RowCount > 0 Then
            ButtonAreaModifica.Enabled = True
            ButtonAreaElimina.Enabled = True
            ButtonAreaCopia.Enabled = True
        End If
        ButtonAreaSalva.Enabled = False
        ButtonAreaAnnulla.Enabled = False
        ' disabilita i controlli 
        EnableControl(False, True)
        ' focus sul pulsante nuovo
        ButtonAreaNuovo.Focus()

    End Sub

    ''' <summary>
    ''' Elimina il presente record dall'elenco
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub buttonAreaElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonAreaElimina.Click

        ' On failure nothing changes. On success the grid reloads and the first remaining row
        ' becomes current.
        If Area.EliminaArea(codArea, dbCon) Then
            ' se l'eliminazione ha avuto successo, gestisce i controlli
            dgvAree.Enabled = True
            ClearArea()
            LoadAree()
            ButtonAreaNuovo.Enabled = True
            ButtonAreaSalva.Enabled = False
            ButtonAreaAnnulla.Enabled = False
            EnableControl(False, True)
            TreeViewGruppi.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Salva il record (inserimento o modifica). Se modifica genera un update
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub buttonAreaSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAreaSalva.Click

        ' Only the name is required; description and group may be left empty.
        If txtAreaNome.Text.Length = 0 Then
            MsgBox("Inserisci l'ambiente di lavoro!", MsgBoxStyle.Exclamation)
            txtAreaNome.Focus()
            Exit Sub
        End If

        ' gestione dell'inserimento / modifica
        Dim objArea As New Area
        With objArea
            .CodiceAzienda = codAz
            .Nome = txtAreaNome.Text
            .Descrizione = txtAreaDescrizione.Text
            ' Index 0 is the empty entry, so CodiceGruppo is assigned only for a real group.
            If cmbAreaGruppo.SelectedIndex > 0 Then .CodiceGruppo = cmbAreaGruppo.SelectedIndex
        End With

        ' se non e' stato selezionato alcun gruppo, imposta il gruppo predefinito
        If objArea.CodiceGruppo = -1 Then objArea.CodiceGruppo = 4


        If isNew Then

            ' inserimento
            Dim codice As Integer = Area.InserisciArea(objArea, dbCon)
            ' A code of 0 or less means the insert failed; the form then stays in insert mode with
            ' Salva and Annulla enabled.
            If codice > 0 Then

                ' Tree nodes are keyed by group code, so this selects the saved group's node.
                ' Selecting it raises AfterSelect, which also reloads the grid under that filter.
                Dim key As String = objArea.CodiceGruppo
                TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(key)

                ' attiva il dgv
                dgvAree.Enabled = True
                ' esegue la query e carica la griglia
                LoadAree()
                ' cerca la riga da selezionare
                Dim bStop As Boolean = False
                ' Scans for the row whose AreaId equals the new code; r ends as that row's index.
                Dim r As Integer = 0
                While Not bStop And r < dgvAree.RowCount
                    If Not dgvAree.Rows(r).Cells("AreaId").Value = codice Then r = r + 1 Else bStop = True
                End While
                ' seleziona la riga
                dgvAree.Rows(r).Cells("AreaDes").Selected = True
                ' carica il singolo record
                codArea = codice
                LoadArea(codice)

                ' gestice i pulsanti
                ButtonAreaAnnulla.Enabled = False
                ButtonAreaSalva.Enabled = False
                ButtonAreaModifica.Enabled = True
                ButtonAreaCopia.Enabled = True
                ButtonAreaNuovo.Enabled = True
                EnableControl(False, True)
                TreeViewGruppi.Enabled = True

            End If

        Else

            ' modifica
            Dim answer As Integer = MsgBox("Salvare le modifiche apportate all'area di lavoro?", (MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2), "Richiesta Conferma")
            ' DefaultButton2 makes No the default, so pressing Enter does not save.
            If answer = MsgBoxResult.Yes Then
                ' An edit always targets the current area, codArea.
                objArea.Codice = codArea ' assegna l'id alla variabile di tipo record
                If Area.ModificaArea(objArea, dbCon) Then
                    ' Set before the tree and grid reload and cleared after the edited row is
                    ' reloaded.
                    alreadySelected = True
                    ' attiva il dgv
                    dgvAree.Enabled = True
                    Dim key As String = objArea.CodiceGruppo
                    TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(key)
                    ' esegue la query e carica la griglia
                    LoadAree()
                    ' cerca la riga da selezionare
                    Dim bStop As Boolean = False
                    Dim r As Integer = 0
                    While Not bStop And r < dgvAree.RowCount
                        If Not dgvAree.Rows(r).Cells("AreaId").Value = objArea.Codice Then r = r + 1 Else bStop = True
                    End While
                    ' seleziona la riga
                    dgvAree.Rows(r).Cells("AreaDes").Selected = True
                    ' carica il singolo record
                    codArea = objArea.Codice
                    LoadArea(codArea)
                    alreadySelected = False
                    ' gestice i pulsanti
                    ButtonAreaAnnulla.Enabled = False
                    ButtonAreaSalva.Enabled = False
                    ButtonAreaModifica.Enabled = True
                    ButtonAreaCopia.Enabled = True
                    ButtonAreaNuovo.Enabled = True
                    EnableControl(False, False)
                    TreeViewGruppi.Enabled = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Premendo questo pulsante, verra' creata una copia dell'attuale area senza passare per il salvataggio
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub ButtonCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAreaCopia.Click

        ' Only the button's cursor changes, and it is reset below whether or not a copy was made.
        ButtonAreaCopia.Cursor = Cursors.WaitCursor

        ' copia il presente record sul database
        If codArea > 0 Then

            Dim objArea As Area = Area.DettaglioArea(codArea, dbCon)
            objArea.Nome = "Copia di " & objArea.Nome

            Dim codice As Integer = Area.InserisciArea(objArea, dbCon)

            ' A code of 0 or less means the copy was not inserted, and the grid is left as it was.
            If codice > 0 Then
                ' attiva la lista
                dgvAree.Enabled = True

                Dim key As String = objArea.CodiceGruppo
                TreeViewGruppi.SelectedNode = TreeViewGruppi.Nodes(0).Nodes(key)

                LoadAree() ' esegue la query e carica la griglia
                Dim bStop As Boolean = False ' imposta false il ciclo while
                Dim r As Integer = 0
                ' cerca la riga da selezionare
                While Not bStop And r < dgvAree.RowCount
                    If Not dgvAree.Rows(r).Cells("AreaId").Value = codice Then r = r + 1 Else bStop = True
                End While
                ' seleziona la riga
                dgvAree.Rows(r).Cells("AreaDes").Selected = True
                ' carica il dettaglio
                codArea = codice
                LoadArea(codArea)
            End If

        End If

        ButtonAreaCopia.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Eventi treeview"

    ''' <summary>
    ''' Resetta tutti i colori ed evidenzia il nodo selezionato
    ''' </summary>
    ''' <param name="sender">Rimanda al controllo che ha generato l'evento</param>
    ''' <param name="e">Argomento dell'evento</param>
    ''' <remarks></remarks>
    Private Sub TreeViewGruppi_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewGruppi.EnabledChanged
        ' Disabling or enabling the tree (Nuovo, Modifica, Annulla, Salva) repaints it. Only the
        ' root and its direct children are reset, and a selected node must exist.
        TreeViewGruppi.Nodes(0).BackColor = TreeViewGruppi.BackColor
        For Each node As TreeNode In TreeViewGruppi.Nodes(0).Nodes
            node.BackColor = TreeViewGruppi.BackColor
        Next
        TreeViewGruppi.SelectedNode.BackColor = Color.LightBlue
    End Sub

#End Region


End Class

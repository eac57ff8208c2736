''' <summary>
''' Archivio dei Pericoli: le famiglie con i loro pericoli nell'albero, i rischi di ogni pericolo
''' e i DPI di ogni rischio.
''' </summary>
Public Class PericoliForm
    ''' <summary>
    ''' Connection received from the caller and passed to every data call in this form; the form
    ''' never opens, closes or disposes it.
    ''' </summary>
    Private dbCon As OleDb.OleDbConnection
    Private opz As Opzioni

    ' Codice del pericolo su cui si sta lavorando
    Private codPer As Integer = -1
    ' Codice del rischio su cui si sta lavorando
    Private codRis As Integer = -1

    ' Vale per il pericolo o per il rischio: le due schede non si modificano insieme
    Private isNew As Boolean = False

    ' Famiglie nell'ordine della combo
    Private famiglie As List(Of Famiglia)

    ' Dimensioni iniziali delle griglie
    Private dgvRischiWidth As Integer
    ''' <summary>
    ''' These reference widths are the ones GridViewResizer scales from: a grid that is now 1.5
    ''' times its reference width gets each visible column widened 1.5 times.
    ''' </summary>
    Private dgvDPIWidth As Integer

    ''' <summary>
    ''' Node currently painted LightBlue by TreeViewFamiglie_AfterSelect, so that the next selection
    ''' can give it back the tree's own background colour.
    ''' </summary>
    Private previousSeletedNode As TreeNode = Nothing

    ''' <summary>
    ''' The order of the steps matters: CreateTree selects the root, which raises AfterSelect, which
    ''' calls ClearPericolo and ClearRischio, which set the colour pickers to index 0, so the
    ''' pickers and the family list have to be filled first.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection, ByRef father As Form)

        ' The form is created as an MDI child of the given parent, which FormClosed later casts to
        ' MainForm.
        Me.MdiParent = father
        Me.opz = opz
        Me.dbCon = dbCon

        'Questa chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Setting index 0 on cmbRischiTermine also raises its SelectedIndexChanged, which hides
        ' the date field because 0 is not "Data fissa" (5).
        Me.cmbRischiTermine.SelectedIndex = 0
        Me.cmbRischiSorveglianza.SelectedIndex = 0

        ' Read right after InitializeComponent, before any data binding or resize, so they hold
        ' the designer widths of the two grids.
        Me.dgvRischiWidth = Me.dgvRischi.Size.Width
        Me.dgvDPIWidth = Me.dgvDPI.Size.Width

        ' I picker devono avere le voci prima di ClearRischio
        Me.LoadColorPicker()
        ' The order of ListaFamiglie fixes both the combo order and the order of the family nodes
        ' in the tree.
        Me.famiglie = Famiglia.ListaFamiglie(Me.dbCon)
        For Each fam As Famiglia In Me.famiglie
            Me.cmbFamiglia.Items.Add(fam.Descrizione)
        Next
        Me.CreateTree()
        ' Stays disabled until LoadPericolo finds a pericolo, since rischi belong to one.
        Me.TabPageRischi.Enabled = False

    End Sub

#Region "Caricamento"

    ''' <summary>
    ''' Crea l'albero: radice, famiglie (chiave FamId), pericoli (chiave PerId)
    ''' </summary>
    Private Sub CreateTree()
        ' The designer provides the root node. Selecting it before clearing moves the selection
        ' off any pericolo node about to be removed, and the AfterSelect it may raise clears the
        ' detail panel.
        Dim root As TreeNode = Me.TreeViewFamiglie.Nodes(0)
        Me.TreeViewFamiglie.SelectedNode = root
        root.Nodes.Clear()

        For Each fam As Famiglia In Me.famiglie
            ' Node keys hold the codes as strings, so Nodes(key) in SelezionaPericolo and
            ' CInt(node.Name) in the event handlers can find a family or pericolo by code.
            Dim nodoFam As TreeNode = root.Nodes.Add(fam.Codice.ToString, fam.Descrizione)
            ' One query per family, so rebuilding costs one round trip for each family.
            For Each per As Pericolo In Pericolo.ListaPericoliFamiglia(fam.Codice, Me.dbCon)
                nodoFam.Nodes.Add(per.Codice.ToString, per.Descrizione)
            Next
        Next

        ' Only the root is expanded, so the families show while their pericoli stay collapsed.
        root.Expand()
    End Sub

    ''' <summary>
    ''' Seleziona nell'albero il pericolo indicato; la selezione lo carica
    ''' </summary>
    Private Sub SelezionaPericolo(ByVal codFam As Integer, ByVal codPer As Integer)
        ' Nodes(key) returns Nothing for a missing key, so an unknown family or pericolo leaves
        ' the selection and the panel as they were.
        Dim nodoFam As TreeNode = Me.TreeViewFamiglie.Nodes(0).Nodes(codFam.ToString)
        If nodoFam IsNot Nothing AndAlso nodoFam.Nodes(codPer.ToString) IsNot Nothing Then
            ' The assignment raises AfterSelect, which sets codPer and calls LoadPericolo; after
            ' CreateTree the root is selected, so the pericolo node is always a change of
            ' selection there.
            Me.TreeViewFamiglie.SelectedNode = nodoFam.Nodes(codPer.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Each picker holds the empty entry plus four levels from green to red, so SelectedIndex
    ''' equals the stored level 1-4 and the value IndiceGravità returns.
    ''' </summary>
    Private Sub LoadColorPicker()
        ' La voce vuota in posizione 0 fa coincidere gli indici 1-4 con i livelli salvati
        Dim colInfo As ColorPicker.ColorInfo = New ColorPicker.ColorInfo("", Nothing)
        ' A single ColorInfo object serves as the empty entry in all three pickers.
        Me.cpProb.Items.Add(colInfo)
        Me.cpDanno.Items.Add(colInfo)
        Me.cpGravità.Items.Add(colInfo)

        ' livello di probabilità
        Me.cpProb.Items.Add(New ColorPicker.ColorInfo("Improbabile", Color.Green))
        Me.cpProb.Items.Add(New ColorPicker.ColorInfo("Possibile", Color.Yellow))
        Me.cpProb.Items.Add(New ColorPicker.ColorInfo("Probabile", Color.Orange))
        Me.cpProb.Items.Add(New ColorPicker.ColorInfo("Molto probabile", Color.Red))

        ' livello di pericolosità
        Me.cpDanno.Items.Add(New ColorPicker.ColorInfo("Lieve", Color.Green))
        Me.cpDanno.Items.Add(New ColorPicker.ColorInfo("Modesto", Color.Yellow))
        Me.cpDanno.Items.Add(New ColorPicker.ColorInfo("Grave", Color.Orange))
        Me.cpDanno.Items.Add(New ColorPicker.ColorInfo("Gravissimo", Color.Red))

        ' valore di gravità
        Me.cpGravità.Items.Add(New ColorPicker.ColorInfo("Molto basso", Color.Green))
        Me.cpGravità.Items.Add(New ColorPicker.ColorInfo("Basso", Color.Yellow))
        Me.cpGravità.Items.Add(New ColorPicker.ColorInfo("Medio", Color.Orange))
        Me.cpGravità.Items.Add(New ColorPicker.ColorInfo("Alto", Color.Red))
    End Sub

    ''' <summary>
    ''' Indice di gravità (1-4) dal prodotto danno x probabilità, 0 se non calcolabile
    ''' </summary>
    Private Shared Function IndiceGravità(ByVal danno As Integer, ByVal prob As Integer) As Integer
        ' An empty picker (index 0) or a level that was not set gives 0, which selects the empty
        ' gravity entry.
        If danno < 1 Or prob < 1 Then Return 0
        ' With levels from 1 to 4 the product can only be 1, 2, 3, 4, 6, 8, 9, 12 or 16. For
        ' example, danno 2 and prob 3 give 6, which is gravity 3, and danno 4 and prob 3 give 12,
        ' which falls to Case Else and gives 4.
        Select Case danno * prob
            Case 1 To 2
                Return 1
            Case 3 To 4
                Return 2
            Case 6 To 9
                Return 3
            Case Else
                Return 4
        End Select
    End Function

    ''' <summary>
    ''' Leaves codPer untouched, so a later LoadPericolo(Me.codPer) from Annulla can bring the
    ''' previous pericolo back.
    ''' </summary>
    Private Sub ClearPericolo()
        Me.txtDescrizione.Text = ""
        Me.txtLegislazione.Text = ""
        Me.cmbFamiglia.SelectedIndex = -1
        ' With no DataSource the grid has zero rows, and the rischi buttons that FineModifica
        ' enables by row count go off.
        Me.dgvRischi.DataSource = Nothing
        Me.ClearRischio()
        Me.TabPageRischi.Enabled = False
    End Sub

    ''' <summary>
    ''' The parameter hides the codPer field, while LoadRischi reads the field. Each caller passes
    ''' Me.codPer, so both hold the same value.
    ''' </summary>
    Private Sub LoadPericolo(ByVal codPer As Integer)
        Me.ClearPericolo()
        Dim per As Pericolo = Nothing
        ' A code of 0 or less, or a pericolo missing from the database, leaves the panel cleared
        ' and the Rischi tab disabled.
        If codPer > 0 Then per = Pericolo.DettaglioPericolo(codPer, Me.dbCon)

        If per IsNot Nothing Then
            Me.txtDescrizione.Text = per.Descrizione
            Me.txtLegislazione.Text = per.Legislazione
            ' FindIndex gives -1 when the family is not in the list, which leaves the combo empty.
            Me.cmbFamiglia.SelectedIndex = Me.famiglie.FindIndex(Function(f) f.Codice = per.CodiceFamiglia)

            Me.ButtonModifica.Enabled = True
            Me.ButtonElimina.Enabled = True
            Me.TabPageRischi.Enabled = True
            Me.LoadRischi()
        End If
    End Sub

    ''' <summary>
    ''' Covers only the pericolo fields. The rischio fields have their own switch in
    ''' EnableControlRischi.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean)
        Me.txtDescrizione.Enabled = enable
        Me.cmbFamiglia.Enabled = enable
        Me.txtLegislazione.Enabled = enable
    End Sub

    ''' <summary>
    ''' Carica i rischi del pericolo selezionato e rende corrente il primo
    ''' </summary>
    Private Sub LoadRischi()
        ' The column names RisId and RisDescr are what SelezionaRischio, RowEnter and the row-0
        ' lookup below use to read the grid.
        Dim dt As New DataTable
        dt.Columns.Add("RisId", GetType(Integer))
        dt.Columns.Add("RisDescr", GetType(String))
        For Each ris As Rischio In Rischio.ListaRischiPericolo(Me.codPer, Me.dbCon)
            dt.Rows.Add(ris.Codice, ris.Descrizione)
        Next

        Me.dgvRischi.DataSource = dt
        Me.dgvRischi.Columns("RisId").Visible = False
        ' 645 is the width for the designer size. The Resize call at the end takes the width set
        ' here as its base unless it matches the last applied width, then scales it to the grid's
        ' current width.
        Me.dgvRischi.Columns("RisDescr").Width = 645
        Me.dgvRischi.Columns("RisDescr").HeaderText = "Descrizione"

        If Me.dgvRischi.RowCount > 0 Then
            ' The first rischio becomes current and its detail and DPI are loaded.
            Me.SelezionaRischio(CInt(Me.dgvRischi.Rows(0).Cells("RisId").Value))
        Else
            ' With no rischi, codRis is reset so that Annulla and the DPI buttons don't work on a
            ' rischio of the previous pericolo.
            Me.codRis = -1
            Me.ClearRischio()
        End If

        Me.ButtonRischioModifica.Enabled = Me.dgvRischi.RowCount > 0
        Me.ButtonRischioElimina.Enabled = Me.dgvRischi.RowCount > 0
        Me.ButtonAddDPI.Enabled = Me.dgvRischi.RowCount > 0

        GridViewResizer.Resize(Me.dgvRischi, Me.dgvRischiWidth)
    End Sub

    ''' <summary>
    ''' Evidenzia nella griglia il rischio indicato e lo carica
    ''' </summary>
    Private Sub SelezionaRischio(ByVal cod As Integer)
        ' The RisId cell holds an Integer, so CInt compares the codes directly. If no row matches,
        ' the current cell stays where it was, but codRis and the panel still switch to cod.
        For Each riga As DataGridViewRow In Me.dgvRischi.Rows
            If CInt(riga.Cells("RisId").Value) = cod Then Me.dgvRischi.CurrentCell = riga.Cells("RisDescr")
        Next
        ' Set before LoadRischio because LoadDPI reads the field, not the parameter.
        Me.codRis = cod
        Me.LoadRischio(cod)
    End Sub

    Private Sub ClearRischio()
        Me.txtRischioDescr.Text = ""
        Me.txtRischioMisure.Text = ""
        Me.chkRischiInformazione.Checked = False
        Me.chkRischiFormazione.Checked = False
        Me.chkRischiAddestramento.Checked = False
        Me.chkRischiSorveglianza.Checked = False
        Me.cmbRischiSorveglianza.Text = ""
        Me.txtRischiSupporto.Text = ""
        Me.txtRischiMiglioramento.Text = ""
        ' Index 0 raises SelectedIndexChanged, which hides the date field as well.
        Me.cmbRischiTermine.SelectedIndex = 0
        Me.txtRischiDataTermine.Value = Nothing
        Me.txtRischiDataTermine.Visible = False
        Me.txtRischiIncaricati.Text = ""

        ' Index 0 is the empty entry added first in LoadColorPicker.
        Me.cpDanno.SelectedIndex = 0
        Me.cpProb.SelectedIndex = 0
        Me.cpGravità.SelectedIndex = 0

        ' Emptying the DPI grid here is why the delete button goes off with it.
        Me.dgvDPI.DataSource = Nothing
        Me.ButtonDelDPI.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears first so that fields the record leaves empty don't keep the previous rischio's
    ''' values. With codRis 0 or less, or no record, the panel stays empty and the DPI grid is not
    ''' loaded.
    ''' </summary>
    Private Sub LoadRischio(ByVal codRis As Integer)
        Me.ClearRischio()
        Dim ris As Rischio = Nothing
        If codRis > 0 Then ris = Rischio.DettaglioRischio(codRis, Me.dbCon)
        If ris Is Nothing Then Exit Sub

        With ris
            Me.txtRischioDescr.Text = .Descrizione
            Me.txtRischioMisure.Text = .Misure
            ' A level of 0 or less keeps the empty entry that ClearRischio selected.
            If .Danno > 0 Then Me.cpDanno.SelectedIndex = .Danno
            If .Probabilità > 0 Then Me.cpProb.SelectedIndex = .Probabilità
            ' Gravity is recomputed from the two levels rather than read from the record.
            Dim gravità As Integer = IndiceGravità(.Danno, .Probabilità)
            Me.cpGravità.SelectedIndex = gravità

            Me.txtRischiSupporto.Text = .StrumentiSupporto
            Me.chkRischiInformazione.Checked = .Informazione
            Me.chkRischiFormazione.Checked = .Formazione
            Me.chkRischiAddestramento.Checked = .Addestramento
            Me.chkRischiSorveglianza.Checked = .SorveglianzaSanitaria
            Me.cmbRischiSorveglianza.Text = .SorveglianzaSanitariaDescrizione
            Me.txtRischiMiglioramento.Text = .MisureMiglioramento

            ' Senza termine salvato lo si ricava dalla gravità: più è alta, più è breve
            If .TermineAttuazione = -1 Then
                ' 5 - gravità maps gravity 4 to index 1, 3 to 2, 2 to 3 and 1 to 4, so this path
                ' never picks index 0 or "Data fissa" (5). With gravity 0 the combo keeps index 0
                ' from ClearRischio.
                If gravità > 0 Then Me.cmbRischiTermine.SelectedIndex = 5 - gravità
            Else
                ' The saved value is used directly as a combo index, so the combo's item order has
                ' to match the values ButtonRischioSalva stores.
                Me.cmbRischiTermine.SelectedIndex = .TermineAttuazione
            End If

            ' The date is set whatever the term is. Whether it shows depends only on
            ' cmbRischiTermine being at index 5.
            Me.txtRischiDataTermine.Value = .TerminaAttuazioneData
            Me.txtRischiIncaricati.Text = .Incaricati
        End With

        ' Loaded last, for the rischio in Me.codRis, which the callers set before calling
        ' LoadRischio.
        Me.LoadDPI()
    End Sub

    ''' <summary>
    ''' Carica i DPI del rischio corrente
    ''' </summary>
    Private Sub LoadDPI()
        Dim dt As New DataTable
        ' DPIRIId identifies the link row, used for deleting and reselecting. DPIDPIId is the DPI
        ' itself, used to reject duplicates in ButtonAddDPI_Click.
        dt.Columns.Add("DPIRIId", GetType(Integer))
        dt.Columns.Add("DPIDPIId", GetType(Integer))
        dt.Columns.Add("DPIDescr", GetType(String))
        For Each dpi As DPIRischi In DPIRischi.ListaDPIRischi(Me.codRis, Me.dbCon)
            dt.Rows.Add(dpi.Codice, dpi.CodiceDPI, dpi.Descrizione)
        Next

        Me.dgvDPI.DataSource = dt
        Me.dgvDPI.Columns("DPIRIId").Visible = False
        Me.dgvDPI.Columns("DPIDPIId").Visible = False
        ' 172 is the designer-size width, scaled by the Resize call below in the same way as the
        ' rischi grid.
        Me.dgvDPI.Columns("DPIDescr").Width = 172
        Me.dgvDPI.Columns("DPIDescr").HeaderText = "Descrizione"

        Me.ButtonDelDPI.Enabled = Me.dgvDPI.RowCount > 0
        GridViewResizer.Resize(Me.dgvDPI, Me.dgvDPIWidth)
    End Sub

    ''' <summary>
    ''' cpGravità is missing on purpose, because it is only derived from danno and probabilità.
    ''' </summary>
    Private Sub EnableControlRischi(ByVal enable As Boolean)
        Me.txtRischioDescr.Enabled = enable
        Me.cpDanno.Enabled = enable
        Me.cpProb.Enabled = enable
        Me.txtRischioMisure.Enabled = enable
        Me.chkRischiInformazione.Enabled = enable
        Me.chkRischiFormazione.Enabled = enable
        Me.chkRischiAddestramento.Enabled = enable
        Me.chkRischiSorveglianza.Enabled = enable
        Me.cmbRischiSorveglianza.Enabled = enable
        Me.txtRischiSupporto.Enabled = enable
        Me.txtRischiMiglioramento.Enabled = enable
        Me.cmbRischiTermine.Enabled = enable
        Me.txtRischiDataTermine.Enabled = enable
        Me.txtRischiIncaricati.Enabled = enable
    End Sub

    ''' <summary>
    ''' Pulsanti del pericolo e del rischio fuori dalla modifica
    ''' </summary>
    Private Sub FineModifica()
        ' Returns both tabs to view mode after a save, a cancel or a delete. Enabled states depend
        ' on codPer and on the row counts, so this has to run after the grids are reloaded.
        Me.TreeViewFamiglie.Enabled = True
        Me.dgvRischi.Enabled = True
        Me.EnableControl(False)
        Me.EnableControlRischi(False)
        Me.TabPagePericolo.Enabled = True
        Me.ButtonNuovo.Enabled = True
        Me.ButtonCerca.Enabled = True
        Me.ButtonSalva.Enabled = False
        Me.ButtonAnnulla.Enabled = False
        Me.ButtonModifica.Enabled = Me.codPer > 0
        Me.ButtonElimina.Enabled = Me.codPer > 0
        ' The rischi tab opens only when a pericolo is loaded, which also keeps
        ' ButtonRischioNuovo, enabled below, out of reach without one.
        Me.TabPageRischi.Enabled = Me.codPer > 0
        Me.ButtonRischioNuovo.Enabled = True
        Me.ButtonRischioSalva.Enabled = False
        Me.ButtonRischioAnnulla.Enabled = False
        Me.ButtonRischioModifica.Enabled = Me.dgvRischi.RowCount > 0
        Me.ButtonRischioElimina.Enabled = Me.dgvRischi.RowCount > 0
        Me.ButtonAddDPI.Enabled = Me.dgvRischi.RowCount > 0
        Me.ButtonDelDPI.Enabled = Me.dgvDPI.RowCount > 0
    End Sub

#End Region

#Region "Eventi"

    Private Sub PericoliForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Ultimo figlio aperto: ripristina il menu
        If Array.TrueForAll(MdiParent.MdiChildren, Function(c) c Is Me) Then
            CType(MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub

    Private Sub TreeViewFamiglie_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewFamiglie.AfterSelect
        ' Restores the previous node's colour first, then marks the new one, so at most one node
        ' stays highlighted.
        If Me.previousSeletedNode IsNot Nothing Then
            Me.previousSeletedNode.BackColor = Me.TreeViewFamiglie.BackColor
        End If
        e.Node.BackColor = Color.LightBlue
        Me.previousSeletedNode = e.Node

        ' I pericoli stanno al secondo livello sotto la radice
        If e.Node.Level = 2 Then
            Me.codPer = CInt(e.Node.Name)
            Me.LoadPericolo(Me.codPer)
        Else
            ' Selecting the root or a family clears the panel and leaves no current pericolo.
            Me.codPer = -1
            Me.ButtonModifica.Enabled = False
            Me.ButtonElimina.Enabled = False
            Me.ClearPericolo()
        End If
    End Sub

    Private Sub ButtonCerca_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCerca.Click
        Dim famSel As Integer = -1
        ' The selected family (or -1 for none) is passed to the search form.
        If Me.cmbFamiglia.SelectedIndex >= 0 Then famSel = Me.famiglie(Me.cmbFamiglia.SelectedIndex).Codice

        Dim ricerca As New PericoliRicercaForm(famSel, Me.dbCon)
        ricerca.Icon = Me.Icon
        ricerca.ShowDialog()

        ' Un codice negativo indica la ricerca chiusa senza scelta
        If CInt(ricerca.CodicePericoloSelezionato) > 0 Then
            Me.SelezionaPericolo(ricerca.CodiceFamigliaPericoloSelezionato, CInt(ricerca.CodicePericoloSelezionato))
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' its results have been read.
        ricerca.Dispose()
    End Sub

#Region "Gestione Pericoli"

    Private Sub ButtonNuovo_Click(sender As System.Object, e As System.EventArgs) Handles ButtonNuovo.Click
        ' Famiglia proposta: quella del nodo selezionato
        Dim nodo As TreeNode = Me.TreeViewFamiglie.SelectedNode
        Dim famSel As Integer = -1
        ' The family node's Name is the family code. For a pericolo node the parent family is
        ' used. For the root or no selection famSel stays -1, FindIndex gives -1 and the combo is
        ' left empty for the user to fill.
        If nodo IsNot Nothing AndAlso nodo.Level = 1 Then famSel = CInt(nodo.Name)
        If nodo IsNot Nothing AndAlso nodo.Level = 2 Then famSel = CInt(nodo.Parent.Name)

        Me.TreeViewFamiglie.Enabled = False
        Me.ButtonNuovo.Enabled = False
        Me.ButtonModifica.Enabled = False
        Me.ButtonElimina.Enabled = False
        Me.ButtonCerca.Enabled = False
        Me.ButtonSalva.Enabled = True
        Me.ButtonAnnulla.Enabled = True

        ' codPer is not reset, so ButtonAnnulla reloads the pericolo that was shown before.
        Me.ClearPericolo()
        Me.EnableControl(True)
        Me.cmbFamiglia.SelectedIndex = Me.famiglie.FindIndex(Function(f) f.Codice = famSel)
        Me.txtDescrizione.Focus()
        ' isNew chooses insert or update in ButtonSalva_Click.
        Me.isNew = True
    End Sub

    Private Sub ButtonModifica_Click(sender As System.Object, e As System.EventArgs) Handles ButtonModifica.Click
        Me.TreeViewFamiglie.Enabled = False
        Me.ButtonNuovo.Enabled = False
        Me.ButtonModifica.Enabled = False
        Me.ButtonElimina.Enabled = False
        Me.ButtonCerca.Enabled = False
        Me.ButtonSalva.Enabled = True
        Me.ButtonAnnulla.Enabled = True

        Me.EnableControl(True)
        ' The Rischi tab is locked during a pericolo edit, so the rischio buttons can't change the
        ' shared isNew flag at the same time.
        Me.TabPageRischi.Enabled = False
        Me.txtDescrizione.Focus()
        Me.isNew = False
    End Sub

    Private Sub ButtonAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAnnulla.Click
        ' Reloading from the database discards the edits (or shows the previous pericolo again
        ' after Nuovo). FineModifica then sets the buttons from codPer.
        Me.LoadPericolo(Me.codPer)
        Me.FineModifica()
        Me.ButtonNuovo.Focus()
    End Sub

    Private Sub ButtonElimina_Click(sender As System.Object, e As System.EventArgs) Handles ButtonElimina.Click
        ' I rischi del pericolo vanno eliminati prima, ciascuno con i suoi controlli
        If Me.dgvRischi.RowCount > 0 Then
            MsgBox("Impossibile eliminare il Pericolo! " & vbCr & vbCr & "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr & _
                   "- N° " & Me.dgvRischi.RowCount & " rischi associati al pericolo" & vbCr, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Pericolo.EliminaPericolo(Me.codPer, Me.dbCon) Then
            ' codPer is reset before CreateTree and FineModifica, so the pericolo buttons and the
            ' Rischi tab end up disabled.
            Me.codPer = -1
            Me.CreateTree()
            Me.FineModifica()
        End If
    End Sub

    Private Sub ButtonSalva_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSalva.Click
        If Me.txtDescrizione.Text.Trim.Length = 0 Then
            MsgBox("Inserisci la descrizione del pericolo!", MsgBoxStyle.Exclamation)
            Me.txtDescrizione.Focus()
            Exit Sub
        End If

        If Me.cmbFamiglia.SelectedIndex = -1 Then
            MsgBox("Seleziona la famiglia di appartenenza!", MsgBoxStyle.Exclamation)
            Me.cmbFamiglia.Focus()
            Exit Sub
        End If

        Dim per As New Pericolo
        per.Descrizione = Me.txtDescrizione.Text
        per.Legislazione = Me.txtLegislazione.Text
        per.CodiceFamiglia = Me.famiglie(Me.cmbFamiglia.SelectedIndex).Codice

        If Me.isNew Then
            per.Codice = Pericolo.InserisciPericolo(per, Me.dbCon)
            ' A code of 0 or less counts as a failed insert and leaves the form in edit mode.
            If per.Codice <= 0 Then Exit Sub
        Else
            ' DefaultButton2 makes No the default answer. Any answer other than Yes keeps the edit
            ' open.
            If MsgBox("Salvare le modifiche apportate al pericolo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma") <> MsgBoxResult.Yes Then Exit Sub
            per.Codice = Me.codPer
            If Not Pericolo.ModificaPericolo(per, Me.dbCon) Then Exit Sub
        End If

        ' Ricostruisce l'albero e riseleziona il pericolo salvato
        Me.CreateTree()
        ' With the root selected by CreateTree, this selection raises AfterSelect, which reloads
        ' the saved pericolo.
        Me.SelezionaPericolo(per.CodiceFamiglia, per.Codice)
        Me.FineModifica()
        Me.ButtonNuovo.Focus()
    End Sub

#End Region

#Region "Gestione Rischi"

    Private Sub dgvRischi_Resize(sender As System.Object, e As System.EventArgs) Handles dgvRischi.Resize
        ' The resizer keeps each column's base width in its Tag, so repeated resize events scale
        ' from the designer width each time and don't add up.
        GridViewResizer.Resize(Me.dgvRischi, Me.dgvRischiWidth)
    End Sub

    Private Sub dgvRischi_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRischi.RowEnter
        If e.RowIndex >= 0 Then
            ' The field is set before LoadRischio because LoadDPI reads Me.codRis. A RowIndex of
            ' -1 (header) is skipped.
            Me.codRis = CInt(Me.dgvRischi.Rows(e.RowIndex).Cells("RisId").Value)
            Me.LoadRischio(Me.codRis)
        End If
    End Sub

    Private Sub dgvRischi_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRischi.CellMouseDoubleClick
        ' The button is enabled only when rows exist and no edit is in progress, so a double click
        ' during an edit does nothing.
        If e.RowIndex >= 0 And Me.ButtonRischioModifica.Enabled Then
            Me.ButtonRischioModifica_Click(Me.ButtonRischioModifica, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Passa alla modifica di un rischio: albero, griglia e dati del pericolo bloccati
    ''' </summary>
    Private Sub InizioModificaRischio()
        ' Locking the tree, the grid and the pericolo tab keeps codPer and codRis fixed until
        ' Salva or Annulla.
        Me.TreeViewFamiglie.Enabled = False
        Me.dgvRischi.Enabled = False
        Me.TabPagePericolo.Enabled = False
        Me.ButtonRischioNuovo.Enabled = False
        Me.ButtonRischioModifica.Enabled = False
        Me.ButtonRischioElimina.Enabled = False
        Me.ButtonRischioSalva.Enabled = True
        Me.ButtonRischioAnnulla.Enabled = True
        Me.ButtonAddDPI.Enabled = False
        Me.ButtonDelDPI.Enabled = False
        Me.EnableControlRischi(True)
        Me.txtRischioDescr.Focus()
    End Sub

    Private Sub ButtonRischioNuovo_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioNuovo.Click
        Me.InizioModificaRischio()
        ' codRis is kept, so Annulla can reload the rischio that was shown. ClearRischio also
        ' empties the DPI grid.
        Me.ClearRischio()
        Me.isNew = True
    End Sub

    Private Sub ButtonRischioModifica_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioModifica.Click
        Me.InizioModificaRischio()
        Me.isNew = False
    End Sub

    Private Sub ButtonRischioAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioAnnulla.Click
        ' FineModifica runs first and sets ButtonDelDPI from the DPI grid, which Nuovo may have
        ' emptied. LoadRischio then reloads the grid and sets that button again from the real row
        ' count.
        Me.FineModifica()
        Me.LoadRischio(Me.codRis)
        Me.ButtonRischioNuovo.Focus()
    End Sub

    Private Sub ButtonRischioElimina_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioElimina.Click
        If Rischio.EliminaRischio(Me.codRis, Me.dbCon) Then
            ' Elimina anche i DPI associati al rischio
            Dim cmd As New OleDb.OleDbCommand("DELETE FROM DPI_Rischi WHERE DPIRisId = ?", Me.dbCon)
            cmd.Parameters.AddWithValue("?", Me.codRis)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' Reloading makes the first remaining rischio current, or clears the panel when none
            ' remain.
            Me.LoadRischi()
            Me.FineModifica()
        End If
    End Sub

    Private Sub ButtonRischioSalva_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRischioSalva.Click
        If Me.txtRischioDescr.Text.Trim.Length = 0 Then
            MsgBox("Inserisci la descrizione del rischio!", MsgBoxStyle.Exclamation)
            Me.txtRischioDescr.Focus()
            Exit Sub
        End If

        Dim ris As New Rischio
        With ris
            .CodicePericolo = Me.codPer
            ' The family is taken from the pericolo's combo, which holds the loaded pericolo's
            ' family while its tab is locked.
            If Me.cmbFamiglia.SelectedIndex >= 0 Then .CodiceFamiglia = Me.famiglie(Me.cmbFamiglia.SelectedIndex).Codice
            .Descrizione = Me.txtRischioDescr.Text
            ' Un picker vuoto (indice 0) lascia il livello non impostato
            If Me.cpDanno.SelectedIndex > 0 Then .Danno = Me.cpDanno.SelectedIndex
            If Me.cpProb.SelectedIndex > 0 Then .Probabilità = Me.cpProb.SelectedIndex
            .Misure = Me.txtRischioMisure.Text
            .StrumentiSupporto = Me.txtRischiSupporto.Text
            .Informazione = Me.chkRischiInformazione.Checked
            .Formazione = Me.chkRischiFormazione.Checked
            .Addestramento = Me.chkRischiAddestramento.Checked
            .SorveglianzaSanitaria = Me.chkRischiSorveglianza.Checked
            .SorveglianzaSanitariaDescrizione = Me.cmbRischiSorveglianza.Text
            .MisureMiglioramento = Me.txtRischiMiglioramento.Text
            ' The combo index is stored as the term, and LoadRischio uses it directly as an index.
            .TermineAttuazione = Me.cmbRischiTermine.SelectedIndex
            ' La data vale solo per "Data fissa"
            If .TermineAttuazione = 5 Then .TerminaAttuazioneData = Me.txtRischiDataTermine.Value
            .Incaricati = Me.txtRischiIncaricati.Text
        End With

        If Me.isNew Then
            ris.Codice = Rischio.InserisciRischio(ris, Me.dbCon)
            ' A code of 0 or less counts as a failed insert, and the rischio stays in edit mode.
            If ris.Codice <= 0 Then Exit Sub
        Else
            If MsgBox("Salvare le modifiche apportate al rischio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma") <> MsgBoxResult.Yes Then Exit Sub
            ris.Codice = Me.codRis
            If Not Rischio.ModificaRischio(ris, Me.dbCon) Then Exit Sub
        End If

        Me.LoadRischi()
        ' LoadRischi has already made the first row current. This moves the selection and the
        ' panel to the rischio just saved.
        Me.SelezionaRischio(ris.Codice)
        Me.FineModifica()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only by user choices, not by the SelectedIndex
    ''' assignments in LoadRischio and ClearRischio, so loading a rischio never overwrites its saved
    ''' term.
    ''' </summary>
    Private Sub cpProb_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cpProb.SelectionChangeCommitted, cpDanno.SelectionChangeCommitted
        ' Con entrambi i livelli ricalcola gravità e termine di attuazione
        Dim gravità As Integer = IndiceGravità(Me.cpDanno.SelectedIndex, Me.cpProb.SelectedIndex)
        Me.cpGravità.SelectedIndex = gravità
        If gravità > 0 Then Me.cmbRischiTermine.SelectedIndex = 5 - gravità
    End Sub

    Private Sub chkRischiSorveglianza_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRischiSorveglianza.CheckedChanged
        ' The description combo is shown only while sorveglianza sanitaria is checked.
        Me.cmbRischiSorveglianza.Visible = Me.chkRischiSorveglianza.Checked
    End Sub

    Private Sub cmbRischiTermine_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRischiTermine.SelectedIndexChanged
        ' La data compare solo per "Data fissa"
        Me.txtRischiDataTermine.Visible = (Me.cmbRischiTermine.SelectedIndex = 5)
    End Sub

#End Region

#Region "Gestione DPI"

    Private Sub dgvDPI_Resize(sender As System.Object, e As System.EventArgs) Handles dgvDPI.Resize
        GridViewResizer.Resize(Me.dgvDPI, Me.dgvDPIWidth)
    End Sub

    Private Sub ButtonAddDPI_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddDPI.Click
        Dim ricerca As New DPIRicercaForm(Me.dbCon)
        ricerca.Icon = Me.Icon
        ricerca.ShowDialog()
        ' A code of 0 or less means the search was closed without a choice.
        If ricerca.CodiceDPISelezionato <= 0 Then Exit Sub

        ' The grid reflects the links saved for this rischio, so a DPI already in it is refused
        ' before any insert.
        For Each riga As DataGridViewRow In Me.dgvDPI.Rows
            If CInt(riga.Cells("DPIDPIId").Value) = ricerca.CodiceDPISelezionato Then
                MsgBox("Il DPI è già associato al rischio!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next

        Dim dpiRis As New DPIRischi
        dpiRis.CodiceRischio = Me.codRis
        dpiRis.CodiceDPI = ricerca.CodiceDPISelezionato
        dpiRis.Descrizione = ricerca.NomeDPISelezionato
        ' cod is the new link row's code, used below to find the row again in the reloaded grid.
        Dim cod As Integer = DPIRischi.InserisciDPIRischio(dpiRis, Me.dbCon)

        Me.LoadDPI()
        ' Seleziona il DPI inserito
        Me.dgvDPI.ClearSelection()
        For Each riga As DataGridViewRow In Me.dgvDPI.Rows
            ' Matches on DPIRIId, the link code, because the same DPI can appear under other
            ' rischi.
            If CInt(riga.Cells("DPIRIId").Value) = cod Then riga.Selected = True
        Next
    End Sub

    Private Sub ButtonDelDPI_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelDPI.Click
        ' Only the first selected row is deleted, even when several rows are selected.
        If Me.dgvDPI.SelectedRows.Count > 0 Then
            If DPIRischi.EliminaDPIRischio(CInt(Me.dgvDPI.SelectedRows(0).Cells("DPIRIId").Value), Me.dbCon) Then
                Me.LoadDPI()
            End If
        End If
    End Sub

#End Region

#End Region

End Class

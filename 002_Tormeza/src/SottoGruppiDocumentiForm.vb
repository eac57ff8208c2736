' Maintains the document subgroups of a chosen document group. A combo lists the groups, a grid
' lists the subgroups of that group, and two text boxes show the current subgroup for insert, edit
' or delete. Data loads in a chain: constructor, then loadGruppi, then the combo's
' SelectedIndexChanged, then loadSottoGruppi, then loadSottoGruppo. The fields codGru and
' codSottoGru carry the on-screen keys between these steps. The buttons switch between a browse
' mode (grid enabled, fields locked) and an edit mode (grid locked, only Salva and Annulla
' enabled), and isNew carries the insert-or-update choice to Salva.
Imports System.Data.OleDb

Public Class SottoGruppiDocumentiForm

#Region "PROPERTIES"

#Region "CONNECTION AND OPTIONS"
    ''' <summary>
    ''' Both are received in the constructor and handed on to the data calls and to the search form;
    ''' no code here opens or closes the connection.
    ''' </summary>
    Private dbCon As OleDbConnection
    Private opz As Opzioni
#End Region

#Region "group and subgroup codes"
    ''' <summary>
    ''' Key of the group chosen in the combo; set by the combo handler and by the search, and read
    ''' by reloads, saves and deletes.
    ''' </summary>
    Private codGru As String            'Codice del Gruppo
    ''' <summary>
    ''' Key of the subgroup shown in the text boxes. loadSottoGruppi resets it to the first grid
    ''' row, so code that wants another row must set it again after a reload.
    ''' </summary>
    Private codSottoGru As String       'Codice del SottoGruppo
#End Region

#Region "hashtables for groups"
    ''' <summary>
    ''' Two mirror maps filled together in loadGruppi: code to description lets the search move the
    ''' combo, and description to code turns the combo's text item back into a key. Hashtable.Add
    ''' throws if ListaGruppi returns a repeated code or a repeated description.
    ''' </summary>
    Private gruppiCodDescr As New Hashtable
    Private gruppiDescrCod As New Hashtable
#End Region

#Region "controls"
    Public ReadOnly Property Panel() As Panel
        Get
            Return PanelloPrincipale
        End Get
    End Property
    ''' <summary>
    ''' While True, a cell click keeps the stored codSottoGru and selectedRow instead of taking the
    ''' clicked row; only the update branch of Salva sets it, around its reload.
    ''' </summary>
    Private alreadySelected As Boolean 'riga selezionata
    Private selectedRow As Integer     'indice della riga selezionata 
    ''' <summary>
    ''' Set True by Nuovo and False by Modifica; Salva reads it to choose InserisciSottoGruppo or
    ''' ModificaSottoGruppo.
    ''' </summary>
    Private isNew As Boolean       'in caso di inserimento si spuò spostare

    Dim idSem As Integer

    ''' <summary>
    ''' Designer width of the grid, captured right after InitializeComponent and passed to
    ''' GridViewResizer.Resize as the reference width.
    ''' </summary>
    Private dgvSottoGruppiWidth As Integer = 0 'dimensione della tabella
#End Region

#End Region

#Region "INITIALIZATION"
    ''' <summary>
    ''' loadGruppi runs last because selecting the first combo item raises SelectedIndexChanged,
    ''' which needs the connection and the grid already in place. A Nothing father leaves the form
    ''' without an MDI parent.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection, ByRef father As MainForm)
        MyBase.New()

        Me.opz = opz
        Me.dbCon = dbCon

        If Not father Is Nothing Then Me.MdiParent = father

        InitializeComponent()
        dgvSottoGruppiWidth = dgvSottoGruppi.Size.Width
        loadGruppi()

    End Sub
#End Region

#Region "LOAD DATA"

    ''' <summary>Carica la combo con i gruppi e costruisce la tabella hash</summary>
    ''' <remarks></remarks>
    Private Sub loadGruppi()
        'azzeramento hash e cmb
        gruppiCodDescr.Clear()
        gruppiDescrCod.Clear()
        cmbGruppo.Items.Clear()

        'Caricamento lista gruppi documenti
        Dim gruppi As List(Of GruppoDocumenti) = GruppoDocumenti.ListaGruppi(dbCon)

        'costruzione hash e cmb
        For Each gruppo As GruppoDocumenti In gruppi
            gruppiCodDescr.Add(gruppo.Codice, gruppo.Descrizione)
            gruppiDescrCod.Add(gruppo.Descrizione, gruppo.Codice)
            cmbGruppo.Items.Add(gruppo.Descrizione)
        Next

        ' With no groups nothing can be added, edited or deleted; otherwise selecting index 0
        ' raises SelectedIndexChanged and fills the grid.
        If cmbGruppo.Items.Count = 0 Then
            buttonNuovo.Enabled = False
            buttonModifica.Enabled = False
            buttonElimina.Enabled = False
        Else
            cmbGruppo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>Carica la tabella con i sottogruppi del gruppo</summary>
    ''' <remarks></remarks>
    Private Sub loadSottoGruppi(ByVal codGru As String)
        Dim ds As New DataSet
        Dim da As OleDbDataAdapter

        ' OleDb binds parameters by position, so the name given to AddWithValue is only a label. A
        ' Nothing group code is sent as an empty string.
        da = New OleDbDataAdapter("SELECT SgruCod, SgruDes, SgruGruCod FROM Documenti_Sottogruppi WHERE SgruGruCod = ?", dbCon)
        da.SelectCommand.Parameters.AddWithValue("?", If(codGru, ""))
        da.Fill(ds)
        dgvSottoGruppi.DataSource = ds.Tables(0)
        ds.Dispose()
        da.Dispose()
        ' Column indexes follow the SELECT list: 0 is SgruCod, 1 SgruDes and 2 SgruGruCod. The
        ' group column is hidden but stays in the grid because Salva reads it by name.
        dgvSottoGruppi.Columns(0).Width = 100
        dgvSottoGruppi.Columns(0).HeaderText = "Codice"
        dgvSottoGruppi.Columns(1).Width = 609
        dgvSottoGruppi.Columns(1).HeaderText = "Descrizione"
        dgvSottoGruppi.Columns(2).Visible = False
        ' After every reload the first row becomes the current subgroup, replacing any earlier
        ' codSottoGru.
        If dgvSottoGruppi.RowCount > 0 Then
            codSottoGru = dgvSottoGruppi.Rows(0).Cells(0).Value
            loadSottoGruppo(Me.codGru, codSottoGru)
        End If
        ' Edit and delete need a current row, so they follow whether the group has subgroups;
        ' Nuovo is left as it was.
        If dgvSottoGruppi.RowCount = 0 Then
            buttonElimina.Enabled = False
            buttonModifica.Enabled = False
        Else
            buttonElimina.Enabled = True
            buttonModifica.Enabled = True
        End If

        'Allineo la tabella
        GridViewResizer.Resize(Me.dgvSottoGruppi, Me.dgvSottoGruppiWidth)
    End Sub

    ''' <summary>Carica i dati nella pagina a partire dal codice inserito</summary>
    ''' <remarks></remarks>
    Private Sub loadSottoGruppo(ByVal codGru As String, ByVal codSottoGru As String)
        'Pulisco i campi prima di caricare i dati
        clearSottoGruppo()

        'Lettura dei dati del sottogruppo
        With SottoGruppoDocumenti.DettaglioSottoGruppo(codGru, codSottoGru, dbCon)
            txtCodice.Text = .Codice
            txtDescrizione.Text = .Descrizione
        End With
    End Sub

#End Region

#Region "UTILITY METHODS"
    ''' <summary>Cancella i campi dei dati</summary>
    ''' <remarks></remarks>
    Private Sub clearSottoGruppo()
        txtCodice.Text = ""
        txtDescrizione.Text = ""
    End Sub

    ''' <summary>Abilita e disabilita il pannello</summary>
    ''' <remarks></remarks>
    Private Sub enableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        'Parte inserimento
        If inserimento Then
            'Codice
            txtCodice.Enabled = enable
        End If

        'Descrizione
        txtDescrizione.Enabled = enable
    End Sub
#End Region

#Region "EVENT HANDLERS"

    ''' <summary>
    ''' Quando la finestra viene chiusa e' l'ultima visibile, indica al parent di smaximizzare la finestra
    ''' </summary>
    Private Sub SottoGruppiDocumentiForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' MdiChildren still holds the closing form, so TrueForAll is true when this is the last
        ' child; only then is MinimizeMenù(False) called on the parent.
        If (MdiParent IsNot Nothing AndAlso Array.TrueForAll(MdiParent.MdiChildren, Function(c) c Is Me)) Then
            DirectCast(MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub

    Private Sub cmbGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGruppo.SelectedIndexChanged
        clearSottoGruppo()
        ' The combo holds descriptions, so the key comes from the description-to-code map.
        codGru = Me.gruppiDescrCod(cmbGruppo.SelectedItem)
        Me.loadSottoGruppi(codGru)
    End Sub

    Private Sub dgvSottoGruppi_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSottoGruppi.CellMouseClick
        ' RowIndex -1 is the column header and is ignored. For example, clicking row 3 while
        ' alreadySelected is False stores that row's code and index 3, then shows its detail.
        If e.RowIndex >= 0 Then
            Dim codiceSottoGruppo As String = dgvSottoGruppi(0, e.RowIndex).Value
            If Not alreadySelected Then
                codSottoGru = codiceSottoGruppo
                selectedRow = e.RowIndex
            End If
            loadSottoGruppo(codGru, codSottoGru)
        End If
    End Sub

    Private Sub dgvSottoGruppi_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSottoGruppi.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            ' Enters edit mode exactly as the Modifica button would.
            Me.buttonModifica_Click(buttonModifica, New System.EventArgs)
        End If


    End Sub

    ''' <summary>
    ''' Sorting moves rows, so the current subgroup's row is found again by its code and selected.
    ''' The search expects codSottoGru to be present in the grid.
    ''' </summary>
    Private Sub dgvSottoGruppi_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSottoGruppi.Sorted
        If dgvSottoGruppi.RowCount > 0 Then
            Dim i As Integer
            Dim trovato As Boolean = False
            i = 0
            While Not trovato
                If dgvSottoGruppi.Rows(i).Cells(0).Value = codSottoGru Then
                    trovato = True
                Else
                    i = i + 1
                End If
            End While
            dgvSottoGruppi.Rows(i).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' The grid and the other actions are locked so the selection cannot change before Salva or
    ''' Annulla. The code box is enabled because a new key must be typed.
    ''' </summary>
    Private Sub buttonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonNuovo.Click
        'Grafica
        dgvSottoGruppi.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        buttonCerca.Enabled = False
        buttonElimina.Enabled = False

        'Abilita i campi dati
        enableControl(True, True)
        clearSottoGruppo()

        'Setto il focus sul codice
        txtCodice.Focus()
        isNew = True
    End Sub

    ''' <summary>
    ''' enableControl with inserimento False leaves txtCodice disabled, so only the description of
    ''' an existing key can change.
    ''' </summary>
    Private Sub buttonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonModifica.Click
        'Grafica
        dgvSottoGruppi.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        buttonCerca.Enabled = False

        'Abilita i campi dati
        enableControl(True, False)


        'Setto il focus sulla descrizione
        txtDescrizione.Focus()
        isNew = False
    End Sub

    Private Sub buttonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAnnulla.Click
        'Grafica
        dgvSottoGruppi.Enabled = True
        ' Reloading the stored subgroup discards the typed text; after a cancelled insert it
        ' restores the row that was current before Nuovo.
        Me.loadSottoGruppo(codGru, codSottoGru)
        buttonNuovo.Enabled = True
        If dgvSottoGruppi.RowCount > 0 Then
            buttonModifica.Enabled = True
            buttonElimina.Enabled = True
        End If
        buttonSalva.Enabled = False
        buttonAnnulla.Enabled = False
        buttonCerca.Enabled = True

        'Disabilita i campi dati
        enableControl(False, True)


    End Sub

    ''' <summary>
    ''' Nothing on screen changes when EliminaSottoGruppo returns False. On success the reload makes
    ''' the first remaining row current and sets Modifica and Elimina from the new row count.
    ''' </summary>
    Private Sub buttonElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonElimina.Click
        'Eliminazione controllata di un sottogruppo
        If (SottoGruppoDocumenti.EliminaSottoGruppo(codGru, codSottoGru, dbCon)) Then
            'Grafica
            dgvSottoGruppi.Enabled = True
            clearSottoGruppo()
            Me.loadSottoGruppi(codGru)
            buttonNuovo.Enabled = True
            buttonSalva.Enabled = False
            buttonAnnulla.Enabled = False
            buttonCerca.Enabled = True
            enableControl(False, True)
        End If
    End Sub

    Private Sub buttonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSalva.Click
        ' The group comes from codGru, not from a grid row, so the record joins the group chosen
        ' in the combo.
        Dim sg As New SottoGruppoDocumenti
        sg.CodiceGruppo = codGru
        sg.Codice = txtCodice.Text
        sg.Descrizione = txtDescrizione.Text
        If isNew Then
            'Creazione nuovo sottogruppo
            If SottoGruppoDocumenti.InserisciSottoGruppo(sg, dbCon) Then
                'Grafica
                dgvSottoGruppi.Enabled = True
                ' The reload makes row 0 current, so the inserted row is searched for, selected
                ' and then made current explicitly.
                Me.loadSottoGruppi(codGru)
                Dim trovato As Boolean = False
                Dim i As Integer = 0
                While Not trovato And i < dgvSottoGruppi.RowCount
                    ' Both the hidden SgruGruCod and SgruCod must match. Reading columns by name
                    ' keeps the check independent of their order.
                    If Not ((dgvSottoGruppi.Rows(i).Cells("SgruGruCod").Value = sg.CodiceGruppo) And (dgvSottoGruppi.Rows(i).Cells("SgruCod").Value = sg.Codice)) Then
                        i = i + 1
                    Else
                        trovato = True
                    End If
                End While
                dgvSottoGruppi.Rows(i).Cells("SgruDes").Selected = True
                codGru = sg.CodiceGruppo
                codSottoGru = sg.Codice
                Me.loadSottoGruppo(codGru, codSottoGru)
                buttonAnnulla.Enabled = False
                buttonSalva.Enabled = False
                buttonModifica.Enabled = True
                buttonNuovo.Enabled = True
                buttonCerca.Enabled = True
                buttonElimina.Enabled = True

                'disabilita i campi dati
                enableControl(False, True)
            End If
        Else
            ' Only updates ask for confirmation. Answering No leaves the form in edit mode with
            ' the typed values.
            Dim conferma As Integer = MsgBox("Salvare le modifiche apportate al SottoGruppo Documenti?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Richiesta Conferma")
            If conferma = MsgBoxResult.Yes Then
                If (SottoGruppoDocumenti.ModificaSottoGruppo(sg, dbCon)) Then
                    'Grafica
                    dgvSottoGruppi.Enabled = True
                    alreadySelected = True
                    Me.loadSottoGruppi(codGru)
                    ' The row is reselected by code, since row indices may have changed since it was stored.
                    For r As Integer = 0 To dgvSottoGruppi.RowCount - 1
                        ' For example, if the edited code now sits at row 4, selectedRow becomes
                        ' 4; with no match it keeps its earlier value.
                        If dgvSottoGruppi(0, r).Value = sg.Codice Then selectedRow = r
                    Next
                    dgvSottoGruppi(0, selectedRow).Selected = True
                    Dim codiceSottoGruppo As String = dgvSottoGruppi(0, selectedRow).Value
                    codSottoGru = codiceSottoGruppo
                    Me.loadSottoGruppo(codGru, codSottoGru)
                    alreadySelected = False
                    buttonAnnulla.Enabled = False
                    buttonSalva.Enabled = False
                    buttonModifica.Enabled = True
                    buttonNuovo.Enabled = True
                    buttonCerca.Enabled = True
                    buttonElimina.Enabled = True

                    'disabilita i campi dati
                    enableControl(False, False)
                End If
            End If
        End If

    End Sub
    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        ' The search form is modal, and its two results are read before Dispose. Only a non-empty
        ' subgroup code moves the form to the result.
        Dim frm As New SottoGruppiDocumentiRicercaForm(opz, dbCon)
        frm.Icon = Me.Icon
        frm.ShowDialog()
        Dim codSottoGruRic As String = frm.CodiceSottoGruppoSelezionato
        Dim codGruRic As String = frm.CodiceGruppoSelezionato
        frm.Dispose()
        If codSottoGruRic.Length > 0 Then
            codSottoGru = codSottoGruRic
            codGru = codGruRic
            'gestione della cmb
            cmbGruppo.SelectedItem = gruppiCodDescr(codGruRic)
            codSottoGru = codSottoGruRic

            Dim trovato As Boolean = False
            Dim i As Integer = 0
            ' The grid now holds the result's group, so the loop finds the result's code there,
            ' selects it and records its index.
            While Not trovato
                If dgvSottoGruppi.Rows(i).Cells(0).Value = codSottoGru Then
                    dgvSottoGruppi.Rows(i).Cells(0).Selected = True
                    selectedRow = i
                    trovato = True
                Else
                    i = i + 1
                End If
            End While
            loadSottoGruppo(codGru, codSottoGru)
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the reference width on every size change, as loadSottoGruppi does after each fill.
    ''' </summary>
    Private Sub dgvSottoGruppi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSottoGruppi.Resize
        'Allineo la tabella
        GridViewResizer.Resize(Me.dgvSottoGruppi, Me.dgvSottoGruppiWidth)
    End Sub

#End Region

End Class

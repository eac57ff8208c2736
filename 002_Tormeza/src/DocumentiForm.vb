' Manages the document catalogue: a grid lists each document with its group and subgroup
' descriptions, and a detail panel shows and edits the selected one. The group and subgroup combos
' show descriptions, and each level keeps two hashtables that map code to description and back, so
' loading turns stored codes into combo items and saving turns them back into codes. Choosing a
' group reloads its subgroups through the combo's SelectedIndexChanged handler. Nuovo and Modifica
' lock the grid and navigation buttons, and Salva or Annulla unlock them, with isNew deciding
' between insert and update. idDoc carries the current document id across reloads, sorting,
' searching and cancelling.
Imports System.Data.OleDb
Public Class DocumentiForm

#Region "Variabili"
    Dim dbCon As OleDbConnection
    Dim opz As Opzioni
    ''' <summary>
    ''' Holds a numeric document id in a String field; it is compared with grid cell values and
    ''' passed to methods taking Integer through Visual Basic's implicit conversions.
    ''' </summary>
    Dim idDoc As String
    ''' <summary>
    ''' While True, the cell click handler still loads the clicked document but stops overwriting
    ''' idDoc and selectedRow; only the update branch of the save sets it, around its grid reload.
    ''' </summary>
    Dim alreadySelected As Boolean
    Dim selectedRow As Integer
    ''' <summary>
    ''' Set by Nuovo (True) and Modifica (False) and read by buttonSalva_Click to choose between
    ''' InserisciDocumento and ModificaDocumento.
    ''' </summary>
    Dim isNew As Boolean

    'gruppi di documenti:
    Dim gruppiCodDescr As Hashtable
    ''' <summary>
    ''' Inverse of gruppiCodDescr; Hashtable.Add throws on a duplicate key, so loading requires both
    ''' codes and descriptions to be unique within the list.
    ''' </summary>
    Dim gruppiDescrCod As Hashtable

    'sottogruppi di documenti:
    Dim sottoGruppiCodDescr As Hashtable
    Dim sottoGruppiDescrCod As Hashtable

    Dim idSem As Integer
    ''' <summary>
    ''' Captured once after InitializeComponent from the designer size, then passed to
    ''' GridViewResizer on every reload and resize.
    ''' </summary>
    Dim dgvDocumentiWidth As Integer = 0
#End Region

    Public ReadOnly Property Panel() As System.Windows.Forms.Panel
        Get
            Return PanelloPrincipale
        End Get
    End Property

#Region "Sub"

    ''' <summary>
    ''' Order matters: the grid exists only after InitializeComponent, and groups load before
    ''' documents because loadDocumento looks up descriptions in gruppiCodDescr; selecting the first
    ''' group also fires the subgroup load, so sottoGruppiCodDescr exists by then.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection, ByRef father As MainForm)
        Me.opz = opz
        Me.dbCon = dbCon
        If Not father Is Nothing Then Me.MdiParent = father
        InitializeComponent()
        dgvDocumentiWidth = dgvDocumenti.Size.Width
        loadGruppi()
        loadDocumenti()
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 raises cmbGruppo_SelectedIndexChanged, which fills the subgroups
    ''' of the first group; with an empty list no group is selected.
    ''' </summary>
    Private Sub loadGruppi()
        gruppiCodDescr = New Hashtable
        gruppiDescrCod = New Hashtable
        cmbGruppo.Items.Clear()

        Dim grups As List(Of GruppoDocumenti)
        grups = GruppoDocumenti.ListaGruppi(dbCon)

        For Each grup As GruppoDocumenti In grups
            gruppiCodDescr.Add(grup.Codice, grup.Descrizione)
            gruppiDescrCod.Add(grup.Descrizione, grup.Codice)
            cmbGruppo.Items.Add(grup.Descrizione)
        Next

        If grups.Count > 0 Then cmbGruppo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Text is cleared as well as Items so a subgroup from the previous group does not stay shown
    ''' when the new group has none.
    ''' </summary>
    Private Sub loadSottoGruppi(ByVal codGruppo As String)
        sottoGruppiCodDescr = New Hashtable
        sottoGruppiDescrCod = New Hashtable
        cmbSottoGruppo.Items.Clear()
        cmbSottoGruppo.Text = ""

        Dim sottogrups As List(Of SottoGruppoDocumenti)
        sottogrups = SottoGruppoDocumenti.ListaSottoGruppi(codGruppo, dbCon)

        For Each sottogrup As SottoGruppoDocumenti In sottogrups
            sottoGruppiCodDescr.Add(sottogrup.Codice, sottogrup.Descrizione)
            sottoGruppiDescrCod.Add(sottogrup.Descrizione, sottogrup.Codice)
            cmbSottoGruppo.Items.Add(sottogrup.Descrizione)
        Next

        If cmbSottoGruppo.Items.Count > 0 Then cmbSottoGruppo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The WHERE clause acts as an inner join, so a document without a matching group and subgroup
    ''' is not listed; the subgroup is matched on both group code and subgroup code, so the same
    ''' subgroup code can occur under different groups.
    ''' </summary>
    Private Sub loadDocumenti()
        Dim ds As New DataSet
        Dim oleDad As New OleDbDataAdapter("SELECT DocuId, DocuCod, DocuDes, GruDes, SgruDes FROM Documenti, Documenti_Gruppi, Documenti_Sottogruppi WHERE DocuGruCod = GruCod AND DocuGruCod = SgruGruCod AND DocuSGruCod = SgruCod", dbCon)
        oleDad.Fill(ds)

        Me.dgvDocumenti.DataSource = ds.Tables(0)
        ds.Dispose()
        oleDad.Dispose()

        ' Column indexes follow the SELECT order; column 0 (DocuId) is hidden but every handler
        ' reads it as the row key.
        dgvDocumenti.Columns(0).Visible = False
        dgvDocumenti.Columns(1).Width = 100
        dgvDocumenti.Columns(1).HeaderText = "Codice"
        dgvDocumenti.Columns(2).Width = 289
        dgvDocumenti.Columns(2).HeaderText = "Descrizione"
        dgvDocumenti.Columns(3).Width = 160
        dgvDocumenti.Columns(3).HeaderText = "Gruppo"
        dgvDocumenti.Columns(4).Width = 160
        dgvDocumenti.Columns(4).HeaderText = "SottoGruppo"

        ' After any reload the first row becomes the current document; the save paths reselect
        ' their own row afterwards.
        If dgvDocumenti.RowCount > 0 Then
            idDoc = dgvDocumenti.Rows(0).Cells(0).Value
            loadDocumento(idDoc)
        End If

        If dgvDocumenti.RowCount = 0 Then
            buttonElimina.Enabled = False
            buttonModifica.Enabled = False
        Else
            buttonElimina.Enabled = True
            buttonModifica.Enabled = True
        End If

        GridViewResizer.Resize(Me.dgvDocumenti, dgvDocumentiWidth)
    End Sub


    ''' <summary>
    ''' The group is set before the subgroup because assigning cmbGruppo.SelectedItem fires the
    ''' subgroup reload for that group, and only then can the subgroup description be found; a code
    ''' missing from a table yields Nothing.
    ''' </summary>
    Private Sub loadDocumento(ByVal idDoc As Integer)
        clearDocumento()
        Dim doc As Documento = Documento.DettaglioDocumento(idDoc, dbCon)
        With doc
            Me.txtCodice.Text = .Codice
            Me.txtDescrizione.Text = .Descrizione
            If Not .CodiceGruppo Is Nothing Then
                Me.cmbGruppo.SelectedItem = gruppiCodDescr(.CodiceGruppo)
            End If
            If Not .CodiceSottoGruppo Is Nothing Then
                Me.cmbSottoGruppo.SelectedItem = sottoGruppiCodDescr(.CodiceSottoGruppo)
            End If
            Me.chkDuplicati.Checked = .ConsentiVersioniMultiple
            Me.chkScadenza.Checked = .Scadenza
            Me.chkNote.Checked = .RichiediNote
            Me.chkUbicaz.Checked = .RichiediUbicazione
            Me.txtNote.Text = .Note
        End With
    End Sub

    Private Sub clearDocumento()
        Me.txtCodice.Text = ""
        Me.txtDescrizione.Text = ""
        Me.txtNote.Text = ""
        Me.chkUbicaz.Checked = False
        Me.chkScadenza.Checked = False
        Me.chkDuplicati.Checked = False
        Me.chkNote.Checked = False
    End Sub

    ''' <summary>
    ''' The code box changes only when inserimento is True, so an edit keeps the code locked, and
    ''' callers pass True when leaving edit mode so it is disabled again.
    ''' </summary>
    Private Sub enableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        If inserimento Then Me.txtCodice.Enabled = enable
        Me.txtDescrizione.Enabled = enable
        Me.cmbGruppo.Enabled = enable
        Me.cmbSottoGruppo.Enabled = enable
        Me.chkDuplicati.Enabled = enable
        Me.chkNote.Enabled = enable
        Me.chkUbicaz.Enabled = enable
        Me.chkScadenza.Enabled = enable
        Me.txtNote.Enabled = enable
    End Sub

    Private Sub DocumentiForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.MdiParent Is Nothing Then
            ' No other child listed means this is the last child window open.
            If Array.TrueForAll(Me.MdiParent.MdiChildren, Function(c) c Is Me) Then
                CType(Me.MdiParent, MainForm).MinimizeMenù(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The row's id comes from hidden column 0; with alreadySelected set, the form shows the
    ''' clicked document but keeps idDoc and selectedRow.
    ''' </summary>
    Private Sub dgvDocumenti_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDocumenti.CellMouseClick
        If e.RowIndex >= 0 Then
            Dim idDoc As Integer = Me.dgvDocumenti.Item(0, e.RowIndex).Value
            If Not alreadySelected Then
                Me.idDoc = idDoc
                selectedRow = e.RowIndex
            End If
            loadDocumento(idDoc)
        End If
    End Sub

    ''' <summary>
    ''' The preceding single click has already loaded this row, so the double click just enters edit
    ''' mode on it.
    ''' </summary>
    Private Sub dgvDocumenti_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDocumenti.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            buttonModifica_Click(buttonModifica, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Finds the row whose hidden id equals idDoc and selects its first visible cell; the loop has
    ''' no upper bound, so idDoc must be present in the grid.
    ''' </summary>
    Private Sub dgvDocumenti_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumenti.Sorted
        Dim index As Integer
        If dgvDocumenti.RowCount > 0 Then
            Dim found As Boolean = False
            index = 0
            While Not found
                If dgvDocumenti.Rows(index).Cells(0).Value = idDoc Then
                    found = True
                Else
                    index += 1
                End If
            End While
            dgvDocumenti.Rows(index).Cells(1).Selected = True
        End If
    End Sub
#End Region
#Region "Eventi"

    ''' <summary>
    ''' The grid is disabled so no click can change idDoc while the new record is typed; Annulla
    ''' later restores the previous document from idDoc.
    ''' </summary>
    Private Sub buttonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonNuovo.Click
        Me.dgvDocumenti.Enabled = False
        Me.buttonNuovo.Enabled = False
        Me.buttonModifica.Enabled = False
        Me.buttonSalva.Enabled = True
        Me.buttonAnnulla.Enabled = True
        Me.buttonCerca.Enabled = False
        Me.buttonElimina.Enabled = False

        enableControl(True, True)
        clearDocumento()
        Me.txtCodice.Focus()

        Me.isNew = True
    End Sub

    Private Sub buttonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonModifica.Click
        Me.dgvDocumenti.Enabled = False
        Me.buttonNuovo.Enabled = False
        Me.buttonModifica.Enabled = False
        Me.buttonSalva.Enabled = True
        Me.buttonAnnulla.Enabled = True
        Me.buttonCerca.Enabled = False

        enableControl(True, False)
        Me.txtDescrizione.Focus()

        Me.isNew = False
    End Sub

    ''' <summary>
    ''' Reloads idDoc from the database, discarding unsaved input for both a cancelled edit and a
    ''' cancelled insert.
    ''' </summary>
    Private Sub buttonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAnnulla.Click
        dgvDocumenti.Enabled = True
        loadDocumento(idDoc)
        buttonNuovo.Enabled = True
        If dgvDocumenti.RowCount > 0 Then
            buttonModifica.Enabled = True
            buttonElimina.Enabled = True
        End If
        buttonSalva.Enabled = False
        buttonAnnulla.Enabled = False
        buttonCerca.Enabled = True

        enableControl(False, True)
    End Sub

    ''' <summary>
    ''' On success the reload makes the first row current and resets idDoc; on failure the form is
    ''' left unchanged.
    ''' </summary>
    Private Sub buttonElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonElimina.Click
        If Documento.EliminaDocumento(idDoc, dbCon) Then
            dgvDocumenti.Enabled = True
            clearDocumento()
            loadDocumenti()
            buttonNuovo.Enabled = True
            buttonSalva.Enabled = False
            buttonAnnulla.Enabled = False
            buttonCerca.Enabled = True

            enableControl(False, True)
        End If
    End Sub

    Private Sub buttonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSalva.Click
        ' In Visual Basic an unset SelectedItem (Nothing) compares equal to "", so this also
        ' catches no selection.
        If cmbGruppo.SelectedItem = "" Then
            MsgBox("Seleziona un gruppo di appartenenza per il Documento!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If cmbSottoGruppo.SelectedItem = "" Then
            MsgBox("Seleziona un sottogruppo di appartenenza per il Documento!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim doc As New Documento
        With doc
            .Codice = txtCodice.Text
            .Descrizione = txtDescrizione.Text
            ' Descriptions shown in the combos are turned back into codes through the reverse
            ' hashtables.
            .CodiceGruppo = gruppiDescrCod(cmbGruppo.SelectedItem)
            .CodiceSottoGruppo = sottoGruppiDescrCod(cmbSottoGruppo.SelectedItem)
            .ConsentiVersioniMultiple = chkDuplicati.Checked
            .RichiediNote = chkNote.Checked
            .RichiediUbicazione = chkUbicaz.Checked
            .Scadenza = chkScadenza.Checked
            .Note = txtNote.Text
        End With

        If isNew Then
            ' InserisciDocumento returns the new id, and a value above 0 counts as success;
            ' because loadDocumenti selects the first row, the new record is searched for by
            ' DocuId.
            Dim codice As Integer = Documento.InserisciDocumento(doc, dbCon)
            If codice > 0 Then
                dgvDocumenti.Enabled = True
                loadDocumenti()
                Dim trovata As Boolean = False, idx As Integer = 0
                While Not trovata And idx < dgvDocumenti.RowCount
                    If Not dgvDocumenti.Rows(idx).Cells("DocuId").Value = codice Then
                        idx += 1
                    Else
                        trovata = True
                    End If
                End While
                dgvDocumenti.Rows(idx).Cells("DocuDes").Selected = True
                idDoc = codice
                loadDocumento(codice)
                buttonAnnulla.Enabled = False
                buttonSalva.Enabled = False
                buttonModifica.Enabled = True
                buttonNuovo.Enabled = True
                buttonCerca.Enabled = True
                buttonElimina.Enabled = True

                enableControl(False, True)
            End If
        Else
            Dim risp As Integer
            ' Only updates ask for confirmation; answering No leaves the form in edit mode.
            risp = MsgBox("Salvare le modifiche apportate al documento?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Richiesta Conferma")
            If risp = MsgBoxResult.Yes Then
                doc.Identificativo = idDoc
                If Documento.ModificaDocumento(doc, dbCon) Then
                    dgvDocumenti.Enabled = True
                    ' Kept True across the reload so selectedRow and idDoc are set only by the
                    ' search below.
                    alreadySelected = True
                    loadDocumenti()
                    ' Reselects the edited document by matching its id in the hidden column 0,
                    ' because the reloaded grid may not keep the same row order.
                    For i As Integer = 0 To dgvDocumenti.RowCount - 1
                        If dgvDocumenti.Item(0, i).Value = doc.Identificativo Then selectedRow = i
                    Next
                    ' If the id is not found, selectedRow keeps its earlier value.
                    Me.dgvDocumenti.Item(1, selectedRow).Selected = True
                    Dim code As Integer = Me.dgvDocumenti.Item(0, selectedRow).Value
                    idDoc = code
                    loadDocumento(idDoc)
                    alreadySelected = False
                    buttonAnnulla.Enabled = False
                    buttonSalva.Enabled = False
                    buttonModifica.Enabled = True
                    buttonNuovo.Enabled = True
                    buttonCerca.Enabled = True
                    buttonElimina.Enabled = True

                    enableControl(False, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also fired by code from loadGruppi and loadDocumento, not only by the user.
    ''' </summary>
    Private Sub cmbGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGruppo.SelectedIndexChanged
        Dim codGruppo As String = gruppiDescrCod(cmbGruppo.SelectedItem)
        loadSottoGruppi(codGruppo)
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Dim result As Integer
        Dim docRic As New DocumentiRicercaForm(opz, dbCon)
        docRic.Icon = Me.Icon
        docRic.ShowDialog()

        result = docRic.IdentificativoDocumentoSelezionato
        docRic.Dispose()
        ' The search form returns -1 when nothing was chosen; otherwise its row is sought with no
        ' upper bound, so the id must be in the grid.
        If result <> -1 Then
            idDoc = result
            Dim index As Integer
            Dim found As Boolean = False
            index = 0
            While Not found
                If dgvDocumenti.Rows(index).Cells(0).Value = idDoc Then
                    dgvDocumenti.Rows(index).Cells(1).Selected = True
                    selectedRow = index
                    found = True
                Else
                    index += 1
                End If
            End While
            loadDocumento(idDoc)
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the sizing against the design width each time the grid changes size.
    ''' </summary>
    Private Sub dgvDocumenti_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumenti.Resize
        GridViewResizer.Resize(Me.dgvDocumenti, dgvDocumentiWidth)
    End Sub
#End Region

End Class

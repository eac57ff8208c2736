' Lists the rows of the OleDb Comuni table in a grid and shows the current row in text boxes plus
' a region combo, where records can be created, edited, deleted or found through a search dialog.
' codComune holds the code of the current record, and most handlers read or reset it: the grid,
' Annulla, Elimina, Salva and Cerca. Two hashtables translate region codes to descriptions for
' display and descriptions back to codes for saving. Nuovo and Modifica lock the grid and unlock
' the fields. Salva or Annulla then unlock the grid, reload it and reselect a record by its code.
Imports System.Data.OleDb

Public Class ComuniForm

	Private dbCon As OleDbConnection
    Private opz As Opzioni
	''' <summary>
	''' Code of the record treated as current; cancel, delete and re-sorting all go back to it.
	''' </summary>
	Private codComune As String
	''' <summary>
	''' While True, grid clicks still show a record's fields but leave codComune and selectedRow
	''' unchanged; only the edit branch of Salva sets it.
	''' </summary>
	Private alreadySelected As Boolean
	Private selectedRow As Integer
	''' <summary>
	''' Set by Nuovo (True) and Modifica (False); Salva reads it to choose between insert and
	''' update.
	''' </summary>
	Private isNew As Boolean
    ''' <summary>
    ''' Region code to description, used to pick the combo item for a loaded record. Hashtable.Add
    ''' throws on a duplicate key, so repeated region codes or descriptions stop loadRegioni.
    ''' </summary>
    Private regioneCodDescr As Hashtable
    ''' <summary>
    ''' Reverse map, description to code, used when saving the combo's selected text.
    ''' </summary>
    Private regioneDescrCod As Hashtable

    Public ReadOnly Property getPanel() As Windows.Forms.Panel
        Get
            Return PanelloPrincipale
        End Get
    End Property

    ''' <summary>
    ''' Controls exist only after InitializeComponent, so the grid width is read after it. Regions
    ''' load before records because loadComune needs the region map.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection, ByRef father As Form)
        MdiParent = father
        Me.dbCon = dbCon
        Me.opz = opz
        InitializeComponent()
        ' Base width for GridViewResizer: the designer width of the grid plus 4.
        dgvComuniWidth = dgvComuni.Size.Width + 4
        loadRegioni()
        loadComuni()
    End Sub

    Private Sub loadRegioni()
        cmbRegioni.Items.Clear()
        regioneCodDescr = New Hashtable
        regioneDescrCod = New Hashtable
        For Each reg As Regione In Regione.ListaRegioni(dbCon)
            regioneCodDescr.Add(reg.Codice, reg.Descrizione)
            regioneDescrCod.Add(reg.Descrizione, reg.Codice)
            cmbRegioni.Items.Add(reg.Descrizione)
        Next
        If cmbRegioni.Items.Count > 0 Then cmbRegioni.SelectedIndex = 0
    End Sub

    Private Sub loadComuni()

        Dim ds As New DataSet
        ' SELECT * means the column indexes below follow the table's column order. Column 0 must
        ' hold the code, and the sixth column is hidden.
        Dim da As New OleDbDataAdapter("SELECT * FROM Comuni ORDER BY ComuCod", dbCon)
        da.Fill(ds)
        dgvComuni.DataSource = ds.Tables(0)
        ds.Dispose()
        da.Dispose()
        dgvComuni.Columns(0).Width = 80
        dgvComuni.Columns(0).HeaderText = "Codice"
        dgvComuni.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(1).Width = 604
        dgvComuni.Columns(1).HeaderText = "Descrizione"
        dgvComuni.Columns(2).Width = 80
        dgvComuni.Columns(2).HeaderText = "Provincia"
        dgvComuni.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(3).Width = 80
        dgvComuni.Columns(3).HeaderText = "Prefisso"
        dgvComuni.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(4).Width = 80
        dgvComuni.Columns(4).HeaderText = "CAP"
        dgvComuni.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComuni.Columns(5).Visible = False

        ' After every reload the first row becomes the current record, overwriting codComune.
        ' Callers that need another row reselect it afterwards.
        If dgvComuni.RowCount > 0 Then
            codComune = dgvComuni.Rows(0).Cells(0).Value
            loadComune(codComune)
        End If

        If dgvComuni.RowCount = 0 Then
            buttonElimina.Enabled = False
            buttonModifica.Enabled = False
        Else
            buttonElimina.Enabled = True
            buttonModifica.Enabled = True
        End If
        ' Calls the resize handler directly so the width rule is applied again after the columns
        ' are rebuilt.
        dgvComuni_Resize(dgvComuni, New EventArgs)
    End Sub

    Private Sub loadComune(ByVal codComune As String)
        clearComune()
        Dim c As Comune = Comune.DettaglioComune(codComune, dbCon)
        With c
            txtCodice.Text = .Codice
            txtDescrizione.Text = .Descrizione
            txtProvincia.Text = .Provincia
            txtPrefisso.Text = .Prefisso
            txtCAP.Text = .Cap
            ' In VB a String compared with Nothing also equals "", so an empty or missing region
            ' keeps the first region that clearComune selected.
            If .Regione <> Nothing Then
                cmbRegioni.SelectedItem = regioneCodDescr.Item(.Regione)
            End If
        End With
    End Sub

    Private Sub clearComune()
        txtCodice.Text = ""
        txtDescrizione.Text = ""
        txtProvincia.Text = ""
        txtPrefisso.Text = ""
        txtCAP.Text = ""
        If cmbRegioni.Items.Count > 0 Then cmbRegioni.SelectedIndex = 0
    End Sub

    Private Sub enableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        ' The code box is unlocked only when inserting, so an edit can never change the key that
        ' records are found by.
        If inserimento Then txtCodice.Enabled = enable
        txtDescrizione.Enabled = enable
        txtProvincia.Enabled = enable
        txtPrefisso.Enabled = enable
        txtCAP.Enabled = enable
        cmbRegioni.Enabled = enable
    End Sub


    Private Sub ComuniForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' This form may still count among the children here (not under Mono): the menu comes back
        ' when no other child remains open.
        If Array.TrueForAll(Me.MdiParent.MdiChildren, Function(c) c Is Me) Then
            CType(Me.MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub

    Private Sub ComuniForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelloPrincipale.Refresh()
    End Sub

    ''' <summary>
    ''' A single click always shows the clicked row's fields. The row becomes current only when
    ''' alreadySelected is False.
    ''' </summary>
    Private Sub dgvComuni_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvComuni.CellMouseClick

        If e.RowIndex >= 0 Then
            Dim c As String = dgvComuni.Item(0, e.RowIndex).Value
            If alreadySelected = False Then
                codComune = c
                selectedRow = e.RowIndex
            End If
            loadComune(c)
        End If
    End Sub

    ''' <summary>
    ''' CellMouseClick fires first and makes the row current, so the double-click opens the edit
    ''' mode on that row.
    ''' </summary>
    Private Sub dgvComuni_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvComuni.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            buttonModifica_Click(buttonModifica, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Sorting moves rows, so the current code is searched from the top and its first cell is
    ''' selected again. If no row matches, the grid keeps its own selection.
    ''' </summary>
    Private Sub dgvComuni_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvComuni.Sorted
        Dim finito As Boolean = False
        Dim i As Integer = 0
        While Not finito And i < dgvComuni.RowCount
            If dgvComuni.Rows(i).Cells(0).Value = codComune Then
                dgvComuni.Rows(i).Cells(0).Selected = True
                finito = True
            Else
                i += 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' clearComune empties the fields but leaves codComune alone, so Annulla can bring back the
    ''' record shown before.
    ''' </summary>
    Private Sub buttonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonNuovo.Click
        dgvComuni.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        buttonCerca.Enabled = False
        buttonElimina.Enabled = False
        enableControl(True, True)
        clearComune()
        txtCodice.Focus()
        isNew = True
    End Sub
    
    Private Sub buttonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonModifica.Click
        dgvComuni.Enabled = False
        buttonNuovo.Enabled = False
        buttonModifica.Enabled = False
        buttonSalva.Enabled = True
        buttonAnnulla.Enabled = True
        buttonCerca.Enabled = False
        enableControl(True, False)
        txtDescrizione.Focus()
        isNew = False
    End Sub

    ''' <summary>
    ''' Restores the stored record over any unsaved edits. Modifica and Elimina come back only if
    ''' the grid has rows.
    ''' </summary>
    Private Sub buttonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAnnulla.Click
        dgvComuni.Enabled = True
        loadComune(codComune)
        buttonNuovo.Enabled = True
        If dgvComuni.RowCount > 0 Then
            buttonModifica.Enabled = True
            buttonElimina.Enabled = True
        End If
        buttonSalva.Enabled = False
        buttonAnnulla.Enabled = False
        buttonCerca.Enabled = True
        ' Passing True for inserimento also locks the code box, which may have been unlocked by
        ' Nuovo.
        enableControl(False, True)
    End Sub
    
    ''' <summary>
    ''' Deletes the current code. Only on success does the reload make the first row current and set
    ''' Modifica and Elimina from the row count.
    ''' </summary>
    Private Sub buttonElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonElimina.Click
        If Comune.EliminaComune(codComune, dbCon) Then
            dgvComuni.Enabled = True
            clearComune()
            loadComuni()
            buttonNuovo.Enabled = True
            buttonSalva.Enabled = False
            buttonAnnulla.Enabled = False
            buttonCerca.Enabled = True
            enableControl(False, True)
        End If
    End Sub

    Private Sub buttonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSalva.Click
        Dim c As New Comune
        With c
            .Codice = txtCodice.Text
            .Descrizione = txtDescrizione.Text
            .Provincia = txtProvincia.Text
            .Prefisso = txtPrefisso.Text
            .Cap = txtCAP.Text
            ' The combo shows descriptions, so the reverse map turns the selected text back into
            ' the stored region code.
            .Regione = regioneDescrCod.Item(cmbRegioni.SelectedItem)
        End With
        If isNew Then
            If Comune.InserisciComune(c, dbCon) Then
                dgvComuni.Enabled = True
                loadComuni()
                Dim finito As Boolean = False
                Dim i As Integer = 0
                While Not finito And i < dgvComuni.RowCount
                    ' Searches by the column name ComuCod, the same column the load query sorts
                    ' on.
                    If Not dgvComuni.Rows(i).Cells("ComuCod").Value = c.Codice Then
                        i += 1
                    Else
                        finito = True
                    End If
                End While
                Dim codice As String = ""
                ' The new row becomes current when it is found. Otherwise the first row is used.
                If finito Then
                    dgvComuni.Item(0, i).Selected = True
                    codice = dgvComuni.Item(0, i).Value
                Else
                    codice = dgvComuni.Item(0, 0).Value
                End If
                codComune = codice
                loadComune(codice)
                buttonAnnulla.Enabled = False
                buttonSalva.Enabled = False
                buttonModifica.Enabled = True
                buttonNuovo.Enabled = True
                buttonCerca.Enabled = True
                buttonElimina.Enabled = True
                enableControl(False, True)
            End If
        Else
            ' DefaultButton2 makes No the default answer. Answering No leaves the form in edit
            ' mode with the fields still unlocked.
            Dim ris As Integer = MsgBox("Salvare le modifiche apportate al Comune?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "Richiesta Conferma")
            If ris = MsgBoxResult.Yes Then
                If Comune.ModificaComune(c, dbCon) Then
                    dgvComuni.Enabled = True
                    ' Codice cannot change in edit mode, so the edited entry is found again by its
                    ' code after the reload, with the flag keeping codComune and selectedRow fixed
                    ' meanwhile.
                    alreadySelected = True
                    loadComuni()
                    Dim r As Integer = 0
                    ' The scan stops at the last row, so r always stays a valid index. For
                    ' example, with 3 rows and no match, r stops at 2 and that row is selected.
                    While r < dgvComuni.RowCount - 1 AndAlso Not dgvComuni.Item(0, r).Value = c.Codice
                        r += 1
                    End While
                    selectedRow = r
                    dgvComuni.Item(0, selectedRow).Selected = True
                    Dim codice As String = dgvComuni.Item(0, selectedRow).Value
                    codComune = codice
                    loadComune(codComune)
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
    ''' The dialog returns the chosen code, and an empty string leaves the current record unchanged.
    ''' </summary>
    Private Sub buttonCerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Dim form As New ComuniRicercaForm(opz, dbCon)
        form.Icon = Me.Icon
        form.ShowDialog()
        Dim cod As String = form.CodiceComuneSelezionato
        form.Dispose()
        If cod.Length > 0 Then
            codComune = cod
            Dim ok As Boolean = False
            Dim i As Integer = 0
            ' The loop has no row limit and ends only when a row with the returned code is
            ' reached. That row becomes the current one.
            While Not ok
                If dgvComuni.Rows(i).Cells(0).Value = codComune Then
                    dgvComuni.Rows(i).Cells(0).Selected = True
                    selectedRow = i
                    ok = True
                Else
                    i += 1
                End If
            End While
            loadComune(codComune)
        End If
    End Sub

    ''' <summary>
    ''' Passes the stored base width to GridViewResizer every time the grid's size changes.
    ''' </summary>
    Private Sub dgvComuni_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles dgvComuni.Resize
        GridViewResizer.Resize(dgvComuni, dgvComuniWidth)
    End Sub

    ''' <summary>
    ''' Field initializers run before the constructor body, so the constructor's assignment replaces
    ''' this 0.
    ''' </summary>
    Private dgvComuniWidth As Integer = 0
End Class

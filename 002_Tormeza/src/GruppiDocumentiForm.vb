' Manages the document groups stored in the Documenti_Gruppi table. It loads every row into the
' grid, shows the chosen group's code and description in the text boxes, and lets the user add,
' edit, delete and search groups through the GruppoDocumenti shared methods on the given
' connection. codGru holds the current group's code and is shared by the click, cancel, delete,
' sort and search handlers. isNew is set by Nuovo or Modifica and tells Salva whether to insert or
' update. While editing, the grid and the other actions stay disabled until Salva succeeds or
' Annulla is pressed.
Imports System.Data.OleDb

Public Class GruppiDocumentiForm


    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Code of the group currently shown. It is set by row clicks, search and save, and Annulla and
    ''' the sort handler read it.
    ''' </summary>
    Private codGru As String
    ''' <summary>
    ''' While True, a cell click still shows the clicked group but leaves codGru and selectedRow
    ''' unchanged. It is True only around the reload in the edit branch of Salva.
    ''' </summary>
    Private alreadySelected As Boolean
    Private selectedRow As Integer
    Private isNew As Boolean
    Private idSem As Integer
    ''' <summary>
    ''' Grid width captured right after InitializeComponent and passed to GridViewResizer on every
    ''' load and resize.
    ''' </summary>
    Private dgvGruppiWidth As Integer = 0

    Public ReadOnly Property Panel() As System.Windows.Forms.Panel
        Get
            Return Me.PanelloPrincipale
        End Get
    End Property

    ''' <summary>
    ''' MdiParent is set only when a parent is given. The grid width must be read after
    ''' InitializeComponent creates the grid and before loadGruppi first calls the resizer.
    ''' </summary>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection, ByRef father As MainForm)

        MyBase.New()
        Me.opz = opz
        Me.dbCon = dbCon
        If father IsNot Nothing Then Me.MdiParent = father

        Me.InitializeComponent()
        Me.dgvGruppiWidth = Me.dgvGruppi.Size.Width()
        Me.loadGruppi()
    End Sub

    Private Sub loadGruppi()
        Dim dsGruppi As New DataSet
        ' The lookups and header texts below treat column 0 as the group code and column 1 as the
        ' description.
        Dim da As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM Documenti_Gruppi", Me.dbCon)
        da.Fill(dsGruppi)
        Me.dgvGruppi.DataSource = dsGruppi.Tables(0)
        dsGruppi.Dispose()
        da.Dispose()
        Me.dgvGruppi.Columns(0).Width = 100
        Me.dgvGruppi.Columns(0).HeaderText = "Codice"
        Me.dgvGruppi.Columns(1).Width = 609
        Me.dgvGruppi.Columns(1).HeaderText = "Descrizione"

        ' After every reload the first row's group is shown, so callers that want another row
        ' select it and call loadGruppo again.
        If Me.dgvGruppi.RowCount > 0 Then
            Me.codGru = Me.dgvGruppi(0, 0).Value
            Call loadGruppo(codGru)
        End If

        ' With an empty table there is nothing to edit or delete, so those two buttons are
        ' disabled.
        If Me.dgvGruppi.RowCount = 0 Then
            Me.buttonElimina.Enabled = False
            Me.buttonModifica.Enabled = False
        Else
            Me.buttonElimina.Enabled = True
            Me.buttonModifica.Enabled = True
        End If

        GridViewResizer.Resize(Me.dgvGruppi, Me.dgvGruppiWidth)
    End Sub

    Private Sub loadGruppo(ByVal codGruppo As String)

        clearGruppo()
        With GruppoDocumenti.DettaglioGruppo(codGruppo, Me.dbCon)
            Me.txtCodice.Text = .Codice
            Me.txtDescrizione.Text = .Descrizione
        End With
    End Sub

    Private Sub clearGruppo()
        Me.txtCodice.Text = ""
        Me.txtDescrizione.Text = ""
    End Sub

    ''' <summary>
    ''' The code box is touched only when inserimento is True, so in edit mode (148) only the
    ''' description becomes editable and a group's code is never changed.
    ''' </summary>
    Private Sub enableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        If inserimento Then
            Me.txtCodice.Enabled = enable
        End If
        Me.txtDescrizione.Enabled = enable
    End Sub

    Private Sub GruppiDocumentiForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.MdiParent IsNot Nothing Then
            ' When every remaining MDI child is this form, including the case of none, the
            ' parent's menu is restored with MinimizeMenù(False).
            If Array.TrueForAll(Me.MdiParent.MdiChildren, Function(c) c Is Me) Then
                CType(Me.MdiParent, Tormeza.MainForm).MinimizeMenù(False)
            End If
        End If
    End Sub

    Private Sub dgvGruppi_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvGruppi.CellMouseClick
        If e.RowIndex >= 0 Then
            Dim codiceR As String = Me.dgvGruppi.Item(0, e.RowIndex).Value
            If alreadySelected = False Then
                Me.codGru = codiceR
                Me.selectedRow = e.RowIndex
            End If
            Call Me.loadGruppo(codiceR)
        End If
    End Sub

    Private Sub dgvGruppi_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvGruppi.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            ' Double-clicking a data row starts editing, just like the Modifica button. Header
            ' double-clicks (row index -1) are ignored.
            Call Me.buttonModifica_Click(Me.buttonModifica, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Sorting reorders the rows, so the grid is scanned for codGru to reselect the current group's
    ''' cell.
    ''' </summary>
    Private Sub dgvGruppi_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGruppi.Sorted
        Dim i As Integer = 0
        Dim trovato As Boolean = False

        If Me.dgvGruppi.RowCount > 0 Then
            While trovato = False
                If Me.dgvGruppi.Rows(i).Cells(0).Value = codGru Then
                    trovato = True
                Else
                    i += 1
                End If
            End While
            Me.dgvGruppi.Rows(i).Cells(0).Selected = True
        End If
    End Sub

    Private Sub buttonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonNuovo.Click
        ' Insert mode locks the grid and every other action so the selection cannot change until
        ' Salva or Annulla.
        Me.dgvGruppi.Enabled = False
        Me.buttonNuovo.Enabled = False
        Me.buttonModifica.Enabled = False
        Me.buttonSalva.Enabled = True
        Me.buttonAnnulla.Enabled = True
        Me.buttonCerca.Enabled = False
        Me.buttonElimina.Enabled = False

        Call enableControl(True, True)
        Call clearGruppo()

        Me.txtCodice.Focus()
        ' isNew makes buttonSalva_Click take the insert branch instead of the update branch.
        Me.isNew = True
    End Sub

    Private Sub buttonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonModifica.Click
        Me.dgvGruppi.Enabled = False
        Me.buttonNuovo.Enabled = False
        Me.buttonModifica.Enabled = False
        Me.buttonSalva.Enabled = True
        Me.buttonAnnulla.Enabled = True
        Me.buttonCerca.Enabled = False

        Call enableControl(True, False)


        Me.txtDescrizione.Focus()
        Me.isNew = False
    End Sub

    Private Sub buttonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAnnulla.Click
        Me.dgvGruppi.Enabled = True
        ' Reloads codGru from the database, discarding typed text. After Nuovo, this returns to
        ' the group that was selected before.
        Call loadGruppo(Me.codGru)
        Me.buttonNuovo.Enabled = True
        If Me.dgvGruppi.RowCount > 0 Then
            Me.buttonModifica.Enabled = True
            Me.buttonElimina.Enabled = True
        End If
        Me.buttonSalva.Enabled = False
        Me.buttonAnnulla.Enabled = False
        Me.buttonCerca.Enabled = True

        ' Passing True for inserimento disables both text boxes, whatever mode was active.
        Call enableControl(False, True)
    End Sub

    Private Sub buttonElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonElimina.Click
        ' The list is reloaded only on a successful delete. loadGruppi then shows the first
        ' remaining group, or disables Modifica and Elimina if none is left.
        If GruppoDocumenti.EliminaGruppo(codGru, Me.dbCon) Then
            Me.dgvGruppi.Enabled = True
            Call clearGruppo()
            Call loadGruppi()

            Me.buttonNuovo.Enabled = True
            Me.buttonSalva.Enabled = False
            Me.buttonAnnulla.Enabled = False
            Me.buttonCerca.Enabled = True

            Call enableControl(False, True)
        End If
    End Sub

    Private Sub buttonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSalva.Click
        Dim i As Integer
        Dim trovato As Boolean
        Dim gruppo As New GruppoDocumenti()

        gruppo.Codice = Me.txtCodice.Text
        gruppo.Descrizione = Me.txtDescrizione.Text

        'Inserimento
        If Me.isNew Then
            ' If the insert fails nothing changes, so the form stays in insert mode and the user
            ' can correct the data and retry.
            If GruppoDocumenti.InserisciGruppo(gruppo, dbCon) Then
                Me.dgvGruppi.Enabled = True
                Call loadGruppi()

                trovato = False
                i = 0
                ' The reload shows the first row, so the new code is looked up to select its row.
                ' For example, with codes A, B and C after inserting B, the loop stops at i = 1.
                Do While trovato = False And i < Me.dgvGruppi.RowCount
                    If Not Me.dgvGruppi.Rows(i).Cells("GruCod").Value = gruppo.Codice Then
                        i = i + 1
                    Else
                        trovato = True
                    End If
                Loop
                Me.dgvGruppi.Rows(i).Cells("GruCod").Selected = True
                Me.codGru = gruppo.Codice
                Call loadGruppo(gruppo.Codice)

                Me.buttonAnnulla.Enabled = False
                Me.buttonSalva.Enabled = False
                Me.buttonModifica.Enabled = True
                Me.buttonNuovo.Enabled = True
                Me.buttonCerca.Enabled = True
                Me.buttonElimina.Enabled = True

                Call enableControl(False, True)
            End If
            ' Modifica    
        Else
            Dim question As Integer = MsgBox("Salvare le modifiche apportate al Gruppo Documenti?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Richiesta Conferma")
            ' 6 is the value MsgBox returns for Yes. Answering No keeps the form in edit mode with
            ' the typed text.
            If question = 6 Then
                If GruppoDocumenti.ModificaGruppo(gruppo, dbCon) Then
                    Me.dgvGruppi.Enabled = True
                    Me.alreadySelected = True
                    Call loadGruppi()
                    ' The reload may place the edited group anywhere, so its row is found by the
                    ' code, which an edit cannot change.
                    Me.selectedRow = 0
                    ' The bound RowCount - 1 makes the loop stop on the last row at the latest, so
                    ' the index stays inside the grid.
                    Do While Me.selectedRow < Me.dgvGruppi.RowCount - 1 AndAlso Not (Me.dgvGruppi.Item(0, Me.selectedRow).Value = gruppo.Codice)
                        Me.selectedRow += 1
                    Loop
                    Me.dgvGruppi.Item(0, Me.selectedRow).Selected = True
                    Dim codGruppo As String = Me.dgvGruppi.Item(0, Me.selectedRow).Value
                    Me.codGru = codGruppo
                    Call loadGruppo(Me.codGru)
                    Me.alreadySelected = False

                    Me.buttonAnnulla.Enabled = False
                    Me.buttonSalva.Enabled = False
                    Me.buttonModifica.Enabled = True
                    Me.buttonNuovo.Enabled = True
                    Me.buttonCerca.Enabled = True
                    Me.buttonElimina.Enabled = True

                    ' Passing False for inserimento leaves the code box as it was; edit mode never
                    ' enabled it.
                    Call enableControl(False, False)
                End If
            End If
        End If
    End Sub

    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click
        Dim codiceSel As String
        Dim i As Integer
        Dim trovato As Boolean

        ' The search dialog is modal. Its chosen code is read after it closes and before Dispose,
        ' and an empty code leaves the form unchanged.
        Dim gruDoc As New GruppiDocumentiRicercaForm(Me.opz, Me.dbCon)
        gruDoc.Icon = Me.Icon
        gruDoc.ShowDialog()
        codiceSel = gruDoc.CodiceGruppoSelezionato
        gruDoc.Dispose()
        If codiceSel.Length > 0 Then
            Me.codGru = codiceSel
            trovato = False
            i = 0
            While trovato = False
                If Me.dgvGruppi.Rows(i).Cells(0).Value = codGru Then
                    Me.dgvGruppi.Rows(i).Cells(0).Selected = True
                    Me.selectedRow = i
                    trovato = True
                Else
                    i += 1
                End If
            End While
            Call loadGruppo(Me.codGru)
        End If
    End Sub

    Private Sub dgvGruppi_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvGruppi.Resize
        ' Column widths are recomputed from the stored original width whenever the grid changes
        ' size.
        GridViewResizer.Resize(Me.dgvGruppi, Me.dgvGruppiWidth)
    End Sub

End Class

''' <summary>
''' Manages a table of legislation records in an MDI child window, with a grid that lists every
''' record and a detail panel for viewing, inserting, editing, deleting and searching them.
''' LoadLegislazioni rebinds the grid from the database, and LoadLegislazione fills the detail
''' fields for one code. The field codLeg holds the current record and is shared by the row-entry,
''' cancel, delete and save handlers. Nuovo and Modifica set isNew and lock the grid, and Salva or
''' Annulla must follow to unlock it. After a save, the grid is reloaded and the saved row is found
''' again by its code.
''' </summary>
Public Class BancaDatiLegislativaForm
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection, ByRef father As MainForm)
        Me.opz = opz
        Me.dbCon = dbCon
        Me.MdiParent = father
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' The designer width is captured after InitializeComponent and before the first load,
        ' because LoadLegislazioni and the Resize handler both pass it to GridViewResizer.Resize.
        dgvLegislazioneWidth = dgvLegislazione.Size.Width
        LoadLegislazioni()
    End Sub

    Private dbCon As OleDb.OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Holds the code of the record shown in the detail panel, or -1 when there is none.
    ''' LoadLegislazione loads nothing for values of zero or less.
    ''' </summary>
    Private codLeg As Integer = -1
    ''' <summary>
    ''' While True, RowEnter still refreshes the details but does not overwrite codLeg or
    ''' selectedRow. The modify path of Salva sets it so that rebinding the grid does not replace
    ''' the code being saved.
    ''' </summary>
    Private alreadySelected As Boolean
    Private selectedRow As Integer
    ''' <summary>
    ''' Set by Nuovo (True) or Modifica (False) and read by Salva to choose between insert and
    ''' update.
    ''' </summary>
    Private isNew As Boolean
    Private dgvLegislazioneWidth As Integer = -1

#Region "Common Procedures"

    ''' <summary>
    ''' Rebinds the whole grid from the table, then makes the first row current. On an empty table
    ''' it clears the binding, sets codLeg to -1 and disables Elimina and Modifica.
    ''' </summary>
    Private Sub LoadLegislazioni()
        Dim SQL As String = "SELECT * FROM Legislazione"
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter(SQL, dbCon)
        da.Fill(ds)
        ' The table is taken out of the DataSet before the DataSet and adapter are disposed, and
        ' it stays bound to the grid.
        Dim dt As DataTable = ds.Tables(0)
        ds.Dispose()
        da.Dispose()
        If dt.Rows.Count > 0 Then
            dgvLegislazione.DataSource = dt
            dgvLegislazione.Columns("LegCod").Visible = False
            dgvLegislazione.Columns("LegData").Width = 80
            dgvLegislazione.Columns("LegData").DefaultCellStyle.Format = "d"
            dgvLegislazione.Columns("LegData").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvLegislazione.Columns("LegData").HeaderText = "Data"
            dgvLegislazione.Columns("LegTipo").Width = 150
            dgvLegislazione.Columns("LegTipo").HeaderText = "Tipo"
            dgvLegislazione.Columns("LegNumero").Width = 60
            dgvLegislazione.Columns("LegNumero").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvLegislazione.Columns("LegNumero").HeaderText = "Numero"
            dgvLegislazione.Columns("LegOggetto").Width = 568
            dgvLegislazione.Columns("LegOggetto").HeaderText = "Oggetto"
            dgvLegislazione.Columns("LegFile").Visible = False
            dgvLegislazione.Columns("LegDefault").Visible = False
            ' Moves the Apri column to the last display position, after the bound data columns.
            dgvLegislazione.Columns("Apri").DisplayIndex = dgvLegislazione.Columns.Count - 1
        Else
            dgvLegislazione.DataSource = Nothing
        End If
        If dgvLegislazione.RowCount > 0 Then
            ' codLeg is set here from row 0, whatever RowEnter events the rebinding may have
            ' raised.
            codLeg = CInt(dgvLegislazione.Rows(0).Cells("LegCod").Value)
            LoadLegislazione(codLeg)
        Else
            codLeg = -1
        End If
        If dgvLegislazione.RowCount = 0 Then
            ButtonElimina.Enabled = False
            ButtonModifica.Enabled = False
        Else
            ButtonElimina.Enabled = True
            ButtonModifica.Enabled = True
        End If
        GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)
    End Sub

    Private Sub LoadLegislazione(ByVal codLeg As Integer)
        ' Clears first, so a code of -1 (for example after the last record is deleted) leaves the
        ' fields blank.
        ClearLegislazione()
        If codLeg > 0 Then
            With Legislazione.DettaglioLegislazione(codLeg, dbCon)
                txtData.Value = .Data
                txtNumero.Text = .Numero
                txtTipo.Text = .Tipo
                txtOggetto.Text = .Oggetto
                txtFile.Text = .File
                chkDefault.Checked = .IsDefault
            End With
        End If
    End Sub

    Private Sub ClearLegislazione()
        txtData.Text = ""
        txtNumero.Text = ""
        txtTipo.Text = ""
        txtOggetto.Text = ""
        txtFile.Text = ""
        chkDefault.Checked = False
    End Sub

    ''' <summary>
    ''' Toggles the editable detail fields. The file path is not among them, so it changes only
    ''' through the Apri dialog. The inserimento flag decides how ButtonApri is handled.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        txtData.Enabled = enable
        txtNumero.Enabled = enable
        txtTipo.Enabled = enable
        txtOggetto.Enabled = enable
        If Not inserimento Then
            ' When editing an existing record flagged as default, Apri keeps its current state, so
            ' the user cannot pick a different file for it.
            If enable And chkDefault.Checked Then
                'Non abilitare il bottone 'Apri'
            Else
                ButtonApri.Enabled = enable
            End If
        Else
            ButtonApri.Enabled = enable
        End If
    End Sub

#End Region

    Private Sub BancaDatiLegislativaForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' True when no other MDI child is listed (this one may or may not still be).
        If Array.TrueForAll(MdiParent.MdiChildren, Function(c) c Is Me) Then
            ' Reached only when this form is the last MDI child, so the parent's menu is restored
            ' only when no other window is open.
            CType(MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on clicks in the Apri column. It opens the document of the clicked row, and that
    ''' row can differ from the current codLeg.
    ''' </summary>
    Private Sub dgvLegislazione_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLegislazione.CellMouseClick
        If dgvLegislazione.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = dgvLegislazione.Columns("Apri").Index Then
                    If Protezione.Demo Then
                        MsgBox("L'apertura del documento non è disponibile nella versione demo!", MsgBoxStyle.Exclamation)
                    Else
                        Dim documento As String = CStr(dgvLegislazione.Rows(e.RowIndex).Cells("LegFile").Value)
                        Dim [default] As String = CStr(dgvLegislazione.Rows(e.RowIndex).Cells("LegDefault").Value)
                        Dim docFullPath As String = ""
                        ' For a default record, LegFile is a file name under the res folder beside
                        ' the executable, and the path actually opened is the one returned by
                        ' InizializzaDocumento.Copia. For example, "a.pdf" becomes
                        ' StartupPath\res\a.pdf before the copy. Other records store a full path
                        ' that is used as it is.
                        If CBool([default]) Then
                            docFullPath = Application.StartupPath & "\res\" & documento
                            docFullPath = InizializzaDocumento.Copia(docFullPath)
                        Else
                            docFullPath = documento
                        End If
                        'Apre il file
                        If System.IO.File.Exists(docFullPath) Then
                            ' Starts the file through the shell, so it opens in the program
                            ' associated with its extension.
                            System.Diagnostics.Process.Start(docFullPath)
                        Else
                            MsgBox("Impossibile trovare il file " & docFullPath)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub dgvLegislazione_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLegislazione.Resize
        GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)
    End Sub

    Private Sub dgvLegislazione_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLegislazione.RowEnter
        If e.RowIndex >= 0 Then
            ' This local code shadows the field. The details are loaded for every entered row, but
            ' the field changes only when alreadySelected is False.
            Dim codLeg As Integer = CInt(dgvLegislazione.Rows(e.RowIndex).Cells("LegCod").Value)
            If Not alreadySelected Then
                Me.codLeg = codLeg
                Me.selectedRow = e.RowIndex
            End If
            LoadLegislazione(codLeg)
        End If
    End Sub

    Private Sub dgvLegislazione_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLegislazione.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            ' A double-click on a data row reuses the Modifica handler. The grid is disabled while
            ' editing, so this cannot run in the middle of an edit.
            buttonModifica_Click(ButtonModifica, New EventArgs)
        End If
    End Sub

    Private Sub dgvLegislazione_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLegislazione.CellMouseMove
        ' Shows a hand cursor only over data cells of the Apri column, to signal that they open
        ' the document.
        If e.RowIndex >= 0 And e.ColumnIndex = dgvLegislazione.Columns("Apri").Index Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ButtonNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNuovo.Click
        ' The grid and the other actions are locked so codLeg cannot change until Salva or Annulla
        ' ends the edit.
        dgvLegislazione.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonElimina.Enabled = False
        ButtonCerca.Enabled = False
        EnableControl(True, True)
        ClearLegislazione()
        txtData.Focus()
        isNew = True
    End Sub

    Private Sub buttonModifica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click
        dgvLegislazione.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonCerca.Enabled = False
        EnableControl(True, False)
        txtData.Focus()
        isNew = False
    End Sub

    Private Sub buttonAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        dgvLegislazione.Enabled = True
        ' Reloading the current code from the database discards any typed changes. A code of -1
        ' just clears the fields.
        LoadLegislazione(codLeg)
        ButtonNuovo.Enabled = True
        If dgvLegislazione.RowCount > 0 Then
            ButtonModifica.Enabled = True
            ButtonElimina.Enabled = True
        End If
        ButtonSalva.Enabled = False
        ButtonAnnulla.Enabled = False
        ButtonCerca.Enabled = True
        ' Passing True for inserimento disables Apri unconditionally, whichever mode was active.
        EnableControl(False, True)
        ButtonNuovo.Focus()
    End Sub

    Private Sub buttonElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonElimina.Click
        ' Deletes the current record. Only on success does it reload, and the reload makes the
        ' first remaining row current or resets codLeg to -1.
        If Legislazione.EliminaLegislazione(codLeg, dbCon) Then
            dgvLegislazione.Enabled = True
            ClearLegislazione()
            LoadLegislazioni()
            ButtonNuovo.Enabled = True
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            ButtonCerca.Enabled = True
            EnableControl(False, True)
        End If
    End Sub

    Private Sub buttonSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click
        'Controlla la coerenza dei campi

        If txtData.Text.Length = 0 Then
            MsgBox("Inserisci la data di riferimento!", MsgBoxStyle.Exclamation)
            txtData.Focus()
            Exit Sub
        End If

        If txtFile.Text.Length = 0 Then
            MsgBox("Seleziona il file di riferimento!", MsgBoxStyle.Exclamation)
            ButtonApri.Focus()
            Exit Sub
        End If

        ' Existence is checked only for records not flagged as default, because default files are
        ' resolved under the res folder when opened.
        If Not chkDefault.Checked Then
            If Not System.IO.File.Exists(txtFile.Text) Then
                MsgBox("Il file selezionato non esiste!", MsgBoxStyle.Exclamation)
                ButtonApri.Focus()
                Exit Sub
            End If
        End If

        'Salva le modifiche
        Dim leg As New Legislazione
        With leg
            .Data = txtData.Value
            .Numero = txtNumero.Text
            .Tipo = txtTipo.Text
            .Oggetto = txtOggetto.Text
            .File = txtFile.Text
        End With

        If isNew Then
            Dim Id As Integer = Legislazione.InserisciLegislazione(leg, dbCon)
            ' An Id greater than zero marks a successful insert. After the reload, the grid is
            ' searched row by row for that Id so the new record can be selected.
            If Id > 0 Then
                dgvLegislazione.Enabled = True
                LoadLegislazioni()
                Dim i As Integer
                Dim trovato As Boolean = False
                i = 0
                While (Not trovato And i < dgvLegislazione.RowCount)
                    If Not dgvLegislazione.Rows(i).Cells("LegCod").Value = Id Then
                        i = i + 1
                    Else
                        trovato = True
                    End If
                End While
                ' Selecting the LegData cell highlights the row, while codLeg and the details are
                ' set directly on the following lines.
                dgvLegislazione.Rows(i).Cells("LegData").Selected = True
                codLeg = Id
                LoadLegislazione(Id)
                ButtonAnnulla.Enabled = False
                ButtonSalva.Enabled = False
                ButtonModifica.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonCerca.Enabled = True
                EnableControl(False, True)
            End If
        Else
            ' DefaultButton2 makes No the default choice, so pressing Enter does not save.
            ' Answering No leaves the form in edit mode.
            Dim scelta As Integer = MsgBox("Salvare le modifiche apportate alla legislazione?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If scelta = MsgBoxResult.Yes Then
                leg.Codice = codLeg
                If Legislazione.ModificaLegislazione(leg, dbCon) Then
                    ' Suppresses RowEnter's update of codLeg while the grid is rebound. For
                    ' example, when saving code 7 shown in row 3, the rebind would enter row 0 and
                    ' store that row's code. With this flag set, codLeg stays 7 and the loop finds
                    ' row 3.
                    alreadySelected = True
                    dgvLegislazione.Enabled = True
                    LoadLegislazioni()
                    Dim i As Integer
                    Dim trovato As Boolean = False
                    i = 0
                    While (Not trovato And i < dgvLegislazione.RowCount)
                        If Not dgvLegislazione.Rows(i).Cells("LegCod").Value = leg.Codice Then
                            i = i + 1
                        Else
                            trovato = True
                        End If
                    End While
                    dgvLegislazione.Rows(i).Cells("LegData").Selected = True
                    codLeg = leg.Codice
                    LoadLegislazione(codLeg)
                    alreadySelected = False
                    ButtonAnnulla.Enabled = False
                    ButtonSalva.Enabled = False
                    ButtonModifica.Enabled = True
                    ButtonNuovo.Enabled = True
                    ButtonCerca.Enabled = True
                    EnableControl(False, False)
                End If
            End If
        End If

    End Sub

    Private Sub ButtonApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonApri.Click
        Dim fdlg As New OpenFileDialog
        fdlg.Title = "Seleziona il file"
        If fdlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' Stores the full path chosen in the dialog. Cancelling leaves the previous value in
            ' place.
            txtFile.Text = fdlg.FileName
        End If
    End Sub

    Private Sub ButtonCerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCerca.Click
        Dim ricercaForm As New BancaDatiLegislativaRicercaForm(opz, dbCon)
        ricercaForm.Icon = Me.Icon
        ' The search form is modal, so its selected code is read only after it closes and before
        ' it is disposed.
        ricercaForm.ShowDialog()
        Dim codSelezionato As Integer = ricercaForm.CodiceLegislazioneSelezionata
        ricercaForm.Dispose()
        ' A code of zero or less means nothing was chosen. A code that is not in the grid changes
        ' nothing.
        If codSelezionato > 0 Then
            Dim i As Integer = 0
            Dim trovato As Boolean = False
            While Not trovato And i < dgvLegislazione.RowCount
                If dgvLegislazione.Rows(i).Cells("LegCod").Value = codSelezionato Then
                    trovato = True
                Else
                    i = i + 1
                End If
            End While
            If trovato Then
                codLeg = codSelezionato
                dgvLegislazione.Rows(i).Cells("LegData").Selected = True
                LoadLegislazione(codLeg)
            End If

        End If
    End Sub

End Class

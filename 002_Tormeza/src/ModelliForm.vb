' A form that lists the rows of the Modelli table in a grid, filters them by description, and
' saves a chosen row's document to a path the user picks. The constructor counts the rows, loads
' the whole table once into dataTable, and shows it through LoadModulistica. Cerca turns the text
' box and criterion combo into a DataTable.Select filter over that cached table and passes the
' matching copy back to LoadModulistica. Clicking a cell in the Salva column gets a local copy of
' the row's file from InizializzaDocumento.Copia and copies it to the chosen destination. dbCon
' must already be open when the form is built, since ExecuteReader needs an open connection.
Imports System.Data.OleDb
Imports Tormeza.ZenreLin.FileUtility
Imports System.IO

Public Class ModelliForm

    ''' <summary>
    ''' Supplied by the caller and used only in the constructor; the form never opens or closes it.
    ''' </summary>
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' The full, unfiltered result of SELECT * FROM Modelli. Cerca always filters this table, so
    ''' each search starts again from every row rather than narrowing the previous result.
    ''' </summary>
    Private dataTable As DataTable
    ''' <summary>
    ''' Denominator of the "x di y" label, set once in the constructor; it stays 0 if COUNT returns
    ''' NULL.
    ''' </summary>
    Private numMod As Integer
    ''' <summary>
    ''' Nothing in this class assigns it again, so the comparison criteria in Cerca always take the
    ''' "testo" branch and quote the value.
    ''' </summary>
    Private tipoCampo As String = "testo"

    ''' <summary>
    ''' Width of the grid as laid out by the designer, passed to GridViewResizer on every reload and
    ''' resize.
    ''' </summary>
    Private dgvLegislazioneWidth As Integer = -1

    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection, ByRef father As MainForm)

        MyBase.New()
        Me.opz = opz
        Me.dbCon = dbCon
        Me.MdiParent = father

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Read only after InitializeComponent, because the grid does not exist before it runs.
        dgvLegislazioneWidth = dgvLegislazione.Size.Width

        ' Setting the index in code does not raise SelectionChangeCommitted, so no search runs
        ' during construction.
        cmbCriteri.SelectedIndex = 0

        Dim mDataSet As DataSet
        Dim mDataAdapter As OleDbDataAdapter
        Dim cmdSelect As OleDbCommand

        ' conta i modelli
        Dim strSelect As String = "SELECT COUNT(ModCod) FROM Modelli"
        cmdSelect = New OleDbCommand(strSelect, dbCon)
        ' COUNT returns a single row, so the loop reads at most one value.
        Dim reader As OleDbDataReader = cmdSelect.ExecuteReader

        While reader.Read
            If Not reader.IsDBNull(0) Then
                numMod = reader.GetInt32(0)
            End If
        End While

        reader.Close()
        cmdSelect.Dispose()

        strSelect = "SELECT * FROM Modelli"
        mDataSet = New DataSet()
        mDataAdapter = New OleDbDataAdapter(strSelect, Me.dbCon)

        ' Fill leaves the connection open or closed as it found it; the table is kept after the
        ' set and adapter are disposed.
        mDataAdapter.Fill(mDataSet)
        Me.dataTable = mDataSet.Tables(0)
        mDataSet.Dispose()
        mDataAdapter.Dispose()

        LoadModulistica(dataTable)
    End Sub

    ''' <summary>
    ''' Binds the given table and lays out the columns. The Salva column is looked up in both
    ''' branches, so it must exist even when the table has no rows.
    ''' </summary>
    Private Sub LoadModulistica(ByVal dt As DataTable)
        If dt.Rows.Count > 0 Then
            dgvLegislazione.DataSource = dt
            dgvLegislazione.Columns.Item("ModCod").Visible = False
            dgvLegislazione.Columns.Item("ModCod").Width = 80
            dgvLegislazione.Columns.Item("ModDescr").Width = 568
            dgvLegislazione.Columns.Item("ModDescr").HeaderText = "Descrizione"
            dgvLegislazione.Columns.Item("ModFile").Visible = False
            dgvLegislazione.Columns.Item("Salva").Visible = True
            dgvLegislazione.Columns.Item("Salva").Width = 50
            ' Count - 1 moves Salva to the rightmost display position.
            dgvLegislazione.Columns.Item("Salva").DisplayIndex = dgvLegislazione.Columns.Count - 1
        Else
            ' Removing a column that is already gone throws, for example on a second empty result
            ' in a row; the empty Catch lets the method go on and hide Salva.
            Try
                dgvLegislazione.Columns.Remove("ModCod")
                dgvLegislazione.Columns.Remove("ModDescr")
                dgvLegislazione.Columns.Remove("ModFile")
            Catch ex As Exception
            End Try
            dgvLegislazione.Columns.Item("Salva").Visible = False
        End If
        ' For example, 3 matching rows out of 12 models shows "3 di 12".
        labelTotale.Text = dt.Rows.Count & " di " & numMod
        GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)
    End Sub

    Private Sub Cerca()
        ' Doubling single quotes keeps the value inside the filter's quoted literal: "l'atto"
        ' becomes "l''atto".
        Dim criterio As String = txtValore.Text.Replace("'", "''")
        Dim filtro As String = ""
        ' An empty text box leaves filtro as "", and Select("") returns every row, so clearing the
        ' box restores the full list.
        If (criterio.Length > 0) Then
            filtro = "ModDescr "
            ' SelectedItem is compared with the combo's item texts; any item not matched here,
            ' including Nothing, falls to Case Else and builds a <> comparison.
            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    ' For example, "cas" gives ModDescr  LIKE '%cas%', with EscapeLike applied to
                    ' the value first.
                    filtro = filtro & " LIKE '%" & EscapeLike(criterio) & "%'"
                Case "Inizia con"
                    filtro = filtro & " LIKE '" & EscapeLike(criterio) & "%'"
                Case "Finisce con"
                    filtro = filtro & " LIKE '%" & EscapeLike(criterio) & "'"
                Case "Uguale a"
                    Select Case tipoCampo
                        Case "testo"
                            filtro = filtro & " = '" & criterio & "'"
                        Case "data"
                            filtro = filtro & " = # " & criterio & "#"
                        Case Else
                            filtro = filtro & " = " & criterio & ""
                    End Select
                Case "Maggiore di"
                    Select Case tipoCampo
                        Case "testo"
                            filtro = filtro & " > '" & criterio & "'"
                        Case "data"
                            filtro = filtro & " > # " & criterio & "#"
                        Case Else
                            filtro = filtro & " > " & criterio & ""
                    End Select
                Case "Maggiore uguale di"
                    Select Case tipoCampo
                        Case "testo"
                            filtro = filtro & " >= '" & criterio & "'"
                        Case "data"
                            filtro = filtro & " >= # " & criterio & "#"
                        Case Else
                            filtro = filtro & " >= " & criterio & ""
                    End Select
                Case "Minore uguale di"
                    Select Case tipoCampo
                        Case "testo"
                            filtro = filtro & " <= '" & criterio & "'"
                        Case "data"
                            filtro = filtro & " <= # " & criterio & "#"
                        Case Else
                            filtro = filtro & " <= " & criterio & ""
                    End Select
                Case "Minore di"
                    Select Case tipoCampo
                        Case "testo"
                            filtro = filtro & " < '" & criterio & "'"
                        Case "data"
                            filtro = filtro & " < # " & criterio & "#"
                        Case Else
                            filtro = filtro & " < " & criterio & ""
                    End Select
                Case Else 'diverso
                    Select Case tipoCampo
                        Case "testo"
                            filtro = filtro & " <> '" & criterio & "'"
                        Case "data"
                            filtro = filtro & " <> # " & criterio & "#"
                        Case Else
                            filtro = filtro & " <> " & criterio & ""
                    End Select
            End Select
        End If

        Dim dt As DataTable
        Dim rows As Data.DataRow()

        ' Clone copies only the schema. ImportRow then copies each match into it, so the grid is
        ' bound to a copy and dataTable keeps all its rows.
        dt = dataTable.Clone
        rows = dataTable.Select(filtro)

        For Each row As DataRow In rows
            dt.ImportRow(row)
        Next
        LoadModulistica(dt)
    End Sub

    Private Sub ModelliForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The closing form may still be counted among the children (not under Mono), so no other
        ' child means this is the last one open.
        If Array.TrueForAll(Me.MdiParent.MdiChildren, Function(c) c Is Me) Then
            Dim mdi As MainForm = Me.MdiParent
            mdi.MinimizeMenù(False)
        End If
    End Sub

    ''' <summary>
    ''' The checks skip empty grids, the header row (RowIndex -1) and every column except Salva.
    ''' </summary>
    Private Sub dgvLegislazione_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvLegislazione.CellMouseClick
        If dgvLegislazione.RowCount > 0 Then
            If (e.RowIndex >= 0) Then
                If (e.ColumnIndex = dgvLegislazione.Columns("Salva").Index) Then
                    If Protezione.Demo Then ' DEMO
                        MsgBox("Il salvataggio del documento non è disponibile nella versione demo!", MsgBoxStyle.Exclamation)
                    Else

                        Dim fileName As String = dgvLegislazione.Rows(e.RowIndex).Cells("ModFile").Value
                        'inizializzazione del documento di word da modificare in locale

                        fileName = "\res\" & fileName
                        ' The path returned here is the copy source, and its extension also picks
                        ' the dialog filter.
                        Dim path As String = InizializzaDocumento.Copia(fileName)
                        Dim estensione As String = IO.Path.GetExtension(path)
                        Dim SaveFileDialog1 As New SaveFileDialog

                        ' Equals is case-sensitive, so ".DOC" or any other extension gets the
                        ' OpenOffice filter.
                        If estensione.Equals(".doc") Then
                            SaveFileDialog1.Filter = "Documento di Microsoft Word (*.doc)|*.doc*"
                        Else
                            SaveFileDialog1.Filter = "Documento di OpenOffice (*.odt)|*.odt*"
                        End If


                        SaveFileDialog1.FileName = IO.Path.GetFileName(path)


                        If (SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then

                            Dim sourcePath As String = SaveFileDialog1.FileName

                            ' Use Try block to save data
                            Try

                                ' Overwrite is True because the dialog has already asked the user
                                ' about an existing file; any copy error is shown as a message
                                ' instead of being thrown.
                                System.IO.File.Copy(path, sourcePath, True)
                                MsgBox("Documento salvato correttamente!", MsgBoxStyle.Information)

                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try

                        End If

                    End If
                End If
            End If
        End If
    End Sub

    Private Sub dgvLegislazione_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLegislazione.Resize
        ' Applies the same width handling that LoadModulistica uses whenever the grid changes
        ' size.
        GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)
    End Sub

    Private Sub dgvLegislazione_CellMouseMove(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvLegislazione.CellMouseMove
        ' The hand cursor marks the Salva cells, which are the only cells that react to a click.
        If e.RowIndex >= 0 And e.ColumnIndex = dgvLegislazione.Columns("Salva").Index Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub txtValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp
        ' When automatic search is on, every key release, arrow keys included, runs a full search.
        If opz.RicercaAutomatica Then
            Dim tb As TextBox = sender
            tb.Cursor = Cursors.WaitCursor
            Cerca()
            tb.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Fires only on a user change, so choosing a criterion re-filters at once and returns focus to
    ''' the value box.
    ''' </summary>
    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCriteri.SelectionChangeCommitted
        Me.Cursor = Cursors.WaitCursor
        Cerca()
        txtValore.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonCerca_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCerca.Click
        Dim but As Button = sender
        ' The wait cursor is set on the button itself and is reset after Cerca returns.
        but.Cursor = Cursors.WaitCursor
        Cerca()
        but.Cursor = Cursors.Default
    End Sub

End Class

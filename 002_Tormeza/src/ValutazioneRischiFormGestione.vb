' Handles the risk-assessment screen's hazard grid, the select-all toggle, revisions and the
' floor-plan image for the company identified by codAz. A click on the evaluate column opens
' PericoloFaseForm. It creates a hazard-phase record when the row's PerFaId is 0, or edits an
' existing record marked present, and the result is written back into the grid. Adding or deleting
' a hazard calls CreatePericoliTree and then re-selects the previous node by name, because the
' rebuild replaces every node object. The grid, the tree, previousSeletedNode and dbCon are shared
' with the rest of the partial class.
Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only left clicks on a data row count, since a header click gives RowIndex -1. The clicked
    ''' column then decides between add/edit (ColumnValuta) and delete (ColumnElimina).
    ''' </summary>
    Private Sub dgvPericoli_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPericoli.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso dgvPericoli.RowCount > 0 And e.RowIndex >= 0 Then
            If e.ColumnIndex = dgvPericoli.Columns("ColumnValuta").Index Then
                'Aggiunta nuovo rischio o modifica 
                Dim Famiglia As String = dgvPericoli.Rows(e.RowIndex).Cells("ColumnFamiglie").Value
                Dim Descrizione As String = dgvPericoli.Rows(e.RowIndex).Cells("ColumnPericoli").Value
                ' PerFaId 0 marks a row whose hazard has no saved hazard-phase record yet; any
                ' other value is that record's key.
                Dim PerFaId As Integer = dgvPericoli.Rows(e.RowIndex).Cells("PerFaId").Value
                Dim Rischi As String = ""

                If PerFaId = 0 Then
                    'Aggiunta di un nuovo rischio
                    Dim idFamiglia As Integer = dgvPericoli.Rows(e.RowIndex).Cells("FamId").Value
                    ' The phase code is read from listaCodFasi at the combo's selected index, so
                    ' that list must stay in the same order as cmbFasi's items.
                    Dim codFase As Integer = listaCodFasi(cmbFasi.SelectedIndex)
                    Dim form As New PericoloFaseForm(codFase, idFamiglia, codAz, opz, dbCon)
                    form.Icon = Me.Icon
                    form.ShowDialog()
                    ' Nothing changes unless the dialog was confirmed and also returned a hazard.
                    If form.Confermata = True Then
                        Dim pericolo As PericoloFase = form.PericoloFase
                        If Not pericolo Is Nothing Then
                            ' Costruisco la stringa per i rischi
                            Dim RischiFase As List(Of RischioFase) = RischioFase.ListaRischioFase(pericolo.Codice, dbCon)
                            For Each rf As RischioFase In RischiFase
                                Rischi += rf.Descrizione & System.Environment.NewLine
                            Next
                            If Rischi.Length > 0 Then
                                Rischi = Rischi.Substring(0, Rischi.Length - System.Environment.NewLine.Length)
                            End If

                            'Modifico la datagrid
                            With pericolo
                                ' The new record goes in the row just below the clicked one, so
                                ' the clicked placeholder row stays where it is. The values follow
                                ' the grid's column order, with True filling the presence column.
                                dgvPericoli.Rows.Insert(e.RowIndex + 1, My.Resources.gestione, My.Resources.elimina, idFamiglia, Famiglia, .Codice, .Descrizione, True, .RiferimentoLegislativo, .Note, Rischi)
                            End With

                            ' Modifico l'albero
                            Dim selNode As TreeNode = Nothing
                            Dim parSelNode As TreeNode = Nothing
                            ' The selected node and its parent are captured before
                            ' CreatePericoliTree because the rebuild discards the old nodes;
                            ' afterwards only their Name values are used to find the matching new
                            ' nodes.
                            selNode = TreeViewFamiglie.SelectedNode
                            If selNode IsNot Nothing Then parSelNode = selNode.Parent
                            CreatePericoliTree()
                            If Not parSelNode Is Nothing Then
                                ' If the selection was a direct child of Root, the same-named new
                                ' node is selected. Otherwise the selection lay deeper, so the new
                                ' hazard's node is looked up under the parent by the hazard's
                                ' description.
                                If parSelNode.Name.Equals("Root") Then
                                    ' Ri-seleziono il nodo
                                    TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes(selNode.Name)
                                Else
                                    ' Ri-seleziono il nodo
                                    TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes(parSelNode.Name).Nodes(pericolo.Descrizione)
                                End If
                            End If
                            'Selezione del nodo e predisposizione per ridisegnare i colori
                            If TreeViewFamiglie.SelectedNode IsNot Nothing Then
                                ' Colouring the node and storing it in previousSeletedNode lets
                                ' the selection-colour logic elsewhere in the class reset this
                                ' node on the next selection.
                                TreeViewFamiglie.SelectedNode.BackColor = System.Drawing.Color.LightBlue
                                previousSeletedNode = TreeViewFamiglie.SelectedNode
                            End If
                        End If
                    End If
                Else
                    Dim PerFaPres As String = Convert.ToString(dgvPericoli.Rows(e.RowIndex).Cells("PerFaPres").Value)
                    ' Convert.ToString of a Boolean True yields "True", so only rows marked
                    ' present open for editing; rows with the flag off or empty do nothing.
                    If PerFaPres.Equals("True") Then
                        'Modifica del rischio
                        Dim codPerFa As Integer = dgvPericoli.Rows(e.RowIndex).Cells("PerFaId").Value
                        Dim pericolo As PericoloFase = PericoloFase.DettaglioPericoloFase(codPerFa, dbCon)
                        Dim form As New PericoloFaseForm(pericolo, opz, dbCon)
                        form.Icon = Me.Icon
                        form.ShowDialog()
                        ' The dialog's hazard replaces the loaded one; if it returns Nothing the
                        ' row is left untouched.
                        pericolo = form.PericoloFase
                        If Not pericolo Is Nothing Then
                            'Aggiorno la descrizione del pericolo nella datagrid
                            If pericolo.CodicePericolo = -1 Then dgvPericoli.Rows(e.RowIndex).Cells("ColumnPericoli").Value = pericolo.Descrizione
                            ' The description cell above is rewritten only when CodicePericolo is
                            ' -1, while notes and legal reference are always refreshed.
                            dgvPericoli.Rows(e.RowIndex).Cells("PerFaNote").Value = pericolo.Note
                            dgvPericoli.Rows(e.RowIndex).Cells("ColumnRifLeg").Value = pericolo.RiferimentoLegislativo
                            ' Costruisco la stringa per i rischi
                            Dim sRischi As String = ""
                            ' Same joining as for a new hazard, reread from the database so the
                            ' risks cell shows whatever the dialog saved.
                            Dim RischiFase As List(Of RischioFase) = RischioFase.ListaRischioFase(pericolo.Codice, dbCon)
                            For Each rf As RischioFase In RischiFase
                                sRischi += rf.Descrizione & System.Environment.NewLine
                            Next
                            If sRischi.Length > 0 Then
                                sRischi = sRischi.Substring(0, sRischi.Length - System.Environment.NewLine.Length)
                            End If
                            dgvPericoli.Rows(e.RowIndex).Cells("ColumnRischi").Value = sRischi
                        End If
                    End If
                End If

            ElseIf e.ColumnIndex = dgvPericoli.Columns("ColumnElimina").Index AndAlso TypeOf dgvPericoli.Rows(e.RowIndex).Cells("ColumnElimina") Is DataGridViewImageCell Then
                'Elimino un rischio 
                Dim PerFaId As Integer = dgvPericoli.Rows(e.RowIndex).Cells("PerFaId").Value
                ' Grid and tree change only if the database delete reports success. The ImageCell
                ' test above keeps rows without a delete icon from getting here.
                If PericoloFase.EliminaPericoloFase(PerFaId, dbCon) Then
                    dgvPericoli.Rows.RemoveAt(e.RowIndex)

                    ' Modifico l'albero
                    Dim selNode As TreeNode = Nothing
                    Dim parSelNode As TreeNode = Nothing
                    selNode = TreeViewFamiglie.SelectedNode
                    If selNode IsNot Nothing Then parSelNode = selNode.Parent
                    CreatePericoliTree()
                    ' Nothing is re-selected when the selection was Root itself or had no parent.
                    ' For a deeper node the parent family is selected instead, since the hazard's
                    ' own node may be gone after the deletion.
                    If selNode IsNot Nothing AndAlso Not selNode.Name.Equals("Root") AndAlso Not parSelNode Is Nothing Then
                        If parSelNode.Name.Equals("Root") Then
                            ' Ri-seleziono il nodo
                            TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes(selNode.Name)
                        Else
                            ' Ri-seleziono il nodo
                            TreeViewFamiglie.SelectedNode = TreeViewFamiglie.Nodes(0).Nodes(parSelNode.Name)
                        End If
                    End If
                    'Selezione del nodo e predisposizione per ridisegnare i colori
                    If TreeViewFamiglie.SelectedNode IsNot Nothing Then
                        TreeViewFamiglie.SelectedNode.BackColor = System.Drawing.Color.LightBlue
                        previousSeletedNode = TreeViewFamiglie.SelectedNode
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the check box state to every visible row that has a presence check box. It unlocks
    ''' or locks that row's description, legal reference and notes cells and saves the new state;
    ''' hidden rows keep their previous state.
    ''' </summary>
    Private Sub chkSelezionaTutti_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelezionaTutti.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        Dim PerFaId As Integer
        For Each row As DataGridViewRow In dgvPericoli.Rows
            If row.Visible = True AndAlso TypeOf row.Cells("PerFaPres") Is DataGridViewCheckBoxCell Then
                Dim pres As Boolean = chkSelezionaTutti.Checked
                If pres = True Then
                    row.Cells("ColumnPericoli").ReadOnly = False
                    row.Cells("ColumnRifLeg").ReadOnly = False
                    row.Cells("PerFaNote").ReadOnly = False
                    row.Cells("PerFaPres").Value = True
                Else
                    row.Cells("ColumnPericoli").ReadOnly = True
                    row.Cells("ColumnRifLeg").ReadOnly = True
                    row.Cells("PerFaNote").ReadOnly = True
                    row.Cells("PerFaPres").Value = False
                End If
                PerFaId = row.Cells("PerFaId").Value
                ' Each row is saved with its own database call, so n matching rows mean n updates
                ' while the wait cursor shows.
                PericoloFase.ModificaPericoloFaseStato(PerFaId, pres, dbCon)
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonAddRev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAddRev.Click
        Dim form As New RevisioniForm(codAz, Moduli.DVR_Standard, opz, dbCon) ' Inserisco la revisione nel DVR
        form.Icon = Me.Icon
        form.ShowDialog()
        ' The revision display is reloaded after the dialog closes, whatever the user did in it.
        LoadRevisione()
    End Sub

    Private Sub ButtonPlanimetriaAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPlanimetriaAdd.Click

        Dim opf As New OpenFileDialog

        opf.Title = "Seleziona l'immagine della planimetria"
        opf.Filter = "Immagine JPEG (*.jpg)|*.jpg|Immagine bitmap (*.bmp)|*.bmp|Immagine GIF (*.gif)|*.gif|Immagine PNG (*.png)|*.png|Immagine TIF (*.tif)|*.tif"

        If opf.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim filepath As String = opf.FileName
            Dim directory As String = EntityDescription.GetDirectory(My.Settings.DataPath, "A", codAz)
            ' The loop repeats CreateDirectory until Directory.Exists sees the folder.
            While Not System.IO.Directory.Exists(directory)
                System.IO.Directory.CreateDirectory(directory)
            End While
            ' The copy is always named "planimetria" plus the source extension, so picking
            ' pianta.png yields planimetria.png in the company folder.
            Dim fileName As String = directory & "planimetria" & System.IO.Path.GetExtension(filepath)

            Try
                'Elimino il riferimento al file immagine altrimenti non è possibile modificarlo
                PictureBoxPlanimetria.Image = Nothing

                ' The previous file is removed first because its extension may differ from the new
                ' one. A failure here is swallowed so the copy can still go ahead.
                If txtPlanFile.Text.Length > 0 Then
                    'Elimina il file vecchio
                    Try
                        Dim file As String = System.IO.Path.Combine(directory, txtPlanFile.Text)
                        System.IO.File.Delete(file)
                    Catch ex As Exception

                    End Try
                End If
                ' Overwrite covers the case where the old and new files share a name.
                System.IO.File.Copy(filepath, fileName, True)
                ' Loading from a MemoryStream of the bytes leaves no handle on the file, so it can
                ' later be replaced or deleted.
                PictureBoxPlanimetria.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(fileName)))
                txtPlanFile.Text = System.IO.Path.GetFileName(fileName)
                'aggiorno la planimetria dell'azienda
                Azienda.ModificaPlanimetria(codAz, txtPlanFile.Text, dbCon)
                'Abilito il pulsante cancella 
                ButtonPlanimetriaDel.Enabled = True
            Catch ex As Exception
                ' Any failure in copying, loading or saving shows the message and skips the
                ' remaining steps.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If

    End Sub

    Private Sub ButtonPlanimetriaDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPlanimetriaDel.Click
        If txtPlanFile.Text.Length > 0 Then
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            Dim n As Integer = MsgBox("Eliminare la planimetria", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If n = MsgBoxResult.Yes Then
                Try
                    Dim directory As String = EntityDescription.GetDirectory(My.Settings.DataPath, "A", codAz)
                    Dim file As String = System.IO.Path.Combine(directory, txtPlanFile.Text)
                    ' A file already missing from disk is not an error; the stored reference is
                    ' still cleared below.
                    If System.IO.File.Exists(file) Then System.IO.File.Delete(file)
                    'Cancello il riferimento al file, inserisco l'immagine senza planimetria
                    PictureBoxPlanimetria.Image = My.Resources.no_plan
                    txtPlanFile.Text = ""
                    'aggiorno la planimetria dell'azienda
                    Azienda.ModificaPlanimetria(codAz, "", dbCon)
                    'Disattivo il pulsante 
                    ButtonPlanimetriaDel.Enabled = False
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        Else
            ' With no file name recorded there is nothing to delete, so only the placeholder image
            ' is shown.
            PictureBoxPlanimetria.Image = My.Resources.no_plan
        End If
    End Sub

End Class

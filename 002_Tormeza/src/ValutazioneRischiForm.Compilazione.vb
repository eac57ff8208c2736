' Drives the compilation tab of the risk assessment form: saving and copying activities, creating,
' editing, deleting and copying the phases of an activity, and showing and editing the hazards
' recorded for a chosen phase. Each handler reads the form's controls and calls the shared methods
' of Attività, Fase, PericoloFase and the lookup classes with the form's dbCon. The handlers share
' the form fields codAtt, codFa, codSelFa, isNewAtt, isNewFa, alreadySelectedAtt/Fa and
' selectedRowAtt/Fa. Nuovo or Modifica must come before Salva, since they set isNewFa and lock the
' grids, other tabs and radio buttons; Salva or Annulla then unlocks them. The phase combo and
' listaCodFasi must stay index-aligned, because the hazard grid is loaded from the code at the
' combo's selected index.
Imports Tormeza.Word
Imports Infragistics.Win.Misc
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports Infragistics.Win.UltraWinListView
Imports System.ComponentModel
Imports Tormeza.Shared
Imports System.Data.OleDb



Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

#Region " Attività "
    ''' <summary>
    ''' Saves the activity being edited. isNewAtt chooses between inserting a new record and
    ''' updating codAtt after confirmation. On success the grid is reloaded, the saved row is
    ''' selected again, the buttons return to browse state and the other tabs reopen. On failure the
    ''' form stays in edit mode.
    ''' </summary>
    Private Sub buttonAttivitàSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttivitàSalva.Click

        ' An empty name stops the save before any database call and puts the caret back in the
        ' name box.
        If Me.txtAttivitàNome.Text.Length = 0 Then
            MsgBox("Inserisci il ciclo lavorativo / attività!", MsgBoxStyle.Exclamation)
            Me.txtAttivitàNome.Focus()
            Exit Sub
        End If

        Dim att As New Attività

        With att
            .CodiceAzienda = Me.codAz
            .Nome = Me.txtAttivitàNome.Text
            .Descrizione = Me.txtAttivitàDescrizione.Text
        End With

        ' The same Attività object serves both paths; only the update path sets Codice.
        If Me.isNewAtt Then

            Dim codInseritoAtt As Integer = Attività.InserisciAttività(att, Me.dbCon)

            ' Only a positive code counts as a successful insert. Zero or a negative value leaves
            ' the Save and Cancel buttons enabled, so the user can retry.
            If codInseritoAtt > 0 Then

                Me.dgvAttività.Enabled = True

                ' Reloads the whole grid without a filter, so the new row can then be found by its
                ' id.
                LoadAttività()

                ' Linear scan for the row whose AttId equals the new code. For example, if the new
                ' code is 57 and it sits in the fourth row, the loop stops with j = 3.
                Dim trovato As Boolean = False
                Dim j = 0
                While Not trovato And j < Me.dgvAttività.RowCount
                    If Not Me.dgvAttività.Rows(j).Cells("AttId").Value = codInseritoAtt Then
                        j += 1
                    Else
                        trovato = True
                    End If
                End While

                ' The grid row is selected first, then codAtt is set and LoadAttività(code) fills
                ' the detail fields for that same record.
                Me.dgvAttività.Rows(j).Cells("AttDescr").Selected = True
                Me.codAtt = codInseritoAtt
                LoadAttività(codInseritoAtt)

                ' Back to browse state: Save and Cancel are off, and every action that needs an
                ' existing activity is on again.
                Me.ButtonAttivitàAnnulla.Enabled = False
                Me.ButtonAttivitàSalva.Enabled = False
                Me.ButtonAttivitàModifica.Enabled = True
                Me.ButtonAttivitàCopia.Enabled = True
                Me.ButtonAttivitàNuovo.Enabled = True
                Me.ButtonAttivitàElimina.Enabled = True
                'riumilita gli altri tab
                Me.EnableOtherTab(True, Me.TabPageCompilazione)

                'riumilita il radio button delle fasi
                Me.RadioButtonFasi.Enabled = True
                Me.RadioButtonPericoli.Enabled = True

                ' Closes the activity input fields, so they can only be edited again through the
                ' edit workflow.
                Me.EnableControlAttività(False)

                'set grid column visibility
                Me.dgvAttivitàFasi.Columns("AttId").Visible = False

            End If
        Else
            ' DefaultButton2 makes No the default button, so pressing Enter does not save.
            ' Answering No leaves the form in edit mode with the edits still in the fields.
            If MsgBox("Salvare le modifiche apportate all'attività?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma") = MsgBoxResult.Yes Then
                Dim result As Boolean
                ' Codice identifies the record to update; the insert path leaves it unset and
                ' takes the code from the database instead.
                att.Codice = Me.codAtt

                result = Attività.ModificaAttività(att, Me.dbCon)


                If result Then

                    ' The flag is raised only around the reload and reselection, then cleared
                    ' again at the end. dgvFasi_RowEnter shows the same pattern for phases, where
                    ' the flag keeps the remembered code and row index from being overwritten
                    ' while the grid is rebuilt.
                    Me.alreadySelectedAtt = True

                    Me.dgvAttività.Enabled = True
                    LoadAttività()

                    ' Reselects by the remembered row index, so this relies on the reload keeping
                    ' the edited activity at the same position.
                    Me.dgvAttività.Rows(Me.selectedRowAtt).Cells("AttDescr").Selected = True
                    Dim id As String = dgvAttività.Rows(selectedRowAtt).Cells("AttId").Value

                    ' codAtt is taken from the row just selected, not from att.Codice, so it
                    ' matches whatever the grid now shows at that index.
                    Me.codAtt = id
                    LoadAttività(Me.codAtt)
                    Me.alreadySelectedAtt = False

                    Me.ButtonAttivitàAnnulla.Enabled = False
                    Me.ButtonAttivitàSalva.Enabled = False
                    Me.ButtonAttivitàModifica.Enabled = True
                    Me.ButtonAttivitàCopia.Enabled = True
                    Me.ButtonAttivitàNuovo.Enabled = True
                    Me.ButtonAttivitàElimina.Enabled = True
                    'riumilita gli altri tab
                    Me.EnableOtherTab(True, Me.TabPageCompilazione)

                    'riumilita il radio button delle fasi
                    Me.RadioButtonFasi.Enabled = True
                    Me.RadioButtonPericoli.Enabled = True

                    Me.EnableControlAttività(False)

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Duplicates the current activity (codAtt) with -1 as the second argument. If the returned
    ''' code is positive, it reloads the grid and selects the copy the same way Save does. The wait
    ''' cursor is reset at the end whatever the outcome.
    ''' </summary>
    Private Sub ButtonAttivitàCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttivitàCopia.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim codInseritoAtt As Integer = Attività.Duplica(Me.codAtt, -1, Me.dbCon)

        If codInseritoAtt > 0 Then

            LoadAttività()

            Dim trovato As Boolean = False
            Dim j = 0
            While Not trovato And j < Me.dgvAttività.RowCount
                If Not Me.dgvAttività.Rows(j).Cells("AttId").Value = codInseritoAtt Then
                    j += 1
                Else
                    trovato = True
                End If
            End While

            Me.dgvAttività.Rows(j).Cells("AttDescr").Selected = True
            Me.codAtt = codInseritoAtt
            LoadAttività(codInseritoAtt)

            'set grid column visibility
            Me.dgvAttivitàFasi.Columns("AttId").Visible = False

        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

#End Region

#Region " Fasi "
    ''' <summary>
    ''' dgvFasiWidth is passed unchanged. dgvPericoli_Resize, by contrast, recomputes its width from
    ''' the panel first.
    ''' </summary>
    Private Sub dgvFasi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFasi.Resize
        GridViewResizer.Resize(Me.dgvFasi, dgvFasiWidth)
    End Sub

    ''' <summary>
    ''' Runs on every row change in the phases grid and always loads the phase detail. The current
    ''' code and row index are recorded only when alreadySelectedFa is off, so a reload during an
    ''' edit save keeps the row the user had chosen.
    ''' </summary>
    Private Sub dgvFasi_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFasi.RowEnter

        'prendi il codice della fase selezionata
        If e.RowIndex >= 0 Then 'se la riga esiste

            Dim codFase As Integer = dgvFasi.Rows(e.RowIndex).Cells("FaId").Value

            'se la fase non è già stata selezionata itera su dgvFasi
            If Not Me.alreadySelectedFa Then
                Me.codFa = codFase
                Me.selectedRowFa = e.RowIndex
            End If

            LoadFase(CInt(codFase))

        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a data row enters edit mode exactly as the Modifica button does; header
    ''' double-clicks (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub dgvFasi_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvFasi.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            Me.ButtonFaseModifica_Click(Me.ButtonFaseModifica, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Choosing an activity in this grid rebuilds the phases grid for that activity, which in turn
    ''' fires dgvFasi_RowEnter for the first phase.
    ''' </summary>
    Private Sub dgvAttivitàFasi_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAttivitàFasi.RowEnter
        If e.RowIndex >= 0 Then 'se la riga esiste

            Dim codAtt As Integer = Me.dgvAttivitàFasi.Rows(e.RowIndex).Cells("AttId").Value

            LoadFasi(CInt(codAtt))

        End If
    End Sub

    ''' <summary>
    ''' Starts inserting a phase. The activity and phase grids, the other tabs and the view radio
    ''' buttons are locked so the selected activity cannot change before Save. The fields are then
    ''' cleared and isNewFa is set, which Save reads.
    ''' </summary>
    Private Sub ButtonFaseNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseNuovo.Click
        Me.dgvAttivitàFasi.Enabled = False
        Me.dgvFasi.Enabled = False

        'disabilita la tabcontrol delle aree
        Me.EnableOtherTab(False, Me.TabPageCompilazione)

        'disabilita radio button della visulizzazione cdfasi - cdperi
        Me.RadioButtonAttività.Enabled = False
        Me.RadioButtonPericoli.Enabled = False

        Me.ButtonFaseNuovo.Enabled = False
        Me.ButtonFaseModifica.Enabled = False
        Me.ButtonFaseCopia.Enabled = False
        Me.ButtonFaseSalva.Enabled = True
        Me.ButtonFaseAnnulla.Enabled = True
        Me.ButtonFaseElimina.Enabled = False

        Me.EnableControlFase(True)

        ' Clearing happens after the fields are enabled, so the user starts from an empty phase
        ' under the still-selected activity.
        Me.ClearFase()

        Me.txtFase.Focus()

        'set variable
        Me.isNewFa = True

    End Sub

    ''' <summary>
    ''' Starts editing the current phase with the same locking as Nuovo, but keeps the loaded
    ''' values. isNewFa is false, so Save takes the update path.
    ''' </summary>
    Private Sub ButtonFaseModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseModifica.Click
        Me.dgvAttivitàFasi.Enabled = False
        Me.dgvFasi.Enabled = False

        'disabilita la tabcontrol delle aree
        Me.EnableOtherTab(False, Me.TabPageCompilazione)

        'disabilita radio button della visulizzazione cdfasi - cdperi
        Me.RadioButtonAttività.Enabled = False
        Me.RadioButtonPericoli.Enabled = False

        Me.ButtonFaseNuovo.Enabled = False
        Me.ButtonFaseModifica.Enabled = False
        Me.ButtonFaseCopia.Enabled = False
        Me.ButtonFaseSalva.Enabled = True
        Me.ButtonFaseAnnulla.Enabled = True

        Me.EnableControlFase(True)

        Me.txtFase.Focus()

        'set variable
        Me.isNewFa = False

    End Sub

    ''' <summary>
    ''' Cancels an insert or edit. Reloading codFa discards whatever was typed and shows the phase
    ''' that was selected before.
    ''' </summary>
    Private Sub buttonFaseAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseAnnulla.Click

        Me.dgvAttivitàFasi.Enabled = True
        Me.dgvFasi.Enabled = True

        'abilita la tabcontrol delle aree
        Me.EnableOtherTab(True, Me.TabPageCompilazione)

        'abilita radio button della visulizzazione cdfasi - cdperi
        Me.RadioButtonAttività.Enabled = True
        Me.RadioButtonPericoli.Enabled = True

        'ricarica le informazioni della fase precedentemente scelta
        Me.LoadFase(codFa)

        Me.ButtonFaseNuovo.Enabled = True
        ' Edit, Copy and Delete need an existing phase, so they come back only when the grid has
        ' rows; New is always available.
        If Me.dgvFasi.RowCount > 0 Then
            Me.ButtonFaseModifica.Enabled = True
            Me.ButtonFaseCopia.Enabled = True
            Me.ButtonFaseElimina.Enabled = True
        End If
        Me.ButtonFaseSalva.Enabled = False
        Me.ButtonFaseAnnulla.Enabled = False

        'chiude i campi della fase
        Me.EnableControlFase(False)

        Me.ButtonFaseNuovo.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the phase identified by codFa. When the delete reports success, the fields are
    ''' cleared, the grid is reloaded and the hazard-section phase combo is rebuilt. A false result
    ''' changes nothing on screen.
    ''' </summary>
    Private Sub buttonFaseElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseElimina.Click

        If Fase.EliminaFase(Me.codFa, Me.dbCon) Then

            Me.dgvAttivitàFasi.Enabled = True
            Me.dgvFasi.Enabled = True

            'abilita la tabcontrol delle aree
            Me.EnableOtherTab(True, Me.TabPageCompilazione)

            'abilita radio button della visulizzazione aree
            Me.RadioButtonAttività.Enabled = True
            Me.RadioButtonPericoli.Enabled = True

            'pulisci campi della fase
            Me.ClearFase()

            'ricarica la griglia delle fasi
            Me.LoadFasi()

            Me.ButtonFaseNuovo.Enabled = True
            Me.ButtonFaseSalva.Enabled = False
            Me.ButtonFaseAnnulla.Enabled = False

            'chiudi i campi della fase
            Me.EnableControlFase(False)

            ' Rebuilds cmbFasi and, with it, the code list used by
            ' cmbFasi_SelectionChangeCommitted, so the deleted phase is no longer offered there.
            Me.LoadComboFasi()

        End If

    End Sub

    ''' <summary>
    ''' Saves the phase in the fields, inserting it or updating it depending on isNewFa. After
    ''' saving it reselects it in the grid, restores browse state and refreshes the dependent hazard
    ''' views.
    ''' </summary>
    Private Sub buttonFaseSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseSalva.Click

        Me.Cursor = Cursors.WaitCursor

        'se è stay inserita la fase e vuota avvisa l'utente e termina
        If Me.txtFase.Text.Length = 0 Then
            MsgBox("Inserisci la fase!", MsgBoxStyle.Exclamation)
            Me.txtFase.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'recupera codice attivita selezionata
        Dim codAtt As Integer = Me.dgvAttivitàFasi.CurrentRow.Cells("AttId").Value

        Dim nuovaFase As New Tormeza.Fase
        With nuovaFase
            .CodiceAzienda = Me.codAz
            .CodiceAttività = codAtt
            .NomeFase = Me.txtFase.Text
            .Descrizione = Me.txtFaseDescrizione.Text
            ' These four values are the ";"-separated code strings kept in the *Cod text boxes by
            ' the ButtonFaseAdd* handlers, not the display names shown next to them.
            .Aree = Me.txtFaseAreaCod.Text
            .Attrezzature = Me.txtFaseAttrezzaturaCod.Text
            .MateriePrime = Me.txtFaseMateriaPrimaCod.Text
            .Mansioni = Me.txtFaseMansioneCod.Text
            .Note = Me.txtFaseNote.Text
        End With

        'se è una nuova inserimento
        If Me.isNewFa Then

            Dim codInseritoFa As Integer = Fase.InserisciFase(nuovaFase, True, Me.dbCon)

            ' As with activities, only a positive code is treated as success; otherwise the fields
            ' stay open for another attempt.
            If codInseritoFa > 0 Then

                Me.dgvAttivitàFasi.Enabled = True
                Me.dgvFasi.Enabled = True

                'rigenera griglia dalla fase
                Me.LoadFasi(CInt(codAtt))

                ' Same linear search as for activities. For example, if the new FaId is 112 and it
                ' is in the second row of the filtered grid, j ends at 1.
                Dim trovato As Boolean = False
                Dim j = 0
                While Not trovato And j < Me.dgvFasi.RowCount
                    If Not Me.dgvFasi.Rows(j).Cells("FaId").Value = codInseritoFa Then
                        j += 1
                    Else
                        trovato = True
                    End If
                End While

                'seleziona riga su dgvFasi
                Me.dgvFasi.Rows(j).Cells("FaFase").Selected = True
                Me.codFa = codInseritoFa
                LoadFase(codInseritoFa)

                Me.ButtonFaseAnnulla.Enabled = False
                Me.ButtonFaseSalva.Enabled = False
                Me.ButtonFaseModifica.Enabled = True
                Me.ButtonFaseCopia.Enabled = True
                Me.ButtonFaseNuovo.Enabled = True
                Me.ButtonFaseElimina.Enabled = True
                'riumilita gli altri tab
                Me.EnableOtherTab(True, Me.TabPageCompilazione)

                'riumilita il radio button delle fasi
                Me.RadioButtonAttività.Enabled = True
                Me.RadioButtonPericoli.Enabled = True

                'chiudi campi inserimneto
                Me.EnableControlFase(False)

                ' The hazard-section combo is refreshed so the new phase can be chosen there.
                Me.LoadComboFasi()

            End If

        Else 'è una modifica fase

            If MsgBox("Salvare le modifiche apportate alla fase?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma") = MsgBoxResult.Yes Then

                nuovaFase.Codice = Me.codFa

                'modifica la fase
                Dim result() As Boolean
                ' ModificaFase returns an array of flags; only the first one is used here as the
                ' success test.
                result = Fase.ModificaFase(nuovaFase, Me.dbCon)

                If result(0) Then

                    'è già scelto una riga di dgvAreeFasi
                    Me.alreadySelectedFa = True

                    Me.dgvAttivitàFasi.Enabled = True
                    Me.dgvFasi.Enabled = True

                    Me.LoadFasi(codAtt)

                    ' Reselects by remembered index, which assumes the edited phase keeps its
                    ' position after the reload.
                    Me.dgvFasi.Rows(Me.selectedRowFa).Cells("FaFase").Selected = True
                    Dim id As String = Me.dgvFasi.Rows(Me.selectedRowFa).Cells("FaId").Value

                    'controlla se è una modfica, se è una modifica
                    'seleziona per l'utente l'elemento della griglia che era 
                    'già precedentemente selezionato
                    Me.codFa = id
                    LoadFase(Me.codFa)
                    Me.alreadySelectedFa = False

                    Me.ButtonFaseAnnulla.Enabled = False
                    Me.ButtonFaseSalva.Enabled = False
                    Me.ButtonFaseModifica.Enabled = True
                    Me.ButtonFaseCopia.Enabled = True
                    Me.ButtonFaseNuovo.Enabled = True
                    'riumilita gli altri tab
                    Me.EnableOtherTab(True, Me.TabPageCompilazione)

                    'riumilita il radio button delle fasi
                    Me.RadioButtonAttività.Enabled = True
                    Me.RadioButtonPericoli.Enabled = True

                    'chiudi campi inserimneto
                    Me.EnableControlFase(False)

                    'aggiorna pericolo fase
                    If nuovaFase.Codice = Me.codSelFa Then
                        Me.Cursor = Cursors.WaitCursor
                        Me.CaricaPericoli(Me.codSelFa)
                        Me.Cursor = Cursors.Default
                    End If

                End If

            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies the current phase, passing -1 for the two extra arguments. The grid is reloaded for
    ''' the copy's own activity, read back with DettaglioFase, and the copy is then selected and
    ''' loaded.
    ''' </summary>
    Private Sub ButtonFaseCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseCopia.Click

        Me.Cursor = Cursors.WaitCursor

        Dim codInseritoFa As Integer = Fase.DuplicaFase(codFa, -1, -1, Me.dbCon)

        If codInseritoFa > 0 Then

            ' Reloads the fasi of the activity the copy belongs to, the one of the copied fase.
            Me.LoadFasi(Fase.DettaglioFase(codInseritoFa, Me.dbCon).CodiceAttività)

            Dim trovato As Boolean = False
            Dim j = 0
            While Not trovato And j < Me.dgvFasi.RowCount
                If Not Me.dgvFasi.Rows(j).Cells("FaId").Value = codInseritoFa Then
                    j += 1
                Else
                    trovato = True
                End If
            End While

            'seleziona riga su dgvFasi
            Me.dgvFasi.Rows(j).Cells("FaFase").Selected = True
            Me.codFa = codInseritoFa
            LoadFase(codInseritoFa)

            Me.LoadComboFasi()

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens the selection dialog of kind "AR" seeded with the current area codes. On confirmation,
    ''' the codes are replaced and the display box is rebuilt by looking up each code's name.
    ''' </summary>
    Private Sub ButtonFaseAddArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseAddArea.Click
        Dim f As New SelezionaElementiForm(Me.txtFaseAreaCod.Text, "AR", Me.codAz, Me.opz, Me.dbCon)
        f.Icon = Me.Icon
        f.ShowDialog()
        If f.OperazioneConfermata Then

            Me.txtFaseAreaCod.Text = f.ElementiSelezionati

            If Me.txtFaseAreaCod.Text.Length > 0 Then

                Dim n As String = ""
                Dim codiciSelez() As String
                ' Splitting keeps empty pieces. For example, "3;7;" gives "3", "7" and "", and the
                ' empty piece is skipped below, producing "<name of 3>; <name of 7>; ".
                codiciSelez = Me.txtFaseAreaCod.Text.Split(CChar(";"))

                For i As Integer = 0 To codiciSelez.Length - 1
                    If codiciSelez(i).Length > 0 Then
                        n += Area.DettaglioArea(codiciSelez(i), Me.dbCon).Nome + "; "
                    End If
                Next

                ' Each name is followed by "; ", so the display text always ends with a trailing
                ' separator when it is not empty.
                Me.txtFaseArea.Text = n
            Else
                Me.txtFaseArea.Text = ""
            End If

        End If

        'se è stato specificato il bottone 
        If f.Ricarica Then
            Me.areeForm.LoadAree()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the area picker, with kind "AT", equipment names from DettaglioAttrezzatura,
    ''' and AttrForm refreshed when the dialog asks for it.
    ''' </summary>
    Private Sub ButtonFaseAddAttrezzatura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseAddAttrezzatura.Click
        Dim f As New SelezionaElementiForm(Me.txtFaseAttrezzaturaCod.Text, "AT", Me.codAz, Me.opz, Me.dbCon)
        f.Icon = Me.Icon
        f.ShowDialog()
        If f.OperazioneConfermata Then

            Me.txtFaseAttrezzaturaCod.Text = f.ElementiSelezionati

            If Me.txtFaseAttrezzaturaCod.Text.Length > 0 Then

                Dim n As String = ""
                Dim codiciSelez() As String
                codiciSelez = Me.txtFaseAttrezzaturaCod.Text.Split(CChar(";"))


                For i As Integer = 0 To codiciSelez.Length - 1
                    If codiciSelez(i).Length > 0 Then
                        n += Attrezzatura.DettaglioAttrezzatura(codiciSelez(i), Me.dbCon).Nome + "; "
                    End If
                Next

                Me.txtFaseAttrezzatura.Text = n
            Else
                Me.txtFaseAttrezzatura.Text = ""
            End If

        End If

        'se è stato specificato il bottone 
        If f.Ricarica Then
            Me.AttrForm.LoadAttrezzature()
        End If
    End Sub

    ''' <summary>
    ''' Same flow with kind "MP", raw-material names from DettaglioMateriaPrima, and MatPrimeForm
    ''' refreshed when requested.
    ''' </summary>
    Private Sub ButtonFaseAddMateriaPrima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseAddMateriaPrima.Click
        Dim f As New SelezionaElementiForm(Me.txtFaseMateriaPrimaCod.Text, "MP", Me.codAz, Me.opz, Me.dbCon)
        f.Icon = Me.Icon
        f.ShowDialog()
        If f.OperazioneConfermata Then

            Me.txtFaseMateriaPrimaCod.Text = f.ElementiSelezionati

            If Me.txtFaseMateriaPrimaCod.Text.Length > 0 Then

                Dim n As String = ""
                Dim codiciSelez() As String
                codiciSelez = Me.txtFaseMateriaPrimaCod.Text.Split(CChar(";"))

                For i As Integer = 0 To codiciSelez.Length - 1
                    If codiciSelez(i).Length > 0 Then
                        n += MateriaPrima.DettaglioMateriaPrima(codiciSelez(i), Me.dbCon).Nome + "; "
                    End If
                Next

                Me.txtFaseMateriaPrima.Text = n
            Else
                Me.txtFaseMateriaPrima.Text = ""
            End If

        End If

        'se è stato specificato il bottone 
        If f.Ricarica Then
            Me.MatPrimeForm.LoadMateriePrime()
        End If
    End Sub

    ''' <summary>
    ''' Same flow with kind "MA", job-role names from DettaglioMansione, and MansForm refreshed when
    ''' requested.
    ''' </summary>
    Private Sub ButtonFaseAddMansione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseAddMansione.Click
        Dim f As New SelezionaElementiForm(Me.txtFaseMansioneCod.Text, "MA", Me.codAz, Me.opz, Me.dbCon)
        f.Icon = Me.Icon
        f.ShowDialog()
        If f.OperazioneConfermata Then

            Me.txtFaseMansioneCod.Text = f.ElementiSelezionati

            If Me.txtFaseMansioneCod.Text.Length > 0 Then

                Dim n As String = ""
                Dim codiciSelez() As String
                codiciSelez = Me.txtFaseMansioneCod.Text.Split(CChar(";"))

                For i As Integer = 0 To codiciSelez.Length - 1
                    If codiciSelez(i).Length > 0 Then
                        n += Mansione.DettaglioMansione(codiciSelez(i), Me.dbCon).Nome + "; "
                    End If
                Next

                Me.txtFaseMansione.Text = n
            Else
                Me.txtFaseMansione.Text = ""
            End If

        End If

        'se è stato specificato il bottone 
        If f.Ricarica Then
            Me.MansForm.LoadMansioni()
        End If
    End Sub
#End Region

#Region " Pericoli "

    ''' <summary>
    ''' DoEvents lets the wait cursor appear before LoadComboFasi rebuilds the phase list for the
    ''' newly chosen activity.
    ''' </summary>
    Private Sub cmbAttività_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAttività.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.LoadComboFasi()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Toggles the families panel using Panel1Collapsed as the current state. The caption flips
    ''' between show and hide, keeping the &amp;F access key.
    ''' </summary>
    Private Sub ButtonFamiglie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFamiglie.Click

        If Not SplitContainer1.Panel1Collapsed Then

            SplitContainer1.Panel1Collapsed = True
            SplitContainer1.Panel1.Hide()
            Me.ButtonFamiglie.Text = "Mostra &Famiglie"
        Else

            SplitContainer1.Panel1Collapsed = False
            SplitContainer1.Panel1.Show()
            Me.ButtonFamiglie.Text = "Nascondi &Famiglie"

        End If
    End Sub

    ''' <summary>
    ''' Colours the selected hazard row: light blue when its PerFaPres cell is not a check box cell,
    ''' the window colour when it is. Any exception, for example when nothing is selected and
    ''' SelectedRows(0) does not exist, leaves the colours as they are.
    ''' </summary>
    Private Sub dgvPericoli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPericoli.SelectionChanged

        If Me.dgvPericoli.Rows.Count > 0 Then
            Try
                If Not TypeOf Me.dgvPericoli.SelectedRows(0).Cells("PerFaPres") Is DataGridViewCheckBoxCell Then
                    Me.dgvPericoli.SelectedRows(0).DefaultCellStyle.SelectionBackColor = Color.LightBlue
                Else
                    Me.dgvPericoli.SelectedRows(0).DefaultCellStyle.SelectionBackColor = SystemColors.Window
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' The stored width is taken from the surrounding panel on each resize, so the column layout
    ''' follows the panel.
    ''' </summary>
    Private Sub dgvPericoli_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPericoli.Resize
        dgvPericoliWidth = Me.PanelPericoli.Width
        GridViewResizer.Resize(Me.dgvPericoli, dgvPericoliWidth)
    End Sub

    ''' <summary>
    ''' Cancelling keeps the grid from showing its default data-error dialog for values it cannot
    ''' format or parse.
    ''' </summary>
    Private Sub dgvPericoli_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvPericoli.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Clears the highlight left by Validating and the root node's highlight unless the root is the
    ''' new selection. It then turns the selected node into a family and subfamily filter for
    ''' SelezionaRighe.
    ''' </summary>
    Private Sub TreeViewFamiglie_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewFamiglie.AfterSelect

        If Me.previousSeletedNode IsNot Nothing Then
            Me.previousSeletedNode.BackColor = Me.TreeViewFamiglie.BackColor
        End If

        'deselect other option
        If Not Me.TreeViewFamiglie.SelectedNode Is Me.TreeViewFamiglie.Nodes(0) Then
            Me.TreeViewFamiglie.Nodes(0).BackColor = Me.TreeViewFamiglie.BackColor
        End If


        Dim FamigliaPadre As String = ""
        Dim sottoFamiglia As String = ""
        Dim ClickedNode As TreeNode = Me.TreeViewFamiglie.SelectedNode
        ' The root has no parent, so both filters stay empty. A child of "Tutti" is a family. A
        ' deeper node is a subfamily of its parent: for example, under Tutti > Elettrico >
        ' Contatto, clicking Contatto gives family "Elettrico" and subfamily "Contatto".
        If ClickedNode.Parent IsNot Nothing Then
            If ClickedNode.Parent.Text.Equals("Tutti") Then
                FamigliaPadre = ClickedNode.Text
            Else
                FamigliaPadre = ClickedNode.Parent.Text
                sottoFamiglia = ClickedNode.Text
            End If
        End If

        SelezionaRighe(FamigliaPadre, sottoFamiglia)

    End Sub

    ''' <summary>
    ''' When the tree loses focus, its selected node is painted light blue and remembered, so the
    ''' selection stays visible; the next AfterSelect restores that node's colour.
    ''' </summary>
    Private Sub TreeViewFamiglie_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TreeViewFamiglie.Validating
        If TreeViewFamiglie.SelectedNode Is Nothing Then Exit Sub
        TreeViewFamiglie.SelectedNode.BackColor = Color.LightBlue
        Me.previousSeletedNode = TreeViewFamiglie.SelectedNode
    End Sub

    ''' <summary>
    ''' Changing the view option reapplies the filter, using the same node-to-family rule as
    ''' TreeViewFamiglie_AfterSelect on the current tree node.
    ''' </summary>
    Private Sub cmbPericoliVisualizza_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPericoliVisualizza.SelectionChangeCommitted
        Dim FamigliaPadre As String = ""
        Dim sottoFamiglia As String = ""
        Dim ClickedNode As TreeNode = Me.TreeViewFamiglie.SelectedNode
        If ClickedNode.Parent IsNot Nothing Then
            If ClickedNode.Parent.Text.Equals("Tutti") Then
                FamigliaPadre = ClickedNode.Text
            Else
                FamigliaPadre = ClickedNode.Parent.Text
                sottoFamiglia = ClickedNode.Text
            End If
        End If

        SelezionaRighe(FamigliaPadre, sottoFamiglia)
    End Sub

    ''' <summary>
    ''' Committing as soon as the cell becomes dirty makes a check box click raise CellValueChanged
    ''' immediately, instead of only when the user leaves the cell.
    ''' </summary>
    Private Sub dgvPericoli_CurrentCellDirtyStateChanged(sender As System.Object, e As System.EventArgs) Handles dgvPericoli.CurrentCellDirtyStateChanged
        If dgvPericoli.IsCurrentCellDirty Then
            dgvPericoli.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to changes in the PerFaPres column. It works out whether the hazard is present,
    ''' sets which cells of the row can be edited, and stores the new state for the record in
    ''' PerFaId.
    ''' </summary>
    Private Sub dgvPericoli_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPericoli.CellValueChanged

        If Me.dgvPericoli.RowCount > 0 Then

            If e.RowIndex >= 0 AndAlso e.ColumnIndex = Me.dgvPericoli.Columns("PerFaPres").Index Then

                Dim isPresente As Boolean = False
                Dim codPerFa As Integer

                'check if the pericolo is present or not, if the current cell value is a Nothing value then is present
                If Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaPres").Value.ToString.Length = 0 Then
                    isPresente = True
                ElseIf Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaPres").Value = True Then
                    isPresente = True
                End If

                ' The hazard name column is read-only in both cases; only the legal-reference and
                ' note cells open up for a present hazard.
                If isPresente Then  'if TRUE then enable the pericolo
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("ColumnPericoli").ReadOnly = True
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("ColumnRifLeg").ReadOnly = False
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaNote").ReadOnly = False
                Else                        'else disable the column to the enduser
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("ColumnPericoli").ReadOnly = True
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("ColumnRifLeg").ReadOnly = True
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaNote").ReadOnly = True
                End If

                'check / uncheck the database record too
                codPerFa = Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaId").Value

                PericoloFase.ModificaPericoloFaseStato(codPerFa, isPresente, Me.dbCon)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Saves a note or legal-reference edit when its cell is validated, but only for a present
    ''' hazard, using the same presence rule as dgvPericoli_CellValueChanged. Other columns are
    ''' ignored, and any exception is discarded.
    ''' </summary>
    Private Sub dgvPericoli_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPericoli.CellValidated

        Try

            Dim isPresente As Boolean = False

            'save any change in note
            If e.ColumnIndex = Me.dgvPericoli.Columns("PerFaNote").Index Then

                'check if the pericolo is present or not, if the current cell value is a Nothing value then is present
                If Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaPres").Value.ToString.Length = 0 Or _
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaPres").Value.ToString.Equals("True") Then
                    isPresente = True
                End If

                If isPresente Then
                    Dim id As Integer = Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaId").Value
                    ' Convert.ToString turns a null or DBNull cell into an empty string, so a
                    ' cleared note is stored as empty text.
                    Dim nota As String = Convert.ToString(Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaNote").Value)

                    PericoloFase.ModificaPericoloFaseNote(id, nota, Me.dbCon)
                End If

                'save any change in rif lef
            ElseIf e.ColumnIndex = Me.dgvPericoli.Columns("ColumnRifLeg").Index Then

                'check if the pericolo is present or not, if the current cell value is a Nothing value then is present
                If Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaPres").Value.ToString.Length = 0 Or _
                    Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaPres").Value.ToString.Equals("True") Then
                    isPresente = True
                End If

                If isPresente Then
                    Dim id As Integer = Me.dgvPericoli.Rows(e.RowIndex).Cells("PerFaId").Value
                    Dim nota As String = Convert.ToString(Me.dgvPericoli.Rows(e.RowIndex).Cells("ColumnRifLeg").Value)

                    PericoloFase.ModificaPericoloFaseRifLeg(id, nota, Me.dbCon)
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows a hand cursor only over image cells in the evaluate and delete columns. Any other
    ''' cell, header or non-image cell resets the cursor to default.
    ''' </summary>
    Private Sub dgvPericoli_CellMouseMove(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPericoli.CellMouseMove

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 And _
        (e.ColumnIndex = Me.dgvPericoli.Columns("ColumnValuta").Index Or e.ColumnIndex = Me.dgvPericoli.Columns("ColumnElimina").Index) Then
            If TypeOf dgvPericoli.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewImageCell Then
                Cursor = Cursors.Hand
            Else
                Cursor = Cursors.Default
            End If
        Else
            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Maps the chosen combo index to a phase code through listaCodFasi. Hazards are loaded only
    ''' when both lists are non-empty and of equal length. For example, choosing index 2 when
    ''' listaCodFasi(2) is 41 reloads hazards only if codSelFa is not already 41.
    ''' </summary>
    Private Sub cmbFasi_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFasi.SelectionChangeCommitted
        Me.Cursor = Cursors.WaitCursor

        If Me.cmbFasi.Items.Count > 0 And Me.listaCodFasi.Count > 0 Then

            'force a count equals
            If Me.cmbFasi.Items.Count = Me.listaCodFasi.Count Then

                Dim cod As Integer = listaCodFasi.Item(Me.cmbFasi.SelectedIndex)

                If cod <> codSelFa Then
                    Me.CaricaPericoli(cod)
                    ' codSelFa is updated after loading, so Save can later tell whether the edited
                    ' phase is the one on screen.
                    codSelFa = cod
                End If

                Me.dgvPericoli.Focus()
            End If

        End If

        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class

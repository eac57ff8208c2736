' Manages the worker side of the risk assessment form: the role boxes for dirigente, ASPP, RSPP
' and datore di lavoro, and the worker tab with its grid and edit buttons. Each role box pairs a
' visible name with a companion code box. When the box loses focus, a non-empty name either
' renames the Lavoratore record found by that code or inserts a new record with the role flag set
' and keeps the returned code. Emptying the name asks whether to clear the role flag, then reloads
' the worker list. All storage goes through Lavoratore's shared methods on dbCon, with codAz as
' the company. The worker tab runs a Nuovo/Modifica then Salva/Annulla cycle that locks the grid
' and other tabs, with isNewLavo and codLavo recording which worker is being edited.
Imports ZenreLin.Components
Imports System.Data.OleDb

Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing while the box is read-only. The trimmed name picks the branch, so a name of
    ''' only spaces counts as empty. Example: with code "12" and text "Rossi", record 12 is fetched,
    ''' renamed to Rossi and saved, then the lists from LoadPP("") and LoadPreposti are rebuilt so
    ''' they show the new name.
    ''' </summary>
    Private Sub txtDirigente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirigente.LostFocus

        If Not txtDirigente.ReadOnly Then

            Dim lav As Lavoratore

            If Trim(txtDirigente.Text).Length > 0 Then

                If txtDirigenteCod.Text.Length > 0 Then

                    ' Only Nominativo is changed; every other field is saved back as it was
                    ' loaded.
                    lav = Lavoratore.DettaglioLavoratore(txtDirigenteCod.Text, dbCon)
                    lav.Nominativo = txtDirigente.Text
                    Lavoratore.ModificaLavoratore(lav, dbCon)

                    LoadPP("")
                    LoadPreposti()

                Else

                    ' With no code yet, a new record is built for company codAz carrying only the
                    ' Dirigente flag. The value returned by InserisciLavoratore becomes the code,
                    ' so the next focus loss takes the rename branch instead of inserting again.
                    lav = New Lavoratore
                    With lav
                        .CodiceAzienda = codAz
                        .Nominativo = txtDirigente.Text
                        .Dirigente = True
                    End With
                    txtDirigenteCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)
                    ButtonDirigente.Text = "Nr. 1"
                End If

            Else

                If txtDirigenteCod.Text.Length > 0 Then

                    Dim msgRes As Integer

                    ' DefaultButton2 makes No the default answer, so pressing Enter keeps the
                    ' role.
                    msgRes = MsgBox("Eliminare lo stato di dirigente?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

                    If msgRes = MsgBoxResult.Yes Then

                        ' Only the Dirigente flag is cleared; the worker record itself stays. The
                        ' code and name boxes are emptied and the counter caption goes back to
                        ' "Nr. 0".
                        lav = Lavoratore.DettaglioLavoratore(txtDirigenteCod.Text, dbCon)
                        lav.Dirigente = False
                        Lavoratore.ModificaLavoratore(lav, dbCon)

                        txtDirigenteCod.Text = ""
                        txtDirigente.Text = ""
                        ButtonDirigente.Text = "Nr. 0"

                        LoadLavoratori()

                    Else

                        ' On No, the stored name is put back from the database and focus returns,
                        ' so the box is not left blank while the role still exists.
                        txtDirigente.Text = Lavoratore.DettaglioLavoratore(txtDirigenteCod.Text, dbCon).Nominativo
                        txtDirigente.Focus()

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as the dirigente box, using the ASPP flag. After a rename it rebuilds
    ''' only LoadPP("AP").
    ''' </summary>
    Private Sub txtASPP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASPP.LostFocus

        If Not txtASPP.ReadOnly Then

            Dim lav As Lavoratore

            If Trim(txtASPP.Text).Length > 0 Then

                If txtASPPCod.Text.Length > 0 Then

                    lav = Lavoratore.DettaglioLavoratore(txtASPPCod.Text, dbCon)
                    lav.Nominativo = txtASPP.Text
                    Lavoratore.ModificaLavoratore(lav, dbCon)

                    LoadPP("AP")

                Else

                    lav = New Lavoratore
                    With lav
                        .CodiceAzienda = codAz
                        .Nominativo = txtASPP.Text
                        .ASPP = True
                    End With
                    txtASPPCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)
                    ButtonASPP.Text = "Nr. 1"

                End If

            Else

                ' An empty name with no code means nothing was ever stored, so no prompt is shown.
                If txtASPPCod.Text.Length > 0 Then

                    Dim msgRes As Integer

                    msgRes = MsgBox("Eliminare lo stato di ASPP?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

                    If msgRes = MsgBoxResult.Yes Then

                        lav = Lavoratore.DettaglioLavoratore(txtASPPCod.Text, dbCon)
                        lav.ASPP = False
                        Lavoratore.ModificaLavoratore(lav, dbCon)

                        txtASPPCod.Text = ""
                        txtASPP.Text = ""
                        ButtonASPP.Text = "Nr. 0"

                        LoadLavoratori()

                    Else

                        txtASPP.Text = Lavoratore.DettaglioLavoratore(txtASPPCod.Text, dbCon).Nominativo
                        txtASPP.Focus()

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Unlike the dirigente and ASPP boxes, this one has no read-only check. It tests the untrimmed
    ''' name and the trimmed code, and after a rename it rebuilds LoadPP("RP").
    ''' </summary>
    Private Sub txtRSPP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRSPP.LostFocus

        Dim lav As Lavoratore

        If txtRSPP.Text.Length > 0 Then

            If Trim(txtRSPPCod.Text).Length > 0 Then

                lav = Lavoratore.DettaglioLavoratore(txtRSPPCod.Text, dbCon)
                lav.Nominativo = txtRSPP.Text
                Lavoratore.ModificaLavoratore(lav, dbCon)

                LoadPP("RP")

            Else

                lav = New Lavoratore
                With lav
                    .CodiceAzienda = codAz
                    .Nominativo = txtRSPP.Text
                    .RSPP = True
                End With
                ' The internal/external combo is enabled once a new RSPP is entered, because its
                ' handler needs a code in txtRSPPCod to have a record to update.
                cmbRSPPEsterno.Enabled = True
                txtRSPPCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)

            End If

        Else
            ' The code must parse as an integer, and a code of 0 skips the prompt as if no RSPP
            ' were stored.
            If txtRSPPCod.Text.Length > 0 AndAlso Integer.Parse(txtRSPPCod.Text) > 0 Then

                Dim msgRes As Integer

                msgRes = MsgBox("Eliminare lo stato di RSPP?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

                If msgRes = MsgBoxResult.Yes Then

                    lav = Lavoratore.DettaglioLavoratore(txtRSPPCod.Text, dbCon)
                    lav.RSPP = False
                    Lavoratore.ModificaLavoratore(lav, dbCon)

                    txtRSPPCod.Text = ""
                    txtRSPP.Text = ""
                    LoadLavoratori()

                Else

                    txtRSPP.Text = Lavoratore.DettaglioLavoratore(txtRSPPCod.Text, dbCon).Nominativo
                    txtRSPP.Focus()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user choice, so filling the combo from code does
    ''' not write to the database. RSPPEsterno is True only for the exact item "Esterno"; any other
    ''' item stores False.
    ''' </summary>
    Private Sub cmbRSPPEsterno_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRSPPEsterno.SelectionChangeCommitted

        If txtRSPPCod.Text.Length > 0 Then

            Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtRSPPCod.Text, dbCon)
            If cmbRSPPEsterno.SelectedItem.Equals("Esterno") Then

                lav.RSPPEsterno = True

            Else

                lav.RSPPEsterno = False

            End If
            Lavoratore.ModificaLavoratore(lav, dbCon)

            ' When a company is loaded, the combo's name is handed over through campoMod and
            ' ButtonModifica_Click is run as if the button were pressed.
            If codAz > 0 Then

                Me.campoMod = "cmbRSPPEsterno"
                Me.ButtonModifica_Click(ButtonModifica, New System.EventArgs())

            End If

        End If
    End Sub

    ''' <summary>
    ''' Follows the RSPP pattern without a read-only check and with the Datore flag. After a rename
    ''' it rebuilds LoadPP("DL").
    ''' </summary>
    Private Sub txtDatore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatore.LostFocus

        Dim lav As Lavoratore

        If txtDatore.Text.Length > 0 Then

            If Trim(txtDatoreCod.Text).Length > 0 Then

                lav = Lavoratore.DettaglioLavoratore(txtDatoreCod.Text, dbCon)
                lav.Nominativo = txtDatore.Text
                Lavoratore.ModificaLavoratore(lav, dbCon)

                LoadPP("DL")

            Else

                lav = New Lavoratore
                With lav
                    .CodiceAzienda = codAz
                    .Nominativo = txtDatore.Text
                    .Datore = True
                End With
                txtDatoreCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)

            End If

        Else

            If txtDatoreCod.Text.Length > 0 Then

                Dim msgRes As Integer

                msgRes = MsgBox("Eliminare lo stato di datore di lavoro?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

                If msgRes = MsgBoxResult.Yes Then

                    ' Clearing the flag keeps the worker record and only empties the two boxes
                    ' before the list reload.
                    lav = Lavoratore.DettaglioLavoratore(txtDatoreCod.Text, dbCon)
                    lav.Datore = False
                    Lavoratore.ModificaLavoratore(lav, dbCon)

                    txtDatoreCod.Text = ""
                    txtDatore.Text = ""
                    LoadLavoratori()

                Else

                    txtDatore.Text = Lavoratore.DettaglioLavoratore(txtDatoreCod.Text, dbCon).Nominativo
                    txtDatore.Focus()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies only while the box is read-only. Any key except Tab or Enter shows a warning and
    ''' moves focus to the button that opens the ASPP window. Tab or Enter calls SelectNextControl
    ''' with forward, tab-stops-only, non-nested and wrap-around arguments, so the user can pass
    ''' through the box.
    ''' </summary>
    Private Sub txtASPP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtASPP.KeyUp

        If txtASPP.ReadOnly Then

            If Not (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then

                MsgBox("Per modificare accedi alla finestra di gestione degli ASPP!", MsgBoxStyle.Exclamation)

                ButtonASPP.Focus()

            Else

                Me.SelectNextControl(txtASPP, True, True, False, True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same guard as the ASPP box; the warning sends focus to ButtonDirigente.
    ''' </summary>
    Private Sub txtDirigente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDirigente.KeyUp

        If txtDirigente.ReadOnly Then

            If Not (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then

                MsgBox("Per modificare accedi alla finestra di gestione dei dirigenti!", MsgBoxStyle.Exclamation)

                ButtonDirigente.Focus()

            Else

                Me.SelectNextControl(txtDirigente, True, True, False, True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same guard; the warning sends focus to ButtonPreposto.
    ''' </summary>
    Private Sub txtPreposti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPreposti.KeyUp

        If txtPreposti.ReadOnly Then

            If Not (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then

                MsgBox("Per modificare accedi alla finestra di gestione dei preposti!", MsgBoxStyle.Exclamation)

                ButtonPreposto.Focus()

            Else

                Me.SelectNextControl(txtPreposti, True, True, False, True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same guard; the warning moves focus to ButtonASPP.
    ''' </summary>
    Private Sub txtProntoSoccorso_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProntoSoccorso.KeyUp

        If txtProntoSoccorso.ReadOnly Then

            If Not (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then

                MsgBox("Per modificare accedi alla finestra di gestione degli addetti al pronto soccorso!", MsgBoxStyle.Exclamation)

                ButtonASPP.Focus()

            Else

                Me.SelectNextControl(txtProntoSoccorso, True, True, False, True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same guard; the warning also moves focus to ButtonASPP.
    ''' </summary>
    Private Sub txtAntincendio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAntincendio.KeyUp

        If txtAntincendio.ReadOnly Then

            If Not (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then

                MsgBox("Per modificare accedi alla finestra di gestione degli addetti al servizio antincendio!", MsgBoxStyle.Exclamation)

                ButtonASPP.Focus()

            Else

                Me.SelectNextControl(txtAntincendio, True, True, False, True)

            End If

        End If

    End Sub

    Private Sub ButtonLavoratori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLavoratori.Click
        TabControlPrincipale.SelectedTab = TabPageDipendenti
    End Sub

    Private Sub cmbLavoratoreSesso_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLavoratoreSesso.SelectedIndexChanged

        ' Only the exact item "Uomo" hides the pregnancy checkbox; every other item shows it.
        If cmbLavoratoreSesso.SelectedItem.Equals("Uomo") Then

            chkLavoratoreGravidanza.Visible = False

        Else

            chkLavoratoreGravidanza.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Each of the following role checkboxes enables or disables its own group box to match its
    ''' checked state.
    ''' </summary>
    Private Sub chkLavoratoreProntoSoccorso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLavoratoreProntoSoccorso.CheckedChanged

        Me.GroupBoxLavoratoreProntoSoccorso.Enabled = Me.chkLavoratoreProntoSoccorso.Checked

    End Sub

    Private Sub chkLavoratoreAntincendio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLavoratoreAntincendio.CheckedChanged

        Me.GroupBoxLavoratoreAntincendio.Enabled = Me.chkLavoratoreAntincendio.Checked

    End Sub

    Private Sub chkLavoratoreDirigente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLavoratoreDirigente.CheckedChanged

        Me.GroupBoxDirigente.Enabled = Me.chkLavoratoreDirigente.Checked

    End Sub

    Private Sub chkLavoratorePreposto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLavoratorePreposto.CheckedChanged

        Me.GroupBoxPreposto.Enabled = Me.chkLavoratorePreposto.Checked

    End Sub

    Private Sub dgvLavoratori_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLavoratori.Resize
        GridViewResizer.Resize(Me.dgvLavoratori, Me.dgvLavoratoriWith)
    End Sub

    ''' <summary>
    ''' A negative row index is skipped. Each time a row is entered, the worker in its LavoId cell
    ''' is loaded into the detail controls. While alreadySelectedLavo is set, codLavo and
    ''' selectedRowLavo keep their earlier values, so Annulla and Elimina act on that earlier
    ''' worker.
    ''' </summary>
    Private Sub dgvLavoratori_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLavoratori.RowEnter

        If (e.RowIndex >= 0) Then

            Dim lavoId As Integer = CInt(dgvLavoratori.Rows(e.RowIndex).Cells("LavoId").Value)
            If Not (Me.alreadySelectedLavo) Then

                codLavo = lavoId
                selectedRowLavo = e.RowIndex

            End If
            LoadLavoratore(lavoId)

        End If

    End Sub

    ''' <summary>
    ''' A double-click on a data row acts like pressing Modifica; header clicks have a negative row
    ''' index and are skipped.
    ''' </summary>
    Private Sub dgvLavoratori_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLavoratori.CellMouseDoubleClick

        If (e.RowIndex >= 0) Then

            Me.ButtonLavoratoreModifica_Click(ButtonLavoratoreModifica, New System.EventArgs())

        End If

    End Sub

    Private Sub ButtonAggiungiMansioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAggiungiMansioni.Click

        ' The dialog gets the current code list and the "MA" kind. Both boxes change only if the
        ' user confirms.
        Dim sms As New SelezionaElementiForm(txtLavoratoreMansioniCod.Text, "MA", codAz, opz, dbCon)
        sms.Icon = Me.Icon
        sms.ShowDialog()

        If sms.OperazioneConfermata Then

            txtLavoratoreMansioniCod.Text = sms.ElementiSelezionati

            If txtLavoratoreMansioniCod.Text.Length > 0 Then

                Dim Desc As String = ""
                Dim arr() As String
                ' Codes are separated by semicolons, and empty pieces are skipped. Example: "3;7;"
                ' splits into "3", "7" and "", so the description becomes the names of 3 and 7,
                ' each followed by "; ".
                arr = txtLavoratoreMansioniCod.Text.Split(";"c)
                Dim count As Integer
                For count = 0 To arr.Length - 1

                    If arr(count).Length > 0 Then

                        Desc = Desc & Mansione.DettaglioMansione(arr(count), dbCon).Nome & "; "

                    End If

                Next count

                txtLavoratoreMansioni.Text = Desc

            Else

                txtLavoratoreMansioni.Text = ""

            End If

        End If

    End Sub

    Private Sub ButtonLavoratoreNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLavoratoreNuovo.Click

        ' The warning appears only when the grid holds exactly 50 rows, and it does not stop the
        ' new entry from being opened.
        If dgvLavoratori.RowCount = 50 Then

            MsgBox("Attenzione, sono già stati inseriti 50 lavoratori!", MsgBoxStyle.Exclamation)

        End If

        ' Edit mode: the grid and the other tabs are locked so the selection cannot change
        ' mid-edit, only Salva and Annulla stay active, and the fields are cleared. isNewLavo
        ' tells the save step to insert rather than update.
        dgvLavoratori.Enabled = False 'Disabilito il risultato
        EnableOtherTab(False, TabPageDipendenti)   'Disabilito le altre tabs
        labelDatore.Visible = False
        ButtonLavoratoreNuovo.Enabled = False
        ButtonLavoratoreModifica.Enabled = False
        ButtonLavoratoreCopia.Enabled = False
        ButtonLavoratoreSalva.Enabled = True
        ButtonLavoratoreAnnulla.Enabled = True
        ButtonLavoratoreElimina.Enabled = False
        EnableControlLavoratore(True)
        ClearLavoratore()
        txtLavoratoreAnag.Focus()
        isNewLavo = True

    End Sub

    Private Sub ButtonLavoratoreModifica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLavoratoreModifica.Click

        ' Same locking as Nuovo, but the loaded fields are kept, Elimina is left as it is, and
        ' isNewLavo is False so saving updates codLavo's record.
        dgvLavoratori.Enabled = False 'Disabilito il risultato
        EnableOtherTab(False, TabPageDipendenti)   'Disabilito le altre tabs
        ButtonLavoratoreNuovo.Enabled = False
        ButtonLavoratoreModifica.Enabled = False
        ButtonLavoratoreCopia.Enabled = False
        ButtonLavoratoreSalva.Enabled = True
        ButtonLavoratoreAnnulla.Enabled = True
        EnableControlLavoratore(True)
        txtLavoratoreAnag.Focus()
        isNewLavo = False

    End Sub

    Private Sub buttonLavoratoreAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLavoratoreAnnulla.Click

        dgvLavoratori.Enabled = True 'Abilito il risultato
        EnableOtherTab(True, TabPageDipendenti)   'Abilito le altre tabs
        ' Reloading codLavo discards any unsaved edits in the detail controls. Modifica, Elimina
        ' and Copia come back only when the grid has at least one row.
        LoadLavoratore(codLavo)
        ButtonLavoratoreNuovo.Enabled = True
        If dgvLavoratori.RowCount > 0 Then
            ButtonLavoratoreModifica.Enabled = True
            ButtonLavoratoreElimina.Enabled = True
            ButtonLavoratoreCopia.Enabled = True
        End If
        ButtonLavoratoreSalva.Enabled = False
        ButtonLavoratoreAnnulla.Enabled = False
        EnableControlLavoratore(False)
        ButtonLavoratoreNuovo.Focus()

    End Sub

    Private Sub buttonLavoratoreElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLavoratoreElimina.Click

        ' Nothing changes on screen if EliminaLavoratore returns False. On success the details are
        ' cleared and the grid is reloaded, and the role lists are rebuilt because the deleted
        ' worker may have held one of those roles.
        If Lavoratore.EliminaLavoratore(codLavo, dbCon) Then

            dgvLavoratori.Enabled = True 'Abilito il risultato
            EnableOtherTab(True, TabPageDipendenti)   'Abilito le altre tabs
            ClearLavoratore()
            LoadLavoratori()
            ButtonLavoratoreNuovo.Enabled = True
            ButtonLavoratoreSalva.Enabled = False
            ButtonLavoratoreAnnulla.Enabled = False
            EnableControlLavoratore(False)
            LoadPP("")
            LoadDirigenti()
            LoadPreposti()

        End If

    End Sub

End Class

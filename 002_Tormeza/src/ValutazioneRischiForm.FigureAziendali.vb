' Lets the user assign company safety roles to workers and keeps each role's pair of text boxes in
' step with the database. Button handlers open a selection dialog, then read its InsiemeLavoratori
' hashtable of worker codes and names to fill a name box and its matching Cod box. LostFocus
' handlers on the name boxes write typed edits back through the Lavoratore or Medico routines. A
' Cod box holds the linked record's code when one worker is selected, "0" when several are, and ""
' when none is; the name box turns read-only when several are shown. After a change the handlers
' call the Load routines so the other role lists on the form are reloaded.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports System
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports Ionic.Zip

Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    'Dichiarazione delle variabili e delle costanti private della form

#Region "Gestione funzioni esterne"
    ''' <summary>
    ''' Opens the preposti dialog modally; the handler resumes only after the dialog closes, then
    ''' reads InsiemeLavoratori without checking how the dialog was closed, so the boxes are always
    ''' rewritten from it.
    ''' </summary>
    Private Sub ButtonPreposto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreposto.Click
        'Selezione dei Preposti
        Dim lavForm As New LavoratoriForm("PR", codAz, opz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        insLav = lavForm.InsiemeLavoratori
        ' The caption shows the selection count; for example, three selected workers give "Nr. 3".
        Me.ButtonPreposto.Text = "Nr. " & insLav.Count
        Chiave = ""
        ' With two selected workers named A and B, the loop yields "A;B;", with a semicolon after
        ' each name. The names come in the hashtable's enumeration order, which need not match the
        ' order of selection.
        If insLav.Count > 1 Then
            txtPreposti.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            ' "0" marks a multi-person selection. Together with ReadOnly, it stops
            ' txtPreposti_LostFocus from editing or inserting a single record from the list text.
            Me.txtPrepostiCod.Text = 0
        Else
            txtPreposti.ReadOnly = False
            ' With exactly one worker, the box stays editable and the Cod box gets that worker's
            ' key, so a later edit updates that record. With none, both boxes end up empty.
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtPrepostiCod.Text = insLav.Keys(0)
            Else
                Me.txtPrepostiCod.Text = ""
            End If
        End If
        Me.txtPreposti.Text = Chiave
        ' LoadPP gets an empty argument here, while the first aid and fire service handlers pass
        ' "PS" and "AI". Unlike those handlers, this one does not call LoadPreposti.
        LoadPP("")
        LoadDirigenti()
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' Follows the same flow as the preposti handler, filling ButtonProntoSoccorso,
    ''' txtProntoSoccorso and txtProntoSoccorsoCod from the first aid dialog.
    ''' </summary>
    Private Sub ButtonProntoSoccorso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProntoSoccorso.Click
        'Selezione dei Primoc Soccorso
        Dim lavForm As New LavoratoriForm("PS", codAz, opz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        insLav = lavForm.InsiemeLavoratori
        Me.ButtonProntoSoccorso.Text = "Nr. " & insLav.Count
        Chiave = ""
        If insLav.Count > 1 Then
            txtProntoSoccorso.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            Me.txtProntoSoccorsoCod.Text = 0
        Else
            txtProntoSoccorso.ReadOnly = False
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtProntoSoccorsoCod.Text = insLav.Keys(0)
            Else
                Me.txtProntoSoccorsoCod.Text = ""
            End If
        End If
        Me.txtProntoSoccorso.Text = Chiave
        ' Calls LoadPP with "PS", then also refreshes the preposti, dirigenti and worker lists.
        LoadPP("PS")
        LoadPreposti()
        LoadDirigenti()
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' Handles fire service selection with the same single, multiple or empty rules, writing to
    ''' ButtonAntincendio, txtAntincendio and txtAntincendioCod.
    ''' </summary>
    Private Sub ButtonAntincendio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAntincendio.Click
        Dim lavForm As New LavoratoriForm("AI", codAz, opz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        insLav = lavForm.InsiemeLavoratori
        Me.ButtonAntincendio.Text = "Nr. " & insLav.Count
        Chiave = ""
        If insLav.Count > 1 Then
            txtAntincendio.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            Me.txtAntincendioCod.Text = 0
        Else
            txtAntincendio.ReadOnly = False
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtAntincendioCod.Text = insLav.Keys(0)
            Else
                Me.txtAntincendioCod.Text = ""
            End If
        End If
        Me.txtAntincendio.Text = Chiave
        LoadPP("AI")
        LoadPreposti()
        LoadDirigenti()
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' No selection is read back from this dialog; once it closes, the fields are refilled only by
    ''' LoadDatore and LoadLavoratori.
    ''' </summary>
    Private Sub ButtonSelezionaDatoreLavoro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaDatoreLavoro.Click
        'Selezione del Datore di Lavoro
        Dim lavForm As New SelezionaLavoratoriForm("DL", codAz, dbCon)
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        LoadDatore()
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' The RSPP can be picked from the company's workers only when the combo is not set to
    ''' "Esterno". Otherwise a warning is shown and no dialog opens.
    ''' </summary>
    Private Sub ButtonSelezionaRSPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaRSPP.Click
        'Selezione dell'RSPP
        If Not cmbRSPPEsterno.SelectedItem.Equals("Esterno") Then
            Dim lavForm As New SelezionaLavoratoriForm("RP", codAz, dbCon)
            lavForm.Icon = Me.Icon
            lavForm.ShowDialog()
            LoadRSPP()
            LoadLavoratori()
        Else
            MsgBox("Impossibile selezionare l'RSPP esterno tra i lavoratori dell'azienda!", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Handles ASPP selection through SelezionaLavoratoriForm, filling ButtonASPP, txtASPP and
    ''' txtASPPCod with the same single, multiple or empty rules. Afterwards only the worker list is
    ''' reloaded.
    ''' </summary>
    Private Sub ButtonSelezionaASPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaASPP.Click
        'Selezione degli ASPP
        Dim lavForm As New SelezionaLavoratoriForm("AP", codAz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()

        insLav = lavForm.InsiemeLavoratori
        Me.ButtonASPP.Text = "Nr. " & insLav.Count
        Chiave = ""
        If insLav.Count > 1 Then
            txtASPP.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            Me.txtASPPCod.Text = 0
        Else
            txtASPP.ReadOnly = False
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtASPPCod.Text = insLav.Keys(0)
            Else
                Me.txtASPPCod.Text = ""
            End If
        End If
        Me.txtASPP.Text = Chiave
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' Handles dirigenti selection, writing to ButtonDirigente, txtDirigente and txtDirigenteCod.
    ''' These controls are not named after the button that raises this handler.
    ''' </summary>
    Private Sub ButtonSelezionaDirigenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaDirigenti.Click
        'Selezione dei Dirigenti
        Dim lavForm As New SelezionaLavoratoriForm("DI", codAz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        insLav = lavForm.InsiemeLavoratori
        Me.ButtonDirigente.Text = "Nr. " & insLav.Count
        Chiave = ""
        If insLav.Count > 1 Then
            txtDirigente.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            Me.txtDirigenteCod.Text = 0
        Else
            txtDirigente.ReadOnly = False
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtDirigenteCod.Text = insLav.Keys(0)
            Else
                Me.txtDirigenteCod.Text = ""
            End If
        End If
        Me.txtDirigente.Text = Chiave
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' Offers a second way to pick preposti, through SelezionaLavoratoriForm instead of
    ''' LavoratoriForm. It updates the same ButtonPreposto, txtPreposti and txtPrepostiCod controls
    ''' but reloads only the worker list.
    ''' </summary>
    Private Sub ButtonSelezionaPreposti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaPreposti.Click
        'Selezione dei Preposti
        Dim lavForm As New SelezionaLavoratoriForm("PR", codAz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        insLav = lavForm.InsiemeLavoratori
        Me.ButtonPreposto.Text = "Nr. " & insLav.Count
        Chiave = ""
        If insLav.Count > 1 Then
            txtPreposti.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            Me.txtPrepostiCod.Text = 0
        Else
            txtPreposti.ReadOnly = False
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtPrepostiCod.Text = insLav.Keys(0)
            Else
                Me.txtPrepostiCod.Text = ""
            End If
        End If
        Me.txtPreposti.Text = Chiave
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' The role code passed to the dialog depends on the cmbRLS item: "RLS" opens it with "RS", and
    ''' any other item opens it with "RT". In both cases LoadRLST then refills the fields.
    ''' </summary>
    Private Sub ButtonSelezionaRLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaRLS.Click
        'Seleziona RLS
        If cmbRLS.SelectedItem.Equals("RLS") Then
            Dim lavForm As New SelezionaLavoratoriForm("RS", codAz, dbCon)
            lavForm.Icon = Me.Icon
            lavForm.ShowDialog()
        Else
            Dim lavForm As New SelezionaLavoratoriForm("RT", codAz, dbCon)
            lavForm.Icon = Me.Icon
            lavForm.ShowDialog()
        End If
        LoadRLST()

        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' Handles first aid selection through SelezionaLavoratoriForm, using the same controls as
    ''' ButtonProntoSoccorso_Click. It skips the LoadPP, preposti and dirigenti reloads.
    ''' </summary>
    Private Sub ButtonSelezionaProntoSoccorso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaProntoSoccorso.Click
        Dim lavForm As New SelezionaLavoratoriForm("PS", codAz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        insLav = lavForm.InsiemeLavoratori
        Me.ButtonProntoSoccorso.Text = "Nr. " & insLav.Count
        Chiave = ""
        If insLav.Count > 1 Then
            txtProntoSoccorso.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            Me.txtProntoSoccorsoCod.Text = 0
        Else
            txtProntoSoccorso.ReadOnly = False
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtProntoSoccorsoCod.Text = insLav.Keys(0)

            Else
                Me.txtProntoSoccorsoCod.Text = ""
            End If
        End If
        Me.txtProntoSoccorso.Text = Chiave
        LoadLavoratori()
    End Sub
    ''' <summary>
    ''' Handles fire service selection through SelezionaLavoratoriForm, mirroring
    ''' ButtonAntincendio_Click but reloading only the worker list.
    ''' </summary>
    Private Sub ButtonSelezionaAntincendio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelezionaAntincendio.Click
        Dim lavForm As New SelezionaLavoratoriForm("AI", codAz, dbCon)
        Dim insLav As Hashtable
        Dim Valore As Integer
        Dim Chiave As String
        lavForm.Icon = Me.Icon
        lavForm.ShowDialog()
        insLav = lavForm.InsiemeLavoratori
        Me.ButtonAntincendio.Text = "Nr. " & insLav.Count
        Chiave = ""
        If insLav.Count > 1 Then
            txtAntincendio.ReadOnly = True
            For Each Valore In insLav.Keys
                Chiave = Chiave & insLav.Item(Valore) & ";"
            Next
            Me.txtAntincendioCod.Text = 0

        Else
            txtAntincendio.ReadOnly = False
            If insLav.Count = 1 Then
                Chiave = insLav.Item(insLav.Keys(0))
                Me.txtAntincendioCod.Text = insLav.Keys(0)
            Else
                Me.txtAntincendioCod.Text = ""
            End If

        End If
        Me.txtAntincendio.Text = Chiave
        LoadLavoratori()
    End Sub
#End Region
#Region "Gestione e modifica Medico Competente"
    ''' <summary>
    ''' Saves the doctor when the field loses focus, choosing an action from the two boxes. Text
    ''' with a code updates the name; text without a code inserts a new Medico for codAz and stores
    ''' the returned code; empty text with a code asks whether to delete. The text is not trimmed,
    ''' so a field holding only spaces counts as a name.
    ''' </summary>
    Private Sub txtMedico_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedico.LostFocus
        'Gestione Medico
        If Me.txtMedico.Text.Length > 0 Then
            If Me.txtMedicoCod.Text.Length > 0 Then
                ' Loads the full record first, so that only Nominativo changes when ModificaMedico
                ' writes it back.
                Dim med As Medico = Medico.DettaglioMedico(txtMedicoCod.Text, dbCon)
                med.Nominativo = txtMedico.Text
                Call Medico.ModificaMedico(med, dbCon)
            Else
                Dim med As New Medico
                With med
                    .CodiceAzienda = codAz
                    .Nominativo = txtMedico.Text
                End With
                Me.txtMedicoCod.Text = Medico.InserisciMedico(med, dbCon)
            End If
        Else
            If Me.txtMedicoCod.Text.Length > 0 Then
                'Richiesta di conferma per la cancellazione dalla tabella relazionale.
                Dim Sicuro As Integer = MsgBox("Eliminare il Medico?", vbYesNo + vbQuestion + vbDefaultButton2, "Richiesta Conferma")
                If Sicuro = vbYes Then
                    Medico.EliminaMedico(txtMedicoCod.Text, dbCon)
                    Me.txtMedicoCod.Text = ""
                    Me.txtMedico.Text = ""
                Else
                    ' If the user answers No, the stored name is read back from the database and
                    ' focus returns to the box, so the field is not left empty.
                    txtMedico.Text = Medico.DettaglioMedico(txtMedicoCod.Text, dbCon).Nominativo
                    txtMedico.Focus()
                End If
            End If
        End If
    End Sub

#End Region
#Region "Gestione RLS/RLST"
    ''' <summary>
    ''' Handles the RLS/RLST name box the same way as the doctor's, but on a Lavoratore record.
    ''' Deleting only clears the RLST flag on the worker; the worker record itself stays.
    ''' </summary>
    Private Sub txtRLS_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRLS.LostFocus
        'Gestione RLS
        If Me.txtRLS.Text.Length > 0 Then
            If Me.txtRLSCod.Text.Length > 0 Then
                Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtRLSCod.Text, dbCon)
                lav.Nominativo = txtRLS.Text
                Call Lavoratore.ModificaLavoratore(lav, dbCon)
                LoadLavoratori()
            Else
                Dim lav As New Lavoratore
                With lav
                    .CodiceAzienda = codAz
                    .Nominativo = txtAntincendio.Text
                    .Nominativo = txtRLS.Text
                    ' A new record is flagged RLST, and IsRLST follows the combo: "RLST" stores
                    ' True and any other item stores False.
                    .RLST = True
                    If Me.cmbRLS.SelectedItem.Equals("RLST") Then
                        .IsRLST = True
                    Else
                        .IsRLST = False
                    End If
                End With
                ' The code returned by InserisciLavoratore goes into txtRLSCod, so the next
                ' LostFocus takes the update branch instead of inserting again.
                Me.txtRLSCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)
                LoadLavoratori()
            End If
        Else
            If Me.txtRLSCod.Text.Length > 0 Then
                'Richiesta di conferma per la cancellazione dalla tabella relazionale.
                Dim Sicuro As Integer = MsgBox("Eliminare lo stato di RLS/RLST?", vbYesNo + vbQuestion + vbDefaultButton2, "Richiesta Conferma")
                If Sicuro = vbYes Then
                    Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtRLSCod.Text, dbCon)
                    lav.RLST = False
                    Call Lavoratore.ModificaLavoratore(lav, dbCon)
                    Me.txtRLSCod.Text = ""
                    Me.txtRLS.Text = ""
                    ' Resets the combo to "RLS" along with the cleared boxes.
                    cmbRLS.SelectedItem = "RLS"
                    LoadLavoratori()
                Else
                    Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtRLSCod.Text, dbCon)
                    txtRLS.Text = lav.Nominativo
                    ' If the user answers No, both the name and the combo are restored from the
                    ' stored record, with IsRLST deciding between "RLST" and "RLS".
                    If lav.IsRLST Then
                        cmbRLS.SelectedItem = "RLST"
                    Else
                        cmbRLS.SelectedItem = "RLS"
                    End If
                    txtRLS.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only on user changes, not when code sets SelectedItem. So the
    ''' restores in txtRLS_LostFocus do not trigger a write here.
    ''' </summary>
    Private Sub cmbRLS_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRLS.SelectionChangeCommitted
        ' With no linked code, the new combo value stays on screen only; txtRLS_LostFocus reads it
        ' when it inserts the record.
        If Me.txtRLSCod.Text.Length > 0 Then
            Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtRLSCod.Text, dbCon)
            If cmbRLS.SelectedItem.Equals("RLST") Then
                lav.IsRLST = True
            Else
                lav.IsRLST = False
            End If
            Call Lavoratore.ModificaLavoratore(lav, dbCon)
            LoadLavoratori()
            ' When codAz is above zero, campoMod is set to the combo's name and
            ' ButtonModifica_Click is called directly, as if the button had been clicked.
            If codAz > 0 Then
                campoMod = "cmbRLS"
                Call Me.ButtonModifica_Click(Me.ButtonModifica, New System.EventArgs)
            End If
        End If
    End Sub
#End Region
#Region "Gestione Antincendio e Pronto Soccorso"

    ''' <summary>
    ''' Runs only while the box is writable. With several workers selected the box is read-only, so
    ''' the semicolon list is never saved as one name.
    ''' </summary>
    Private Sub txtAntincendio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAntincendio.LostFocus
        'Gestione Antincendio
        If Not Me.txtAntincendio.ReadOnly Then
            ' Trim makes whitespace-only text count as empty, so it leads to the removal prompt
            ' rather than being saved.
            If Trim(Me.txtAntincendio.Text).Length > 0 Then
                If Me.txtAntincendioCod.Text.Length > 0 Then
                    ' Changes only Nominativo on the loaded record, keeping its other flags. It
                    ' then calls LoadPP with "AI", LoadPreposti and LoadDirigenti, but not
                    ' LoadLavoratori.
                    Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtAntincendioCod.Text, dbCon)
                    lav.Nominativo = txtAntincendio.Text
                    Call Lavoratore.ModificaLavoratore(lav, dbCon)
                    LoadPP("AI")
                    LoadPreposti()
                    LoadDirigenti()
                Else
                    Dim lav As New Lavoratore
                    With lav
                        .CodiceAzienda = codAz
                        .Nominativo = txtAntincendio.Text
                        .Antincendio = True
                    End With
                    ' Inserts a new worker with the Antincendio flag set and stores the returned
                    ' code. The caption is set to "Nr. 1" directly rather than recounted.
                    Me.txtAntincendioCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)
                    Me.ButtonAntincendio.Text = "Nr. 1"
                End If
            Else
                If Me.txtAntincendioCod.Text.Length > 0 Then
                    'Richiesta di conferma per la cancellazione dalla tabella relazionale.
                    Dim Sicuro As Integer = MsgBox("Eliminare lo stato di addetto al servizio antincendio?", vbYesNo + vbQuestion + vbDefaultButton2, "Richiesta Conferma")
                    If Sicuro = vbYes Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtAntincendioCod.Text, dbCon)
                        ' Removal clears only the Antincendio flag and keeps the worker record.
                        ' The boxes are emptied and the caption drops to "Nr. 0".
                        lav.Antincendio = False
                        Call Lavoratore.ModificaLavoratore(lav, dbCon)
                        Me.txtAntincendioCod.Text = ""
                        Me.txtAntincendio.Text = ""
                        Me.ButtonAntincendio.Text = "Nr. 0"
                        LoadLavoratori()
                    Else
                        ' If the user answers No, the stored name is put back and focus returns,
                        ' so the box does not stay blank.
                        txtAntincendio.Text = Lavoratore.DettaglioLavoratore(txtAntincendioCod.Text, dbCon).Nominativo
                        txtAntincendio.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules as txtAntincendio_LostFocus to the ProntoSoccorso flag and its
    ''' controls, calling LoadPP with "PS" after an update.
    ''' </summary>
    Private Sub txtProntoSoccorso_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProntoSoccorso.LostFocus
        'Gestione Primosoccorso
        If Not Me.txtProntoSoccorso.ReadOnly Then
            If Trim(Me.txtProntoSoccorso.Text).Length > 0 Then
                If Me.txtProntoSoccorsoCod.Text.Length > 0 Then
                    Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtProntoSoccorsoCod.Text, dbCon)
                    lav.Nominativo = txtProntoSoccorso.Text
                    Call Lavoratore.ModificaLavoratore(lav, dbCon)
                    LoadPP("PS")
                    LoadPreposti()
                    LoadDirigenti()
                Else
                    Dim lav As New Lavoratore
                    With lav
                        .CodiceAzienda = codAz
                        .Nominativo = txtProntoSoccorso.Text
                        .ProntoSoccorso = True
                    End With
                    ' The returned code makes later edits take the update branch. The caption is
                    ' set to "Nr. 1" without a recount.
                    Me.txtProntoSoccorsoCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)
                    Me.ButtonProntoSoccorso.Text = "Nr. 1"
                End If
            Else
                If Me.txtProntoSoccorsoCod.Text.Length > 0 Then
                    'Richiesta di conferma per la cancellazione dalla tabella relazionale.
                    Dim Sicuro As Integer = MsgBox("Eliminare lo stato di addetto al servizio di pronto soccorso?", vbYesNo + vbQuestion + vbDefaultButton2, "Richiesta Conferma")
                    If Sicuro = vbYes Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtProntoSoccorsoCod.Text, dbCon)
                        ' Removal clears only the ProntoSoccorso flag, leaving the worker and any
                        ' other roles it holds.
                        lav.ProntoSoccorso = False
                        Call Lavoratore.ModificaLavoratore(lav, dbCon)
                        Me.txtProntoSoccorsoCod.Text = ""
                        Me.txtProntoSoccorso.Text = ""
                        Me.ButtonProntoSoccorso.Text = "Nr. 0"
                        LoadLavoratori()
                    Else
                        txtProntoSoccorso.Text = Lavoratore.DettaglioLavoratore(txtProntoSoccorsoCod.Text, dbCon).Nominativo
                        txtProntoSoccorso.Focus()
                    End If
                End If
            End If
        End If
    End Sub

#End Region
#Region "Gestione Preposti"

    ''' <summary>
    ''' Applies the same pattern to preposti using the Preposto flag. An update calls LoadPP with an
    ''' empty argument and LoadDirigenti, but not LoadPreposti.
    ''' </summary>
    Private Sub txtPreposti_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreposti.LostFocus
        'Gestione Preposti
        If Not Me.txtPreposti.ReadOnly Then
            If Trim(Me.txtPreposti.Text).Length > 0 Then
                If Me.txtPrepostiCod.Text.Length > 0 Then
                    Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtPrepostiCod.Text, dbCon)
                    lav.Nominativo = txtPreposti.Text
                    Call Lavoratore.ModificaLavoratore(lav, dbCon)
                    LoadPP("")
                    LoadDirigenti()
                Else
                    Dim lav As New Lavoratore
                    With lav
                        .CodiceAzienda = codAz
                        .Nominativo = txtPreposti.Text
                        .Preposto = True
                    End With
                    ' Inserts a new worker flagged only as Preposto, stores its code so the next
                    ' LostFocus updates rather than inserts, and sets the caption to "Nr. 1".
                    Me.txtPrepostiCod.Text = Lavoratore.InserisciLavoratore(lav, dbCon)
                    Me.ButtonPreposto.Text = "Nr. 1"
                End If
            Else
                If Me.txtPrepostiCod.Text.Length > 0 Then
                    'Richiesta di conferma per la cancellazione dalla tabella relazionale.
                    Dim Sicuro As Integer = MsgBox("Eliminare lo stato di preposto?", vbYesNo + vbQuestion + vbDefaultButton2, "Richiesta Conferma")
                    If Sicuro = vbYes Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(txtPrepostiCod.Text, dbCon)
                        ' Clearing the Preposto flag keeps the worker record. The boxes are
                        ' emptied and the caption is reset to "Nr. 0".
                        lav.Preposto = False
                        Call Lavoratore.ModificaLavoratore(lav, dbCon)
                        Me.txtPrepostiCod.Text = ""
                        Me.txtPreposti.Text = ""
                        Me.ButtonPreposto.Text = "Nr. 0"
                        LoadLavoratori()
                    Else
                        ' If the user answers No, the stored name is restored and focus is put
                        ' back on the box.
                        txtPreposti.Text = Lavoratore.DettaglioLavoratore(txtPrepostiCod.Text, dbCon).Nominativo
                        txtPreposti.Focus()
                    End If
                End If
            End If
        End If
    End Sub
#End Region
End Class

' Handles the buttons and fields of a company form: cancelling or deleting the current company,
' opening modal dialogs for the safety roles, looking up municipalities and ATECO codes, and
' gating document, forms and training generation behind demo, licence and required-role checks.
' The handlers share the form's state: codAz (the current company code, positive when one is
' loaded), isNew, the hidden code boxes beside each name box, and the saved role names that
' cancelling restores. Dialogs are created, shown modally and read back through their properties,
' and some are disposed afterwards. The form then refreshes its lists with LoadPP and
' LoadLavoratori. Editing a loaded company enters edit mode by calling ButtonModifica_Click
' directly.
Imports PennyWise.DotNet.Tools
Imports Ionic.Zip

Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancels the current edit. With no company (codAz = -1), enableControl resets the editing
    ''' controls. With a loaded company, role names changed in the database during the edit are
    ''' written back, the company is reloaded and the toolbar returns to browse state.
    ''' </summary>
    Private Sub ButtonAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        If codAz = -1 Then
            enableControl(False, True)
        End If
        txtCodice.Enabled = True
        ButtonCercaAzienda.Enabled = True
        TabControlPrincipale.SelectedTab = TabPageGenerali
        ' A codAz greater than zero means a stored company is loaded. Otherwise the code box is
        ' emptied, so the later empty-code check disables the company buttons.
        If codAz > 0 Then
            txtCodice.Text = codAz
            ' Only a company that is not being created has stored roles to revert.
            If Not isNew Then
                'Ripristino i precedenti valori dei PP
                Try
                    ' Role name boxes are saved straight to the database during editing
                    ' (txtRapprLegale_LostFocus does this for the legal representative).
                    ' Cancelling must therefore write the saved names (rapp, dat, rspp, ...) back,
                    ' because a reload alone would show the edited names. Each block runs only
                    ' when the hidden code box holds a code and the visible name differs from the
                    ' saved one.
                    If txtRapprLegaleCod.Text.Length > 0 AndAlso Not txtRapprLegale.Text.Equals(rapp) Then
                        Dim rp As RappresentanteLegale = RappresentanteLegale.DettaglioRappresentanteLegale(CInt(txtRapprLegaleCod.Text), dbCon)
                        rp.Nominativo = rapp
                        RappresentanteLegale.ModificaRappresentanteLegale(rp, dbCon)
                    End If
                    If txtDatoreCod.Text.Length > 0 AndAlso Not txtDatore.Text.Equals(dat) Then
                        ' The stored code datCod, not the text box, selects the record to revert.
                        ' The other worker roles below likewise use their saved codes.
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(datCod, dbCon)
                        lav.Nominativo = dat
                        Lavoratore.ModificaLavoratore(lav, dbCon)
                    End If
                    If txtRSPPCod.Text.Length > 0 Then
                        If Not txtRSPP.Text.Equals(rspp) Then
                            Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(rsppCod, dbCon)
                            lav.Nominativo = rspp
                            Lavoratore.ModificaLavoratore(lav, dbCon)
                        End If
                        ' The RSPP's internal/external choice is reverted separately from the
                        ' name. A saved rsppEst of "Esterno" sets RSPPEsterno True and any other
                        ' value sets it False, then the combo is reset to the saved choice.
                        If cmbRSPPEsterno.SelectedItem <> rsppEst Then
                            Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(rsppCod, dbCon)
                            If rsppEst.Equals("Esterno") Then
                                lav.RSPPEsterno = True
                            Else
                                lav.RSPPEsterno = False
                            End If
                            Lavoratore.ModificaLavoratore(lav, dbCon)
                            cmbRSPPEsterno.SelectedItem = rsppEst
                        End If
                    End If
                    ' A code of 0 marks several assistants selected at once, because the ASPP
                    ' button writes 0 when more than one is chosen. A name is therefore restored
                    ' only for a single, positive code. The Dirigente, Preposti, Pronto Soccorso
                    ' and Antincendio blocks use the same test.
                    If txtASPPCod.Text.Length > 0 AndAlso Integer.Parse(txtASPPCod.Text) > 0 AndAlso Not txtASPP.Text.Equals(aspp) Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(asppCod, dbCon)
                        lav.Nominativo = aspp
                        Lavoratore.ModificaLavoratore(lav, dbCon)
                    End If
                    If txtMedicoCod.Text.Length > 0 AndAlso Not txtMedico.Text.Equals(med) Then
                        ' The doctor is looked up by company code through DettaglioMedicoAzienda
                        ' rather than by txtMedicoCod.
                        Dim medAz As Medico = Medico.DettaglioMedicoAzienda(codAz, dbCon)
                        medAz.Nominativo = med
                        Medico.ModificaMedico(medAz, dbCon)
                    End If
                    If txtRLSCod.Text.Length > 0 Then
                        If Not txtRLS.Text.Equals(rls) Then
                            Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(rlsCod, dbCon)
                            lav.Nominativo = rls
                            Lavoratore.ModificaLavoratore(lav, dbCon)
                        End If
                        ' A saved rlsType of "RLS" clears IsRLST and any other saved value sets
                        ' it, matching the two combo entries written by the RLS button.
                        If cmbRLS.SelectedItem <> rlsType Then
                            Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(rlsCod, dbCon)
                            If rlsType.Equals("RLS") Then
                                lav.IsRLST = False
                            Else
                                lav.IsRLST = True
                            End If
                            Lavoratore.ModificaLavoratore(lav, dbCon)
                            cmbRLS.SelectedItem = rlsType
                        End If
                    End If
                    If txtDirigenteCod.Text.Length > 0 AndAlso Integer.Parse(txtDirigenteCod.Text) > 0 AndAlso Not txtDirigente.Text.Equals(dir) Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(dirCod, dbCon)
                        lav.Nominativo = dir
                        Lavoratore.ModificaLavoratore(lav, dbCon)
                    End If
                    If txtPrepostiCod.Text.Length > 0 AndAlso Integer.Parse(txtPrepostiCod.Text) > 0 AndAlso Not txtPreposti.Text.Equals(prep) Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(prepCod, dbCon)
                        lav.Nominativo = prep
                        Lavoratore.ModificaLavoratore(lav, dbCon)
                    End If
                    If txtProntoSoccorsoCod.Text.Length > 0 AndAlso Integer.Parse(txtProntoSoccorsoCod.Text) > 0 AndAlso Not txtProntoSoccorso.Text.Equals(proSocc) Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(proSoccCod, dbCon)
                        lav.Nominativo = proSocc
                        Lavoratore.ModificaLavoratore(lav, dbCon)
                    End If
                    If txtAntincendioCod.Text.Length > 0 AndAlso Integer.Parse(txtAntincendioCod.Text) > 0 AndAlso Not txtAntincendio.Text.Equals(antinc) Then
                        Dim lav As Lavoratore = Lavoratore.DettaglioLavoratore(antincCod, dbCon)
                        lav.Nominativo = antinc
                        Lavoratore.ModificaLavoratore(lav, dbCon)
                    End If
                Catch ex As Exception
                End Try
            End If
        Else
            txtCodice.Text = ""
        End If
        ' Company and worker data are reloaded from the database after any reverts, so the boxes
        ' show the stored state.
        LoadDatiAziendali(codAz)
        LoadLavoratori()
        txtAzRagSoc.Focus()
        ButtonNuovo.Enabled = True
        ButtonModifica.Enabled = True
        ButtonCompila.Enabled = True
        ButtonModulistica.Enabled = True
        ButtonFormazione.Enabled = True
        ButtonSalva.Enabled = False
        ButtonAnnulla.Enabled = False
        ButtonElimina.Enabled = True
        ' An empty code box means no company is loaded: the company-specific buttons stay disabled
        ' and focus returns to the code box. Otherwise the detail tabs are re-enabled.
        If txtCodice.Text.Length = 0 Then
            ButtonModifica.Enabled = False
            ButtonCompila.Enabled = False
            ButtonModulistica.Enabled = False
            ButtonFormazione.Enabled = False
            ButtonElimina.Enabled = False
            txtCodice.Focus()
        Else
            TabPageAree.Enabled = True
            TabPageAttrezzature.Enabled = True
            TabPageMaterie.Enabled = True
            TabPageMansioni.Enabled = True
            TabPageDipendenti.Enabled = True
            TabPageCompilazione.Enabled = True
        End If
        isNew = False
    End Sub

    ''' <summary>
    ''' Deletes the current company. The form is cleared only when EliminaAzienda returns True;
    ''' otherwise nothing on screen changes.
    ''' </summary>
    Private Sub ButtonElimina_Click(sender As Object, e As System.EventArgs) Handles ButtonElimina.Click
        If Azienda.EliminaAzienda(codAz, dbCon) Then
            ClearAzienda()
            CheckAzienda()
            txtCodice.Text = ""
            txtCodice.Focus()
            isNew = False
        End If

    End Sub

    ''' <summary>
    ''' Shared KeyUp handler for the company and role text boxes: the first real keystroke on a
    ''' loaded company switches the form into edit mode.
    ''' </summary>
    Private Sub Modifica_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAzCap.KeyUp, txtAzCom.KeyUp, txtAzInd.KeyUp, txtAzRagSoc.KeyUp, txtAzProv.KeyUp, txtAzCittà.KeyUp, txtSedeProv.KeyUp, txtSedeCittà.KeyUp, txtSedeCap.KeyUp, txtSedeCom.KeyUp, txtSedeInd.KeyUp, txtAzTel.KeyUp, txtAzCF.KeyUp, txtAzPIva.KeyUp, txtDatore.KeyUp, txtAzAttEcon.KeyUp, txtRSPP.KeyUp, txtASPP.KeyUp, txtRapprLegale.KeyUp, txtMedico.KeyUp, txtRLS.KeyUp, txtDirigente.KeyUp, txtPreposti.KeyUp, txtAntincendio.KeyUp, txtProntoSoccorso.KeyUp, txtSedeFraz.KeyUp, txtAzFraz.KeyUp, txtAzFax.KeyUp, txtAtecoCod.KeyUp
        ' Navigation keys (Tab, Enter, Home, End, Left, Right) and Space are ignored, as are
        ' read-only boxes such as the multi-selection role boxes. The switch happens only while
        ' ButtonModifica is enabled and codAz is positive. Example: typing "a" in txtAzTel of
        ' company 12 records "txtAzTel" in campoMod and calls ButtonModifica_Click.
        If codAz > 0 AndAlso Not (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Space) AndAlso Not DirectCast(sender, System.Windows.Forms.TextBox).ReadOnly AndAlso ButtonModifica.Enabled Then
            ' campoMod keeps the name of the box that started the edit.
            campoMod = DirectCast(sender, System.Windows.Forms.TextBox).Name
            ButtonModifica_Click(ButtonModifica, New System.EventArgs())
        End If
    End Sub

    Private Sub ButtonOpzioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpzioni.Click

        ' The options dialog receives the module code, the options object and the connection; its
        ' result is not read here.
        Dim optFrm As New OpzioniForm(codModu, opz, dbCon)
        optFrm.Icon = Me.Icon
        optFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Generates the document. Demo mode stops first, then the module licence is checked when
    ''' protection is active, and an employer and an RSPP must be assigned before the options and
    ''' compile dialogs open.
    ''' </summary>
    Private Sub ButtonCompila_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCompila.Click

        ' In demo mode compilation is refused outright, before any licence or pen-drive check.
        If Protezione.Demo Then
            MsgBox("La compilazione del documento non è disponibile nella versione demo!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The licence stored for Moduli.DVR_Standard is validated against the ID read from the pen
        ' drive. A missing licence or a failed validation leaves moduloAttivo False and aborts.
        ' When Protezione.Attiva is False the whole check is skipped.
        PenDrive.ChechkPenDrive()
        If Protezione.Attiva Then
            Dim moduloAttivo As Boolean = False
            If Licenza.EsisteLicenza(Moduli.DVR_Standard, dbCon) Then
                Dim lic As Licenza = Licenza.DettaglioLicenza(Moduli.DVR_Standard, dbCon)
                If Moduli.ValidaLicenza(Moduli.DVR_Standard, lic.Licenza, PenDrive.GetPenDriveID()) Then
                    moduloAttivo = True
                End If
            End If
            If Not moduloAttivo Then
                MsgBox("Il modulo non è attivo, non è possibile generare documenti!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        'Controllo dell'esistenza del datore di lavoro
        Dim esisteDatore As Boolean = True
        ' An empty code box and the code -1 both mean no employer is assigned. Example: "" or "-1"
        ' aborts with a message, while "7" passes.
        Dim cod As String = txtDatoreCod.Text
        If cod.Length = 0 Then
            esisteDatore = False
        Else
            If Integer.Parse(cod) = -1 Then
                esisteDatore = False
            End If
        End If
        If Not esisteDatore Then
            MsgBox("Impossibile compilare il documento, è necessario specificare il datore di lavoro!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Controllo dell'esistenza dell'RSPP
        Dim esisteRSPP As Boolean = True
        ' The same rule applies to the RSPP code box.
        Dim cod2 As String = txtRSPPCod.Text
        If cod2.Length = 0 Then
            esisteRSPP = False
        Else
            If Integer.Parse(cod2) = -1 Then
                esisteRSPP = False
            End If
        End If
        If Not esisteRSPP Then
            MsgBox("Impossibile compilare il documento, è necessario specificare il RSPP!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The options dialog is shown modally first. Its outcome is not checked, so the compile
        ' dialog opens however the options dialog is closed.
        Dim opt As OpzioniForm
        opt = New OpzioniForm(codModu, opz, dbCon)
        opt.Icon = Me.Icon
        opt.ShowDialog()
        Dim compFrm As CompilaDocumentoForm = New CompilaDocumentoForm(codModu, opz, dbCon)
        ' The compile dialog learns the company through CodiceAzienda, which is set before the
        ' dialog is shown.
        compFrm.CodiceAzienda = codAz
        compFrm.Icon = Me.Icon
        compFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The company-level buttons are enabled only on the general and additional-data tabs, and
    ''' disabled on every other tab.
    ''' </summary>
    Private Sub TabControlPrincipale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPrincipale.SelectedIndexChanged

        If TabControlPrincipale.SelectedTab Is TabPageGenerali Or TabControlPrincipale.SelectedTab Is TabPageAggiuntivi Then
            EnableButtonAzienda(True)
        Else
            EnableButtonAzienda(False)
        End If

    End Sub

    ''' <summary>
    ''' Opens the document list of the current company modally.
    ''' </summary>
    Private Sub ButtonDocumenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDocumenti.Click

        Dim docFrm As AziendaDocumentiForm = New AziendaDocumentiForm(codAz, opz, dbCon)
        docFrm.Icon = Me.Icon
        docFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the forms dialog after the same licence, employer and RSPP checks as compilation, but
    ''' without the demo restriction.
    ''' </summary>
    Private Sub ButtonModulistica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonModulistica.Click

        PenDrive.ChechkPenDrive()
        If Protezione.Attiva Then
            Dim moduloAttivo As Boolean = False
            If Licenza.EsisteLicenza(Moduli.DVR_Standard, dbCon) Then
                Dim lic As Licenza = Licenza.DettaglioLicenza(Moduli.DVR_Standard, dbCon)
                If Moduli.ValidaLicenza(Moduli.DVR_Standard, lic.Licenza, PenDrive.GetPenDriveID()) Then
                    moduloAttivo = True
                End If
            End If
            If Not moduloAttivo Then
                MsgBox("Il modulo non è attivo, non è possibile generare documenti!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        'Controllo dell'esistenza del datore di lavoro
        Dim esisteDatore As Boolean = True
        Dim cod As String = txtDatoreCod.Text
        If cod.Length = 0 Then
            esisteDatore = False
        Else
            If Integer.Parse(cod) = -1 Then
                esisteDatore = False
            End If
        End If
        If Not esisteDatore Then
            MsgBox("Impossibile compilare la modulistica, è necessario specificare il datore di lavoro!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Controllo dell'esistenza dell'RSPP
        Dim esisteRSPP As Boolean = True
        Dim cod2 As String = txtRSPPCod.Text
        If cod2.Length = 0 Then
            esisteRSPP = False
        Else
            If Integer.Parse(cod2) = -1 Then
                esisteRSPP = False
            End If
        End If
        If Not esisteRSPP Then
            MsgBox("Impossibile compilare la modulistica, è necessario specificare il RSPP!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim modFrm As ModulisticaForm = New ModulisticaForm(codAz, dbCon)
        modFrm.Icon = Me.Icon
        modFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the training dialog behind the same licence, employer and RSPP checks as the forms
    ''' button.
    ''' </summary>
    Private Sub ButtonFormazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFormazione.Click

        PenDrive.ChechkPenDrive()
        If Protezione.Attiva Then
            Dim moduloAttivo As Boolean = False
            If Licenza.EsisteLicenza(Moduli.DVR_Standard, dbCon) Then
                Dim lic As Licenza = Licenza.DettaglioLicenza(Moduli.DVR_Standard, dbCon)
                If Moduli.ValidaLicenza(Moduli.DVR_Standard, lic.Licenza, PenDrive.GetPenDriveID()) Then
                    moduloAttivo = True
                End If
            End If
            If Not moduloAttivo Then
                MsgBox("Il modulo non è attivo, non è possibile generare documenti!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        'Controllo dell'esistenza del datore di lavoro
        Dim esisteDatore As Boolean = True
        Dim cod As String = txtDatoreCod.Text
        If cod.Length = 0 Then
            esisteDatore = False
        Else
            If Integer.Parse(cod) = -1 Then
                esisteDatore = False
            End If
        End If
        If Not esisteDatore Then
            MsgBox("Impossibile compilare la modulistica, è necessario specificare il datore di lavoro!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Controllo dell'esistenza dell'RSPP
        Dim esisteRSPP As Boolean = True
        Dim cod2 As String = txtRSPPCod.Text
        If cod2.Length = 0 Then
            esisteRSPP = False
        Else
            If Integer.Parse(cod2) = -1 Then
                esisteRSPP = False
            End If
        End If
        If Not esisteRSPP Then
            MsgBox("Impossibile compilare la modulistica, è necessario specificare il RSPP!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim modFrm As FormazioneForm = New FormazioneForm(codAz, opz, dbCon)
        modFrm.Icon = Me.Icon
        modFrm.ShowDialog()

    End Sub

    Private Sub ButtonRappLegAnag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRappLegAnag.Click

        ' -1 tells the dialog there is no current legal representative.
        Dim cod As Integer = -1
        If txtRapprLegaleCod.Text.Length > 0 Then
            cod = CInt(txtRapprLegaleCod.Text)
        End If

        Dim rpFrm As RappresentanteLegaleForm = New RappresentanteLegaleForm(cod, codAz, opz, dbCon)
        rpFrm.Icon = Me.Icon
        rpFrm.ShowDialog()
        ' Codice and Nominativo are read before Dispose. A code of 0 or less leaves both boxes as
        ' they were.
        If rpFrm.Codice > 0 Then
            txtRapprLegaleCod.Text = rpFrm.Codice
            txtRapprLegale.Text = rpFrm.Nominativo
        End If
        rpFrm.Dispose()

    End Sub

    ''' <summary>
    ''' GestisciSede handles the site boxes before the site dialog opens on the current site code.
    ''' After the dialog closes, NumeroSedi refreshes the site count.
    ''' </summary>
    Private Sub ButtonAddSede_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAddSede.Click

        GestisciSede()

        Dim ris As Integer
        Dim sedeFrm As SediOperativeForm = New SediOperativeForm(txtSedeCod.Text, codAz, opz, dbCon)
        sedeFrm.Icon = Me.Icon
        sedeFrm.ShowDialog()
        NumeroSedi()
        ris = sedeFrm.CodiceSede
        ' A positive CodiceSede loads that site into the boxes; otherwise every site box is
        ' emptied.
        If ris > 0 Then
            LoadSede(ris)
        Else
            txtSedeCod.Text = ""
            txtSedeInd.Text = ""
            txtSedeFraz.Text = ""
            txtSedeCom.Text = ""
            txtSedeCap.Text = ""
            txtSedeCittà.Text = ""
            txtSedeProv.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Saves the legal representative as soon as its name box loses focus. A non-empty name with a
    ''' code renames the record. A non-empty name without a code inserts one for codAz and keeps the
    ''' returned code. An empty name with a code asks whether to delete it. An empty name with an
    ''' empty code does nothing.
    ''' </summary>
    Private Sub txtRapprLegale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRapprLegale.LostFocus
        If txtRapprLegale.Text.Length > 0 Then
            If txtRapprLegaleCod.Text.Length > 0 Then
                Dim rprl As RappresentanteLegale = RappresentanteLegale.DettaglioRappresentanteLegale(CInt(txtRapprLegaleCod.Text), dbCon)
                rprl.Nominativo = txtRapprLegale.Text
                RappresentanteLegale.ModificaRappresentanteLegale(rprl, dbCon)
            Else
                Dim nuovoRappLeg As RappresentanteLegale = New RappresentanteLegale
                With nuovoRappLeg
                    .CodiceAzienda = codAz
                    .Nominativo = txtRapprLegale.Text
                End With
                txtRapprLegaleCod.Text = RappresentanteLegale.InserisciRappresentanteLegale(nuovoRappLeg, dbCon)
            End If
        Else
            If txtRapprLegaleCod.Text.Length > 0 Then
                'Richiesta conferma per eliminare l'addetto
                Dim ris As Integer = MsgBox("Eliminare il rappresentante legale?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
                If ris = MsgBoxResult.Yes Then
                    RappresentanteLegale.EliminaRappresentanteLegale(CInt(txtRapprLegaleCod.Text), dbCon)
                    txtRapprLegaleCod.Text = ""
                Else
                    ' On No, the stored name is read back from the database and focus returns to
                    ' the box.
                    txtRapprLegale.Text = RappresentanteLegale.DettaglioRappresentanteLegale(CInt(txtRapprLegaleCod.Text), dbCon).Nominativo
                    txtRapprLegale.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a municipality for the company address from the search dialog and fills the code,
    ''' postcode, city and province from the Comune record.
    ''' </summary>
    Private Sub ButtonAzCercaCom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAzCercaCom.Click

        ' The previous code is kept so that edit mode starts only when a loaded company actually
        ' gets a different municipality.
        Dim codiceAziendaPrecedente As String = txtAzCom.Text
        Dim comSelez As String
        Dim comFrm As ComuniRicercaForm = New ComuniRicercaForm(opz, dbCon)
        comFrm.Icon = Me.Icon
        comFrm.ShowDialog()
        comSelez = comFrm.CodiceComuneSelezionato
        comFrm.Dispose()
        ' An empty selection leaves all four boxes untouched.
        If comSelez.Length > 0 Then
            Dim com As Comune = Comune.DettaglioComune(comSelez, dbCon)
            txtAzCom.Text = comSelez
            txtAzCap.Text = com.Cap
            txtAzCittà.Text = com.Descrizione
            txtAzProv.Text = com.Provincia
            If codAz > 0 Then
                If Not codiceAziendaPrecedente.Equals(comSelez) Then
                    ButtonModifica_Click(ButtonModifica, New System.EventArgs())
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A typed code fills the postcode, city and province only when the code exists. An unknown
    ''' code leaves those boxes as they were.
    ''' </summary>
    Private Sub txtAzCom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAzCom.LostFocus

        If txtAzCom.Text.Length > 0 AndAlso Comune.EsisteComune(txtAzCom.Text, dbCon) Then
            With Comune.DettaglioComune(txtAzCom.Text, dbCon)
                txtAzCap.Text = .Cap
                txtAzCittà.Text = .Descrizione
                txtAzProv.Text = .Provincia
            End With
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the municipality search, for the ATECO code and its description.
    ''' </summary>
    Private Sub ButtonCercaAteco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCercaAteco.Click

        Dim codiceAziendaPrecedente As String = txtAtecoCod.Text
        Dim codSelez As String
        Dim atecoFrm As AtecoRicercaForm = New AtecoRicercaForm(opz, dbCon)
        atecoFrm.Icon = Me.Icon
        atecoFrm.ShowDialog()
        codSelez = atecoFrm.CodiceAtecoSelezionato
        atecoFrm.Dispose()
        If codSelez.Length > 0 Then
            txtAtecoCod.Text = codSelez
            txtAteco.Text = Ateco.DettaglioAteco(codSelez, dbCon).Descrizione
            If codAz > 0 Then
                If Not codiceAziendaPrecedente.Equals(codSelez) Then
                    ButtonModifica_Click(ButtonModifica, New System.EventArgs())
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the municipality boxes, the description is emptied when the code is blank or unknown,
    ''' so a stale description is not kept.
    ''' </summary>
    Private Sub txtAtecoCod_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAtecoCod.LostFocus

        If txtAtecoCod.Text.Length > 0 Then
            If Ateco.EsisteAteco(txtAtecoCod.Text, dbCon) Then
                txtAteco.Text = Ateco.DettaglioAteco(txtAtecoCod.Text, dbCon).Descrizione
            Else
                txtAteco.Text = ""
            End If
        Else
            txtAteco.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Municipality search for the operating-site address, with the same rules as the company
    ''' address search.
    ''' </summary>
    Private Sub ButtonSedeCercaCom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSedeCercaCom.Click

        Dim codiceAziendaPrecedente As String = txtSedeCom.Text
        Dim comSelez As String
        Dim comFrm As ComuniRicercaForm = New ComuniRicercaForm(opz, dbCon)
        comFrm.Icon = Me.Icon
        comFrm.ShowDialog()
        comSelez = comFrm.CodiceComuneSelezionato
        comFrm.Dispose()
        If comSelez.Length > 0 Then
            Dim com As Comune = Comune.DettaglioComune(comSelez, dbCon)
            txtSedeCom.Text = comSelez
            txtSedeCap.Text = com.Cap
            txtSedeCittà.Text = com.Descrizione
            txtSedeProv.Text = com.Provincia
            If codAz > 0 Then
                If Not codiceAziendaPrecedente.Equals(comSelez) Then
                    ButtonModifica_Click(ButtonModifica, New System.EventArgs())
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the site postcode, city and province when the typed code exists; an unknown code
    ''' changes nothing.
    ''' </summary>
    Private Sub txtSedeCom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSedeCom.LostFocus

        If txtSedeCom.Text.Length > 0 AndAlso Comune.EsisteComune(txtSedeCom.Text, dbCon) Then
            With Comune.DettaglioComune(txtSedeCom.Text, dbCon)
                txtSedeCap.Text = .Cap
                txtSedeCittà.Text = .Descrizione
                txtSedeProv.Text = .Provincia
            End With
        End If

    End Sub

    ''' <summary>
    ''' Leaving the sites group lets GestisciSede handle the site boxes, the same step the add-site
    ''' button runs first.
    ''' </summary>
    Private Sub GroupBoxSedi_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBoxSedi.Leave
        GestisciSede()
    End Sub

    ''' <summary>
    ''' Opens the employer dialog, passing -1 when no employer is set. If the chosen employer is
    ''' also flagged RSPP, the RSPP role is taken away from the previous holder.
    ''' </summary>
    Private Sub ButtonDatoreAnag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDatoreAnag.Click

        Dim cod As Integer = -1
        If txtDatoreCod.Text.Length > 0 Then
            cod = CInt(txtDatoreCod.Text)
        End If

        Dim isRSPP As Boolean = False

        Dim dlFrm As DatoreLavoroForm = New DatoreLavoroForm(cod, codAz, dbCon)
        dlFrm.Icon = Me.Icon
        dlFrm.ShowDialog()
        If dlFrm.Codice > 0 Then
            txtDatoreCod.Text = dlFrm.Codice
            txtDatore.Text = dlFrm.Nominativo
            isRSPP = dlFrm.RSPP
        End If
        dlFrm.Dispose()

        ' Only the first worker of the "RP" list is examined. If it is not the employer, an
        ' external RSPP is deleted in the background and an internal one just loses its RSPP flag.
        ' isRSPP can be True only when a code was returned, so txtDatoreCod holds a number here.
        If isRSPP Then
            Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("RP", codAz, dbCon)
            If lista.Count > 0 Then
                If lista(0).Codice <> Integer.Parse(txtDatoreCod.Text) Then
                    If lista(0).RSPPEsterno Then
                        Lavoratore.EliminaLavoratoreBackground(lista(0).Codice, dbCon)
                    Else
                        lista(0).RSPP = False
                        Lavoratore.ModificaLavoratore(lista(0), dbCon)
                    End If
                End If
            End If
        End If

        ' The employer role list and the workers are reloaded whether or not the dialog changed
        ' anything.
        LoadPP("DL")
        LoadLavoratori()

    End Sub

    ''' <summary>
    ''' Opens the RSPP dialog. The "RP" role list is reloaded only when a code comes back, and the
    ''' worker list in every case.
    ''' </summary>
    Private Sub ButtonRespSPPAnag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRSPPAnag.Click

        Dim cod As Integer = -1
        If txtRSPPCod.Text.Length > 0 Then
            cod = CInt(txtRSPPCod.Text)
        End If

        Dim rsppFrm As RSPPForm = New RSPPForm(cod, codAz, dbCon)
        rsppFrm.Icon = Me.Icon
        rsppFrm.ShowDialog()
        If rsppFrm.Codice > 0 Then
            txtRSPPCod.Text = rsppFrm.Codice
            txtRSPP.Text = rsppFrm.Nominativo
            LoadPP("RP")
        End If
        rsppFrm.Dispose()
        LoadLavoratori()

    End Sub

    ''' <summary>
    ''' Lets the user pick any number of workers for role "AP" and shows them in one box.
    ''' </summary>
    Private Sub ButtonAddettoSPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonASPP.Click

        Dim aspFrm As LavoratoriForm = New LavoratoriForm("AP", codAz, opz, dbCon)
        Dim tab As Hashtable
        Dim str As String, chiave As Integer
        aspFrm.Icon = Me.Icon
        aspFrm.ShowDialog()

        ' InsiemeLavoratori maps worker codes to names, and the button caption shows the count,
        ' e.g. "Nr. 3".
        tab = aspFrm.InsiemeLavoratori
        ButtonASPP.Text = "Nr. " & tab.Count

        str = ""
        ' With several workers, the names are joined with each followed by ";", the box becomes
        ' read-only and the code is set to 0. Example: two workers named A and B give "A;B;" in
        ' the table's enumeration order, with code 0. One worker gives an editable box with that
        ' name and code; none gives an empty name and an empty code.
        If tab.Count > 1 Then
            txtASPP.ReadOnly = True
            For Each chiave In tab.Keys
                str = str & tab(chiave) & ";"
            Next chiave
            txtASPPCod.Text = 0
        Else
            txtASPP.ReadOnly = False
            If tab.Count = 1 Then
                str = tab(tab.Keys(0))
                txtASPPCod.Text = tab.Keys(0)
            Else
                txtASPPCod.Text = ""
            End If
        End If

        txtASPP.Text = str
        LoadPP("AP")
        LoadLavoratori()

    End Sub

    ''' <summary>
    ''' Opens the doctor dialog. A returned code updates the code and name boxes, with no list
    ''' reload.
    ''' </summary>
    Private Sub ButtonMedicoAnag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMedicoAnag.Click

        Dim cod As Integer = -1
        If txtMedicoCod.Text.Length > 0 Then
            cod = CInt(txtMedicoCod.Text)
        End If

        Dim medFrm As MedicoForm = New MedicoForm(cod, codAz, opz, dbCon)
        medFrm.Icon = Me.Icon
        medFrm.ShowDialog()
        If medFrm.Codice > 0 Then
            txtMedicoCod.Text = medFrm.Codice
            txtMedico.Text = medFrm.Nominativo
        End If
        medFrm.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the RLS dialog. A returned worker also sets the combo to "RLST" or "RLS" from IsRlst,
    ''' the two values the cancel handler compares against rlsType.
    ''' </summary>
    Private Sub ButtonRLSAnag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRLSAnag.Click

        Dim cod As Integer = -1
        If txtRLSCod.Text.Length > 0 Then
            cod = CInt(txtRLSCod.Text)
        End If

        Dim rlsFrm As RLSForm = New RLSForm(cod, codAz, dbCon)
        rlsFrm.Icon = Me.Icon
        rlsFrm.ShowDialog()
        If rlsFrm.Codice > 0 Then
            txtRLSCod.Text = rlsFrm.Codice
            txtRLS.Text = rlsFrm.Nominativo
            If rlsFrm.IsRlst Then
                cmbRLS.SelectedItem = "RLST"
            Else
                cmbRLS.SelectedItem = "RLS"
            End If
            LoadLavoratori()
        End If
        rlsFrm.Dispose()

    End Sub

    ''' <summary>
    ''' Follows the same multi-selection pattern as the "AP" button, for role "DI": several names
    ''' give a read-only box and code 0, one gives its code, and none clears both.
    ''' </summary>
    Private Sub ButtonDirigente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDirigente.Click

        Dim aspFrm As LavoratoriForm = New LavoratoriForm("DI", codAz, opz, dbCon)
        Dim tab As Hashtable
        Dim str As String, chiave As Integer
        aspFrm.Icon = Me.Icon
        aspFrm.ShowDialog()

        tab = aspFrm.InsiemeLavoratori
        ButtonDirigente.Text = "Nr. " & tab.Count

        str = ""
        If tab.Count > 1 Then
            txtDirigente.ReadOnly = True
            For Each chiave In tab.Keys
                str = str & tab(chiave) & ";"
            Next chiave
            txtDirigenteCod.Text = 0
        Else
            txtDirigente.ReadOnly = False
            If tab.Count = 1 Then
                str = tab(tab.Keys(0))
                txtDirigenteCod.Text = tab.Keys(0)
            Else
                txtDirigenteCod.Text = ""
            End If
        End If

        txtDirigente.Text = str
        ' LoadPP is called with an empty role string, then LoadPreposti and LoadLavoratori refresh
        ' their lists.
        LoadPP("")
        LoadPreposti()
        LoadLavoratori()

    End Sub

End Class

' Fills the form's training tabs from stored records and lets the user pick or manage joint bodies
' for those tabs. LoadFormazioni reads every record for the company in codAz through dbCon, sends
' each one to the group of controls that matches its type code, and keeps each record's key in the
' matching codForm field. One shared click handler serves the five joint-body search buttons: it
' shows a modal search dialog, reads the selected code, loads that body's details and writes them
' into the tab that owns the clicked button. A second shared handler only opens the joint-body
' maintenance dialog.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FormazioneForm

    ''' <summary>
    ''' Copies each record field by field into the controls of one tab. Nothing is cleared first, so
    ''' any control that a record does not reach keeps its previous value. A tab with no record of
    ''' its type is left untouched.
    ''' </summary>
    Private Sub LoadFormazioni()
        ' Records come back in whatever order ListaFormazione returns them. If two records share a
        ' type code, the later one overwrites the earlier one's controls and its codForm field.
        For Each formazioneCorrente As Formazione In Formazione.ListaFormazione(codAz, dbCon)
            With formazioneCorrente
                ' The two-letter type code picks the target tab. A code outside the seven listed
                ' falls through with no Case Else, so that record is silently ignored.
                Select Case .Tipologia
                    ' The DI, PR, LA, LM and LB branches are identical apart from the control
                    ' suffix. A change to one of them usually has to be repeated in all five.
                    Case "DI"
                        ' The key is kept in a form field rather than in a control, so other code
                        ' in the class can tell which stored record this tab came from.
                        codFormDir = .Codice
                        ' Start and end dates are assigned through Value, so the controls must
                        ' accept whatever date type Formazione exposes.
                        txtDirDataInizio.Value = .DataInizio
                        txtDirDataFine.Value = .DataFine
                        txtOrgParDescrDir.Text = .OrganismoPariteticoDescrizione
                        txtOrgParIndDir.Text = .OrganismoPariteticoIndirizzo
                        txtOrgParCittaDir.Text = .OrganismoPariteticoCittà
                        txtRespDescrDir.Text = .ResponsabileDescrizione
                        txtRespIndDir.Text = .ResponsabileIndirizzo
                        txtRespCittaDir.Text = .ResponsabileCittà
                        txtSoggOrgDescrDir.Text = .SoggettoOrganizzatoreDescrizione
                        txtSoggOrgIndDir.Text = .SoggettoOrganizzatoreIndirizzo
                        txtSoggOrgCittaDir.Text = .SoggettoOrganizzatoreCittà
                        ' The one-letter organiser type selects one radio button. For a code other
                        ' than I, R, C or E, no button is set and the group keeps its earlier
                        ' state.
                        Select Case .SoggettoOrganizzatoreTipo
                            Case "I"
                                radioSoggOrgIntDir.Checked = True
                            Case "R"
                                radioSoggOrgRSPPEstDir.Checked = True
                            Case "C"
                                radioSoggOrgConsDir.Checked = True
                            Case "E"
                                radioSoggOrgEnteDir.Checked = True
                        End Select
                        ' The boolean is mapped to an explicit yes or no button instead of one
                        ' checkbox, so one of the pair is always set after this line.
                        If .SoggettoOrganizzatoreAccreditoRegionale Then
                            radioSoggOrgAccrRegDir.Checked = True
                        Else
                            radioSoggOrgAccrRegNoDir.Checked = True
                        End If
                        txtDoc1DescrDir.Text = .Docente1Descrizione
                        txtDoc1IndDir.Text = .Docente1Indirizzo
                        txtDoc1CittàDir.Text = .Docente1Città
                        txtDoc2DescrDir.Text = .Docente2Descrizione
                        txtDoc2IndDir.Text = .Docente2Indirizzo
                        txtDoc2CittàDir.Text = .Docente2Città
                        ' RLS consultation is mapped the same way: True checks the yes button and
                        ' False checks the no button.
                        If .RLSConsultato Then
                            radioRLSConsDir.Checked = True
                        Else
                            radioRLSConsNoDir.Checked = True
                        End If
                        ' The venue code works the same way as the organiser type. Unknown codes
                        ' leave the venue radios as they were.
                        Select Case .LuogoSvolgimento
                            Case "A"
                                radioCorsoAzDir.Checked = True
                            Case "L"
                                ' Only the L code writes the free-text venue description. With A,
                                ' U or E the text box keeps any earlier content.
                                radioCorsoPressoDir.Checked = True
                                txtPressoDir.Text = .LuogoSvolgimentoDescrizione
                            Case "U"
                                radioCorsoAulaDir.Checked = True
                            Case "E"
                                radioCorsoELearnDir.Checked = True
                        End Select
                    ' PR has the same layout as DI, with the Prep suffix and the codFormPrep key.
                    Case "PR"
                        codFormPrep = .Codice
                        txtPrepDataInizio.Value = .DataInizio
                        txtPrepDataFine.Value = .DataFine
                        txtOrgParDescrPrep.Text = .OrganismoPariteticoDescrizione
                        txtOrgParIndPrep.Text = .OrganismoPariteticoIndirizzo
                        txtOrgParCittaPrep.Text = .OrganismoPariteticoCittà
                        txtRespDescrPrep.Text = .ResponsabileDescrizione
                        txtRespIndPrep.Text = .ResponsabileIndirizzo
                        txtRespCittaPrep.Text = .ResponsabileCittà
                        txtSoggOrgDescrPrep.Text = .SoggettoOrganizzatoreDescrizione
                        txtSoggOrgIndPrep.Text = .SoggettoOrganizzatoreIndirizzo
                        txtSoggOrgCittaPrep.Text = .SoggettoOrganizzatoreCittà
                        Select Case .SoggettoOrganizzatoreTipo
                            Case "I"
                                radioSoggOrgIntPrep.Checked = True
                            Case "R"
                                radioSoggOrgRSPPEstPrep.Checked = True
                            Case "C"
                                radioSoggOrgConsPrep.Checked = True
                            Case "E"
                                radioSoggOrgEntePrep.Checked = True
                        End Select
                        If .SoggettoOrganizzatoreAccreditoRegionale Then
                            radioSoggOrgAccrRegPrep.Checked = True
                        Else
                            radioSoggOrgAccrRegNoPrep.Checked = True
                        End If
                        txtDoc1DescrPrep.Text = .Docente1Descrizione
                        txtDoc1IndPrep.Text = .Docente1Indirizzo
                        txtDoc1CittàPrep.Text = .Docente1Città
                        txtDoc2DescrPrep.Text = .Docente2Descrizione
                        txtDoc2IndPrep.Text = .Docente2Indirizzo
                        txtDoc2CittàPrep.Text = .Docente2Città
                        If .RLSConsultato Then
                            radioRLSConsPrep.Checked = True
                        Else
                            radioRLSConsNoPrep.Checked = True
                        End If
                        Select Case .LuogoSvolgimento
                            Case "A"
                                radioCorsoAzPrep.Checked = True
                            Case "L"
                                radioCorsoPressoPrep.Checked = True
                                txtPressoPrep.Text = .LuogoSvolgimentoDescrizione
                            Case "U"
                                radioCorsoAulaPrep.Checked = True
                            Case "E"
                                radioCorsoELearnPrep.Checked = True
                        End Select
                    ' LA has the same layout, with the LavA suffix.
                    Case "LA"
                        codFormLavA = .Codice
                        txtLavADataInizio.Value = .DataInizio
                        txtLavADataFine.Value = .DataFine
                        txtOrgParDescrLavA.Text = .OrganismoPariteticoDescrizione
                        txtOrgParIndLavA.Text = .OrganismoPariteticoIndirizzo
                        txtOrgParCittaLavA.Text = .OrganismoPariteticoCittà
                        txtRespDescrLavA.Text = .ResponsabileDescrizione
                        txtRespIndLavA.Text = .ResponsabileIndirizzo
                        txtRespCittaLavA.Text = .ResponsabileCittà
                        txtSoggOrgDescrLavA.Text = .SoggettoOrganizzatoreDescrizione
                        txtSoggOrgIndLavA.Text = .SoggettoOrganizzatoreIndirizzo
                        txtSoggOrgCittaLavA.Text = .SoggettoOrganizzatoreCittà
                        Select Case .SoggettoOrganizzatoreTipo
                            Case "I"
                                radioSoggOrgIntLavA.Checked = True
                            Case "R"
                                radioSoggOrgRSPPEstLavA.Checked = True
                            Case "C"
                                radioSoggOrgConsLavA.Checked = True
                            Case "E"
                                radioSoggOrgEnteLavA.Checked = True
                        End Select
                        If .SoggettoOrganizzatoreAccreditoRegionale Then
                            radioSoggOrgAccrRegLavA.Checked = True
                        Else
                            radioSoggOrgAccrRegNoLavA.Checked = True
                        End If
                        txtDoc1DescrLavA.Text = .Docente1Descrizione
                        txtDoc1IndLavA.Text = .Docente1Indirizzo
                        txtDoc1CittàLavA.Text = .Docente1Città
                        txtDoc2DescrLavA.Text = .Docente2Descrizione
                        txtDoc2IndLavA.Text = .Docente2Indirizzo
                        txtDoc2CittàLavA.Text = .Docente2Città
                        If .RLSConsultato Then
                            radioRLSConsLavA.Checked = True
                        Else
                            radioRLSConsNoLavA.Checked = True
                        End If
                        Select Case .LuogoSvolgimento
                            Case "A"
                                radioCorsoAzLavA.Checked = True
                            Case "L"
                                radioCorsoPressoLavA.Checked = True
                                txtPressoLavA.Text = .LuogoSvolgimentoDescrizione
                            Case "U"
                                radioCorsoAulaLavA.Checked = True
                            Case "E"
                                radioCorsoELearnLavA.Checked = True
                        End Select
                    ' LM has the same layout, with the LavM suffix.
                    Case "LM"
                        codFormLavM = .Codice
                        txtLavMDataInizio.Value = .DataInizio
                        txtLavMDataFine.Value = .DataFine
                        txtOrgParDescrLavM.Text = .OrganismoPariteticoDescrizione
                        txtOrgParIndLavM.Text = .OrganismoPariteticoIndirizzo
                        txtOrgParCittaLavM.Text = .OrganismoPariteticoCittà
                        txtRespDescrLavM.Text = .ResponsabileDescrizione
                        txtRespIndLavM.Text = .ResponsabileIndirizzo
                        txtRespCittaLavM.Text = .ResponsabileCittà
                        txtSoggOrgDescrLavM.Text = .SoggettoOrganizzatoreDescrizione
                        txtSoggOrgIndLavM.Text = .SoggettoOrganizzatoreIndirizzo
                        txtSoggOrgCittaLavM.Text = .SoggettoOrganizzatoreCittà
                        Select Case .SoggettoOrganizzatoreTipo
                            Case "I"
                                radioSoggOrgIntLavM.Checked = True
                            Case "R"
                                radioSoggOrgRSPPEstLavM.Checked = True
                            Case "C"
                                radioSoggOrgConsLavM.Checked = True
                            Case "E"
                                radioSoggOrgEnteLavM.Checked = True
                        End Select
                        If .SoggettoOrganizzatoreAccreditoRegionale Then
                            radioSoggOrgAccrRegLavM.Checked = True
                        Else
                            radioSoggOrgAccrRegNoLavM.Checked = True
                        End If
                        txtDoc1DescrLavM.Text = .Docente1Descrizione
                        txtDoc1IndLavM.Text = .Docente1Indirizzo
                        txtDoc1CittàLavM.Text = .Docente1Città
                        txtDoc2DescrLavM.Text = .Docente2Descrizione
                        txtDoc2IndLavM.Text = .Docente2Indirizzo
                        txtDoc2CittàLavM.Text = .Docente2Città
                        If .RLSConsultato Then
                            radioRLSConsLavM.Checked = True
                        Else
                            radioRLSConsNoLavM.Checked = True
                        End If
                        Select Case .LuogoSvolgimento
                            Case "A"
                                radioCorsoAzLavM.Checked = True
                            Case "L"
                                radioCorsoPressoLavM.Checked = True
                                txtPressoLavM.Text = .LuogoSvolgimentoDescrizione
                            Case "U"
                                radioCorsoAulaLavM.Checked = True
                            Case "E"
                                radioCorsoELearnLavM.Checked = True
                        End Select
                    ' LB has the same layout, with the LavB suffix. It is also the last tab served
                    ' by the joint-body search handler's Else branch.
                    Case "LB"
                        codFormLavB = .Codice
                        txtLavBDataInizio.Value = .DataInizio
                        txtLavBDataFine.Value = .DataFine
                        txtOrgParDescrLavB.Text = .OrganismoPariteticoDescrizione
                        txtOrgParIndLavB.Text = .OrganismoPariteticoIndirizzo
                        txtOrgParCittaLavB.Text = .OrganismoPariteticoCittà
                        txtRespDescrLavB.Text = .ResponsabileDescrizione
                        txtRespIndLavB.Text = .ResponsabileIndirizzo
                        txtRespCittaLavB.Text = .ResponsabileCittà
                        txtSoggOrgDescrLavB.Text = .SoggettoOrganizzatoreDescrizione
                        txtSoggOrgIndLavB.Text = .SoggettoOrganizzatoreIndirizzo
                        txtSoggOrgCittaLavB.Text = .SoggettoOrganizzatoreCittà
                        Select Case .SoggettoOrganizzatoreTipo
                            Case "I"
                                radioSoggOrgIntLavB.Checked = True
                            Case "R"
                                radioSoggOrgRSPPEstLavB.Checked = True
                            Case "C"
                                radioSoggOrgConsLavB.Checked = True
                            Case "E"
                                radioSoggOrgEnteLavB.Checked = True
                        End Select
                        If .SoggettoOrganizzatoreAccreditoRegionale Then
                            radioSoggOrgAccrRegLavB.Checked = True
                        Else
                            radioSoggOrgAccrRegNoLavB.Checked = True
                        End If
                        txtDoc1DescrLavB.Text = .Docente1Descrizione
                        txtDoc1IndLavB.Text = .Docente1Indirizzo
                        txtDoc1CittàLavB.Text = .Docente1Città
                        txtDoc2DescrLavB.Text = .Docente2Descrizione
                        txtDoc2IndLavB.Text = .Docente2Indirizzo
                        txtDoc2CittàLavB.Text = .Docente2Città
                        If .RLSConsultato Then
                            radioRLSConsLavB.Checked = True
                        Else
                            radioRLSConsNoLavB.Checked = True
                        End If
                        Select Case .LuogoSvolgimento
                            Case "A"
                                radioCorsoAzLavB.Checked = True
                            Case "L"
                                radioCorsoPressoLavB.Checked = True
                                txtPressoLavB.Text = .LuogoSvolgimentoDescrizione
                            Case "U"
                                radioCorsoAulaLavB.Checked = True
                            Case "E"
                                radioCorsoELearnLavB.Checked = True
                        End Select
                    ' AI uses a shorter layout. It has no joint body, no organiser, no RLS and no
                    ' venue, only the responsible person, two teachers and a fire-risk level.
                    Case "AI"
                        codFormAI = .Codice
                        txtAIDataInizio.Value = .DataInizio
                        txtAIDataFine.Value = .DataFine
                        txtRespDescrAI.Text = .ResponsabileDescrizione
                        txtRespIndAI.Text = .ResponsabileIndirizzo
                        txtRespCittaAI.Text = .ResponsabileCittà
                        txtDoc1DescrAI.Text = .Docente1Descrizione
                        txtDoc1IndAI.Text = .Docente1Indirizzo
                        txtDoc1CittàAI.Text = .Docente1Città
                        txtDoc2DescrAI.Text = .Docente2Descrizione
                        txtDoc2IndAI.Text = .Docente2Indirizzo
                        txtDoc2CittàAI.Text = .Docente2Città
                        ' The risk letter A, M or B selects the high, medium or low button. Any
                        ' other value leaves all three as they were.
                        Select Case .RischioAntincendio
                            Case "A"
                                radioAltoAI.Checked = True
                            Case "M"
                                radioMedioAI.Checked = True
                            Case "B"
                                radioBassoAI.Checked = True
                        End Select
                    ' PS has the same shape as AI, but the last choice is the company group for
                    ' first aid instead of the fire risk.
                    Case "PS"
                        codFormPS = .Codice
                        txtPSDataInizio.Value = .DataInizio
                        txtPSDataFine.Value = .DataFine
                        txtRespDescrPS.Text = .ResponsabileDescrizione
                        txtRespIndPS.Text = .ResponsabileIndirizzo
                        txtRespCittaPS.Text = .ResponsabileCittà
                        txtDoc1DescrPS.Text = .Docente1Descrizione
                        txtDoc1IndPS.Text = .Docente1Indirizzo
                        txtDoc1CittàPS.Text = .Docente1Città
                        txtDoc2DescrPS.Text = .Docente2Descrizione
                        txtDoc2IndPS.Text = .Docente2Indirizzo
                        txtDoc2CittàPS.Text = .Docente2Città
                        ' The group letter A, B or C checks one of three buttons. Other values
                        ' check none.
                        Select Case .GruppoAziendaPrimoSoccorso
                            Case "A"
                                radioGruAPS.Checked = True
                            Case "B"
                                radioGruBPS.Checked = True
                            Case "C"
                                radioGruCPS.Checked = True
                        End Select
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' The null check makes it harmless to call this before the waiting form exists.
    ''' </summary>
    Private Sub CloseWaitingForm()
        If waitForm IsNot Nothing Then
            waitForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all five search buttons. It tells the tabs apart by comparing sender with
    ''' each button, so a newly added button must be both listed in Handles and given its own
    ''' branch.
    ''' </summary>
    Private Sub ButtonCercaOrgParDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCercaOrgParDir.Click, ButtonCercaOrgParPrep.Click, ButtonCercaOrgParLavA.Click, ButtonCercaOrgParLavM.Click, ButtonCercaOrgParLavB.Click
        Dim form As New OrganismiPariteticiRicercaForm(opz, dbCon)
        form.Icon = Me.Icon
        ' The dialog is modal, so the selection is read only after the user closes it.
        form.ShowDialog()

        ' The selected code is copied before Dispose, because the form should not be used once it
        ' is disposed.
        Dim codOP As Integer = form.CodiceOrganismoPariteticoSelezionato
        form.Dispose()

        ' A code of zero or less is treated as no selection. In that case the joint-body fields of
        ' every tab stay unchanged.
        If codOP > 0 Then
            ' The details are fetched again from the database by code instead of being taken from
            ' the dialog, so the text boxes show the stored description, address and city.
            Dim orgPar As OrganismoParitetico = OrganismoParitetico.DettaglioOrganismoParitetico(codOP, dbCon)
            With orgPar
                ' Reference comparison with Is matches the exact button instance that raised
                ' Click. For example, clicking ButtonCercaOrgParLavM fails the first three tests
                ' and fills the LavM text boxes.
                If sender Is ButtonCercaOrgParDir Then
                    txtOrgParDescrDir.Text = .Descrizione
                    txtOrgParIndDir.Text = .Indirizzo
                    txtOrgParCittaDir.Text = .Città
                ElseIf sender Is ButtonCercaOrgParPrep Then
                    txtOrgParDescrPrep.Text = .Descrizione
                    txtOrgParIndPrep.Text = .Indirizzo
                    txtOrgParCittaPrep.Text = .Città
                ElseIf sender Is ButtonCercaOrgParLavA Then
                    txtOrgParDescrLavA.Text = .Descrizione
                    txtOrgParIndLavA.Text = .Indirizzo
                    txtOrgParCittaLavA.Text = .Città
                ElseIf sender Is ButtonCercaOrgParLavM Then
                    txtOrgParDescrLavM.Text = .Descrizione
                    txtOrgParIndLavM.Text = .Indirizzo
                    txtOrgParCittaLavM.Text = .Città
                Else
                    txtOrgParDescrLavB.Text = .Descrizione
                    txtOrgParIndLavB.Text = .Indirizzo
                    txtOrgParCittaLavB.Text = .Città
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' All five manage buttons open the same maintenance dialog, and sender is never examined.
    ''' </summary>
    Private Sub ButtonGestisciOrgParDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGestisciOrgParDir.Click, ButtonGestisciOrgParPrep.Click, ButtonGestisciOrgParLavA.Click, ButtonGestisciOrgParLavM.Click, ButtonGestisciOrgParLavB.Click
        Dim form As New OrganismiPariteticiForm(opz, dbCon)
        form.Icon = Me.Icon
        ' After the dialog closes, nothing is reloaded. Text boxes already filled from a joint
        ' body keep their old values even if that body was edited, until the search is run again.
        form.ShowDialog()
        form.Dispose()
    End Sub

End Class

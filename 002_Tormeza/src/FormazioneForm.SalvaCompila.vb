' Saves and compiles training-course records from a form with seven tabs, one per course type. The
' click handler copies the active tab's controls into a new Formazione record. It inserts the
' record when that tab's code field is -1, or updates it otherwise, and writes any newly returned
' code back so later clicks update instead of inserting. It then rereads the record, checks that 1
' to 35 participants are selected, and runs CompilaFormazione while BackgroundWorker1 shows a
' waiting dialog stored in the shared waitForm field. Finally it copies the resulting PDFs into a
' folder the user picks. A second handler, shared by seven select-all checkboxes, checks or
' unchecks every item of its tab's list.
Imports System.IO

Partial Public Class FormazioneForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save comes first and compile second. A failed insert stops the whole click, and the demo
    ''' check only blocks the compile step, so the stored data is written either way.
    ''' </summary>
    Private Sub ButtonCompila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompila.Click

        'Controllo aggiornamento PENDRIVE
        PenDrive.ChechkPenDrive()

        ' A fresh record is built on every click, and only the fields that belong to the selected
        ' tab are filled in.
        Dim aFormazione As New Formazione
        With aFormazione
            .CodiceAzienda = codAz
            ' Each tab owns its own set of controls, told apart by a suffix (Dir, Prep, LavA,
            ' LavM, LavB, AI, PS). The first five tabs fill the same fields. The fire-safety and
            ' first-aid tabs skip the joint body, organiser, staff-representative and location
            ' fields and set a risk level or company group instead.
            Select Case TabControl.SelectedTab.Name
                Case "TabPageDirigenti"
                    .Tipologia = "DI"
                    ' The per-tab code field holds -1 until this tab's course has been inserted.
                    ' The test after the Select relies on that value to choose between insert and
                    ' update.
                    .Codice = codFormDir
                    .DataInizio = txtDirDataInizio.Value
                    .DataFine = txtDirDataFine.Value
                    .OrganismoPariteticoDescrizione = txtOrgParDescrDir.Text
                    .OrganismoPariteticoIndirizzo = txtOrgParIndDir.Text
                    .OrganismoPariteticoCittà = txtOrgParCittaDir.Text
                    .ResponsabileDescrizione = txtRespDescrDir.Text
                    .ResponsabileIndirizzo = txtRespIndDir.Text
                    .ResponsabileCittà = txtRespCittaDir.Text
                    .SoggettoOrganizzatoreDescrizione = txtSoggOrgDescrDir.Text
                    .SoggettoOrganizzatoreIndirizzo = txtSoggOrgIndDir.Text
                    .SoggettoOrganizzatoreCittà = txtSoggOrgCittaDir.Text
                    ' Three radios map to "I", "R" and "C". Any other state falls through to "E",
                    ' so the fourth choice is implied rather than read from its own control.
                    If radioSoggOrgIntDir.Checked Then
                        .SoggettoOrganizzatoreTipo = "I"
                    ElseIf radioSoggOrgRSPPEstDir.Checked Then
                        .SoggettoOrganizzatoreTipo = "R"
                    ElseIf radioSoggOrgConsDir.Checked Then
                        .SoggettoOrganizzatoreTipo = "C"
                    Else
                        .SoggettoOrganizzatoreTipo = "E"
                    End If
                    ' Stored as a plain Boolean, True only when the accreditation radio is
                    ' checked.
                    If radioSoggOrgAccrRegDir.Checked Then
                        .SoggettoOrganizzatoreAccreditoRegionale = True
                    Else
                        .SoggettoOrganizzatoreAccreditoRegionale = False
                    End If
                    .Docente1Descrizione = txtDoc1DescrDir.Text
                    .Docente1Indirizzo = txtDoc1IndDir.Text
                    .Docente1Città = txtDoc1CittàDir.Text
                    .Docente2Descrizione = txtDoc2DescrDir.Text
                    .Docente2Indirizzo = txtDoc2IndDir.Text
                    .Docente2Città = txtDoc2CittàDir.Text
                    If radioRLSConsDir.Checked Then
                        .RLSConsultato = True
                    Else
                        .RLSConsultato = False
                    End If
                    ' LuogoSvolgimentoDescrizione is filled only for the "L" choice, from the text
                    ' box next to that radio. For "A", "U" and "E" it keeps whatever value a new
                    ' Formazione starts with.
                    If radioCorsoAzDir.Checked Then
                        .LuogoSvolgimento = "A"
                    ElseIf radioCorsoPressoDir.Checked Then
                        .LuogoSvolgimento = "L"
                        .LuogoSvolgimentoDescrizione = txtPressoDir.Text
                    ElseIf radioCorsoAulaDir.Checked Then
                        .LuogoSvolgimento = "U"
                    Else
                        .LuogoSvolgimento = "E"
                    End If
                ' Same mapping as the managers tab, read from the Prep controls and saved with
                ' type "PR".
                Case "TabPagePreposti"
                    .Tipologia = "PR"
                    .Codice = codFormPrep
                    .DataInizio = txtPrepDataInizio.Value
                    .DataFine = txtPrepDataFine.Value
                    .OrganismoPariteticoDescrizione = txtOrgParDescrPrep.Text
                    .OrganismoPariteticoIndirizzo = txtOrgParIndPrep.Text
                    .OrganismoPariteticoCittà = txtOrgParCittaPrep.Text
                    .ResponsabileDescrizione = txtRespDescrPrep.Text
                    .ResponsabileIndirizzo = txtRespIndPrep.Text
                    .ResponsabileCittà = txtRespCittaPrep.Text
                    .SoggettoOrganizzatoreDescrizione = txtSoggOrgDescrPrep.Text
                    .SoggettoOrganizzatoreIndirizzo = txtSoggOrgIndPrep.Text
                    .SoggettoOrganizzatoreCittà = txtSoggOrgCittaPrep.Text
                    If radioSoggOrgIntPrep.Checked Then
                        .SoggettoOrganizzatoreTipo = "I"
                    ElseIf radioSoggOrgRSPPEstPrep.Checked Then
                        .SoggettoOrganizzatoreTipo = "R"
                    ElseIf radioSoggOrgConsPrep.Checked Then
                        .SoggettoOrganizzatoreTipo = "C"
                    Else
                        .SoggettoOrganizzatoreTipo = "E"
                    End If
                    If radioSoggOrgAccrRegPrep.Checked Then
                        .SoggettoOrganizzatoreAccreditoRegionale = True
                    Else
                        .SoggettoOrganizzatoreAccreditoRegionale = False
                    End If
                    .Docente1Descrizione = txtDoc1DescrPrep.Text
                    .Docente1Indirizzo = txtDoc1IndPrep.Text
                    .Docente1Città = txtDoc1CittàPrep.Text
                    .Docente2Descrizione = txtDoc2DescrPrep.Text
                    .Docente2Indirizzo = txtDoc2IndPrep.Text
                    .Docente2Città = txtDoc2CittàPrep.Text
                    If radioRLSConsPrep.Checked Then
                        .RLSConsultato = True
                    Else
                        .RLSConsultato = False
                    End If
                    If radioCorsoAzPrep.Checked Then
                        .LuogoSvolgimento = "A"
                    ElseIf radioCorsoPressoPrep.Checked Then
                        .LuogoSvolgimento = "L"
                        .LuogoSvolgimentoDescrizione = txtPressoPrep.Text
                    ElseIf radioCorsoAulaPrep.Checked Then
                        .LuogoSvolgimento = "U"
                    Else
                        .LuogoSvolgimento = "E"
                    End If
                ' Same mapping again for the LavA controls, type "LA".
                Case "TabPageLavoratoriAlto"
                    .Tipologia = "LA"
                    .Codice = codFormLavA
                    .DataInizio = txtLavADataInizio.Value
                    .DataFine = txtLavADataFine.Value
                    .OrganismoPariteticoDescrizione = txtOrgParDescrLavA.Text
                    .OrganismoPariteticoIndirizzo = txtOrgParIndLavA.Text
                    .OrganismoPariteticoCittà = txtOrgParCittaLavA.Text
                    .ResponsabileDescrizione = txtRespDescrLavA.Text
                    .ResponsabileIndirizzo = txtRespIndLavA.Text
                    .ResponsabileCittà = txtRespCittaLavA.Text
                    .SoggettoOrganizzatoreDescrizione = txtSoggOrgDescrLavA.Text
                    .SoggettoOrganizzatoreIndirizzo = txtSoggOrgIndLavA.Text
                    .SoggettoOrganizzatoreCittà = txtSoggOrgCittaLavA.Text
                    If radioSoggOrgIntLavA.Checked Then
                        .SoggettoOrganizzatoreTipo = "I"
                    ElseIf radioSoggOrgRSPPEstLavA.Checked Then
                        .SoggettoOrganizzatoreTipo = "R"
                    ElseIf radioSoggOrgConsLavA.Checked Then
                        .SoggettoOrganizzatoreTipo = "C"
                    Else
                        .SoggettoOrganizzatoreTipo = "E"
                    End If
                    If radioSoggOrgAccrRegLavA.Checked Then
                        .SoggettoOrganizzatoreAccreditoRegionale = True
                    Else
                        .SoggettoOrganizzatoreAccreditoRegionale = False
                    End If
                    .Docente1Descrizione = txtDoc1DescrLavA.Text
                    .Docente1Indirizzo = txtDoc1IndLavA.Text
                    .Docente1Città = txtDoc1CittàLavA.Text
                    .Docente2Descrizione = txtDoc2DescrLavA.Text
                    .Docente2Indirizzo = txtDoc2IndLavA.Text
                    .Docente2Città = txtDoc2CittàLavA.Text
                    If radioRLSConsLavA.Checked Then
                        .RLSConsultato = True
                    Else
                        .RLSConsultato = False
                    End If
                    If radioCorsoAzLavA.Checked Then
                        .LuogoSvolgimento = "A"
                    ElseIf radioCorsoPressoLavA.Checked Then
                        .LuogoSvolgimento = "L"
                        .LuogoSvolgimentoDescrizione = txtPressoLavA.Text
                    ElseIf radioCorsoAulaLavA.Checked Then
                        .LuogoSvolgimento = "U"
                    Else
                        .LuogoSvolgimento = "E"
                    End If
                ' Same mapping for the LavM controls, type "LM".
                Case "TabPageLavoratoriMedio"
                    .Tipologia = "LM"
                    .Codice = codFormLavM
                    .DataInizio = txtLavMDataInizio.Value
                    .DataFine = txtLavMDataFine.Value
                    .OrganismoPariteticoDescrizione = txtOrgParDescrLavM.Text
                    .OrganismoPariteticoIndirizzo = txtOrgParIndLavM.Text
                    .OrganismoPariteticoCittà = txtOrgParCittaLavM.Text
                    .ResponsabileDescrizione = txtRespDescrLavM.Text
                    .ResponsabileIndirizzo = txtRespIndLavM.Text
                    .ResponsabileCittà = txtRespCittaLavM.Text
                    .SoggettoOrganizzatoreDescrizione = txtSoggOrgDescrLavM.Text
                    .SoggettoOrganizzatoreIndirizzo = txtSoggOrgIndLavM.Text
                    .SoggettoOrganizzatoreCittà = txtSoggOrgCittaLavM.Text
                    If radioSoggOrgIntLavM.Checked Then
                        .SoggettoOrganizzatoreTipo = "I"
                    ElseIf radioSoggOrgRSPPEstLavM.Checked Then
                        .SoggettoOrganizzatoreTipo = "R"
                    ElseIf radioSoggOrgConsLavM.Checked Then
                        .SoggettoOrganizzatoreTipo = "C"
                    Else
                        .SoggettoOrganizzatoreTipo = "E"
                    End If
                    If radioSoggOrgAccrRegLavM.Checked Then
                        .SoggettoOrganizzatoreAccreditoRegionale = True
                    Else
                        .SoggettoOrganizzatoreAccreditoRegionale = False
                    End If
                    .Docente1Descrizione = txtDoc1DescrLavM.Text
                    .Docente1Indirizzo = txtDoc1IndLavM.Text
                    .Docente1Città = txtDoc1CittàLavM.Text
                    .Docente2Descrizione = txtDoc2DescrLavM.Text
                    .Docente2Indirizzo = txtDoc2IndLavM.Text
                    .Docente2Città = txtDoc2CittàLavM.Text
                    If radioRLSConsLavM.Checked Then
                        .RLSConsultato = True
                    Else
                        .RLSConsultato = False
                    End If
                    If radioCorsoAzLavM.Checked Then
                        .LuogoSvolgimento = "A"
                    ElseIf radioCorsoPressoLavM.Checked Then
                        .LuogoSvolgimento = "L"
                        .LuogoSvolgimentoDescrizione = txtPressoLavM.Text
                    ElseIf radioCorsoAulaLavM.Checked Then
                        .LuogoSvolgimento = "U"
                    Else
                        .LuogoSvolgimento = "E"
                    End If
                ' Same mapping for the LavB controls, type "LB".
                Case "TabPageLavoratoriBasso"
                    .Tipologia = "LB"
                    .Codice = codFormLavB
                    .DataInizio = txtLavBDataInizio.Value
                    .DataFine = txtLavBDataFine.Value
                    .OrganismoPariteticoDescrizione = txtOrgParDescrLavB.Text
                    .OrganismoPariteticoIndirizzo = txtOrgParIndLavB.Text
                    .OrganismoPariteticoCittà = txtOrgParCittaLavB.Text
                    .ResponsabileDescrizione = txtRespDescrLavB.Text
                    .ResponsabileIndirizzo = txtRespIndLavB.Text
                    .ResponsabileCittà = txtRespCittaLavB.Text
                    .SoggettoOrganizzatoreDescrizione = txtSoggOrgDescrLavB.Text
                    .SoggettoOrganizzatoreIndirizzo = txtSoggOrgIndLavB.Text
                    .SoggettoOrganizzatoreCittà = txtSoggOrgCittaLavB.Text
                    If radioSoggOrgIntLavB.Checked Then
                        .SoggettoOrganizzatoreTipo = "I"
                    ElseIf radioSoggOrgRSPPEstLavB.Checked Then
                        .SoggettoOrganizzatoreTipo = "R"
                    ElseIf radioSoggOrgConsLavB.Checked Then
                        .SoggettoOrganizzatoreTipo = "C"
                    Else
                        .SoggettoOrganizzatoreTipo = "E"
                    End If
                    If radioSoggOrgAccrRegLavB.Checked Then
                        .SoggettoOrganizzatoreAccreditoRegionale = True
                    Else
                        .SoggettoOrganizzatoreAccreditoRegionale = False
                    End If
                    .Docente1Descrizione = txtDoc1DescrLavB.Text
                    .Docente1Indirizzo = txtDoc1IndLavB.Text
                    .Docente1Città = txtDoc1CittàLavB.Text
                    .Docente2Descrizione = txtDoc2DescrLavB.Text
                    .Docente2Indirizzo = txtDoc2IndLavB.Text
                    .Docente2Città = txtDoc2CittàLavB.Text
                    If radioRLSConsLavB.Checked Then
                        .RLSConsultato = True
                    Else
                        .RLSConsultato = False
                    End If
                    If radioCorsoAzLavB.Checked Then
                        .LuogoSvolgimento = "A"
                    ElseIf radioCorsoPressoLavB.Checked Then
                        .LuogoSvolgimento = "L"
                        .LuogoSvolgimentoDescrizione = txtPressoLavB.Text
                    ElseIf radioCorsoAulaLavB.Checked Then
                        .LuogoSvolgimento = "U"
                    Else
                        .LuogoSvolgimento = "E"
                    End If
                ' Fire-safety course: only dates, the person in charge and the two teachers are
                ' read, plus the risk level below.
                Case "TabPageAntincendio"
                    .Tipologia = "AI"
                    .Codice = codFormAI
                    .DataInizio = txtAIDataInizio.Value
                    .DataFine = txtAIDataFine.Value
                    .ResponsabileDescrizione = txtRespDescrAI.Text
                    .ResponsabileIndirizzo = txtRespIndAI.Text
                    .ResponsabileCittà = txtRespCittaAI.Text
                    .Docente1Descrizione = txtDoc1DescrAI.Text
                    .Docente1Indirizzo = txtDoc1IndAI.Text
                    .Docente1Città = txtDoc1CittàAI.Text
                    .Docente2Descrizione = txtDoc2DescrAI.Text
                    .Docente2Indirizzo = txtDoc2IndAI.Text
                    .Docente2Città = txtDoc2CittàAI.Text
                    ' High maps to "A" and medium to "M". Any other state, including no radio
                    ' checked, becomes "B".
                    If radioAltoAI.Checked Then
                        .RischioAntincendio = "A"
                    ElseIf radioMedioAI.Checked Then
                        .RischioAntincendio = "M"
                    Else
                        .RischioAntincendio = "B"
                    End If
                ' First-aid course: same reduced set of fields as fire safety, plus the company
                ' group below.
                Case "TabPageProntoSoccorso"
                    .Tipologia = "PS"
                    .Codice = codFormPS
                    .DataInizio = txtPSDataInizio.Value
                    .DataFine = txtPSDataFine.Value
                    .ResponsabileDescrizione = txtRespDescrPS.Text
                    .ResponsabileIndirizzo = txtRespIndPS.Text
                    .ResponsabileCittà = txtRespCittaPS.Text
                    .Docente1Descrizione = txtDoc1DescrPS.Text
                    .Docente1Indirizzo = txtDoc1IndPS.Text
                    .Docente1Città = txtDoc1CittàPS.Text
                    .Docente2Descrizione = txtDoc2DescrPS.Text
                    .Docente2Indirizzo = txtDoc2IndPS.Text
                    .Docente2Città = txtDoc2CittàPS.Text
                    ' Group A and B come from their radios. Any other state is stored as "C".
                    If radioGruAPS.Checked Then
                        .GruppoAziendaPrimoSoccorso = "A"
                    ElseIf radioGruBPS.Checked Then
                        .GruppoAziendaPrimoSoccorso = "B"
                    Else
                        .GruppoAziendaPrimoSoccorso = "C"
                    End If
            End Select
        End With

        ' -1 means this tab's course has not been saved yet, so it is inserted. Any other code
        ' updates the existing record.
        If aFormazione.Codice = -1 Then
            Dim codFormazione As Integer = Formazione.InserisciFormazione(aFormazione, dbCon)
            ' Only a positive returned code counts as success. Zero or a negative value ends the
            ' click silently, with nothing compiled and no message shown here.
            If codFormazione > 0 Then
                aFormazione.Codice = codFormazione
                ' The new code is written back to the field of the same tab. A second click on
                ' that tab then finds a code other than -1 and takes the update branch instead of
                ' inserting a duplicate.
                Select Case TabControl.SelectedTab.Name
                    Case "TabPageDirigenti"
                        codFormDir = codFormazione
                    Case "TabPagePreposti"
                        codFormPrep = codFormazione
                    Case "TabPageLavoratoriAlto"
                        codFormLavA = codFormazione
                    Case "TabPageLavoratoriMedio"
                        codFormLavM = codFormazione
                    Case "TabPageLavoratoriBasso"
                        codFormLavB = codFormazione
                    Case "TabPageAntincendio"
                        codFormAI = codFormazione
                    Case "TabPageProntoSoccorso"
                        codFormPS = codFormazione
                End Select
            Else
                Exit Sub
            End If
        Else
            ' The update's outcome is not checked, so the compile continues regardless.
            Formazione.ModificaFormazione(aFormazione, dbCon)
        End If

        'Controllo DEMO
        If Protezione.Demo Then
            ' This check comes after the save, so in demo mode the course data is still stored and
            ' only document generation is refused.
            MsgBox("La compilazione dei documenti non è disponibile nella versione demo!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The record is reread by its code, so the compile works from what the database now holds
        ' rather than from the object built above.
        aFormazione = Formazione.DettaglioFormazione(aFormazione.Codice, dbCon)

        ' The list stays empty when validation fails or an exception is caught. That skips the
        ' folder dialog and the copy loop at the end.
        Dim listaPDF As New List(Of String)
        ' This is a static setting, so it turns off the cross-thread check for every control in
        ' the process, not only this form. It lets the waiting dialog shown on the worker thread
        ' coexist with work done on this thread.
        Control.CheckForIllegalCrossThreadCalls = False

        ' Both the normal path and the Catch fall through to the reset after the Try, so the wait
        ' cursor is always restored.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim aAziendaPartecipante As Azienda = Azienda.DettaglioAzienda(codAz, dbCon)
            ' The underscores are the text used when the company has no ATECO code. With a code,
            ' the text becomes the code, " - ", and the description looked up for that code.
            Dim descrAteco As String = "_____________"
            If aAziendaPartecipante.CodiceATECO.Length > 0 Then
                descrAteco = aAziendaPartecipante.CodiceATECO & " - " & Ateco.DettaglioAteco(aAziendaPartecipante.CodiceATECO, dbCon).Descrizione
            End If
            ' Takes the first worker of type "DL". If there is none, the index throws; the Catch
            ' below then closes the waiting form and shows the error message, and listaPDF stays
            ' empty.
            Dim datoreLavoro As Lavoratore = Lavoratore.ListaLavoratori("DL", codAz, dbCon)(0)

            ' Same tab dispatch as above. The type string passed to CompilaFormazione matches the
            ' Tipologia set for that tab.
            Select Case TabControl.SelectedTab.Name
                Case "TabPageDirigenti"
                    ' Allowed range is 1 to 35 checked entries. For example, 0 shows the selection
                    ' message, 36 shows the limit message, and 35 goes on to compile. On either
                    ' message the worker is never started.
                    If chkListDir.CheckedIndices.Count = 0 Then
                        MsgBox("Seleziona almeno un dirigente!", MsgBoxStyle.Exclamation)
                    ElseIf chkListDir.CheckedIndices.Count > 35 Then
                        MsgBox("Il numero massimo di partecipanti previsto è di 35!", MsgBoxStyle.Exclamation)
                    Else
                        ' The worker is started before the compile so the waiting dialog appears
                        ' on its own thread. CompilaFormazione runs synchronously on this thread,
                        ' so the handler returns only after the compile finishes. If the worker is
                        ' still busy from an earlier click, RunWorkerAsync throws, and the Catch
                        ' below reports it.
                        BackgroundWorker1.RunWorkerAsync()
                        ' CompilaFormazione returns the paths of the generated files, and these
                        ' are the files the copy loop works through.
                        listaPDF = CompilaFormazione(aFormazione, "DI", aAziendaPartecipante, descrAteco, datoreLavoro)
                    End If
                Case "TabPagePreposti"
                    ' Same 1 to 35 check for the supervisors list.
                    If chkListPrep.CheckedIndices.Count = 0 Then
                        MsgBox("Seleziona almeno un preposto!", MsgBoxStyle.Exclamation)
                    ElseIf chkListPrep.CheckedIndices.Count > 35 Then
                        MsgBox("Il numero massimo di partecipanti previsto è di 35!", MsgBoxStyle.Exclamation)
                    Else
                        BackgroundWorker1.RunWorkerAsync()
                        listaPDF = CompilaFormazione(aFormazione, "PR", aAziendaPartecipante, descrAteco, datoreLavoro)
                    End If
                Case "TabPageLavoratoriAlto"
                    ' Same check for the high-risk workers list.
                    If chkListLavA.CheckedIndices.Count = 0 Then
                        MsgBox("Seleziona almeno un lavoratore!", MsgBoxStyle.Exclamation)
                    ElseIf chkListLavA.CheckedIndices.Count > 35 Then
                        MsgBox("Il numero massimo di partecipanti previsto è di 35!", MsgBoxStyle.Exclamation)
                    Else
                        BackgroundWorker1.RunWorkerAsync()
                        listaPDF = CompilaFormazione(aFormazione, "LA", aAziendaPartecipante, descrAteco, datoreLavoro)
                    End If
                Case "TabPageLavoratoriMedio"
                    ' Same check for the medium-risk workers list.
                    If chkListLavM.CheckedIndices.Count = 0 Then
                        MsgBox("Seleziona almeno un lavoratore!", MsgBoxStyle.Exclamation)
                    ElseIf chkListLavM.CheckedIndices.Count > 35 Then
                        MsgBox("Il numero massimo di partecipanti previsto è di 35!", MsgBoxStyle.Exclamation)
                    Else
                        BackgroundWorker1.RunWorkerAsync()
                        listaPDF = CompilaFormazione(aFormazione, "LM", aAziendaPartecipante, descrAteco, datoreLavoro)
                    End If
                Case "TabPageLavoratoriBasso"
                    ' Same check for the low-risk workers list.
                    If chkListLavB.CheckedIndices.Count = 0 Then
                        MsgBox("Seleziona almeno un lavoratore!", MsgBoxStyle.Exclamation)
                    ElseIf chkListLavB.CheckedIndices.Count > 35 Then
                        MsgBox("Il numero massimo di partecipanti previsto è di 35!", MsgBoxStyle.Exclamation)
                    Else
                        BackgroundWorker1.RunWorkerAsync()
                        listaPDF = CompilaFormazione(aFormazione, "LB", aAziendaPartecipante, descrAteco, datoreLavoro)
                    End If
                Case "TabPageAntincendio"
                    ' Same check for the fire-safety staff list.
                    If chkListAI.CheckedIndices.Count = 0 Then
                        MsgBox("Seleziona almeno un addetto al servizio antincendio ed evacuazione!", MsgBoxStyle.Exclamation)
                    ElseIf chkListAI.CheckedIndices.Count > 35 Then
                        MsgBox("Il numero massimo di partecipanti previsto è di 35!", MsgBoxStyle.Exclamation)
                    Else
                        BackgroundWorker1.RunWorkerAsync()
                        listaPDF = CompilaFormazione(aFormazione, "AI", aAziendaPartecipante, descrAteco, datoreLavoro)
                    End If
                Case "TabPageProntoSoccorso"
                    ' Same check for the first-aid staff list.
                    If chkListPS.CheckedIndices.Count = 0 Then
                        MsgBox("Seleziona almeno un addetto al servizio di primo soccorso!", MsgBoxStyle.Exclamation)
                    ElseIf chkListPS.CheckedIndices.Count > 35 Then
                        MsgBox("Il numero massimo di partecipanti previsto è di 35!", MsgBoxStyle.Exclamation)
                    Else
                        BackgroundWorker1.RunWorkerAsync()
                        listaPDF = CompilaFormazione(aFormazione, "PS", aAziendaPartecipante, descrAteco, datoreLavoro)
                    End If
            End Select

            ' Reached after either a compile or a validation message. In the second case the
            ' worker was never started, so CloseWaitingForm runs with no dialog launched by this
            ' click.
            CloseWaitingForm()
        Catch ex As Exception
            ' The waiting dialog is closed before the error box so the message is not left behind
            ' it.
            CloseWaitingForm()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Me.Cursor = Cursors.Default

        ' Files are offered for saving only when the compile produced at least one path.
        If listaPDF.Count > 0 Then
            ' Cancelling the folder dialog ends the click without copying and without any message.
            If foldDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim nomeFold As String = foldDialog.SelectedPath
                ' Starts True and is cleared by any failed copy. It decides whether the final
                ' success message appears.
                Dim copiaRiuscita As Boolean = True
                ' Each file keeps its own name and is placed in the chosen folder. For example, a
                ' generated "x.pdf" in a temporary folder is copied to the selected folder as
                ' "x.pdf".
                For Each filePDF As String In listaPDF
                    'Salvo il file nella cartella indicata dall'utente
                    Dim nomeFile As String = Path.Combine(nomeFold, Path.GetFileName(filePDF))
                    Try
                        ' The True argument overwrites a file of the same name that already exists
                        ' in the target folder.
                        File.Copy(filePDF, nomeFile, True)
                    Catch ex As Exception
                        ' A failed copy shows its message and the loop moves on to the next file.
                        ' The completion message below is then not shown.
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                        copiaRiuscita = False
                    End Try
                Next
                ' Shown only if every copy succeeded. One failure is enough to suppress it, even
                ' though the other files were copied.
                If copiaRiuscita Then MsgBox("Generazione dei documenti completata con successo!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. ShowDialog blocks that thread until the dialog is closed,
    ''' which keeps the worker busy for as long as the dialog is open. The form is stored in the
    ''' shared waitForm field before it is shown.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        waitForm = New WaitingForm
        waitForm.TopLevel = True
        ' Shown with no owner window, so it is not tied to this form.
        waitForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' One handler serves the select-all checkbox of all seven tabs. The sender decides which list
    ''' is changed.
    ''' </summary>
    Private Sub chkSelTutti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelTuttiDir.CheckedChanged, chkSelTuttiPrep.CheckedChanged, chkSelTuttiLavA.CheckedChanged, chkSelTuttiLavM.CheckedChanged, chkSelTuttiLavB.CheckedChanged, chkSelTuttiAI.CheckedChanged, chkSelTuttiPS.CheckedChanged
        Dim selezionato As Boolean = CType(sender, CheckBox).Checked
        Dim checkListBox As CheckedListBox = Nothing
        ' The sender is matched by reference. Any sender other than the first six maps to the
        ' first-aid list through the final Else.
        If sender Is chkSelTuttiDir Then
            checkListBox = Me.chkListDir
        ElseIf sender Is chkSelTuttiPrep Then
            checkListBox = Me.chkListPrep
        ElseIf sender Is chkSelTuttiLavA Then
            checkListBox = Me.chkListLavA
        ElseIf sender Is chkSelTuttiLavM Then
            checkListBox = Me.chkListLavM
        ElseIf sender Is chkSelTuttiLavB Then
            checkListBox = Me.chkListLavB
        ElseIf sender Is chkSelTuttiAI Then
            checkListBox = Me.chkListAI
        Else
            checkListBox = Me.chkListPS
        End If
        ' Every item is set to the state of the checkbox that fired. An empty list simply skips
        ' the loop.
        For i As Integer = 0 To checkListBox.Items.Count - 1
            If selezionato Then
                checkListBox.SetItemCheckState(i, CheckState.Checked)
            Else
                checkListBox.SetItemCheckState(i, CheckState.Unchecked)
            End If
        Next
    End Sub

End Class

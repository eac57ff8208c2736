' Handles the workers tab of the risk-assessment form, plus the switch between the compilation
' panels and the buttons of the activities list. Saving a worker builds a Lavoratore from the
' controls, inserts it or updates it, and then adds, updates or deletes up to four role
' certificates. Each certificate is matched to its role by a type code. After any change, the code
' reloads the grid, selects the worker again, reloads its details and locks the editor. The
' handlers share form state: codLavo, isNewLavo, selectedRowLavo, alreadySelectedLavo, codAtt,
' isNewAtt, the connection dbCon and the options opz. Nuovo/Modifica must set these before Salva
' or Annulla run.
#Region "Imports"

Imports System.IO
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports CrystalDecisions.CrystalReports.Engine
Imports welteVel.Cantieri
Imports System.Drawing.Printing
Imports Tormeza.WordDocument
Imports Ionic.Zip
Imports System.ComponentModel
Imports Tormeza.Azienda.Lavoratori

#End Region

Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the worker being edited. isNewLavo decides between insert and update. Only a
    ''' successful save refreshes the other people lists at the end.
    ''' </summary>
    Private Sub buttonLavoratoreSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLavoratoreSalva.Click
        Dim result As Integer = 0
        Dim newCode As Integer = 0
        Dim modifSuccess As Boolean = False

        'controllo valorizzazione parametri obbligatori
        If txtLavoratoreAnag.Text.Length = 0 Then
            ' The name is the only required field; every other control may be empty and is stored
            ' as read.
            MsgBox("Inserisci il nominativo del lavoratore!", MsgBoxStyle.Exclamation)
            txtLavoratoreAnag.Focus()
            Exit Sub
        End If

        'istanzio gli eventuali attestati
        Dim attDir As AttestatoLavoratore = Nothing
        Dim attPre As AttestatoLavoratore = Nothing
        Dim attProS As AttestatoLavoratore = Nothing
        Dim attAnt As AttestatoLavoratore = Nothing
        ' The same object is filled for both insert and update, so any field added to the editor
        ' must be set here to reach either path.
        Dim lavo As New Lavoratore
        With lavo
            .CodiceAzienda = codAz
            .Nominativo = txtLavoratoreAnag.Text
            .Mansioni = txtLavoratoreMansioniCod.Text
            .LuogoNascita = txtLavoratoreLuogoNascita.Text
            .DataNascita = txtLavoratoreDataNascita.Value
            ' Index 0 is treated as "no choice" and leaves Sesso unset. Any selection other than
            ' "Uomo" is stored as "D".
            If cmbLavoratoreSesso.SelectedIndex > 0 Then
                If cmbLavoratoreSesso.SelectedItem.Equals("Uomo") Then
                    .Sesso = "U"
                Else
                    .Sesso = "D"
                End If
            End If
            .Gravidanza = chkLavoratoreGravidanza.Checked
            If cmbLavoratoreCittadinanza.SelectedIndex > 0 Then
                ' nazDescrCod turns the displayed description back into the stored code. The combo
                ' text itself is never saved.
                .CodiceNazione = nazDescrCod.Item(cmbLavoratoreCittadinanza.SelectedItem)
            End If
            ' The selected index is saved as the value itself, so the order of the combo items
            ' defines what is stored. With no selection the index is -1.
            .ItalianoParlato = cmbLavoratoreItalianoParl.SelectedIndex
            .ItalianoScritto = cmbLavoratoreItalianoScri.SelectedIndex
            If cmbLavoratoreContratto.SelectedIndex > 0 Then
                .CodiceTipologiaContrattuale = contrDescrCod.Item(cmbLavoratoreContratto.SelectedItem)
            End If
            .Dirigente = chkLavoratoreDirigente.Checked
            .DataInizioDirigente = txtLavoratoreDirigenteDataDesignazione.Value
            .DataFineDirigente = txtLavoratoreDirigenteDataFineIncarico.Value
            ' A certificate is created when any one of issuer, emission date or expiry date is
            ' filled. "Or" evaluates all three tests. The type code set here ("DI") is the key the
            ' update path later uses to find the stored certificate, so the two must match.
            If txtLavoratoreDirigenteEmittente.Text.Length > 0 Or txtLavoratoreDirigenteDataEmissione.Value <> Nothing Or txtLavoratoreDirigenteDataScadenza.Value <> Nothing Then
                attDir = New AttestatoLavoratore
                With attDir
                    .DataEmissione = txtLavoratoreDirigenteDataEmissione.Value
                    .DataScadenza = txtLavoratoreDirigenteDataScadenza.Value
                    .EnteEmittente = txtLavoratoreDirigenteEmittente.Text
                    .Tipologia = "DI"
                End With
            End If
            .Preposto = chkLavoratorePreposto.Checked
            .DataInizioPreposto = txtLavoratorePrepostoDataDesignazione.Value
            .DataFinePreposto = txtLavoratorePrepostoDataFineIncarico.Value
            ' Same rule as the manager certificate, stored with type "PR".
            If txtLavoratorePrepostoEmittente.Text.Length > 0 Or txtLavoratorePrepostoDataEmissione.Value <> Nothing Or txtLavoratorePrepostoDataScadenza.Value <> Nothing Then
                attPre = New AttestatoLavoratore
                With attPre
                    .DataEmissione = txtLavoratorePrepostoDataEmissione.Value
                    .DataScadenza = txtLavoratorePrepostoDataScadenza.Value
                    .EnteEmittente = txtLavoratorePrepostoEmittente.Text
                    .Tipologia = "PR"
                End With
            End If
            .ProntoSoccorso = chkLavoratoreProntoSoccorso.Checked
            .DataInizioProntoSoccorso = txtLavoratoreProntoSoccDataDesignazione.Value
            .DataFineProntoSoccorso = txtLavoratoreProntoSoccDataFineIncarico.Value
            ' Same rule for first aid, type "PS".
            If txtLavoratoreProntoSoccEmittente.Text.Length > 0 Or txtLavoratoreProntoSoccDataEmissione.Value <> Nothing Or txtLavoratoreProntoSoccDataScadenza.Value <> Nothing Then
                attProS = New AttestatoLavoratore
                With attProS
                    .DataEmissione = txtLavoratoreProntoSoccDataEmissione.Value
                    .DataScadenza = txtLavoratoreProntoSoccDataScadenza.Value
                    .EnteEmittente = txtLavoratoreProntoSoccEmittente.Text
                    .Tipologia = "PS"
                End With
            End If
            .Antincendio = chkLavoratoreAntincendio.Checked
            .DataInizioAntincendio = txtLavoratoreAntincDataDesignazione.Value
            .DataFineAntincendio = txtLavoratoreAntincDataFineIncarico.Value
            ' Same rule for fire fighting, type "AI".
            If txtLavoratoreAntincEmittente.Text.Length > 0 Or txtLavoratoreAntincDataEmissione.Value <> Nothing Or txtLavoratoreAntincDataScadenza.Value <> Nothing Then
                attAnt = New AttestatoLavoratore
                With attAnt
                    .DataEmissione = txtLavoratoreAntincDataEmissione.Value
                    .DataScadenza = txtLavoratoreAntincDataScadenza.Value
                    .EnteEmittente = txtLavoratoreAntincEmittente.Text
                    .Tipologia = "AI"
                End With
            End If
        End With

        ' Insert and update diverge here. Both end by reloading the grid, reselecting the worker
        ' and disabling the editor, but only on success.
        If isNewLavo Then
            'effettuo inserimento
            newCode = Lavoratore.InserisciLavoratore(lavo, dbCon)
            ' A positive return is taken as the new worker's key. Any other value skips the
            ' certificates and leaves the editor open, with no message shown.
            If newCode > 0 Then
                modifSuccess = True

                If attDir IsNot Nothing Then
                    ' Certificates are written only after the worker exists, because they need its
                    ' new key as CodiceLavoratore.
                    attDir.CodiceLavoratore = newCode
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attDir, dbCon)
                End If
                If attPre IsNot Nothing Then
                    attPre.CodiceLavoratore = newCode
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attPre, dbCon)
                End If
                If attProS IsNot Nothing Then
                    attProS.CodiceLavoratore = newCode
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attProS, dbCon)
                End If
                If attAnt IsNot Nothing Then
                    attAnt.CodiceLavoratore = newCode
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attAnt, dbCon)
                End If

                dgvLavoratori.Enabled = True
                ' The grid is rebuilt from the database, so the new row's position is unknown and
                ' is found by scanning below.
                LoadLavoratori()

                'selezione su lavoratore appena inserito
                Dim trovato As Boolean = False
                Dim k As Integer = 0
                ' Linear scan comparing each row's LavoId with the new key. It stops at the first
                ' match, leaving k on that row.
                While Not trovato And k < dgvLavoratori.RowCount
                    If Not dgvLavoratori.Rows(k).Cells("LavoId").Value = newCode Then
                        k = k + 1
                    Else
                        trovato = True
                    End If
                End While
                dgvLavoratori.Rows(k).Cells("LavoNome").Selected = True
                'carico i dati del lavoratore selezionato
                codLavo = newCode
                ' codLavo is updated before loading so that later Modifica/Copia/document actions
                ' target the new worker.
                LoadLavoratore(newCode)

                'gestisco bottoni e flags
                ButtonLavoratoreAnnulla.Enabled = False
                ' Back to view mode: Salva and Annulla are off, and Modifica, Copia and Nuovo are
                ' on.
                ButtonLavoratoreSalva.Enabled = False
                ButtonLavoratoreModifica.Enabled = True
                ButtonLavoratoreCopia.Enabled = True
                ButtonLavoratoreNuovo.Enabled = True
                EnableOtherTab(True, TabPageDipendenti)

                EnableControlLavoratore(False)
            End If
        Else
            'aggiorno il lavoratore esistente
            result = MsgBox("Salvare le modifiche apportate al lavoratore?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            ' The dialog defaults to No. Answering No leaves the editor open with the unsaved
            ' values.
            If result = MsgBoxResult.Yes Then

                lavo.Codice = codLavo
                ' The stored record is read back to carry over the employer, RSPP/ASPP and RLST
                ' fields and their dates. These have no controls in this editor, and without the
                ' copy the update would write the fresh object's defaults over them.
                Dim lavoVecchio As Lavoratore = Lavoratore.DettaglioLavoratore(codLavo, dbCon)
                With lavo
                    .Datore = lavoVecchio.Datore
                    .RSPP = lavoVecchio.RSPP
                    .ASPP = lavoVecchio.ASPP
                    .DataInizioRASPP = lavoVecchio.DataInizioRASPP
                    .DataFineRASPP = lavoVecchio.DataFineRASPP
                    .RLST = lavoVecchio.RLST
                    .DataInizioRLST = lavoVecchio.DataInizioRLST
                    .DataFineRLST = lavoVecchio.DataFineRLST
                    .DataComunicazioneInpsRLST = lavoVecchio.DataComunicazioneInpsRLST
                    .IsRLST = lavoVecchio.IsRLST
                End With

                ' Certificates are reconciled only after the worker update succeeds.
                If Lavoratore.ModificaLavoratore(lavo, dbCon) Then
                    modifSuccess = True

                    'gestisco gli attestati
                    If attDir Is Nothing Then
                        ' Reconciliation per type: an empty form block deletes any stored
                        ' certificate of that type. A filled block updates the stored one or, if
                        ' none exists, inserts it. For example, clearing all three manager fields
                        ' removes the stored "DI" certificate.
                        Dim attDirVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "DI", dbCon)
                        If attDirVecchio IsNot Nothing Then AttestatoLavoratore.EliminaAttestatoLavoratore(attDirVecchio.Codice, dbCon)
                    Else
                        ' The stored record is changed in place, so its Codice, type and worker
                        ' key are kept and only the dates and issuer are copied over.
                        Dim attDirVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "DI", dbCon)
                        If attDirVecchio IsNot Nothing Then
                            With attDirVecchio
                                .DataEmissione = attDir.DataEmissione
                                .DataScadenza = attDir.DataScadenza
                                .EnteEmittente = attDir.EnteEmittente
                            End With
                            AttestatoLavoratore.ModificaAttestatoLavoratore(attDirVecchio, dbCon)
                        Else
                            attDir.CodiceLavoratore = codLavo
                            AttestatoLavoratore.InserisciAttestatoLavoratore(attDir, dbCon)
                        End If
                    End If
                    ' Same reconciliation for the "PR" certificate.
                    If attPre Is Nothing Then
                        Dim attPreVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PR", dbCon)
                        If attPreVecchio IsNot Nothing Then AttestatoLavoratore.EliminaAttestatoLavoratore(attPreVecchio.Codice, dbCon)
                    Else
                        Dim attPreVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PR", dbCon)
                        If attPreVecchio IsNot Nothing Then
                            With attPreVecchio
                                .DataEmissione = attPre.DataEmissione
                                .DataScadenza = attPre.DataScadenza
                                .EnteEmittente = attPre.EnteEmittente
                            End With
                            AttestatoLavoratore.ModificaAttestatoLavoratore(attPreVecchio, dbCon)
                        Else
                            attPre.CodiceLavoratore = codLavo
                            AttestatoLavoratore.InserisciAttestatoLavoratore(attPre, dbCon)
                        End If
                    End If
                    ' Same reconciliation for the "PS" certificate.
                    If attProS Is Nothing Then
                        Dim attProSVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PS", dbCon)
                        If attProSVecchio IsNot Nothing Then AttestatoLavoratore.EliminaAttestatoLavoratore(attProSVecchio.Codice, dbCon)
                    Else
                        Dim attProSVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PS", dbCon)
                        If attProSVecchio IsNot Nothing Then
                            With attProSVecchio
                                .DataEmissione = attProS.DataEmissione
                                .DataScadenza = attProS.DataScadenza
                                .EnteEmittente = attProS.EnteEmittente
                            End With
                            AttestatoLavoratore.ModificaAttestatoLavoratore(attProSVecchio, dbCon)
                        Else
                            attProS.CodiceLavoratore = codLavo
                            AttestatoLavoratore.InserisciAttestatoLavoratore(attProS, dbCon)
                        End If
                    End If
                    ' Same reconciliation for the "AI" certificate.
                    If attAnt Is Nothing Then
                        Dim attAntVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "AI", dbCon)
                        If attAntVecchio IsNot Nothing Then AttestatoLavoratore.EliminaAttestatoLavoratore(attAntVecchio.Codice, dbCon)
                    Else
                        Dim attAntVecchio As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "AI", dbCon)
                        If attAntVecchio IsNot Nothing Then
                            With attAntVecchio
                                .DataEmissione = attAnt.DataEmissione
                                .DataScadenza = attAnt.DataScadenza
                                .EnteEmittente = attAnt.EnteEmittente
                            End With
                            AttestatoLavoratore.ModificaAttestatoLavoratore(attAntVecchio, dbCon)
                        Else
                            attAnt.CodiceLavoratore = codLavo
                            AttestatoLavoratore.InserisciAttestatoLavoratore(attAnt, dbCon)
                        End If
                    End If

                    ' The flag is raised for the reload and reselection below and lowered once the
                    ' worker is loaded again.
                    alreadySelectedLavo = True

                    dgvLavoratori.Enabled = True
                    LoadLavoratori()

                    ' Reselection is by position, not by key. codLavo is then re-read from
                    ' whatever row sits at selectedRowLavo after the reload.
                    dgvLavoratori.Rows(selectedRowLavo).Cells("LavoNome").Selected = True
                    ' The cell value passes through a String before going into codLavo, relying on
                    ' implicit conversion both ways.
                    Dim cv As String = dgvLavoratori.Rows(selectedRowLavo).Cells("LavoId").Value
                    codLavo = cv

                    'carico i dati del lavoratore selezionato
                    LoadLavoratore(codLavo)

                    'rimetto ad off la selezione alla riga

                    alreadySelectedLavo = False

                    'gestisco bottoni e flags
                    ButtonLavoratoreAnnulla.Enabled = False
                    ButtonLavoratoreSalva.Enabled = False
                    ButtonLavoratoreModifica.Enabled = True
                    ButtonLavoratoreCopia.Enabled = True
                    ButtonLavoratoreNuovo.Enabled = True
                    EnableOtherTab(True, TabPageDipendenti)

                    EnableControlLavoratore(False)
                End If
            End If
        End If
        ' The role flags (dirigente, preposto and others) may have changed, so the dependent lists
        ' are rebuilt after either successful save.
        If modifSuccess Then
            LoadPP("")
            LoadDirigenti()
            LoadPreposti()
        End If
    End Sub

    ''' <summary>
    ''' Duplicates the current worker as a new record. It reads the stored data, not the editor, so
    ''' unsaved edits are not copied. Only the worker record is inserted here; its certificates are
    ''' not copied.
    ''' </summary>
    Private Sub ButtonLavoratoreCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLavoratoreCopia.Click
        ButtonLavoratoreCopia.Cursor = Cursors.WaitCursor
        Dim newCodice As Integer = 0
        Dim copia As Lavoratore = Lavoratore.DettaglioLavoratore(codLavo, dbCon)
        ' Employer, RSPP, external RSPP and RLST flags are cleared so the copy does not take on
        ' those roles. Dirigente, Preposto and the other fields are kept.
        copia.Nominativo = "Copia di " & copia.Nominativo
        copia.Datore = False
        copia.RSPP = False
        copia.RSPPEsterno = False
        copia.RLST = False
        copia.IsRLST = False
        newCodice = Lavoratore.InserisciLavoratore(copia, dbCon)
        ' On failure nothing is reloaded and no message is shown. The cursor is still reset below.
        If newCodice > 0 Then
            LoadLavoratori()
            'selezione su lavoratore copiato
            Dim trovato As Boolean = False
            Dim k As Integer = 0
            ' Same scan as after an insert: find the row whose LavoId equals the new key.
            While Not trovato And k < dgvLavoratori.RowCount
                If Not dgvLavoratori.Rows(k).Cells("LavoId").Value = newCodice Then
                    k = k + 1
                Else
                    trovato = True
                End If
            End While
            dgvLavoratori.Rows(k).Cells("LavoNome").Selected = True
            codLavo = newCodice
            ' The copy becomes the current worker, and the role lists are refreshed because it may
            ' carry dirigente or preposto flags.
            LoadLavoratore(codLavo)
            LoadPP("")
            LoadDirigenti()
            LoadPreposti()
        End If
        ButtonLavoratoreCopia.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' When the emission date loses focus, the expiry date is overwritten with emission plus three
    ''' years, same day and month. AddYears moves 29 February to 28 February in a non-leap target
    ''' year. Nothing changes when the date is empty.
    ''' </summary>
    Private Sub txtLavoratoreProntoSoccDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLavoratoreProntoSoccDataEmissione.LostFocus
        Dim data As Date = txtLavoratoreProntoSoccDataEmissione.Value

        If data <> Nothing Then txtLavoratoreProntoSoccDataScadenza.Text = data.AddYears(3)

    End Sub

    ''' <summary>
    ''' Fire-fighting certificates also get a three-year expiry.
    ''' </summary>
    Private Sub txtLavoratoreAntincDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLavoratoreAntincDataEmissione.LostFocus
        Dim data As Date = txtLavoratoreAntincDataEmissione.Value

        If data <> Nothing Then txtLavoratoreAntincDataScadenza.Text = data.AddYears(3)
    End Sub

    ''' <summary>
    ''' Manager certificates get a five-year expiry.
    ''' </summary>
    Private Sub txtLavoratoreDirigenteDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLavoratoreDirigenteDataEmissione.LostFocus
        Dim data As Date = txtLavoratoreDirigenteDataEmissione.Value

        If data <> Nothing Then txtLavoratoreDirigenteDataScadenza.Text = data.AddYears(5)
    End Sub

    ''' <summary>
    ''' Supervisor certificates get a five-year expiry.
    ''' </summary>
    Private Sub txtLavoratorePrepostoDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLavoratorePrepostoDataEmissione.LostFocus
        Dim data As Date = txtLavoratorePrepostoDataEmissione.Value

        If data <> Nothing Then txtLavoratorePrepostoDataScadenza.Text = data.AddYears(5)
    End Sub

    ''' <summary>
    ''' Column widths are recomputed from the stored grid width on each resize.
    ''' </summary>
    Private Sub dgvDocumentiLavoratori_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumentiLavoratori.Resize
        Call GridViewResizer.Resize(dgvDocumentiLavoratori, Me.dgvDocumentiLavoratoriWidth)
    End Sub

    ''' <summary>
    ''' Opens the acquisition dialog for owner type "L" and the current worker. The document grid is
    ''' reloaded once the modal dialog closes, whatever the user did in it.
    ''' </summary>
    Private Sub buttonAcquisisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonAcquisisciDoc.Click
        Dim finestraAcq As New AcquisizioneDocumentiForm(My.Settings.DataPath, "L", codLavo, opz, dbCon)
        finestraAcq.Icon = MyBase.Icon
        finestraAcq.ShowDialog()
        finestraAcq.Dispose()

        'carico i dati
        loadDocumentiLavoratore(codLavo)
    End Sub

    Private Sub buttonEliminaDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonEliminaDoc.Click
        Dim result As Integer = 0
        Dim rowIndex As Integer = 0
        Dim codDoc As Integer = 0
        Dim doc As Documento
        Dim docAll As DocumentoAllegato

        ' The dialog defaults to No.
        result = MsgBox("Eliminare il documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If result = MsgBoxResult.Yes Then
            ' The row comes from the first selected cell. Its first column is read as the
            ' attachment key, while the other handlers read the "DocId" column by name.
            rowIndex = dgvDocumentiLavoratori.SelectedCells.Item(0).RowIndex
            codDoc = dgvDocumentiLavoratori.Rows(rowIndex).Cells(0).Value

            docAll = DocumentoAllegato.DettaglioDocumentoAllegato(codDoc, dbCon)
            doc = Documento.DettaglioDocumento(docAll.IdentificativoDocumento, dbCon)

            ' Only the attachment record is deleted here. The grid is reloaded only if the
            ' deletion reports success.
            If DocumentoAllegato.EliminaDocumentoAllegato(codDoc, dbCon) Then
                'aggiorno griglia
                loadDocumentiLavoratore(codLavo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits the metadata of the selected attachment in a modal form. The grid is reloaded only
    ''' when the form reports OperazioneConfermata, which is read before the form is disposed.
    ''' </summary>
    Private Sub ButtonModDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModDoc.Click
        Dim rowIndex As Integer = 0
        Dim codDoc As Integer = 0
        Dim docAll As DocumentoAllegato
        Dim finestraModDoc As DatiDocumentoAllegatoForm

        rowIndex = dgvDocumentiLavoratori.SelectedCells.Item(0).RowIndex
        codDoc = dgvDocumentiLavoratori.Rows(rowIndex).Cells("DocId").Value
        docAll = DocumentoAllegato.DettaglioDocumentoAllegato(codDoc, dbCon)

        finestraModDoc = New DatiDocumentoAllegatoForm(docAll, opz, dbCon)
        finestraModDoc.Icon = MyBase.Icon
        finestraModDoc.ShowDialog()
        If finestraModDoc.OperazioneConfermata Then
            loadDocumentiLavoratore(codLavo)
        End If
        finestraModDoc.Dispose()

    End Sub

    ''' <summary>
    ''' Double-click opens the attached file. Header clicks (row index -1) are ignored.
    ''' </summary>
    Private Sub dgvDocumentiLavoratori_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDocumentiLavoratori.CellMouseDoubleClick
        If e.RowIndex >= 0 Then

            Dim filePath As String
            Dim codDoc As Integer = dgvDocumentiLavoratori.Rows(e.RowIndex).Cells("DocId").Value
            Dim docAll As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(codDoc, dbCon)
            Dim doc As Documento = Documento.DettaglioDocumento(docAll.IdentificativoDocumento, dbCon)

            ' Protected documents need the password set in the acquisition options. String.Equals
            ' is an ordinal, case-sensitive comparison, and a mismatch shows a warning without
            ' opening anything.
            If doc.Protetto Then
                Dim f As New ControlloPasswordForm(opz)
                f.Icon = MyBase.Icon
                f.ShowDialog()
                Dim pass As String = f.Password
                f.Dispose()

                If pass.Equals(opz.OpzioniDiAcquisizione.PasswordDocumenti) Then
                    filePath = dgvDocumentiLavoratori.Rows(e.RowIndex).Cells("DocFile").Value
                    AcquiredDocument.Open(filePath)
                Else
                    MsgBox("Password errata!", MsgBoxStyle.Exclamation)
                    Return
                End If 'pass.Equals
            Else
                ' Unprotected documents open straight from the path in the DocFile column.
                filePath = dgvDocumentiLavoratori.Rows(e.RowIndex).Cells("DocFile").Value
                AcquiredDocument.Open(filePath)
            End If 'doc.protetto

        End If
    End Sub

    ''' <summary>
    ''' Exports the selected document to a folder chosen by the user. Extract turns the stored file
    ''' into one or more file paths, and each is copied under its own file name, overwriting
    ''' existing files.
    ''' </summary>
    Private Sub ButtonSalvaDoc_Click(sender As Object, e As EventArgs) Handles ButtonSalvaDoc.Click

        Dim folderBrowser As New FolderBrowserDialog()
        folderBrowser.Description = "Seleziona la cartella in cui salvare il documento"

        If folderBrowser.ShowDialog() = DialogResult.OK Then
            Dim destinationPath As String = folderBrowser.SelectedPath
            Dim selectedRow As DataGridViewRow = dgvDocumentiLavoratori.SelectedRows(0)
            Dim sourceFilePath As String = selectedRow.Cells("DocFile").Value
            Dim filePaths As List(Of String) = AcquiredDocument.Extract(sourceFilePath)
            Dim destinationFilePath As String
            Dim errori As Boolean = False
            ' Each failed copy shows its own error and the loop carries on. One failure is enough
            ' to suppress the final success message.
            For Each filePath In filePaths
                Try
                    destinationFilePath = System.IO.Path.Combine(destinationPath, System.IO.Path.GetFileName(filePath))
                    File.Copy(filePath, destinationFilePath, True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    errori = True
                End Try
            Next
            Dim message As String = ""
            ' Exactly one file gives the singular message. Zero or several files give the plural
            ' one.
            If filePaths.Count = 1 Then
                message = "Documento copiato correttamente!"
            Else
                message = "Documenti copiati correttamente!"
            End If
            If Not errori Then MsgBox(message, MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' Shows the panel matching the sender's Name. The Checked state is not tested. ButtonFamiglie
    ''' is visible only with the hazards panel, so renaming a radio button breaks its Case.
    ''' </summary>
    Private Sub TabCompilazione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonFasi.CheckedChanged, RadioButtonPericoli.CheckedChanged, RadioButtonAttività.CheckedChanged
        Dim option1 As String = CType(sender, RadioButton).Name

        Select Case option1
            Case "RadioButtonAttività"
                PanelAttività.Visible = True

                PanelFasi.Visible = False
                PanelPericoli.Visible = False

                ButtonFamiglie.Visible = False
            Case "RadioButtonFasi"
                PanelAttività.Visible = False
                PanelFasi.Visible = True
                PanelPericoli.Visible = False

                ButtonFamiglie.Visible = False
            Case "RadioButtonPericoli"
                PanelAttività.Visible = False
                PanelFasi.Visible = False
                PanelPericoli.Visible = True

                ButtonFamiglie.Visible = True
        End Select
    End Sub

#Region "Gestione Attività"

    ''' <summary>
    ''' Column widths are recomputed from the stored activity grid width.
    ''' </summary>
    Private Sub dgvAttività_Resize(sender As Object, e As EventArgs) Handles dgvAttività.Resize

        Call GridViewResizer.Resize(dgvAttività, Me.dgvAttivitàWidth)

    End Sub

    ''' <summary>
    ''' Every row entry loads that activity's details. codAtt and selectedRowAtt are updated only
    ''' while alreadySelectedAtt is False, so a programmatic reselection can show a row without
    ''' changing the remembered one.
    ''' </summary>
    Private Sub dgvAttività_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAttività.RowEnter

        If e.RowIndex >= 0 Then

            Dim codAtt As Integer = dgvAttività.Rows(e.RowIndex).Cells("AttId").Value

            'solo ad inizio caricamento
            If Not alreadySelectedAtt Then
                'recupero il codice dell'attività
                Me.codAtt = codAtt
                selectedRowAtt = e.RowIndex
            End If

            LoadAttività(codAtt)

        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a data row behaves exactly like pressing Modifica.
    ''' </summary>
    Private Sub dgvAttività_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvAttività.CellMouseDoubleClick

        If e.RowIndex >= 0 Then
            ButtonAttivitàModifica_Click(ButtonAttivitàModifica, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Enters insert mode: the grid, the other tabs and the other radio options are locked so the
    ''' selection cannot change mid-edit. Only Salva and Annulla stay active. isNewAtt is set last,
    ''' after the fields are cleared.
    ''' </summary>
    Private Sub ButtonAttivitàNuovo_Click(sender As Object, e As EventArgs) Handles ButtonAttivitàNuovo.Click
        dgvAttività.Enabled = False
        EnableOtherTab(False, TabPageCompilazione)
        RadioButtonFasi.Enabled = False
        RadioButtonPericoli.Enabled = False

        ButtonAttivitàNuovo.Enabled = False
        ButtonAttivitàModifica.Enabled = False
        ButtonAttivitàCopia.Enabled = False
        ButtonAttivitàSalva.Enabled = True
        ButtonAttivitàAnnulla.Enabled = True
        ButtonAttivitàElimina.Enabled = False

        EnableControlAttività(True)

        ClearAttività()
        txtAttivitàNome.Focus()
        isNewAtt = True

    End Sub

    ''' <summary>
    ''' Enters edit mode like Nuovo, but keeps the loaded values and does not touch Elimina.
    ''' isNewAtt is False, so a save updates the current activity.
    ''' </summary>
    Private Sub ButtonAttivitàModifica_Click(sender As Object, e As EventArgs) Handles ButtonAttivitàModifica.Click
        dgvAttività.Enabled = False
        EnableOtherTab(False, TabPageCompilazione)
        RadioButtonFasi.Enabled = False
        RadioButtonPericoli.Enabled = False

        ButtonAttivitàNuovo.Enabled = False
        ButtonAttivitàModifica.Enabled = False
        ButtonAttivitàCopia.Enabled = False
        ButtonAttivitàSalva.Enabled = True
        ButtonAttivitàAnnulla.Enabled = True

        EnableControlAttività(True)

        txtAttivitàNome.Focus()
        isNewAtt = False

    End Sub

    ''' <summary>
    ''' Discards edits by reloading the current activity from the database. Modifica, Copia and
    ''' Elimina come back only if the grid has rows, so an empty list allows only Nuovo.
    ''' </summary>
    Private Sub buttonAttivitàAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttivitàAnnulla.Click
        dgvAttività.Enabled = True
        EnableOtherTab(True, TabPageCompilazione)
        RadioButtonFasi.Enabled = True
        RadioButtonPericoli.Enabled = True

        LoadAttività(codAtt)

        ButtonAttivitàNuovo.Enabled = True
        If dgvAttività.RowCount > 0 Then
            ButtonAttivitàModifica.Enabled = True
            ButtonAttivitàCopia.Enabled = True
            ButtonAttivitàElimina.Enabled = True
        End If 'dgvAttività.RowCount > 0

        ButtonAttivitàSalva.Enabled = False
        ButtonAttivitàAnnulla.Enabled = False

        EnableControlAttività(False)

        ButtonAttivitàNuovo.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the current activity with no confirmation. On success it unlocks the tab, clears the
    ''' fields and calls the parameterless LoadAttività. Modifica, Copia and Elimina keep their
    ''' previous state. On failure nothing changes.
    ''' </summary>
    Private Sub buttonAttivitàElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttivitàElimina.Click

        If Attività.EliminaAttività(codAtt, dbCon) Then
            'riabilito gli oggetti
            dgvAttività.Enabled = True
            EnableOtherTab(True, TabPageCompilazione)
            RadioButtonFasi.Enabled = True
            RadioButtonPericoli.Enabled = True

            ClearAttività()
            LoadAttività()

            'mi assicuro che i pulsanti giusti siano abilitati e disabilitati in attività!
            ButtonAttivitàNuovo.Enabled = True

            ButtonAttivitàSalva.Enabled = False
            ButtonAttivitàAnnulla.Enabled = False

            EnableControlAttività(False)

        End If

    End Sub

#End Region

End Class

' Loads, filters and edits the company record and the hazard grid of a risk-assessment form.
' CaricaPericoli fills dgvPericoli from the database for one phase: each family header row is
' followed by that family's hazard rows, and SelezionaRighe later shows or hides those rows. The
' toolbar handlers share the fields codAz and isNew and move the form between browsing and
' editing: Nuovo or Modifica, then Salva, which writes through Azienda and turns the tabs back on.
' EnableOtherTab links the sub-form buttons to the enabled state of the other tabs. Related data
' kept under company code -1 is moved to a new company when it is saved and removed when the form
' closes.
Imports System.Data.OleDb

Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

#Region " Metodi Generali "
    ''' <summary>
    ''' Rebuilds the grid for phase codFa with one read-only row per family, then its hazards, so a
    ''' row's index in dgvPericoli always equals riga at the moment it is filled. The grid is
    ''' cleared first, so each Rows.Add appends at index riga.
    ''' </summary>
    Private Sub CaricaPericoli(ByVal codFa As Integer)
        dgvPericoli.Rows.Clear()

        ' Every family gets a header row, even one with no hazards in this phase; such a header
        ' row simply has no rows after it.
        Dim sql = "SELECT FamId, FamDescr FROM Famiglie"
        Dim ds As DataSet
        Dim da As OleDbDataAdapter
        ds = New DataSet
        da = New OleDbDataAdapter(sql, dbCon)
        da.Fill(ds)
        ' The DataTable stays usable after the DataSet and adapter are disposed, because its rows
        ' are already loaded.
        Dim famiglie = ds.Tables(0)
        ds.Dispose()
        da.Dispose()
        Dim riga As Integer = 0
        For Each rigaFam As DataRow In famiglie.Rows
            dgvPericoli.Rows.Add()
            dgvPericoli.Rows(riga).ReadOnly = True

            dgvPericoli.Rows(riga).Cells("FamId").Value = rigaFam("FamId")
            dgvPericoli.Rows(riga).Cells("ColumnFamiglie").Value = rigaFam("FamDescr")

            ' The header shows the family name in the hazard column too, so ColumnFamiglie equals
            ' ColumnPericoli on header rows. SelezionaRighe relies on this to keep headers
            ' visible.
            dgvPericoli.Rows(riga).Cells("ColumnPericoli").Value = rigaFam("FamDescr")
            dgvPericoli.Rows(riga).Cells("ColumnPericoli").Style.Font = New Font(dgvPericoli.Font, FontStyle.Bold)
            ' Header rows carry the add image in the value column, whereas hazard rows keep the
            ' column's default cell.
            CType(dgvPericoli.Rows(riga).Cells("ColumnValuta"), DataGridViewImageCell).Value = My.Resources.aggiungi

            ' Swapping in plain text cells removes the delete control and the checkbox from the
            ' header row. It also means the header fails the DataGridViewCheckBoxCell test in
            ' SelezionaRighe, so the view filter never hides it.
            dgvPericoli.Rows(riga).Cells("ColumnElimina") = New DataGridViewTextBoxCell
            ' Mono's DataGridView inserts the new cell instead of replacing it: the old one, pushed
            ' one place on, is taken out (the row then has one cell per column again).
            If dgvPericoli.Rows(riga).Cells.Count > dgvPericoli.ColumnCount Then dgvPericoli.Rows(riga).Cells.RemoveAt(dgvPericoli.Columns("ColumnElimina").Index + 1)
            'Il campo eliminazione non è abbilitato, per cui lo copio qui:
            Try
                ' If this second swap throws, the error is swallowed and the header keeps its
                ' original PerFaPres cell, and loading carries on.
                dgvPericoli.Rows(riga).Cells("PerFaPres") = New DataGridViewTextBoxCell
                If dgvPericoli.Rows(riga).Cells.Count > dgvPericoli.ColumnCount Then dgvPericoli.Rows(riga).Cells.RemoveAt(dgvPericoli.Columns("PerFaPres").Index + 1)
            Catch ex As Exception

            End Try

            dgvPericoli.Rows(riga).DefaultCellStyle.BackColor = Color.LightBlue

            ' The header has taken one row, so the first hazard of this family lands at the next
            ' index.
            riga += 1

            'Pericoli
            sql = "SELECT PerId, PerDescr, PerFaRifLeg As PerLeg, PerFaId, PerFaPres, PerFaNote FROM Pericoli, Pericoli_Fasi WHERE PerFaPerId = PerId AND PerFaFamId = " & rigaFam("FamId") & " AND PerFaFaId = " & codFa & " UNION" & _
            " SELECT -1, PerFaDes, PerFaRifLeg As PerLeg, PerFaId, PerFaPres, PerFaNote FROM Pericoli_Fasi WHERE PerFaPerId = -1 AND PerFaFamId = " & rigaFam("FamId") & " AND PerFaFaId = " & codFa
            ' In the UNION the second SELECT returns entries with PerFaPerId = -1, which are
            ' hazards typed directly on the phase. They report -1 as PerId and their own PerFaDes
            ' under the first SELECT's column name PerDescr, so both kinds fill the same grid
            ' cells.
            ds = New DataSet
            da = New OleDbDataAdapter(sql, dbCon)
            da.Fill(ds)
            Dim perFase = ds.Tables(0)
            ds.Dispose()
            da.Dispose()
            For Each rigaPer As DataRow In perFase.Rows
                dgvPericoli.Rows.Add()
                ' The whole row is locked, and only the cells switched back below become editable:
                ' the PerFaPres checkbox always, and the notes and legal reference only for
                ' hazards marked present.
                dgvPericoli.Rows(riga).ReadOnly = True

                dgvPericoli.Rows(riga).Cells("FamId").Value = rigaFam("FamId")
                dgvPericoli.Rows(riga).Cells("ColumnFamiglie").Value = rigaFam("FamDescr")

                dgvPericoli.Rows(riga).Cells("PerFaId").Value = rigaPer("PerFaId")
                dgvPericoli.Rows(riga).Cells("ColumnPericoli").Value = rigaPer("PerDescr")
                dgvPericoli.Rows(riga).Cells("PerFaPres").Value = rigaPer("PerFaPres")
                dgvPericoli.Rows(riga).Cells("PerFaPres").ReadOnly = False
                dgvPericoli.Rows(riga).Cells("ColumnRifLeg").Value = rigaPer("PerLeg")
                dgvPericoli.Rows(riga).Cells("PerFaNote").Value = rigaPer("PerFaNote")
                ' A null PerFaPres counts as not present, and the DBNull check keeps CBool from
                ' being called on it.
                If rigaPer("PerFaPres") IsNot DBNull.Value AndAlso CBool(rigaPer("PerFaPres")) Then
                    dgvPericoli.Rows(riga).Cells("PerFaNote").ReadOnly = False
                    dgvPericoli.Rows(riga).Cells("ColumnRifLeg").ReadOnly = False
                    dgvPericoli.Rows(riga).Cells("ColumnPericoli").ReadOnly = True
                End If
                'Rischi
                Dim rischiMerge As String = ""
                ' Risks are fetched per PerFaId, so the hazard of a custom entry and the hazard of
                ' a listed entry are handled alike.
                Dim rischi = RischioFase.ListaRischioFase(rigaPer("PerFaId"), dbCon)
                For Each ris As RischioFase In rischi
                    rischiMerge &= ris.Descrizione & Environment.NewLine
                Next
                ' Joining ends with a stray separator, which is trimmed. For risks "A" and "B" the
                ' text "A⏎B⏎" becomes "A⏎B". With no risks the string stays empty and Substring is
                ' skipped.
                If rischiMerge.Length > 0 Then rischiMerge = rischiMerge.Substring(0, rischiMerge.Length - Environment.NewLine.Length)
                dgvPericoli.Rows(riga).Cells("ColumnRischi").Value = rischiMerge

                ' After the inner loop, riga points past this family's last hazard, which is where
                ' the next header goes.
                riga += 1
            Next
        Next
        ' Runs the grid's own resize handler once now that the rows exist, just as a real resize
        ' would.
        dgvPericoli_Resize(dgvPericoli, New System.EventArgs)
        ' Row 0 is always a family header, so it gets a selection colour matching its back colour
        ' and the default selection does not stand out.
        If dgvPericoli.RowCount > 0 Then dgvPericoli.Rows(0).DefaultCellStyle.SelectionBackColor = Color.LightBlue

        ' Runs last, once every header and hazard row is in the grid.
        CreatePericoliTree()
    End Sub

    ''' <summary>
    ''' Filters by family and hazard name first, then by the "Visualizza" combo. An empty famiglia
    ''' shows all rows; an empty pericolo shows the whole family. Example: famiglia "X" and pericolo
    ''' "Y" leave visible only X's header and X's rows named "Y".
    ''' </summary>
    Private Sub SelezionaRighe(ByVal famiglia As String, ByVal pericolo As String)
        For Each riga As DataGridViewRow In dgvPericoli.Rows
            If famiglia.Length = 0 Then
                riga.Visible = True
            Else
                If riga.Cells("ColumnFamiglie").Value.ToString.Equals(famiglia) Then
                    If pericolo.Length > 0 Then

                        ' The header row is recognised by the family text equalling the hazard
                        ' text, so it stays visible whatever pericolo is.
                        If riga.Cells("ColumnFamiglie").Value.Equals(riga.Cells("ColumnPericoli").Value) Then
                            riga.Visible = True
                        Else
                            If riga.Cells("ColumnPericoli").Value.ToString.Equals(pericolo) Then
                                riga.Visible = True
                            Else
                                riga.Visible = False
                            End If
                        End If
                    Else
                        riga.Visible = True
                    End If
                Else
                    riga.Visible = False
                End If
            End If
            ' Only rows that are still visible and have a checkbox, which means hazard rows, are
            ' checked against the combo. Any other combo value leaves visibility as set above.
            If TypeOf riga.Cells("PerFaPres") Is DataGridViewCheckBoxCell AndAlso riga.Visible Then
                Select Case cmbPericoliVisualizza.SelectedItem
                    ' A value of "True" or an empty string counts as selected. DBNull or "False"
                    ' hides the row.
                    Case "Selezionati"
                        If riga.Cells("PerFaPres").Value IsNot DBNull.Value Then
                            Dim s As String = CStr(riga.Cells("PerFaPres").Value)
                            If Not (s.Equals("True") Or s.Length = 0) Then
                                riga.Visible = False
                            End If
                        Else
                            riga.Visible = False
                        End If
                    ' This mirrors the case above, except that a DBNull value leaves the row
                    ' visible, so unset hazards count as not selected.
                    Case "Non selezionati"
                        If riga.Cells("PerFaPres").Value IsNot DBNull.Value Then
                            Dim s As String = CStr(riga.Cells("PerFaPres").Value)
                            If (s.Equals("True") Or s.Length = 0) Then
                                riga.Visible = False
                            End If
                        End If
                End Select
            End If
        Next
    End Sub

    Private Sub ValutazioneRischiForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Removes related data still stored under code -1. This is the same code that
        ' ButtonSalva_Click hands to TravasaDatiCorrelati as the source when a new company is
        ' inserted.
        Azienda.EliminaDatiCorrelati(-1, dbCon)
    End Sub

    ''' <summary>
    ''' Array.TrueForAll returns True for an empty array, so the menu is restored both when no
    ''' children remain and when this form is the only one still listed.
    ''' </summary>
    Private Sub ValutazioneRischiForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The main menu is restored when no other MDI child is left (this form may still be listed).
        If Array.TrueForAll(MdiParent.MdiChildren, Function(c) c Is Me) Then
            CType(MdiParent, MainForm).MinimizeMenù(False)
        End If
    End Sub

    ''' <summary>
    ''' On every resize these tab pages and combo boxes are repainted straight away.
    ''' </summary>
    Private Sub ValutazioneRischiForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        TabPageAree.Refresh()
        TabPageAttrezzature.Refresh()
        TabPageMaterie.Refresh()
        TabPageMansioni.Refresh()

        cmbLavoratoreCittadinanza.Refresh()
        cmbLavoratoreContratto.Refresh()
        cmbLavoratoreItalianoParl.Refresh()
        cmbLavoratoreItalianoScri.Refresh()
    End Sub

    Private Sub txtCodice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice.LostFocus
        ' A new record's code comes from Azienda.GetCode, so the lookup only runs while browsing
        ' or editing an existing company.
        If Not isNew Then
            CheckAzienda()

            ' CheckAzienda is expected to leave codAz above zero when the typed code matches a
            ' company. Otherwise focus returns to the code box and the user stays there.
            If codAz > 0 Then
                txtAzRagSoc.Focus()
            Else
                txtCodice.Focus()
            End If
        End If
    End Sub

    Private Sub ButtonCercaAzienda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCercaAzienda.Click
        Dim form = New AziendeRicercaForm(opz, dbCon)
        form.Icon = Me.Icon
        form.ShowDialog()
        Dim codice = form.CodiceAziendaSelezionata
        form.Dispose()
        ' A code of -1 or below means the dialog closed without a choice, and the current company
        ' is kept. The code is read before Dispose, while the form object is still intact.
        If codice > -1 Then
            codAz = codice
            txtCodice.Text = codAz
            CheckAzienda()
            txtAzRagSoc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handler shared by sub-form buttons. It finds the TabPage holding the button and enables or
    ''' disables the other tabs through the overload EnableOtherTab(Boolean, TabPage).
    ''' </summary>
    Private Sub EnableOtherTab(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tab As TabPage = Nothing

        Try
            ' If sender is not a Button, the cast throws. If no TabPage encloses it, c becomes
            ' Nothing and c.Parent throws. Either way the exception is caught, tab stays Nothing
            ' and nothing changes.
            Dim c As Control = CType(sender, Button).Parent
            While Not TypeOf c Is TabPage
                c = c.Parent
            End While
            tab = c
        Catch ex As Exception

        End Try

        If tab IsNot Nothing Then
            ' Any other button, Nuovo or Modifica for instance, leaves enable False, so the other
            ' tabs are disabled while that sub-form is editing.
            Dim enable As Boolean = False

            Dim buttonName = CType(sender, Button).Name
            If buttonName.Contains("Salva") Or buttonName.Contains("Annulla") Or buttonName.Contains("Elimina") Then

                ' The description box being disabled is taken as the sign that the sub-form has
                ' left edit mode, so only then are the other tabs enabled again.
                If tab Is TabPageAree AndAlso Not areeForm.txtAreaDescrizione.Enabled Then enable = True
                If tab Is TabPageAttrezzature AndAlso Not attrForm.txtAttrDescrizione.Enabled Then
                    enable = True
                    ' After equipment changes, the hazards and the phase are reloaded only when
                    ' the selected phase codSelFa is still among the phases linked to the selected
                    ' equipment.
                    If codSelFa > 0 AndAlso attrForm.dgvAttrezzature.SelectedRows.Count > 0 Then
                        Me.Cursor = Cursors.WaitCursor

                        Dim attrId = attrForm.dgvAttrezzature.SelectedRows(0).Cells("AttrId").Value
                        Dim result = False
                        Dim i = 0
                        Dim elenco = Fase.ListaFasiAttrezzatura(attrId, dbCon)
                        ' This is a linear scan that stops at the first match. For codes [3, 7]
                        ' and codSelFa = 7 it ends with i = 1 and result True. If nothing matches,
                        ' i reaches the list's Count and nothing is loaded.
                        While Not result And i < elenco.Count
                            If elenco(i).Codice = codSelFa Then
                                result = True
                            Else
                                i += 1
                            End If
                        End While
                        If result Then CaricaPericoli(elenco(i).Codice)

                        ' The same scan runs again on the same list to locate the phase passed to
                        ' LoadFase, after CaricaPericoli has rebuilt the grid.
                        i = 0
                        result = False
                        While Not result And i < elenco.Count
                            If elenco(i).Codice = codSelFa Then
                                result = True
                            Else
                                i += 1
                            End If
                        End While

                        If result Then LoadFase(elenco(i).Codice)

                        Me.Cursor = Cursors.Default
                    End If
                End If
                If tab Is TabPageMaterie AndAlso Not matPrimeForm.txtMaterieDescrizione.Enabled Then
                    enable = True
                    ' Same flow as for equipment, but the phase list comes from the selected raw
                    ' material.
                    If codSelFa > 0 AndAlso matPrimeForm.dgvMaterie.SelectedRows.Count > 0 Then
                        Me.Cursor = Cursors.WaitCursor

                        Dim maprId = matPrimeForm.dgvMaterie.SelectedRows(0).Cells("MaprId").Value
                        Dim result = False
                        Dim i = 0
                        Dim elenco = Fase.ListaFasiMateriaPrima(maprId, dbCon)
                        While Not result And i < elenco.Count
                            If elenco(i).Codice = codSelFa Then
                                result = True
                            Else
                                i += 1
                            End If
                        End While
                        If result Then CaricaPericoli(elenco(i).Codice)

                        i = 0
                        result = False
                        While Not result And i < elenco.Count
                            If elenco(i).Codice = codSelFa Then
                                result = True
                            Else
                                i += 1
                            End If
                        End While

                        If result Then LoadFase(elenco(i).Codice)

                        Me.Cursor = Cursors.Default
                    End If
                End If
                If tab Is TabPageMansioni AndAlso Not mansForm.txtMansioneDescrizione.Enabled Then enable = True
            End If

            ' Called on every path that found a tab, including buttons that leave enable False.
            EnableOtherTab(enable, tab)
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into entry mode for a company that does not exist yet. codAz = -1 marks it as
    ''' unsaved, and every tab that depends on a saved company is disabled until Salva succeeds.
    ''' </summary>
    Private Sub ButtonNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNuovo.Click
        codAz = -1
        isNew = True

        TabPageAree.Enabled = False
        TabPageAttrezzature.Enabled = False
        TabPageMaterie.Enabled = False
        TabPageMansioni.Enabled = False
        TabPageDipendenti.Enabled = False
        TabPageCompilazione.Enabled = False
        ButtonDocumenti.Enabled = False

        ' The generic data page is forced to the front because it is the only page still enabled.
        TabControlPrincipale.SelectedTab = TabPageGenerali

        enableControl(True, True)

        ClearAzienda()

        ' The suggested code comes from the database. If the user clears it, ButtonSalva_Click
        ' fetches a new one.
        txtCodice.Text = Azienda.GetCode(dbCon)
        txtAzRagSoc.Focus()

        ButtonCercaAzienda.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonElimina.Enabled = False
        ButtonCompila.Enabled = False
        ButtonModulistica.Enabled = False
        ButtonFormazione.Enabled = False
        ButtonPlanimetriaAdd.Enabled = False
        ButtonPlanimetriaDel.Enabled = False
        ButtonAddRev.Enabled = False
    End Sub

    ''' <summary>
    ''' Enters edit mode for the loaded company. It also records the current names and codes of each
    ''' role, reading either the text box or the database depending on campoMod.
    ''' </summary>
    Private Sub ButtonModifica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click
        isNew = False
        TabPageAree.Enabled = False
        TabPageAttrezzature.Enabled = False
        TabPageMaterie.Enabled = False
        TabPageMansioni.Enabled = False
        TabPageDipendenti.Enabled = False
        TabPageCompilazione.Enabled = False

        enableControl(True, True)
        ' The code is the record's key, so it cannot be edited here; only Nuovo leaves it
        ' editable.
        txtCodice.Enabled = False

        ButtonCercaAzienda.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonElimina.Enabled = False
        ButtonCompila.Enabled = False
        ButtonModulistica.Enabled = False
        ButtonFormazione.Enabled = False

        'primo inserimento(R.L. o Datore):
        '******************      R.L.  ***********************
        If campoMod.Equals("txtRapprLegale") Then
            If txtRapprLegaleCod.Text.Length > 0 Then
                rapp = RappresentanteLegale.DettaglioRappresentanteLegale(txtRapprLegaleCod.Text, dbCon).Nominativo
            End If
        Else : rapp = txtRapprLegale.Text
        End If

        '******************      Datore  ***********************
        datCod = txtDatoreCod.Text
        ' When campoMod names this field and a code is present, the name is reloaded from the
        ' database by code. Otherwise the text box's current value is used. With campoMod set but
        ' the code empty, the stored value is left as it was.
        If campoMod.Equals("txtDatore") Then
            If txtDatoreCod.Text.Length > 0 Then
                dat = Lavoratore.DettaglioLavoratore(txtDatoreCod.Text, dbCon).Nominativo
            End If
        Else : dat = txtDatore.Text
        End If

        '******************      RSPP  ***********************
        rsppCod = txtRSPPCod.Text
        If campoMod.Equals("txtRSPP") Then
            If txtRSPPCod.Text.Length > 0 Then
                rspp = Lavoratore.DettaglioLavoratore(txtRSPPCod.Text, dbCon).Nominativo
            End If
        Else : rspp = txtRSPP.Text
        End If

        ' For this combo, when it is the modified field, the stored value is the item other than
        ' the selected one: index 0 stores item 1, and any other index stores item 0.
        If campoMod.Equals("cmbRSPPEsterno") Then
            If cmbRSPPEsterno.SelectedIndex = 0 Then
                rsppEst = cmbRSPPEsterno.Items.Item(1)
            Else
                rsppEst = cmbRSPPEsterno.Items.Item(0)
            End If
        End If

        '******************      ASPP  ***********************
        asppCod = txtASPPCod.Text
        If campoMod.Equals("txtASPP") Then
            If txtASPPCod.Text.Length > 0 Then
                aspp = Lavoratore.DettaglioLavoratore(txtASPPCod.Text, dbCon).Nominativo
            End If
        Else : aspp = txtASPP.Text
        End If

        '******************      Medico  ***********************
        If campoMod.Equals("txtMedico") Then
            If txtMedicoCod.Text.Length > 0 Then
                med = Medico.DettaglioMedico(txtMedicoCod.Text, dbCon).Nominativo
            End If
        Else : med = txtMedico.Text
        End If

        '******************      RLS  ***********************
        rlsCod = txtRLSCod.Text
        If campoMod.Equals("txtRLS") Then
            If txtRLSCod.Text.Length > 0 Then
                rls = Lavoratore.DettaglioLavoratore(txtRLSCod.Text, dbCon).Nominativo
            End If
        Else : rls = txtRLS.Text
        End If

        ' Same rule as cmbRSPPEsterno, applied to the RLS type combo.
        If campoMod.Equals("cmbRLS") Then
            If cmbRLS.SelectedIndex = 0 Then
                rlsType = cmbRLS.Items.Item(1)
            Else
                rlsType = cmbRLS.Items.Item(0)
            End If
        End If

        '******************      Dirigente  ***********************
        dirCod = txtDirigenteCod.Text
        If campoMod.Equals("txtDirigente") Then
            If txtDirigenteCod.Text.Length > 0 Then
                dir = Lavoratore.DettaglioLavoratore(txtDirigenteCod.Text, dbCon).Nominativo
            End If
        Else : dir = txtDirigente.Text
        End If

        '******************      Preposti  ***********************
        prepCod = txtPrepostiCod.Text
        If campoMod.Equals("txtPreposti") Then
            If txtPrepostiCod.Text.Length > 0 Then
                prep = Lavoratore.DettaglioLavoratore(txtPrepostiCod.Text, dbCon).Nominativo
            End If
        Else : prep = txtPreposti.Text
        End If

        '******************      Pronto soccorso  ***********************
        proSoccCod = txtProntoSoccorsoCod.Text
        If campoMod.Equals("txtProntoSoccorso") Then
            If txtProntoSoccorsoCod.Text.Length > 0 Then
                proSocc = Lavoratore.DettaglioLavoratore(txtProntoSoccorsoCod.Text, dbCon).Nominativo
            End If
        Else : proSocc = txtProntoSoccorso.Text
        End If

        '******************      Antincendio  ***********************
        antincCod = txtAntincendioCod.Text
        If campoMod.Equals("txtAntincendio") Then
            If txtAntincendioCod.Text.Length > 0 Then
                antinc = Lavoratore.DettaglioLavoratore(txtAntincendioCod.Text, dbCon).Nominativo
            End If
        Else : antinc = txtAntincendio.Text
        End If
    End Sub

    ''' <summary>
    ''' Validates the two required fields, builds an Azienda from the text boxes, then inserts or
    ''' updates it depending on isNew. The form leaves edit mode only if the database call returns
    ''' True; on False every button and tab stays as it was.
    ''' </summary>
    Private Sub ButtonSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click
        ' The empty code box is refilled with a new suggested code before the user is sent back to
        ' it.
        If txtCodice.Text.Length = 0 Then
            MsgBox("Inserisci il codice dell'azienda!", MsgBoxStyle.Exclamation)
            txtCodice.Text = Azienda.GetCode(dbCon)
            txtCodice.Focus()
            Exit Sub
        End If
        If txtAzRagSoc.Text.Length = 0 Then
            MsgBox("Inserisci la ragione sociale dell'azienda!", MsgBoxStyle.Exclamation)
            txtAzRagSoc.Focus()
            Exit Sub
        End If
        Dim aziendaDaSalvare As New Azienda()
        With aziendaDaSalvare
            .Codice = txtCodice.Text
            .RagioneSociale = txtAzRagSoc.Text
            .Indirizzo = txtAzInd.Text
            .CodiceComune = txtAzCom.Text
            .CAP = txtAzCap.Text
            .Frazione = txtAzFraz.Text
            .Comune = txtAzCittà.Text
            .Provincia = txtAzProv.Text
            .AttivitàEconomica = txtAzAttEcon.Text
            ' CodiceATECO and CodiceSedeOperativa are assigned only when a code is present, so an
            ' empty box leaves the object's default value.
            If txtAtecoCod.Text.Length > 0 Then
                .CodiceATECO = txtAtecoCod.Text
            End If
            'AGGIUNTO CAMPO AZIENDA A SEDI-UNITA' OPERATIVE:
            If txtSedeCod.Text.Length > 0 Then
                .CodiceSedeOperativa = txtSedeCod.Text
            End If
            .PartitaIVA = txtAzPIva.Text
            .CodiceFiscale = txtAzCF.Text
            .NumeroTelefono = txtAzTel.Text
            .NumeroFax = txtAzFax.Text
            .FilePlanimetria = txtPlanFile.Text
        End With

        If isNew Then
            If Azienda.InserisciAzienda(aziendaDaSalvare, dbCon) Then
                ' Related data entered while the company had no code, held under -1, is moved to
                ' the new code right after the insert.
                Azienda.TravasaDatiCorrelati(-1, aziendaDaSalvare.Codice, dbCon)
                codAz = aziendaDaSalvare.Codice
                ' The four sub-forms receive the new code so that their later reads and writes
                ' refer to this company.
                areeForm.CodiceAzienda = codAz
                attrForm.CodiceAzienda = codAz
                matPrimeForm.CodiceAzienda = codAz
                mansForm.CodiceAzienda = codAz
                txtCodice.Text = codAz
                txtCodice.Enabled = True
                ButtonElimina.Enabled = True
                ButtonCercaAzienda.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonModifica.Enabled = True
                ButtonSalva.Enabled = False
                ButtonAnnulla.Enabled = False
                ButtonDocumenti.Enabled = True
                ButtonCompila.Enabled = True
                ButtonModulistica.Enabled = True
                ButtonFormazione.Enabled = True
                ButtonPlanimetriaAdd.Enabled = True
                ' A new company has no floor plan yet, so the placeholder image is shown. Only
                ' this branch resets the image, enables ButtonDocumenti and ButtonAddRev and loads
                ' revisions.
                PictureBoxPlanimetria.Image = My.Resources.no_plan

                TabPageAree.Enabled = True
                TabPageAttrezzature.Enabled = True
                TabPageMaterie.Enabled = True
                TabPageMansioni.Enabled = True
                TabPageDipendenti.Enabled = True
                TabPageCompilazione.Enabled = True

                LoadLavoratori()

                LoadRevisione()
                ButtonAddRev.Enabled = True
                isNew = False
            End If
        Else
            ' The update path re-enables the same tabs and buttons, but keeps the current
            ' floor-plan image and does not reload revisions.
            If Azienda.ModificaAzienda(aziendaDaSalvare, dbCon) Then
                txtCodice.Enabled = True
                ButtonElimina.Enabled = True
                ButtonCercaAzienda.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonModifica.Enabled = True
                ButtonSalva.Enabled = False
                ButtonAnnulla.Enabled = False
                ButtonCompila.Enabled = True
                ButtonModulistica.Enabled = True
                ButtonFormazione.Enabled = True

                ButtonPlanimetriaAdd.Enabled = True
                isNew = False
                ' Focus goes back to the page's main field, or to the employer field when another
                ' tab is in front.
                If TabControlPrincipale.SelectedTab Is TabPageGenerali Then
                    txtAzRagSoc.Focus()
                Else
                    txtDatore.Focus()
                End If

                TabPageAree.Enabled = True
                TabPageAttrezzature.Enabled = True
                TabPageMaterie.Enabled = True
                TabPageMansioni.Enabled = True
                TabPageDipendenti.Enabled = True
                TabPageCompilazione.Enabled = True

                LoadLavoratori()

            End If
        End If
    End Sub
#End Region

End Class

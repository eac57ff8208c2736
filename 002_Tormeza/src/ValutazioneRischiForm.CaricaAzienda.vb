' Loads the company whose numeric code is typed in txtCodice and switches the form between an
' empty state and a loaded company. CheckAzienda validates the code, sets the shared field codAz
' and calls LoadAzienda. LoadAzienda fills the general tab from the database through dbCon and
' hands the same code to the areas, equipment, raw-materials and tasks subforms. The role fields
' are filled by per-role loaders that query Lavoratore.ListaLavoratori with a two-letter code.
' GestisciSede writes the site fields back, and LoadLavoratori builds the worker grid with a
' direct OleDb query.
Imports System.Data.OleDb
Imports System.IO
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    '#############################################################################################
    ' METODI
    '#############################################################################################

    Private Sub CheckAzienda()
        ' aziendaTrovata stays False for an empty code, a non-numeric code and a code that is not
        ' in the database, so all three cases end in the reset branch below.
        Dim aziendaTrovata As Boolean = False

        ' controlla se l'azienda esiste
        If txtCodice.Text.Length > 0 Then
            Try
                ' The parse only checks the text: "12a" raises FormatException and a value beyond
                ' Int32 raises OverflowException, and the Catch below treats both as a silent
                ' reset.
                Dim t As Integer = Integer.Parse(txtCodice.Text)
                If Azienda.EsisteAzienda(CInt(txtCodice.Text), dbCon) Then
                    ButtonModifica.Enabled = True
                    ButtonElimina.Enabled = True
                    ButtonCompila.Enabled = True
                    ButtonDocumenti.Enabled = True
                    ButtonModulistica.Enabled = True
                    ButtonFormazione.Enabled = True

                    ' The field must be set before LoadAzienda, because the subforms, the role
                    ' loaders and LoadLavoratori read Me.codAz rather than the parameter passed
                    ' in.
                    codAz = CInt(txtCodice.Text)
                    EnableTab(True)
                    LoadAzienda(codAz)
                    aziendaTrovata = True
                    ' With inserimento True, enableControl sets every company field and role
                    ' button to enabled.
                    enableControl(True, True)
                End If
            Catch ex As Exception
                txtCodice.Text = ""
                ' A code that is not a number is only emptied; any other error is shown.
                If Not (TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException) Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try

        End If
        ' Reset branch: clears the form and locks everything that needs a loaded company.
        If Not aziendaTrovata Then
            ' -1 means no company is loaded; LoadAzienda skips codes of 0 or below, and
            ' LoadDatiAziendali skips codes below 0.
            codAz = -1
            ClearAzienda()
            ' With inserimento False, enableControl changes nothing; the fields are disabled by
            ' the enableControl call with True at the end of this branch.
            enableControl(False, False)
            ButtonModifica.Enabled = False
            ButtonElimina.Enabled = False
            ButtonCompila.Enabled = False
            ButtonDocumenti.Enabled = False
            ButtonModulistica.Enabled = False
            ButtonFormazione.Enabled = False
            EnableTab(False)
            ' Moves back to the general tab, since EnableTab(False) has just disabled the others.
            TabControlPrincipale.SelectedTab = TabPageGenerali
            enableControl(False, True)

        End If
    End Sub
    ''' <summary>
    ''' Sets Enabled to the value of enable on each editable company field and its lookup or role
    ''' button, but only when inserimento is True. txtCodice and the search button are left alone
    ''' here; EnableOtherTab toggles those.
    ''' </summary>
    Private Sub enableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        'inserimento disabilita tutto quando va a inserimento
        If inserimento Then
            txtAzRagSoc.Enabled = enable
            txtAzInd.Enabled = enable
            txtAzFraz.Enabled = enable
            txtAzCom.Enabled = enable
            ButtonAzCercaCom.Enabled = enable
            txtAzCap.Enabled = enable
            txtAzCittà.Enabled = enable
            txtAzProv.Enabled = enable
            txtRapprLegale.Enabled = enable
            ButtonRappLegAnag.Enabled = enable
            txtAzAttEcon.Enabled = enable
            txtAtecoCod.Enabled = enable
            ButtonCercaAteco.Enabled = enable

            ButtonAddSede.Enabled = enable
            txtSedeInd.Enabled = enable
            txtSedeFraz.Enabled = enable
            txtSedeCom.Enabled = enable
            ButtonSedeCercaCom.Enabled = enable
            txtSedeCap.Enabled = enable
            txtSedeCittà.Enabled = enable
            txtSedeProv.Enabled = enable
            txtAzPIva.Enabled = enable
            txtAzCF.Enabled = enable
            txtAzTel.Enabled = enable
            txtAzFax.Enabled = enable

            txtDatore.Enabled = enable
            ButtonSelezionaDatoreLavoro.Enabled = enable
            ButtonDatoreAnag.Enabled = enable
            txtRSPP.Enabled = enable
            ButtonRSPPAnag.Enabled = enable
            ButtonSelezionaRSPP.Enabled = enable
            txtASPP.Enabled = enable
            ButtonSelezionaASPP.Enabled = enable
            ButtonASPP.Enabled = enable
            txtMedico.Enabled = enable
            ButtonMedicoAnag.Enabled = enable
            txtRLS.Enabled = enable
            cmbRLS.Enabled = enable
            ButtonSelezionaRLS.Enabled = enable
            ButtonRLSAnag.Enabled = enable


            txtDirigente.Enabled = enable
            ButtonSelezionaDirigenti.Enabled = enable
            ButtonDirigente.Enabled = enable

            txtPreposti.Enabled = enable
            ButtonSelezionaPreposti.Enabled = enable
            ButtonPreposto.Enabled = enable


            txtProntoSoccorso.Enabled = enable
            ButtonSelezionaProntoSoccorso.Enabled = enable
            ButtonProntoSoccorso.Enabled = enable


            txtAntincendio.Enabled = enable
            ButtonSelezionaAntincendio.Enabled = enable
            ButtonAntincendio.Enabled = enable

            ButtonAddRev.Enabled = enable

        End If
    End Sub
    ''' <summary>
    ''' Toggles the six tabs that depend on a loaded company; TabPageGenerali is not touched, so it
    ''' stays reachable.
    ''' </summary>
    Private Sub EnableTab(ByVal enable As Boolean)
        TabPageAree.Enabled = enable
        TabPageAttrezzature.Enabled = enable
        TabPageMaterie.Enabled = enable
        TabPageMansioni.Enabled = enable
        TabPageDipendenti.Enabled = enable
        TabPageCompilazione.Enabled = enable

    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name, but the subforms are given Me.codAz, so
    ''' callers must set the field to the same value first, as CheckAzienda does. Codes of 0 or
    ''' below load nothing.
    ''' </summary>
    Private Sub LoadAzienda(ByVal codAz As Integer)
        If codAz > 0 Then
            ' Clearing first matters because several loaders fill fields only conditionally, such
            ' as ATECO, legal representative and site, so values from the previous company would
            ' otherwise remain.
            ClearAzienda()
            LoadDatiAziendali(codAz)
            ' Each subform gets the code through its property before its Load call, which reads
            ' it.
            areeForm.CodiceAzienda = Me.codAz
            areeForm.LoadAree()
            attrForm.CodiceAzienda = Me.codAz
            attrForm.LoadAttrezzature()
            matPrimeForm.CodiceAzienda = Me.codAz
            matPrimeForm.LoadMateriePrime()
            mansForm.CodiceAzienda = Me.codAz
            mansForm.LoadMansioni()
            LoadLavoratori()
            LoadAttività()
            LoadFasi()
            LoadRevisione()
        End If
    End Sub
    ''' <summary>
    ''' Fills the general tab from the Azienda record, then from the related legal representative,
    ''' operating site, floor plan, doctor and role holders.
    ''' </summary>
    Private Sub LoadDatiAziendali(ByVal codAz As Integer)
        If codAz > -1 Then
            Dim az As Azienda = Azienda.DettaglioAzienda(codAz, dbCon)
            With az
                txtCodice.Text = .Codice
                txtAzRagSoc.Text = .RagioneSociale
                txtAzInd.Text = .Indirizzo
                txtAzFraz.Text = .Frazione
                txtAzCom.Text = .CodiceComune
                txtAzCap.Text = .CAP
                txtAzCittà.Text = .Comune
                txtAzProv.Text = .Provincia
                txtAzAttEcon.Text = .AttivitàEconomica
                ' The ATECO description is looked up only for a non-empty code; otherwise txtAteco
                ' keeps what ClearAzienda left.
                If .CodiceATECO.Length > 0 Then
                    txtAtecoCod.Text = .CodiceATECO
                    txtAteco.Text = Ateco.DettaglioAteco(.CodiceATECO, dbCon).Descrizione
                End If
                txtAzPIva.Text = .PartitaIVA
                txtAzCF.Text = .CodiceFiscale
                txtAzTel.Text = .NumeroTelefono
                txtAzFax.Text = .NumeroFax
            End With
            Dim rl As RappresentanteLegale
            rl = RappresentanteLegale.DettaglioRappresentanteLegaleAzienda(codAz, dbCon)
            ' No legal representative returns Nothing, and the fields keep their cleared values.
            If Not rl Is Nothing Then
                txtRapprLegaleCod.Text = rl.Codice
                txtRapprLegale.Text = rl.Nominativo
            End If
            ' The site is shown only when the company points to one (code > 0). The button caption
            ' then shows the site count, for example "Nr. 3".
            If az.CodiceSedeOperativa > 0 Then
                Dim sedeOp As Sede
                sedeOp = Sede.DettaglioSede(az.CodiceSedeOperativa, dbCon)
                With sedeOp
                    txtSedeCod.Text = .Codice
                    txtSedeInd.Text = .Indirizzo
                    txtSedeFraz.Text = .Frazione
                    txtSedeCom.Text = .CodiceComune
                    txtSedeCap.Text = .CAP
                    txtSedeCittà.Text = .Città
                    txtSedeProv.Text = .Provincia
                End With
                ButtonAddSede.Text = "Nr. " & Sede.NumeroSedi(codAz, dbCon)
            End If
            ' The stored name is relative to the company's data directory, which LoadPlanimetria
            ' combines with it.
            txtPlanFile.Text = az.FilePlanimetria
            LoadPlanimetria(az.FilePlanimetria)
            ' A plan can be added once any company is loaded, whether or not it already has one.
            ButtonPlanimetriaAdd.Enabled = True
            Dim med As Medico = Medico.DettaglioMedicoAzienda(codAz, dbCon)
            If med IsNot Nothing Then
                txtMedicoCod.Text = med.Codice
                txtMedico.Text = med.Nominativo
            End If
            ' The role loaders read codAz, which CheckAzienda has already set.
            LoadRLST()
            LoadDirigenti()
            LoadPreposti()
            ' An empty type matches none of the five role codes, so LoadPP reloads all five roles.
            LoadPP("")
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables every tab except the one passed, compared by reference. It also toggles
    ''' the company code box and search button, so while one tab is being edited the user cannot
    ''' switch tab or company.
    ''' </summary>
    Private Sub EnableOtherTab(ByVal enable As Boolean, ByRef tab As System.Windows.Forms.TabPage)
        Dim tp As System.Windows.Forms.TabPage
        For Each tp In TabControlPrincipale.TabPages
            If tp IsNot tab Then
                tp.Enabled = enable
            End If
        Next
        ' forza il refresh perhè rimangono le tab abilitate graficamente
        TabControlPrincipale.Refresh()
        ' The code box and search button follow the same flag as the tabs.
        txtCodice.Enabled = enable
        ButtonCercaAzienda.Enabled = enable
    End Sub
    ''' <summary>
    ''' Fills the citizenship combo and two lookup tables that map a nation code to its description
    ''' and back. The grid and save code can then convert in either direction without querying
    ''' again.
    ''' </summary>
    Private Sub LoadNazioni()

        cmbLavoratoreCittadinanza.Items.Clear()
        ' Index 0 is an empty entry meaning no citizenship; the combo is reset to it at the end.
        cmbLavoratoreCittadinanza.Items.Add("")

        Dim lista As List(Of Nazione) = Nazione.ListaNazioni(dbCon)
        Dim naz As Nazione
        For Each naz In lista
            cmbLavoratoreCittadinanza.Items.Add(naz.Descrizione)
            nazCodDescr.Add(naz.Codice, naz.Descrizione)
            nazDescrCod.Add(naz.Descrizione, naz.Codice)
        Next
        cmbLavoratoreCittadinanza.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Same pattern as LoadNazioni for the contract types: empty first entry, descriptions in the
    ''' combo, and maps in both directions.
    ''' </summary>
    Private Sub LoadContratti()

        cmbLavoratoreContratto.Items.Clear()
        cmbLavoratoreContratto.Items.Add("")

        Dim lista As List(Of TipologiaContrattuale) = TipologiaContrattuale.ListaTipologiaContrattuale(dbCon)
        Dim tipo As TipologiaContrattuale
        For Each tipo In lista
            cmbLavoratoreContratto.Items.Add(tipo.Descrizione)
            contrCodDescr.Add(tipo.Codice, tipo.Descrizione)
            contrDescrCod.Add(tipo.Descrizione, tipo.Codice)
        Next
        cmbLavoratoreContratto.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Toggles the new, delete and documents buttons together.
    ''' </summary>
    Private Sub EnableButtonAzienda(ByVal enable As Boolean)
        ButtonNuovo.Enabled = enable
        ButtonElimina.Enabled = enable
        ButtonDocumenti.Enabled = enable
    End Sub
    Private Sub LoadRevisione()
        ' The DVR's revision is the one shown here. A company with no revision gets revision 0,
        ' "Emissione", dated today and stored, so afterwards it always has at least one.
        Dim rev As Revisione = Revisione.UltimaRevisione(Moduli.DVR_Standard, codAz, dbCon)
        ' The new revision is stored at once, so the next call finds it instead of inserting
        ' another.
        If rev Is Nothing Then
            rev = New Revisione
            With rev
                .CodiceAzienda = codAz
                .CodiceModulo = 1
                .Numero = 0
                .Descrizione = "Emissione"
                .Data = Today
            End With
            Revisione.InserisciRevisione(rev, dbCon)
        End If

        ' Shows the number and the date in the short format of the current culture.
        txtRevNum.Text = rev.Numero
        txtRevData.Text = rev.Data.ToShortDateString
    End Sub
    ''' <summary>
    ''' Three outcomes: no stored name shows the no_plan image; a stored name whose file exists
    ''' shows that file; a stored name whose file is missing shows no_plan_disp. The delete button
    ''' is enabled in both stored-name cases, so a name whose file is gone can still be removed.
    ''' </summary>
    Private Sub LoadPlanimetria(ByVal planFile As String)
        If planFile.Length > 0 Then
            ' Uses the field codAz, so it must be set before this call.
            Dim azPath As String = EntityDescription.GetDirectory(My.Settings.DataPath, "A", codAz)
            planFile = Path.Combine(azPath, planFile)
            If File.Exists(planFile) Then
                ' Read through the file functions, which resolve the path as the copy did.
                PictureBoxPlanimetria.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(planFile)))
                ButtonPlanimetriaDel.Enabled = True
            Else
                PictureBoxPlanimetria.Image = My.Resources.no_plan_disp
                ButtonPlanimetriaDel.Enabled = True
            End If
        Else
            PictureBoxPlanimetria.Image = My.Resources.no_plan
        End If

    End Sub
    ''' <summary>
    ''' Shows one site in the site fields. The code box takes the parameter, not a value from the
    ''' record.
    ''' </summary>
    Private Sub LoadSede(ByVal codSede As Integer)
        Dim sedeCorr As Sede = Sede.DettaglioSede(codSede, dbCon)
        With sedeCorr
            txtSedeCod.Text = codSede
            txtSedeInd.Text = .Indirizzo
            txtSedeFraz.Text = .Frazione
            txtSedeCom.Text = .CodiceComune
            txtSedeCap.Text = .CAP
            txtSedeCittà.Text = .Città
            txtSedeProv.Text = .Provincia
        End With
    End Sub
    ''' <summary>
    ''' Queries the site count and, as a side effect, refreshes the caption of the add-site button.
    ''' </summary>
    Private Function NumeroSedi() As Integer
        Dim num As Integer = Sede.NumeroSedi(codAz, dbCon)
        ButtonAddSede.Text = "Nr. " & num
        Return num
    End Function
    ''' <summary>
    ''' The six site fields decide the action. If any has text, the site is saved: updated when
    ''' txtSedeCod holds a code, inserted otherwise. If all are empty, the current site is deleted.
    ''' For example, clearing every field of site 7 calls EliminaSede(7), and on success the first
    ''' remaining site is shown.
    ''' </summary>
    Private Sub GestisciSede()
        Dim sedeCorr As Sede
        If txtSedeInd.Text.Length > 0 Or txtSedeFraz.Text.Length > 0 Or txtSedeCom.Text.Length > 0 Or _
        txtSedeCap.Text.Length > 0 Or txtSedeCittà.Text.Length > 0 Or txtSedeProv.Text.Length > 0 Then
            'modifica o nuovo inserimento della sede corrente
            If txtSedeCod.Text.Length > 0 Then
                'modifica
                sedeCorr = Sede.DettaglioSede(CInt(txtSedeCod.Text), dbCon)
                ' The stored record is loaded and only the form's fields are overwritten before
                ' ModificaSede writes it back.
                With sedeCorr
                    .CodiceAzienda = codAz
                    .Indirizzo = txtSedeInd.Text
                    .CodiceComune = txtSedeCom.Text
                    .CAP = txtSedeCap.Text
                    .Frazione = txtSedeFraz.Text
                    .Città = txtSedeCittà.Text
                    .Provincia = txtSedeProv.Text
                End With
                Sede.ModificaSede(sedeCorr, dbCon)
            Else
                'Nuovo inserimento
                Dim s As Sede = New Sede
                With s
                    .CodiceAzienda = codAz
                    .Indirizzo = txtSedeInd.Text
                    .CodiceComune = txtSedeCom.Text
                    .CAP = txtSedeCap.Text
                    .Frazione = txtSedeFraz.Text
                    .Città = txtSedeCittà.Text
                    .Provincia = txtSedeProv.Text
                End With
                ' The code returned by InserisciSede goes into txtSedeCod, so the next save
                ' updates this site instead of inserting another.
                txtSedeCod.Text = Sede.InserisciSede(s, dbCon)
                ' The caption is set directly to "Nr. 1" without counting the company's sites.
                ButtonAddSede.Text = "Nr. 1"
            End If

        Else
            'eliminazione della sede corente
            If txtSedeCod.Text.Length > 0 Then
                ' When EliminaSede returns False, the site is reloaded from the database to
                ' restore the cleared fields, and the focus goes back to the address.
                If Sede.EliminaSede(CInt(txtSedeCod.Text), dbCon) Then
                    'visualizza l'ultima sede dell'azienda se ci sono sedi
                    txtSedeCod.Text = ""
                    ' NumeroSedi also refreshes the caption. With zero sites the fields and code
                    ' stay empty, so the next save inserts a new site.
                    If NumeroSedi() > 0 Then
                        Dim sedi As List(Of Sede) = Sede.ListaSedi(codAz, dbCon)
                        ' The first site in ListaSedi's order becomes the current one.
                        LoadSede(sedi(0).Codice)
                    End If
                Else
                    'aggiorna
                    LoadSede(CInt(txtSedeCod.Text))
                    txtSedeInd.Focus()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' type names one role to skip and all others are reloaded. For example, LoadPP("RP") reloads
    ''' employer, ASPP, first aid and fire but not RSPP. Equals is case-sensitive, so "rp" or any
    ''' other string reloads all five. Managers, supervisors and RLS are not covered here.
    ''' </summary>
    Private Sub LoadPP(ByVal type As String)
        If Not type.Equals("DL") Then
            LoadDatore()
        End If
        If Not type.Equals("RP") Then
            LoadRSPP()
        End If
        If Not type.Equals("AP") Then
            LoadASPP()
        End If
        If Not type.Equals("PS") Then
            LoadProntoSoccorso()
        End If
        If Not type.Equals("AI") Then
            LoadAntincendio()
        End If

    End Sub
    ''' <summary>
    ''' Shows the employer only when exactly one worker has the role; zero or several leave both
    ''' fields empty.
    ''' </summary>
    Private Sub LoadDatore()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("DL", codAz, dbCon)
        If lista.Count = 1 Then
            txtDatoreCod.Text = lista(0).Codice
            txtDatore.Text = lista(0).Nominativo
        Else
            txtDatoreCod.Text = ""
            txtDatore.Text = ""

        End If
    End Sub
    ''' <summary>
    ''' With exactly one RSPP, shows it and sets the combo from RSPPEsterno. The combo is locked
    ''' when that person also holds any other role. Otherwise it clears the fields, selects
    ''' "Interno", and enables the combo only while ButtonSalva is enabled.
    ''' </summary>
    Private Sub LoadRSPP()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("RP", codAz, dbCon)
        If lista.Count = 1 Then
            With lista(0)
                txtRSPPCod.Text = .Codice
                txtRSPP.Text = .Nominativo
                If .RSPPEsterno Then
                    cmbRSPPEsterno.SelectedItem = "Esterno"
                Else
                    cmbRSPPEsterno.SelectedItem = "Interno"
                End If
                If .Datore Or .ASPP Or .RLST Or .ProntoSoccorso Or .Antincendio Or .Dirigente Or .Preposto Then
                    cmbRSPPEsterno.Enabled = False
                Else
                    cmbRSPPEsterno.Enabled = True
                End If

            End With
        Else
            txtRSPPCod.Text = ""
            txtRSPP.Text = ""
            cmbRSPPEsterno.SelectedItem = "Interno"
            ' When ButtonSalva is disabled, the combo keeps whatever Enabled state it already had.
            If ButtonSalva.Enabled Then
                cmbRSPPEsterno.Enabled = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Pattern shared with the manager, supervisor, first-aid and fire loaders. One holder gets
    ''' code and name in editable fields. Several give code "0" and a read-only name list out of the
    ''' tab order; holders A and B give "A;B;". None empties both fields.
    ''' </summary>
    Private Sub LoadASPP()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("AP", codAz, dbCon)
        If lista.Count > 0 Then
            If lista.Count = 1 Then
                txtASPPCod.Text = lista(0).Codice
                txtASPP.Text = lista(0).Nominativo
                ' ReadOnly and TabStop are restored here because an earlier load with several
                ' holders may have locked the field.
                txtASPP.ReadOnly = False
                txtASPP.TabStop = True
            Else
                ' The integer 0 becomes the text "0", which marks several holders rather than one
                ' code.
                txtASPPCod.Text = 0

                Dim str As String = ""
                Dim lav As Lavoratore
                For Each lav In lista
                    str = str & lav.Nominativo & ";"
                Next
                txtASPP.Text = str
                txtASPP.ReadOnly = True
                txtASPP.TabStop = False
            End If
        Else
            txtASPPCod.Text = ""
            txtASPP.Text = ""
        End If
        ' The count caption is set in every branch, "Nr. 0" when there is no holder.
        ButtonASPP.Text = "Nr. " & lista.Count
    End Sub
    ''' <summary>
    ''' Same one/several/none display as LoadASPP, for role code "DI".
    ''' </summary>
    Private Sub LoadDirigenti()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("DI", codAz, dbCon)
        If lista.Count > 0 Then
            If lista.Count = 1 Then
                txtDirigenteCod.Text = lista(0).Codice
                txtDirigente.Text = lista(0).Nominativo
                txtDirigente.ReadOnly = False
                txtDirigente.TabStop = True
            Else
                txtDirigenteCod.Text = 0

                Dim str As String = ""
                Dim lav As Lavoratore
                For Each lav In lista
                    str = str & lav.Nominativo & ";"
                Next
                txtDirigente.Text = str
                txtDirigente.ReadOnly = True
                txtDirigente.TabStop = False
            End If
        Else
            txtDirigenteCod.Text = ""
            txtDirigente.Text = ""
        End If
        ButtonDirigente.Text = "Nr. " & lista.Count
    End Sub
    ''' <summary>
    ''' Same one/several/none display as LoadASPP, for role code "PR".
    ''' </summary>
    Private Sub LoadPreposti()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("PR", codAz, dbCon)
        If lista.Count > 0 Then
            If lista.Count = 1 Then
                txtPrepostiCod.Text = lista(0).Codice
                txtPreposti.Text = lista(0).Nominativo
                txtPreposti.ReadOnly = False
                txtPreposti.TabStop = True
            Else
                txtPrepostiCod.Text = 0

                Dim str As String = ""
                Dim lav As Lavoratore
                For Each lav In lista
                    str = str & lav.Nominativo & ";"
                Next
                txtPreposti.Text = str
                txtPreposti.ReadOnly = True
                txtPreposti.TabStop = False
            End If
        Else
            txtPrepostiCod.Text = ""
            txtPreposti.Text = ""
        End If
        ButtonPreposto.Text = "Nr. " & lista.Count
    End Sub
    ''' <summary>
    ''' Same one/several/none display as LoadASPP, for role code "PS".
    ''' </summary>
    Private Sub LoadProntoSoccorso()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("PS", codAz, dbCon)
        If lista.Count > 0 Then
            If lista.Count = 1 Then
                txtProntoSoccorsoCod.Text = lista(0).Codice
                txtProntoSoccorso.Text = lista(0).Nominativo
                txtProntoSoccorso.ReadOnly = False
                txtProntoSoccorso.TabStop = True
            Else
                txtProntoSoccorsoCod.Text = 0
                Dim str As String = ""
                Dim lav As Lavoratore
                For Each lav In lista
                    str = str & lav.Nominativo & ";"
                Next
                txtProntoSoccorso.Text = str
                txtProntoSoccorso.ReadOnly = True
                txtProntoSoccorso.TabStop = False
            End If
        Else
            txtProntoSoccorsoCod.Text = ""
            txtProntoSoccorso.Text = ""
        End If
        ButtonProntoSoccorso.Text = "Nr. " & lista.Count
    End Sub
    ''' <summary>
    ''' Same one/several/none display as LoadASPP, for role code "AI".
    ''' </summary>
    Private Sub LoadAntincendio()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("AI", codAz, dbCon)
        If lista.Count > 0 Then
            If lista.Count = 1 Then
                txtAntincendioCod.Text = lista(0).Codice
                txtAntincendio.Text = lista(0).Nominativo
                txtAntincendio.ReadOnly = False
                txtAntincendio.TabStop = True
            Else
                txtAntincendioCod.Text = 0
                Dim str As String = ""
                Dim lav As Lavoratore
                For Each lav In lista
                    str = str & lav.Nominativo & ";"
                Next
                txtAntincendio.Text = str
                txtAntincendio.ReadOnly = True
                txtAntincendio.TabStop = False
            End If
        Else
            txtAntincendioCod.Text = ""
            txtAntincendio.Text = ""
        End If
        ButtonAntincendio.Text = "Nr. " & lista.Count

    End Sub
    ''' <summary>
    ''' Shows only the first worker returned, even if there are several, and selects "RLST" or "RLS"
    ''' from that worker's IsRLST flag.
    ''' </summary>
    Private Sub LoadRLST()
        Dim lista As List(Of Lavoratore) = Lavoratore.ListaLavoratori("RS", codAz, dbCon)
        If lista.Count > 0 Then
            txtRLSCod.Text = lista(0).Codice
            txtRLS.Text = lista(0).Nominativo
            If lista(0).IsRLST Then
                cmbRLS.SelectedItem = "RLST"
            Else
                cmbRLS.SelectedItem = "RLS"
            End If
        Else
            txtRLSCod.Text = ""
            txtRLS.Text = ""
            ' With no holder, the combo falls back to "RLS".
            cmbRLS.SelectedItem = "RLS"
        End If
    End Sub
    ''' <summary>
    ''' codAz is an Integer, so the concatenated filter holds only digits. Rows flagged LavoRSPPEst
    ''' or LavoRLSTIs are left out of the grid.
    ''' </summary>
    Private Sub LoadLavoratori()
        Dim sqlStr As String = "SELECT LavoId, LavoNome, LavoMans, LavoSwDatore, LavoSwRSPP, LavoSwASPP," & _
        " LavoSwPrimoSoccorso, LavoAntincendio, LavoRLST, LavoSwDirigente, LavoSwPreposto FROM Lavoratori " & _
                    "WHERE LavoRSPPEst = False AND LavoRLSTIs = False AND LavoAzieCod = " & codAz
        Dim dataSet As DataSet = New DataSet
        Dim dataAdapter As OleDbDataAdapter = New OleDbDataAdapter(sqlStr, dbCon)
        ' Fill puts the result in the first table of the DataSet, which is then bound to the grid.
        dataAdapter.Fill(dataSet)
        Dim dataTable As DataTable = dataSet.Tables(0)
        dataSet.Dispose()
        dataAdapter.Dispose()

        'inserimento mansioni
        Dim mans As String
        Dim rw As DataRow
        Dim mansFormat, codMansStr() As String, i As Integer
        For Each rw In dataTable.Rows
            mans = rw("LavoMans")
            If mans.Length > 0 Then
                mansFormat = ""
                ' LavoMans holds task codes separated by ";". For example, "3;7;" splits into "3",
                ' "7" and "", the empty piece is skipped, and the cell becomes "name of 3; name of
                ' 7; ". Only the in-memory table changes, because no Update is sent back through
                ' the adapter.
                codMansStr = mans.Split(";")
                For i = 0 To codMansStr.Length - 1
                    If codMansStr(i).Length > 0 Then
                        mansFormat = mansFormat & Mansione.DettaglioMansione(codMansStr(i), dbCon).Nome & "; "
                    End If
                Next
                rw("LavoMans") = mansFormat
            End If
        Next


        ' Binding generates one column per selected field, so the column settings below must
        ' follow it.
        dgvLavoratori.DataSource = dataTable

        dgvLavoratori.Columns("LavoId").Visible = False
        dgvLavoratori.Columns("LavoNome").Width = 200
        dgvLavoratori.Columns("LavoNome").HeaderText = "Nominativo"

        dgvLavoratori.Columns("LavoMans").Width = 145
        dgvLavoratori.Columns("LavoMans").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgvLavoratori.Columns("LavoMans").HeaderText = "Mansioni"


        dgvLavoratori.Columns("LavoSwDatore").Width = 65
        ' The flag columns are set to Automatic because check-box columns are not sortable by
        ' default.
        dgvLavoratori.Columns("LavoSwDatore").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoSwDatore").HeaderText = "Datore Lavoro"

        dgvLavoratori.Columns("LavoSwRSPP").Width = 65
        dgvLavoratori.Columns("LavoSwRSPP").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoSwRSPP").HeaderText = "RSPP"

        dgvLavoratori.Columns("LavoSwASPP").Width = 65
        dgvLavoratori.Columns("LavoSwASPP").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoSwASPP").HeaderText = "ASPP"

        dgvLavoratori.Columns("LavoSwDirigente").Width = 65
        dgvLavoratori.Columns("LavoSwDirigente").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoSwDirigente").HeaderText = "Dirigente"

        dgvLavoratori.Columns("LavoSwPreposto").Width = 65
        dgvLavoratori.Columns("LavoSwPreposto").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoSwPreposto").HeaderText = "Preposto"

        dgvLavoratori.Columns("LavoSwPrimoSoccorso").Width = 65
        dgvLavoratori.Columns("LavoSwPrimoSoccorso").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoSwPrimoSoccorso").HeaderText = "Pronto Soccorso"

        dgvLavoratori.Columns("LavoAntincendio").Width = 65
        dgvLavoratori.Columns("LavoAntincendio").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoAntincendio").HeaderText = "Antincendio"


        dgvLavoratori.Columns("LavoRLST").Width = 65
        dgvLavoratori.Columns("LavoRLST").SortMode = DataGridViewColumnSortMode.Automatic
        dgvLavoratori.Columns("LavoRLST").HeaderText = "RLS"

        LabelNumLavo.Text = "Totale: " & dgvLavoratori.RowCount

        ' The first row becomes the current worker: codLavo is set and its details are loaded.
        ' With no rows codLavo is -1.
        If dgvLavoratori.RowCount > 0 Then
            codLavo = CInt(dgvLavoratori.Rows(0).Cells("LavoId").Value)
            LoadLavoratore(codLavo)
        Else
            codLavo = -1
        End If

        ' Delete, edit and copy need a current worker, so they follow the row count.
        If dgvLavoratori.RowCount = 0 Then
            ButtonLavoratoreElimina.Enabled = False
            ButtonLavoratoreModifica.Enabled = False
            ButtonLavoratoreCopia.Enabled = False
        Else
            ButtonLavoratoreElimina.Enabled = True
            ButtonLavoratoreModifica.Enabled = True
            ButtonLavoratoreCopia.Enabled = True
        End If
        GridViewResizer.Resize(dgvLavoratori, dgvLavoratoriWith)

    End Sub

End Class

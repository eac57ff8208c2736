' Fills the risk-assessment form's detail panels from the database: one worker's data, roles and
' attached documents, the company's activities, the phases of an activity, the phase combo and the
' hazard tree. Each Load routine first calls its Clear counterpart, so a missing or invalid code
' leaves the panel empty and no field keeps the previous record's value. Records are read through
' static Dettaglio/Lista helpers and plain SQL, all on the shared dbCon connection.
' Semicolon-separated code lists (mansioni, aree, attrezzature, materie prime) are split and
' resolved one code at a time into names joined with "; ". LoadAttività() sets the codAtt field
' and fills cmbAttività, LoadFasi sets codFa, and LoadComboFasi sets codSelFa and loads the
' hazards that CreatePericoliTree later turns into a tree.
Imports System.Data.OleDb
Imports System.Data.Common

Imports Infragistics.Win.UltraWinToolbars

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Imports Ionic.Zip


Partial Public Class ValutazioneRischiForm
    Inherits Form


    ''' <summary>
    ''' Carica i dati del lavoratore
    ''' </summary>
    Private Sub LoadLavoratore(ByVal codLavo As Integer)
        ' Clearing first means a codLavo of zero or less leaves the whole panel blank, and any
        ' field skipped below (role dates when a flag is false, a missing certificate) keeps the
        ' empty value instead of the previous worker's.
        ClearLavoratore()
        If codLavo > 0 Then
            ' The With block holds the single record returned for codLavo, so every "." member
            ' below reads from that one lookup.
            With Lavoratore.DettaglioLavoratore(codLavo, dbCon)
                txtLavoratoreAnag.Text = .Nominativo
                ' The raw code list stays in its own box while the readable names go to
                ' txtLavoratoreMansioni. For example "3;7;" splits into "3", "7" and a trailing
                ' empty element; the empty element is skipped, and the result is the name of 3,
                ' then "; ", then the name of 7, then "; ". A non-numeric element makes CInt
                ' throw.
                txtLavoratoreMansioniCod.Text = .Mansioni
                If .Mansioni.Length > 0 Then
                    Dim mansioni As String = ""
                    Dim listMan As String() = .Mansioni.Split(";")
                    For i As Integer = 0 To listMan.Length - 1
                        If listMan(i).Length > 0 Then
                            mansioni = mansioni & Mansione.DettaglioMansione(CInt(listMan(i)), dbCon).Nome & "; "
                        End If
                    Next
                    txtLavoratoreMansioni.Text = mansioni
                End If
                txtLavoratoreLuogoNascita.Text = .LuogoNascita
                txtLavoratoreDataNascita.Value = .DataNascita
                ' "U" selects "Uomo" and any other non-empty value selects "Donna"; an empty value
                ' keeps index 0 as set by ClearLavoratore.
                If .Sesso.Length > 0 Then
                    If .Sesso.Equals("U") Then
                        cmbLavoratoreSesso.SelectedItem = "Uomo"
                    Else
                        cmbLavoratoreSesso.SelectedItem = "Donna"
                    End If
                End If
                chkLavoratoreGravidanza.Checked = .Gravidanza
                ' The pregnancy box is shown only when the flag is true, so for everyone else it
                ' stays hidden as ClearLavoratore left it.
                chkLavoratoreGravidanza.Visible = .Gravidanza
                ' A Nothing result selects the first citizenship item. An empty string changes
                ' nothing, so the combo keeps what ClearLavoratore chose ("Italia" if present,
                ' else the first item).
                Dim naz As String = nazCodDescr(.CodiceNazione)
                If naz IsNot Nothing Then
                    If naz.Length > 0 Then
                        cmbLavoratoreCittadinanza.SelectedItem = naz
                        ' Any exception while clearing the selection highlight is swallowed, so it
                        ' cannot interrupt loading the rest of the worker.
                        Try
                            '   Rimuove l'ombreggiatura del testo selezionato nella combobox
                            cmbLavoratoreCittadinanza.SelectionStart = 0
                            cmbLavoratoreCittadinanza.SelectionLength = 0
                        Catch ex As Exception

                        End Try
                    End If
                Else
                    cmbLavoratoreCittadinanza.SelectedIndex = 0
                End If
                ' The stored language levels are used directly as zero-based positions in the
                ' combo items; a value outside the item range makes the assignment throw.
                cmbLavoratoreItalianoParl.SelectedIndex = .ItalianoParlato
                cmbLavoratoreItalianoScri.SelectedIndex = .ItalianoScritto

                Dim Val As String = contrCodDescr(.CodiceTipologiaContrattuale)
                Dim lista As ICollection = contrCodDescr.Keys
                Dim codIndex As Integer = CInt(contrCodDescr.Keys.Cast(Of Object)().ElementAtOrDefault(0))

                ' If the contract code has no description, the combo stays on index 0 from
                ' ClearLavoratore.
                If Val IsNot Nothing Then
                    cmbLavoratoreContratto.SelectedItem = Val
                End If

                ' The four roles (Dirigente, Preposto, Pronto Soccorso, Antincendio) follow one
                ' pattern. The flag sets the checkbox, and only a set flag copies the appointment
                ' dates and fetches the certificate. Without a certificate, issue and expiry dates
                ' stay Date.MinValue and the issuer stays empty.
                chkLavoratoreDirigente.Checked = .Dirigente
                If .Dirigente Then
                    txtLavoratoreDirigenteDataDesignazione.Value = .DataInizioDirigente
                    txtLavoratoreDirigenteDataFineIncarico.Value = .DataFineDirigente
                    ' The second argument picks which of the worker's certificates is read: "DI"
                    ' here, and "PR", "PS" and "AI" for the other three roles.
                    Dim att As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "DI", dbCon)
                    If att IsNot Nothing Then
                        txtLavoratoreDirigenteDataEmissione.Value = att.DataEmissione
                        txtLavoratoreDirigenteEmittente.Text = att.EnteEmittente
                        txtLavoratoreDirigenteDataScadenza.Value = att.DataScadenza
                    End If
                End If

                chkLavoratorePreposto.Checked = .Preposto
                If .Preposto Then
                    txtLavoratorePrepostoDataDesignazione.Value = .DataInizioPreposto
                    txtLavoratorePrepostoDataFineIncarico.Value = .DataFinePreposto
                    Dim att As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PR", dbCon)
                    If att IsNot Nothing Then
                        txtLavoratorePrepostoDataEmissione.Value = att.DataEmissione
                        txtLavoratorePrepostoEmittente.Text = att.EnteEmittente
                        txtLavoratorePrepostoDataScadenza.Value = att.DataScadenza
                    End If
                End If

                chkLavoratoreProntoSoccorso.Checked = .ProntoSoccorso
                If .ProntoSoccorso Then
                    txtLavoratoreProntoSoccDataDesignazione.Value = .DataInizioProntoSoccorso
                    txtLavoratoreProntoSoccDataFineIncarico.Value = .DataFineProntoSoccorso
                    Dim att As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PS", dbCon)
                    If att IsNot Nothing Then
                        txtLavoratoreProntoSoccDataEmissione.Value = att.DataEmissione
                        txtLavoratoreProntoSoccEmittente.Text = att.EnteEmittente
                        txtLavoratoreProntoSoccDataScadenza.Value = att.DataScadenza
                    End If
                End If

                chkLavoratoreAntincendio.Checked = .Antincendio
                If .Antincendio Then
                    txtLavoratoreAntincDataDesignazione.Value = .DataInizioAntincendio
                    txtLavoratoreAntincDataFineIncarico.Value = .DataFineAntincendio
                    Dim att As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "AI", dbCon)
                    If att IsNot Nothing Then
                        txtLavoratoreAntincDataEmissione.Value = att.DataEmissione
                        txtLavoratoreAntincEmittente.Text = att.EnteEmittente
                        txtLavoratoreAntincDataScadenza.Value = att.DataScadenza
                    End If
                End If

                ' Datore takes precedence over RLST. When only RLST is true, IsRLST chooses the
                ' text: Datore=False, RLST=True, IsRLST=False gives "RLS". With neither flag the
                ' label is hidden.
                If .Datore Or .RLST Then
                    labelDatore.Visible = True
                    'Controllo se il lavoratore è designato come RLS o come RLST
                    If .Datore Then
                        labelDatore.Text = "Datore di lavoro"
                    Else
                        If .IsRLST Then
                            labelDatore.Text = "RLST"
                        Else
                            labelDatore.Text = "RLS"
                        End If
                    End If
                Else
                    labelDatore.Visible = False
                End If
            End With

            '   carica documenti allegati
            loadDocumentiLavoratore(codLavo)
        End If
    End Sub

    ''' <summary>
    ''' Resets every worker field to an empty string, Date.MinValue or index 0. Date.MinValue serves
    ''' as "no date", the same marker loadDocumentiLavoratore tests. Setting SelectedIndex = 0
    ''' requires each combo to hold at least one item.
    ''' </summary>
    Private Sub ClearLavoratore()
        txtLavoratoreAnag.Text = ""
        txtLavoratoreMansioniCod.Text = ""
        txtLavoratoreMansioni.Text = ""
        txtLavoratoreLuogoNascita.Text = ""
        txtLavoratoreDataNascita.Value = Date.MinValue
        cmbLavoratoreSesso.SelectedIndex = 0
        chkLavoratoreGravidanza.Checked = False
        chkLavoratoreGravidanza.Visible = False
        ' "Italia" is the default citizenship only when it is among the items; otherwise the first
        ' item is used.
        If cmbLavoratoreCittadinanza.Items.Contains("Italia") Then
            cmbLavoratoreCittadinanza.SelectedItem = "Italia"
            Try
                '   Rimuove l'ombreggiatura del testo selezionato nella combobox
                cmbLavoratoreCittadinanza.SelectionStart = 0
                cmbLavoratoreCittadinanza.SelectionLength = 0
            Catch ex As Exception

            End Try
        Else
            cmbLavoratoreCittadinanza.SelectedIndex = 0
        End If
        cmbLavoratoreItalianoParl.SelectedIndex = 0
        cmbLavoratoreItalianoScri.SelectedIndex = 0
        cmbLavoratoreContratto.SelectedIndex = 0

        chkLavoratoreDirigente.Checked = False
        txtLavoratoreDirigenteDataEmissione.Value = Date.MinValue
        txtLavoratoreDirigenteDataScadenza.Value = Date.MinValue
        txtLavoratoreDirigenteEmittente.Text = ""
        txtLavoratoreDirigenteDataDesignazione.Value = Date.MinValue
        txtLavoratoreDirigenteDataFineIncarico.Value = Date.MinValue

        chkLavoratorePreposto.Checked = False
        txtLavoratorePrepostoDataEmissione.Value = Date.MinValue
        txtLavoratorePrepostoDataScadenza.Value = Date.MinValue
        txtLavoratorePrepostoEmittente.Text = ""
        txtLavoratorePrepostoDataDesignazione.Value = Date.MinValue
        txtLavoratorePrepostoDataFineIncarico.Value = Date.MinValue

        chkLavoratoreProntoSoccorso.Checked = False
        txtLavoratoreProntoSoccDataEmissione.Value = Date.MinValue
        txtLavoratoreProntoSoccDataScadenza.Value = Date.MinValue
        txtLavoratoreProntoSoccEmittente.Text = ""
        txtLavoratoreProntoSoccDataDesignazione.Value = Date.MinValue
        txtLavoratoreProntoSoccDataFineIncarico.Value = Date.MinValue

        chkLavoratoreAntincendio.Checked = False
        txtLavoratoreAntincDataEmissione.Value = Date.MinValue
        txtLavoratoreAntincDataScadenza.Value = Date.MinValue
        txtLavoratoreAntincEmittente.Text = ""
        txtLavoratoreAntincDataDesignazione.Value = Date.MinValue
        txtLavoratoreAntincDataFineIncarico.Value = Date.MinValue

        ' The document grid is emptied here too, because loadDocumentiLavoratore refills it only
        ' when codLavo is positive.
        dgvDocumentiLavoratori.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Abilita/disabilita i controlli nella parte lavoratori
    ''' </summary>
    ''' <param name="enable">true abilita i controlli, false disabilità</param>
    Private Sub EnableControlLavoratore(ByVal enable As Boolean)
        ' The four role sections are switched through their TableLayoutPanel containers, which
        ' enables or disables every control inside them at once. Mansioni are edited only through
        ' ButtonAggiungiMansioni, so their text boxes are not toggled here.
        txtLavoratoreAnag.Enabled = enable
        ButtonAggiungiMansioni.Enabled = enable
        txtLavoratoreLuogoNascita.Enabled = enable
        txtLavoratoreDataNascita.Enabled = enable
        cmbLavoratoreSesso.Enabled = enable
        chkLavoratoreGravidanza.Enabled = enable
        chkLavoratoreGravidanza.Enabled = enable
        cmbLavoratoreCittadinanza.Enabled = enable
        cmbLavoratoreItalianoParl.Enabled = enable
        cmbLavoratoreItalianoScri.Enabled = enable
        cmbLavoratoreContratto.Enabled = enable
        TableLayoutPanelLavoratoreSPP.Enabled = enable
        TableLayoutPanelLavoratoreIncarichi.Enabled = enable
    End Sub

    ''' <summary>
    ''' Carica i documenti allegati al lavoratore
    ''' </summary>
    Private Sub loadDocumentiLavoratore(ByVal codLavo As Integer)
        ' Clearing first keeps c1 equal to the index of the row just added, since the grid starts
        ' empty and each document adds exactly one row.
        dgvDocumentiLavoratori.Rows.Clear()
        ' "L" selects the attachments that belong to workers, filtered by codLavo.
        Dim listaDocumenti As List(Of DocumentoAllegato) = DocumentoAllegato.ListaDocumentiAllegati("L", codLavo, dbCon)
        Dim c1 As Integer = 0
        For Each d As DocumentoAllegato In listaDocumenti
            dgvDocumentiLavoratori.Rows.Add()
            dgvDocumentiLavoratori.Rows(c1).Cells("DocId").Value = d.Identificativo
            ' The description is looked up with a separate DettaglioDocumento call for each
            ' document row.
            dgvDocumentiLavoratori.Rows(c1).Cells("DocDescr").Value = Documento.DettaglioDocumento(d.IdentificativoDocumento, dbCon).Descrizione
            ' Date.MinValue means the document has no expiry, so the cell is left empty rather
            ' than showing that date.
            If d.DataScadenza <> Date.MinValue Then
                dgvDocumentiLavoratori.Rows(c1).Cells("DocScad").Value = d.DataScadenza
            End If
            dgvDocumentiLavoratori.Rows(c1).Cells("DocUbicaz").Value = d.Ubicazione
            dgvDocumentiLavoratori.Rows(c1).Cells("DocNote").Value = d.Note
            dgvDocumentiLavoratori.Rows(c1).Cells("DocFile").Value = d.Files
            c1 = c1 + 1
        Next
        ' Delete, edit and save are enabled only when at least one document is listed.
        If dgvDocumentiLavoratori.RowCount > 0 Then
            buttonEliminaDoc.Enabled = True
            ButtonModDoc.Enabled = True
            ButtonSalvaDoc.Enabled = True
        Else
            buttonEliminaDoc.Enabled = False
            ButtonModDoc.Enabled = False
            ButtonSalvaDoc.Enabled = False
        End If

        'Ridimensionamento griglia documenti
        GridViewResizer.Resize(dgvDocumentiLavoratori, dgvDocumentiLavoratoriWidth)
    End Sub

    ''' <summary>
    ''' Carica le attività
    ''' </summary>
    Private Sub LoadAttività()
        ' The company code codAz is concatenated into the SQL text, so only the current company's
        ' activities are read, ordered by description.
        ClearAttività()
        Dim query As String = "SELECT AttId, AttNome, AttDescr FROM Attività" & _
                              " WHERE AttAzieCod = " & codAz & " ORDER BY AttDescr"

        Dim dSet As New DataSet
        Dim d As New OleDbDataAdapter(query, dbCon)
        ' Fill copies the rows into memory, so dTable stays usable after the DataSet and adapter
        ' are disposed just below.
        d.Fill(dSet)
        Dim dTable As DataTable = dSet.Tables(0)
        dSet.Dispose()
        d.Dispose()
        For Each r As DataRow In dTable.Rows
            If r.Item("AttDescr") IsNot DBNull.Value Then
                r.Item("AttDescr") = r.Item("AttDescr")
            End If
        Next

        ' One DataTable backs both grids, so the activities tab and the activity list on the
        ' phases tab always show the same rows. Only the column layout differs: the phases-tab
        ' grid shows just the name.
        dgvAttività.DataSource = dTable
        dgvAttivitàFasi.DataSource = dTable
        dgvAttività.Columns("AttId").Visible = False
        dgvAttività.Columns("AttNome").Width = 465
        dgvAttività.Columns("AttNome").HeaderText = "Ciclo Lavorativo / Attività"
        dgvAttività.Columns("AttDescr").Width = 400
        dgvAttività.Columns("AttDescr").HeaderText = "Descrizione"

        dgvAttivitàFasi.Columns("AttId").Visible = False
        dgvAttivitàFasi.Columns("AttNome").Width = 190
        dgvAttivitàFasi.Columns("AttNome").HeaderText = "Ciclo Lavorativo / Attività"
        dgvAttivitàFasi.Columns("AttDescr").Visible = False

        ' The codAtt field becomes the first activity's id and its details are shown. With no
        ' activities it is -1, and a new phase cannot be created.
        If dgvAttività.RowCount > 0 Then
            codAtt = dgvAttività.Rows(0).Cells("AttId").Value
            LoadAttività(codAtt)
            ButtonFaseNuovo.Enabled = True
        Else
            codAtt = -1
            ButtonFaseNuovo.Enabled = False
        End If

        If dgvAttività.RowCount = 0 Then
            ButtonAttivitàElimina.Enabled = False
            ButtonAttivitàModifica.Enabled = False
            ButtonAttivitàCopia.Enabled = False
        Else
            ButtonAttivitàElimina.Enabled = True
            ButtonAttivitàModifica.Enabled = True
            ButtonAttivitàCopia.Enabled = True
        End If

        'Ridimensionamento griglia attività
        GridViewResizer.Resize(dgvAttività, dgvAttivitàWidth)

        ' cmbAttività is rebuilt from the grid rows in the same order, so combo index i matches
        ' dgvAttività row i. LoadComboFasi depends on this.
        cmbAttività.Items.Clear()
        For Each row As DataGridViewRow In dgvAttività.Rows
            cmbAttività.Items.Add(row.Cells("AttNome").Value)
        Next
        If cmbAttività.Items.Count > 0 Then
            cmbAttività.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Carica i dettagli di un'attività
    ''' </summary>
    ''' <param name="codAtt">L'attività</param>
    Private Sub LoadAttività(ByVal codAtt As Integer)
        ' The parameter shadows the codAtt field, which this overload neither reads nor changes. A
        ' value of zero or less leaves the name and description empty.
        ClearAttività()
        If codAtt > 0 Then
            With Attività.DettaglioAttività(codAtt, dbCon)
                txtAttivitàNome.Text = .Nome
                txtAttivitàDescrizione.Text = .Descrizione
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cancella i dettagli di un'attività
    ''' </summary>
    Private Sub ClearAttività()
        txtAttivitàNome.Text = ""
        txtAttivitàDescrizione.Text = ""
    End Sub

    ''' <summary>
    ''' Abilita/disabilita i controlli per le attività
    ''' </summary>
    ''' <param name="enable">Boolean di AttivazioneDisattivazione</param>
    Private Sub EnableControlAttività(ByVal enable As Boolean)
        txtAttivitàNome.Enabled = enable
        txtAttivitàDescrizione.Enabled = enable
    End Sub

    ''' <summary>
    ''' Carica la lista delle fasi
    ''' </summary>
    Private Sub LoadFasi()
        ' Phases are loaded for the first activity in dgvAttivitàFasi, or for -1 when that grid is
        ' empty, which yields an empty phase grid.
        If dgvAttivitàFasi.RowCount > 0 Then
            ' This local codAtt shadows the form field, which is left unchanged.
            Dim codAtt As Integer = dgvAttivitàFasi.Rows(0).Cells("AttId").Value
            LoadFasi(codAtt)
        Else
            LoadFasi(-1)
        End If
    End Sub

    ''' <summary>
    ''' Carica la lista delle fasi
    ''' </summary>
    Private Sub LoadFasi(ByVal codAtt As Integer)
        ClearFase()
        ' With codAtt = -1 the query returns no rows, but the table still has the three columns,
        ' so the column settings below still succeed. Phases are ordered by name, then by
        ' description.
        Dim query As String = "SELECT FaId, FaFase, FaDescr FROM Fasi WHERE FaAttId = " & codAtt & " ORDER BY FaFase, FaDescr"
        Dim dSet As New DataSet
        Dim d As New OleDbDataAdapter(query, dbCon)
        d.Fill(dSet)
        Dim dTable As DataTable = dSet.Tables(0)
        dSet.Dispose()
        d.Dispose()
        For Each r As DataRow In dTable.Rows
            If r.Item("FaDescr") IsNot DBNull.Value Then
                r.Item("FaDescr") = r.Item("FaDescr")
            End If
        Next
        dgvFasi.DataSource = dTable
        dgvFasi.Columns("FaId").Visible = False
        dgvFasi.Columns("FaFase").Width = 267
        dgvFasi.Columns("FaFase").HeaderText = "Fase"
        dgvFasi.Columns("FaDescr").Width = 300
        dgvFasi.Columns("FaDescr").HeaderText = "Descrizione"

        ' The codFa field becomes the first phase's id and its details are shown; with no phases
        ' it is -1.
        If dgvFasi.RowCount > 0 Then
            codFa = dgvFasi.Rows(0).Cells("FaId").Value
            LoadFase(codFa)
        Else
            codFa = -1
        End If

        If dgvFasi.RowCount = 0 Then
            ButtonFaseElimina.Enabled = False
            ButtonFaseModifica.Enabled = False
            ButtonFaseCopia.Enabled = False
        Else
            ButtonFaseElimina.Enabled = True
            ButtonFaseModifica.Enabled = True
            ButtonFaseCopia.Enabled = True
        End If

        'Ridimensionamento griglia fasi
        GridViewResizer.Resize(dgvFasi, dgvFasiWidth)
    End Sub


    ''' <summary>
    ''' Carica i dettagli di una fase
    ''' </summary>
    ''' <param name="codFa">La fase</param>
    Private Sub LoadFase(ByVal codFa As Integer)
        ' Each of the four code lists (aree, attrezzature, materie prime, mansioni) is resolved
        ' like the worker's mansioni. The raw list goes to the "Cod" box, and the names joined
        ' with "; " go to its partner. For example "2;;5" gives the name of 2 and then the name of
        ' 5, because the empty middle element is skipped.
        ClearFase()

        If codFa > 0 Then
            With Fase.DettaglioFase(codFa, dbCon)
                txtFase.Text = .NomeFase
                txtFaseDescrizione.Text = .Descrizione
                txtFaseAreaCod.Text = .Aree
                If .Aree.Length > 0 Then
                    Dim nomiAree As String = ""
                    Dim listAree As String() = .Aree.Split(";")
                    For i As Integer = 0 To listAree.Length - 1
                        If listAree(i).Length > 0 Then
                            nomiAree = nomiAree & Area.DettaglioArea(CInt(listAree(i)), dbCon).Nome & "; "
                        End If
                    Next
                    txtFaseArea.Text = nomiAree
                End If
                txtFaseAttrezzaturaCod.Text = .Attrezzature
                If .Attrezzature.Length > 0 Then
                    Dim attr As String = ""
                    Dim listAtt As String() = .Attrezzature.Split(";")
                    For i As Integer = 0 To listAtt.Length - 1
                        If listAtt(i).Length > 0 Then
                            attr = attr & Attrezzatura.DettaglioAttrezzatura(CInt(listAtt(i)), dbCon).Nome & "; "
                        End If
                    Next
                    txtFaseAttrezzatura.Text = attr
                End If
                txtFaseMateriaPrimaCod.Text = .MateriePrime
                If .MateriePrime.Length > 0 Then
                    Dim matPrima As String = ""
                    Dim listMP As String() = .MateriePrime.Split(";")
                    For i As Integer = 0 To listMP.Length - 1
                        If listMP(i).Length > 0 Then
                            matPrima = matPrima & MateriaPrima.DettaglioMateriaPrima(CInt(listMP(i)), dbCon).Nome & "; "
                        End If
                    Next
                    txtFaseMateriaPrima.Text = matPrima
                End If
                txtFaseMansioneCod.Text = .Mansioni
                If .Mansioni.Length > 0 Then
                    Dim nomiMansioni As String = ""
                    Dim listMan As String() = .Mansioni.Split(";")
                    For i As Integer = 0 To listMan.Length - 1
                        If listMan(i).Length > 0 Then
                            nomiMansioni = nomiMansioni & Mansione.DettaglioMansione(CInt(listMan(i)), dbCon).Nome & "; "
                        End If
                    Next
                    txtFaseMansione.Text = nomiMansioni
                End If
                txtFaseNote.Text = .Note
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cancella i dettagli di una fase
    ''' </summary>
    Private Sub ClearFase()
        ' Empties both the code box and the name box of every list, so a phase with an empty list
        ' shows nothing in either.
        txtFase.Text = ""
        txtFaseDescrizione.Text = ""
        txtFaseAreaCod.Text = ""
        txtFaseArea.Text = ""
        txtFaseAttrezzaturaCod.Text = ""
        txtFaseAttrezzatura.Text = ""
        txtFaseMateriaPrimaCod.Text = ""
        txtFaseMateriaPrima.Text = ""
        txtFaseMansioneCod.Text = ""
        txtFaseMansione.Text = ""
        txtFaseNote.Text = ""
    End Sub

    ''' <summary>
    ''' Abilita/disabilita i controlli per le fasi
    ''' </summary>
    ''' <param name="enable">Boolean di AttivazioneDisattivazione</param>
    Private Sub EnableControlFase(ByVal enable As Boolean)
        ' The code and name boxes are not toggled; the lists change only through the four Add
        ' buttons.
        txtFase.Enabled = enable
        txtFaseDescrizione.Enabled = enable
        ButtonFaseAddArea.Enabled = enable
        ButtonFaseAddAttrezzatura.Enabled = enable
        ButtonFaseAddMateriaPrima.Enabled = enable
        ButtonFaseAddMansione.Enabled = enable
        txtFaseNote.Enabled = enable
    End Sub


    ''' <summary>
    ''' carica la combo con le fasi dell'attività selezionata (Tab valutazione rischio)
    ''' </summary>
    Private Sub LoadComboFasi()
        ' codSelFa starts at -1 and stays there when no activity or no phase exists.
        codSelFa = -1
        '   Leggo il valore attuale della combobox per ripristinarlo successivamente
        Dim selFaseVal As String = ""
        ' The current phase name is saved so it can be reselected after the combo is rebuilt for
        ' the possibly new activity.
        If cmbFasi.SelectedIndex >= 0 Then selFaseVal = cmbFasi.SelectedItem
        cmbFasi.Items.Clear()
        listaCodFasi.Clear()
        If cmbAttività.Items.Count > 0 Then
            ' cmbAttività.SelectedIndex is used as a row index in dgvAttività, which relies on
            ' LoadAttività having filled the combo in grid row order. An index of -1 makes this
            ' line throw.
            Dim codAtt As Integer = dgvAttività.Rows(cmbAttività.SelectedIndex).Cells("AttId").Value
            Dim listaFasi As List(Of Fase) = Fase.ListaFasi(codAtt, dbCon)
            For Each fa As Fase In listaFasi
                ' listaCodFasi runs parallel to cmbFasi, so combo item i has phase code
                ' listaCodFasi(i).
                listaCodFasi.Add(fa.Codice)
                cmbFasi.Items.Add(fa.NomeFase)
            Next
            If cmbFasi.Items.Count > 0 Then
                ' True means the hazards must be loaded below. It becomes False only when the
                ' earlier phase name is found again; then only codSelFa is restored and the hazard
                ' grid is left as it was. With duplicate names, Contains and SelectedItem match
                ' the first one.
                Dim faseTrovata As Boolean = True
                If selFaseVal.Length > 0 Then
                    '   Cerco la fase selezionata
                    If cmbFasi.Items.Contains(selFaseVal) Then
                        cmbFasi.SelectedItem = selFaseVal
                        faseTrovata = False
                        codSelFa = listaCodFasi(cmbFasi.SelectedIndex)
                    End If
                Else
                    cmbFasi.SelectedIndex = 0
                End If
                If faseTrovata Then
                    ' The hazard grid is emptied before CaricaPericoli runs, so the reload starts
                    ' from an empty grid.
                    dgvPericoli.Rows.Clear()
                    ' When the saved name is no longer in the list, nothing gets selected and
                    ' SelectedIndex stays -1. listaCodFasi(-1) then throws, and the Catch selects
                    ' the first phase and loads its hazards.
                    Try
                        '   salvataggio della fase selezionata corrente
                        codSelFa = listaCodFasi(cmbFasi.SelectedIndex)
                        CaricaPericoli(listaCodFasi(cmbFasi.SelectedIndex))
                    Catch ex As Exception
                        'ricarico l'indice della combo, chiamando l'evento corretto 
                        If cmbFasi.Items.Count > 0 Then
                            cmbFasi.SelectedIndex = 0
                            CaricaPericoli(listaCodFasi(cmbFasi.SelectedIndex))
                        Else
                            dgvPericoli.Rows.Clear()
                        End If
                    End Try
                End If
            Else
                ' An activity with no phases shows no hazards.
                dgvPericoli.Rows.Clear()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Metodo utile per creare un treeview dai pericoli selezionati per la valutazione
    ''' </summary>
    Private Sub CreatePericoliTree()
        ' Rebuilds the children of the first root node from dgvPericoli. Rows whose PerFaId is
        ' empty are family rows, added under the root with the family name as key. Every other row
        ' is added under the family node found by that key, so a family row must come before its
        ' hazards. Otherwise the lookup returns Nothing and the resulting exception stops the tree
        ' partway.
        Dim root As TreeNode = TreeViewFamiglie.Nodes(0)
        root.Expand()
        root.Nodes.Clear()
        ' After the old children are removed, the selection is placed on the root.
        TreeViewFamiglie.SelectedNode = root
        Try
            Dim pericoloFamiglia As String
            Dim pericolo As String
            Dim perId As String
            For Each row As DataGridViewRow In dgvPericoli.Rows
                pericoloFamiglia = row.Cells("ColumnFamiglie").Value
                pericolo = row.Cells("ColumnPericoli").Value
                ' An empty PerFaId cell gives Nothing, which marks the row as a family heading.
                perId = row.Cells("PerFaId").Value
                '   Se PerFaId è Nothing allora sto aggiungendo un valore radice
                If perId Is Nothing Then
                    root.Nodes.Add(pericoloFamiglia, pericoloFamiglia)
                Else
                    root.Nodes(pericoloFamiglia).Nodes.Add(pericolo, pericolo)
                End If
            Next
        Catch ex As Exception
            ' The error text is shown and the routine stops; nodes added before the failing row
            ' stay in the tree.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
End Class

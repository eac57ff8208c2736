' A list-and-detail form for the workers of one company who hold one safety role, chosen by a
' two-letter type code (AP, DI, PR, PS or AI) given to the constructor. The code sets the window
' title, the SQL filter in LoadLavoratori, which pair of role dates fills the designation and end
' fields, the certificate type, the automatic expiry span and the removal message. The grid's
' current row drives codLavo, and LoadLavoratore fills the detail fields and the
' attached-documents grid from that id. Nuovo, Modifica, Salva and Annulla switch the form between
' browsing and editing, and Salva writes the worker, syncs its certificate and reselects the saved
' row. When the form closes, the final id-to-name list is left in InsiemeLavoratori for the
' caller.
Imports System.Data.OleDb

Public Class LavoratoriForm
    '******************************************************
    ' Variabili private
    '******************************************************
    Private dbCon As OleDbConnection
    Private codAz As Integer
    Private opz As Opzioni

    ''' <summary>
    ''' Id of the worker shown in the detail fields. -1 means none, which LoadLavoratori sets when
    ''' the list is empty. LoadLavoratore loads nothing for ids of zero or less.
    ''' </summary>
    Private codLavo As Integer = -1
    ''' <summary>
    ''' While True, RowEnter still loads the entered row but does not overwrite codLavo or
    ''' selectedRow. ButtonSalva_Click sets it around the grid reload after an edit.
    ''' </summary>
    Private alreadySelected As Boolean
    ''' <summary>
    ''' Index of the grid row that matches codLavo. It is updated by RowEnter and by the reselection
    ''' after a save.
    ''' </summary>
    Private selectedRow As Integer
    ''' <summary>
    ''' Chosen by Nuovo (True) or Modifica (False) and read by ButtonSalva_Click to decide between
    ''' insert and update.
    ''' </summary>
    Private isNew As Boolean
    ''' <summary>
    ''' Role code that every type-dependent branch in the form switches on. A code outside the five
    ''' handled ones leaves the title unchanged, adds no role filter to the query and sets no role
    ''' flag or dates.
    ''' </summary>
    Private type As String = ""

    ''' <summary>
    ''' Width of the workers grid as laid out by the designer, recorded in the constructor and
    ''' passed to every GridViewResizer.Resize call for that grid.
    ''' </summary>
    Private dgvLavoratoriWidth As Integer = -1

    ''' <summary>
    ''' Worker id to name map, filled only in FormClosing from the rows of the workers grid.
    ''' </summary>
    Private insLavo As New Collections.Hashtable

    '******************************************************
    ' variabili per ridimensionamento elementi della form
    '******************************************************
    Private dgvDocumentiWidth As Integer = -1

    '******************************************************
    ' Definizione delle proprietà
    '******************************************************
    Public ReadOnly Property InsiemeLavoratori() As Collections.Hashtable
        Get
            ' The map stays empty until the form is closing, so callers should read it after the
            ' dialog returns.
            Return insLavo
        End Get
    End Property

    '*******************************************************************
    ' Costruttore 
    '*******************************************************************
    Public Sub New(ByVal type As String, ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        ' The type must be stored before the Select below and before LoadLavoratori, because both
        ' branch on it.
        Me.type = type
        Me.codAz = codAz
        Me.opz = opz
        Me.dbCon = dbCon

        Select Case Me.type
            Case "AP"
                Me.Text = "Addetti al servizio di prevenzione e sicurezza"
            Case "DI"
                Me.Text = "Dirigenti"
            Case "PR"
                Me.Text = "Preposti"
            Case "PS"
                Me.Text = "Addetti al servizio di primo soccorso"
            Case "AI"
                Me.Text = "Addetti al servizio antincendio e evacuazione"
        End Select

        ' Inizializzazione componenti
        InitializeComponent()

        ' The designer widths can only be read after InitializeComponent has created the grids.
        ' They are kept as the reference widths used by later resizes.
        dgvLavoratoriWidth = dgvLavoratori.Size.Width

        dgvDocumentiWidth = dgvDocumenti.Size.Width

        ' Caricamento datagridview lavoratori
        LoadLavoratori()
    End Sub

    '******************************************************
    ' Caricamento lavoratori
    '******************************************************
    Private Sub LoadLavoratori()
        Dim sqlString As String

        ' codAz is an Integer, so the concatenation inserts only digits. The role filter and the
        ' ordering are appended below.
        sqlString = "SELECT LavoId, LavoNome, LavoDataNasc FROM Lavoratori WHERE LavoAzieCod = " & codAz

        ' Each type filters on its own boolean column. For example, type "PS" yields "... WHERE
        ' LavoAzieCod = 3 AND LavoSwPrimoSoccorso = True ORDER BY LavoNome" for company 3.
        Select Case type
            Case "AP"
                sqlString &= " AND LavoSwASPP = True"
            Case "DI"
                sqlString &= " AND LavoSwDirigente = True"
            Case "PR"
                sqlString &= " AND LavoSwPreposto = True"
            Case "PS"
                sqlString &= " AND LavoSwPrimoSoccorso = True"
            Case "AI"
                sqlString &= " AND LavoAntincendio = True"
        End Select

        sqlString &= " ORDER BY LavoNome"

        Dim ds As New DataSet
        Dim dad As New OleDbDataAdapter(sqlString, dbCon)
        dad.Fill(ds)
        dgvLavoratori.DataSource = ds.Tables(0)
        ds.Dispose()
        dad.Dispose()

        ' Impostazione delle colonne
        dgvLavoratori.Columns("LavoId").Visible = False

        ' These are fixed starting widths. GridViewResizer.Resize at the end of this method is
        ' then called with the recorded grid width.
        dgvLavoratori.Columns("LavoNome").Width = 597
        dgvLavoratori.Columns("LavoNome").HeaderText = "Nominativo"

        dgvLavoratori.Columns("LavoDataNasc").Width = 80
        dgvLavoratori.Columns("LavoDataNasc").DefaultCellStyle.Format = "d"
        dgvLavoratori.Columns("LavoDataNasc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvLavoratori.Columns("LavoDataNasc").HeaderText = "Data Nascita"

        ' Gestione dell'abilitazioni dei pulsanti
        If dgvLavoratori.RowCount > 0 Then
            ' After each reload the first worker in name order becomes current. Callers that need
            ' a different worker selected reselect it themselves afterwards, as the save and copy
            ' handlers do.
            codLavo = dgvLavoratori.Rows(0).Cells("LavoId").Value
            LoadLavoratore(codLavo)
        Else
            codLavo = -1
        End If

        ' Delete, Modify and Copy all act on codLavo, so they are enabled only when the list has
        ' at least one row.
        If dgvLavoratori.RowCount = 0 Then
            ButtonElimina.Enabled = False
            ButtonModifica.Enabled = False
            ButtonCopia.Enabled = False
        Else
            ButtonElimina.Enabled = True
            ButtonModifica.Enabled = True
            ButtonCopia.Enabled = True
        End If

        ' With an empty list this runs with -1, which clears the documents grid and disables its
        ' buttons. When rows exist, LoadLavoratore has already loaded the same documents once.
        loadDocumenti(codLavo)

        GridViewResizer.Resize(dgvLavoratori, dgvLavoratoriWidth)
    End Sub

    Private Sub ClearLavoratore()
        txtNominativo.Text = ""
        txtLuogoNascita.Text = ""
        ' Date.MinValue is the empty value for the date fields. ButtonSalva_Click and the
        ' issue-date LostFocus handler test against it.
        txtDataNascita.Value = Date.MinValue

        txtDataEmissione.Value = Date.MinValue
        txtEmittente.Text = ""
        txtDataScadenza.Value = Date.MinValue

        txtDataDesignazione.Value = Date.MinValue
        txtDataFineIncarico.Value = Date.MinValue

        ' The documents grid is emptied together with the fields, so a worker without an id shows
        ' no attachments.
        dgvDocumenti.Rows.Clear()
    End Sub

    Private Sub LoadLavoratore(ByVal codLavo As Integer)
        ' Svuota i campi relativi al lavoratore
        ClearLavoratore()

        ' Ids of zero or less, including the -1 sentinel, leave everything blank after the clear
        ' above.
        If codLavo > 0 Then
            ' Acquisisce il dettaglio del lavoratore
            Dim datiLavoratore As Lavoratore

            datiLavoratore = Lavoratore.DettaglioLavoratore(codLavo, dbCon)

            With datiLavoratore
                txtNominativo.Text = .Nominativo
                txtLuogoNascita.Text = .LuogoNascita
                txtDataNascita.Value = .DataNascita

                ' Each role keeps its own start and end date on the worker. Only the pair for this
                ' form's type is shown in the two shared fields.
                Select Case type
                    Case "AP"
                        txtDataDesignazione.Value = .DataInizioRASPP
                        txtDataFineIncarico.Value = .DataFineRASPP
                    Case "DI"
                        txtDataDesignazione.Value = .DataInizioDirigente
                        txtDataFineIncarico.Value = .DataFineDirigente
                    Case "PR"
                        txtDataDesignazione.Value = .DataInizioPreposto
                        txtDataFineIncarico.Value = .DataFinePreposto
                    Case "PS"
                        txtDataDesignazione.Value = .DataInizioProntoSoccorso
                        txtDataFineIncarico.Value = .DataFineProntoSoccorso
                    Case "AI"
                        txtDataDesignazione.Value = .DataInizioAntincendio
                        txtDataFineIncarico.Value = .DataFineAntincendio
                End Select
            End With

            Dim cfLav As AttestatoLavoratore

            cfLav = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, type, dbCon)

            ' When no certificate of this type exists for the worker, the three certificate fields
            ' keep the empty values set by ClearLavoratore.
            If Not cfLav Is Nothing Then
                With cfLav
                    txtDataEmissione.Value = .DataEmissione
                    txtEmittente.Text = .EnteEmittente
                    txtDataScadenza.Value = .DataScadenza
                End With
            End If

            ' Carica i documenti allegati
            loadDocumenti(codLavo)
        End If
    End Sub

    ''' <summary>
    ''' Toggles only the detail input fields. Callers handle the grid, the tab and the buttons
    ''' themselves. Every call site passes the same value for enable as the edit state it sets up.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        txtNominativo.Enabled = enable
        txtDataNascita.Enabled = enable
        txtLuogoNascita.Enabled = enable
        txtDataEmissione.Enabled = enable
        txtEmittente.Enabled = enable
        txtDataScadenza.Enabled = enable
        txtDataDesignazione.Enabled = enable
        txtDataFineIncarico.Enabled = enable
    End Sub

    Private Sub loadDocumenti(ByVal codLavo As Integer)
        ' Dati
        dgvDocumenti.Rows.Clear()

        Dim daf As DocumentoAllegato

        Dim lista_daf As List(Of DocumentoAllegato)

        ' Caricamento dei documenti allegati
        lista_daf = DocumentoAllegato.ListaDocumentiAllegati("L", codLavo, dbCon)

        ' The grid was just cleared and Rows.Add appends, so the row added on each pass sits at
        ' index I.
        Dim I As Integer = 0
        For Each daf In lista_daf
            dgvDocumenti.Rows.Add()

            dgvDocumenti.Rows(I).Cells("DocId").Value = daf.Identificativo
            ' The description comes from a separate lookup for each attachment, using the document
            ' id stored on the attachment.
            dgvDocumenti.Rows(I).Cells("DocDescr").Value = Documento.DettaglioDocumento(daf.IdentificativoDocumento, dbCon).Descrizione
            ' In Visual Basic, comparing a Date with Nothing compares it with Date.MinValue, so an
            ' attachment with no expiry leaves the cell empty.
            If daf.DataScadenza <> Nothing Then
                dgvDocumenti.Rows(I).Cells("DocScad").Value = daf.DataScadenza
            End If
            dgvDocumenti.Rows(I).Cells("DocUbicaz").Value = daf.Ubicazione
            dgvDocumenti.Rows(I).Cells("DocNote").Value = daf.Note
            dgvDocumenti.Rows(I).Cells("DocFile").Value = daf.Files
            I += 1
        Next

        ' Delete, Modify and Save-copy all act on a selected document row, so they are enabled
        ' only when rows exist.
        If dgvDocumenti.RowCount > 0 Then
            buttonEliminaDoc.Enabled = True
            ButtonModDoc.Enabled = True
            ButtonSalvaDoc.Enabled = True
        Else
            buttonEliminaDoc.Enabled = False
            ButtonModDoc.Enabled = False
            ButtonSalvaDoc.Enabled = False
        End If

        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
    End Sub

    ''' <summary>
    ''' Runs on every close, so InsiemeLavoratori reflects the list as it stands after all inserts,
    ''' copies and role removals.
    ''' </summary>
    Private Sub LavoratoriForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim row As DataGridViewRow

        For Each row In dgvLavoratori.Rows
            ' Keys are the LavoId values and values are the displayed names. Hashtable.Add raises
            ' an error on a key that is already present.
            insLavo.Add(row.Cells("LavoId").Value, row.Cells("LavoNome").Value)
        Next
    End Sub

    ''' <summary>
    ''' Fires whenever the current row changes, including changes made by the form's own reselection
    ''' code.
    ''' </summary>
    Private Sub dgvLavoratori_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvLavoratori.RowEnter
        Dim codLavo As Integer

        ' A negative RowIndex refers to no data row, so it is ignored.
        If e.RowIndex >= 0 Then
            codLavo = dgvLavoratori.Rows(e.RowIndex).Cells("LavoId").Value

            If Not alreadySelected Then
                Me.codLavo = codLavo
                selectedRow = e.RowIndex
            End If

            ' The entered row is always displayed, even when alreadySelected keeps codLavo
            ' unchanged.
            LoadLavoratore(codLavo)
        End If
    End Sub

    Private Sub dgvLavoratori_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLavoratori.Resize
        GridViewResizer.Resize(dgvLavoratori, dgvLavoratoriWidth)
    End Sub

    Private Sub dgvLavoratori_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvLavoratori.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            ' Double-clicking a data row enters edit mode exactly as the Modify button does.
            ' Header double-clicks, which have a negative row index, are ignored.
            buttonModifica_Click(ButtonModifica, New System.EventArgs)
        End If
    End Sub

    Private Sub buttonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNuovo.Click
        ' The grid and the documents tab are locked because the worker has no id until it is
        ' saved. Both are re-enabled by Annulla or by a successful insert.
        dgvLavoratori.Enabled = False
        TabPageDocumenti.Enabled = False

        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonCopia.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonElimina.Enabled = False

        EnableControl(True, True)

        ClearLavoratore()
        txtNominativo.Focus()

        isNew = True
    End Sub

    Private Sub buttonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click
        ' Only the grid is locked here, so the documents tab stays usable while an existing worker
        ' is edited.
        dgvLavoratori.Enabled = False

        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonCopia.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True

        EnableControl(True, False)

        txtNominativo.Focus()

        isNew = False
    End Sub

    Private Sub buttonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        dgvLavoratori.Enabled = True
        TabPageDocumenti.Enabled = True
        ' Reloading codLavo throws away any edits or the blank new-worker fields and shows the
        ' stored record again.
        LoadLavoratore(codLavo)

        ButtonNuovo.Enabled = True
        ' With an empty list, Modify, Copy and Delete stay as Nuovo left them, disabled, because
        ' there is no worker for them to act on.
        If dgvLavoratori.RowCount > 0 Then
            ButtonModifica.Enabled = True
            ButtonCopia.Enabled = True
            ButtonElimina.Enabled = True
        End If
        ButtonSalva.Enabled = False
        ButtonAnnulla.Enabled = False

        EnableControl(False, True)

        ButtonNuovo.Focus()
    End Sub

    Private Sub buttonElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonElimina.Click
        Dim response As Integer
        Dim message As String
        Dim datiLavoratore As Lavoratore

        ' The text names the role being withdrawn, since the worker record itself is kept.
        message = "Eliminare lo stato di "
        Select Case type
            Case "AP"
                message &= "addetto al servizio di prevenzione e sicurezza"
            Case "DI"
                message &= "dirigente"
            Case "PR"
                message &= "preposto"
            Case "PS"
                message &= "addetto al servizio di pronto soccorso"
            Case "AI"
                message &= "addetto al servizio antincendio e evacuazione"
        End Select

        ' Richiesta conferma
        response = MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If response = vbYes Then ' L'utente ha risposto si alla visualizzazione del messaggio
            ' Elimina il lavoratore
            datiLavoratore = Lavoratore.DettaglioLavoratore(codLavo, dbCon)

            Select Case type
                Case "AP"
                    datiLavoratore.ASPP = False
                Case "DI"
                    datiLavoratore.Dirigente = False
                Case "PR"
                    datiLavoratore.Preposto = False
                Case "PS"
                    datiLavoratore.ProntoSoccorso = False
                Case "AI"
                    datiLavoratore.Antincendio = False
            End Select

            ' On success the reload drops the worker from the grid, because LoadLavoratori lists
            ' only workers with this role flag set, and the first remaining row becomes current.
            If Lavoratore.ModificaLavoratore(datiLavoratore, dbCon) Then
                dgvLavoratori.Enabled = True

                ClearLavoratore()
                LoadLavoratori()

                ButtonNuovo.Enabled = True
                ButtonSalva.Enabled = False
                ButtonAnnulla.Enabled = False

                EnableControl(False, True)
            End If
        End If
    End Sub

    Private Sub ButtonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click
        ' The name is the only required field. Save stops here before anything is read from the
        ' store.
        If txtNominativo.Text.Length = 0 Then
            MsgBox("Inserisci il nominativo!", MsgBoxStyle.Exclamation)
            txtNominativo.Focus()
            Exit Sub
        End If

        ' Dichiarazione varibili
        Dim datiLavoratore As Lavoratore = If(isNew, New Lavoratore, Lavoratore.DettaglioLavoratore(codLavo, dbCon))
        Dim cfLav As AttestatoLavoratore = Nothing

        With datiLavoratore
            ' Settaggio campi comuni
            .CodiceAzienda = codAz
            .Nominativo = txtNominativo.Text
            .LuogoNascita = txtLuogoNascita.Text
            .DataNascita = txtDataNascita.Value

            Select Case type
                Case "AP"
                    .ASPP = True
                    .DataInizioRASPP = txtDataDesignazione.Value
                    .DataFineRASPP = txtDataFineIncarico.Value
                Case "DI"
                    .Dirigente = True
                    .DataInizioDirigente = txtDataDesignazione.Value
                    .DataFineDirigente = txtDataFineIncarico.Value
                Case "PR"
                    .Preposto = True
                    .DataInizioPreposto = txtDataDesignazione.Value
                    .DataFinePreposto = txtDataFineIncarico.Value
                Case "PS"
                    .ProntoSoccorso = True
                    .DataInizioProntoSoccorso = txtDataDesignazione.Value
                    .DataFineProntoSoccorso = txtDataFineIncarico.Value
                Case "AI"
                    .Antincendio = True
                    .DataInizioAntincendio = txtDataDesignazione.Value
                    .DataFineAntincendio = txtDataFineIncarico.Value
            End Select
        End With

        ' Settaggio della classe attestatoRspp
        If txtDataEmissione.Value <> Date.MinValue Or txtDataScadenza.Value <> Date.MinValue Or txtEmittente.Text.Length <> 0 Then
            ' Inserimento e/o Modofica
            cfLav = New AttestatoLavoratore

            With cfLav
                .DataEmissione = txtDataEmissione.Value
                .DataScadenza = txtDataScadenza.Value
                .EnteEmittente = txtEmittente.Text
                .Tipologia = type
            End With
        End If

        If isNew Then   ' Inserimento
            Dim codice As Integer
            ' InserisciLavoratore returns the new id, and a value greater than zero is treated as
            ' success. On failure nothing changes and the form stays in edit mode.
            codice = Lavoratore.InserisciLavoratore(datiLavoratore, dbCon)

            If codice > 0 Then ' Inserimento eseguito correttamente
                TabPageDocumenti.Enabled = True
                If Not cfLav Is Nothing Then
                    ' The certificate can only be linked once the worker's new id is known, so it
                    ' is inserted after the worker.
                    cfLav.CodiceLavoratore = codice
                    AttestatoLavoratore.InserisciAttestatoLavoratore(cfLav, dbCon)
                End If

                dgvLavoratori.Enabled = True
                LoadLavoratori()

                Dim trovato As Boolean
                Dim I As Integer

                trovato = False
                I = 0
                While Not trovato And I < dgvLavoratori.RowCount
                    If Not dgvLavoratori.Rows(I).Cells("LavoId").Value = codice Then ' valore non trovato continua a leggere
                        I += 1
                    Else ' Valore trovato
                        trovato = True
                    End If
                End While

                dgvLavoratori.Rows(I).Cells("LavoNome").Selected = True
                codLavo = codice
                LoadLavoratore(codice)

                ButtonAnnulla.Enabled = False
                ButtonSalva.Enabled = False
                ButtonModifica.Enabled = True
                ButtonCopia.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonElimina.Enabled = True

                EnableControl(False, True)
            End If
        Else ' Modifica
            Dim response As Integer

            ' Only edits ask for confirmation. Answering No leaves the form in edit mode with the
            ' changes still in the fields.
            response = MsgBox("Salvare le modifiche apportate?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If response = vbYes Then ' L'utente ha risposto si alla visualizzazione del messaggio
                ' New Lavoratore objects carry no id, so the id is set before the update even
                ' though the record was loaded by id.
                datiLavoratore.Codice = codLavo

                Dim lav As Lavoratore

                lav = Lavoratore.DettaglioLavoratore(codLavo, dbCon)

                ' Datore and the flags and dates of every other role are copied from the stored record.
                Select Case type
                    Case "AP"
                        datiLavoratore.Datore = lav.Datore

                        datiLavoratore.Dirigente = lav.Dirigente
                        datiLavoratore.DataInizioDirigente = lav.DataInizioDirigente
                        datiLavoratore.DataFineDirigente = lav.DataFineDirigente

                        datiLavoratore.Preposto = lav.Preposto
                        datiLavoratore.DataInizioPreposto = lav.DataInizioPreposto
                        datiLavoratore.DataFinePreposto = lav.DataFinePreposto

                        datiLavoratore.ProntoSoccorso = lav.ProntoSoccorso
                        datiLavoratore.DataInizioProntoSoccorso = lav.DataInizioProntoSoccorso
                        datiLavoratore.DataFineProntoSoccorso = lav.DataFineProntoSoccorso

                        datiLavoratore.Antincendio = lav.Antincendio
                        datiLavoratore.DataInizioAntincendio = lav.DataInizioAntincendio
                        datiLavoratore.DataFineAntincendio = lav.DataFineAntincendio

                    Case "DI"
                        datiLavoratore.Datore = lav.Datore

                        ' Imposta i dati RSPP
                        datiLavoratore.ASPP = lav.ASPP
                        datiLavoratore.DataInizioRASPP = lav.DataInizioRASPP
                        datiLavoratore.DataFineRASPP = lav.DataFineRASPP

                        datiLavoratore.Preposto = lav.Preposto
                        datiLavoratore.DataInizioPreposto = lav.DataInizioPreposto
                        datiLavoratore.DataFinePreposto = lav.DataFinePreposto

                        datiLavoratore.ProntoSoccorso = lav.ProntoSoccorso
                        datiLavoratore.DataInizioProntoSoccorso = lav.DataInizioProntoSoccorso
                        datiLavoratore.DataFineProntoSoccorso = lav.DataFineProntoSoccorso

                        datiLavoratore.Antincendio = lav.Antincendio
                        datiLavoratore.DataInizioAntincendio = lav.DataInizioAntincendio
                        datiLavoratore.DataFineAntincendio = lav.DataFineAntincendio

                    Case "PR"
                        datiLavoratore.Datore = lav.Datore

                        ' Imposta i dati RSPP
                        datiLavoratore.ASPP = lav.ASPP
                        datiLavoratore.DataInizioRASPP = lav.DataInizioRASPP
                        datiLavoratore.DataFineRASPP = lav.DataFineRASPP

                        datiLavoratore.Dirigente = lav.Dirigente
                        datiLavoratore.DataInizioDirigente = lav.DataInizioDirigente
                        datiLavoratore.DataFineDirigente = lav.DataFineDirigente

                        datiLavoratore.ProntoSoccorso = lav.ProntoSoccorso
                        datiLavoratore.DataInizioProntoSoccorso = lav.DataInizioProntoSoccorso
                        datiLavoratore.DataFineProntoSoccorso = lav.DataFineProntoSoccorso

                        datiLavoratore.Antincendio = lav.Antincendio
                        datiLavoratore.DataInizioAntincendio = lav.DataInizioAntincendio
                        datiLavoratore.DataFineAntincendio = lav.DataFineAntincendio

                    Case "PS"
                        datiLavoratore.Datore = lav.Datore

                        ' Imposta i dati RSPP
                        datiLavoratore.ASPP = lav.ASPP
                        datiLavoratore.DataInizioRASPP = lav.DataInizioRASPP
                        datiLavoratore.DataFineRASPP = lav.DataFineRASPP

                        datiLavoratore.Dirigente = lav.Dirigente
                        datiLavoratore.DataInizioDirigente = lav.DataInizioDirigente
                        datiLavoratore.DataFineDirigente = lav.DataFineDirigente

                        datiLavoratore.Preposto = lav.Preposto
                        datiLavoratore.DataInizioPreposto = lav.DataInizioPreposto
                        datiLavoratore.DataFinePreposto = lav.DataFinePreposto

                        datiLavoratore.Antincendio = lav.Antincendio
                        datiLavoratore.DataInizioAntincendio = lav.DataInizioAntincendio
                        datiLavoratore.DataFineAntincendio = lav.DataFineAntincendio

                    Case "AI"
                        datiLavoratore.Datore = lav.Datore

                        ' Imposta i dati RSPP
                        datiLavoratore.ASPP = lav.ASPP
                        datiLavoratore.DataInizioRASPP = lav.DataInizioRASPP
                        datiLavoratore.DataFineRASPP = lav.DataFineRASPP

                        datiLavoratore.Dirigente = lav.Dirigente
                        datiLavoratore.DataInizioDirigente = lav.DataInizioDirigente
                        datiLavoratore.DataFineDirigente = lav.DataFineDirigente

                        datiLavoratore.Preposto = lav.Preposto
                        datiLavoratore.DataInizioPreposto = lav.DataInizioPreposto
                        datiLavoratore.DataFinePreposto = lav.DataFinePreposto

                        datiLavoratore.ProntoSoccorso = lav.ProntoSoccorso
                        datiLavoratore.DataInizioProntoSoccorso = lav.DataInizioProntoSoccorso
                        datiLavoratore.DataFineProntoSoccorso = lav.DataFineProntoSoccorso

                End Select

                ' The certificate sync runs only after the worker update succeeds. With a failed
                ' update, the stored certificate is left unchanged.
                If Lavoratore.ModificaLavoratore(datiLavoratore, dbCon) Then ' Modofica eseguita correttamente
                    If cfLav Is Nothing Then
                        ' The form's certificate fields are all empty, so any stored certificate
                        ' of this type for the worker is deleted.
                        cfLav = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, type, dbCon)
                        If Not cfLav Is Nothing Then
                            AttestatoLavoratore.EliminaAttestatoLavoratore(cfLav.Codice, dbCon)
                        End If
                    Else
                        Dim cfLavVecchio As AttestatoLavoratore

                        ' The lookup by worker id and type finds at most the one certificate this
                        ' form manages, so the code inserts when none is stored and updates when
                        ' one is.
                        cfLavVecchio = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, type, dbCon)

                        If cfLavVecchio Is Nothing Then
                            ' inserisce la formazione
                            cfLav.CodiceLavoratore = codLavo
                            AttestatoLavoratore.InserisciAttestatoLavoratore(cfLav, dbCon)
                        Else
                            ' Modifica la formazione
                            cfLav.Codice = cfLavVecchio.Codice
                            cfLav.CodiceLavoratore = codLavo

                            AttestatoLavoratore.ModificaAttestatoLavoratore(cfLav, dbCon)
                        End If

                    End If

                    ' LoadLavoratori rebinds the grid in name order and sets codLavo to the first
                    ' row, so the edited worker is found again by its id, reselected, and its id
                    ' is read back into codLavo.
                    alreadySelected = True
                    dgvLavoratori.Enabled = True
                    Dim codModificato As Integer = codLavo
                    LoadLavoratori()

                    ' The index found here is used directly to select the row, so it must point to
                    ' the saved worker's row in the reloaded grid.
                    selectedRow = RigaConValore(dgvLavoratori, "LavoId", codModificato)
                    dgvLavoratori.Rows(selectedRow).Cells("LavoNome").Selected = True

                    Dim cl As Integer
                    cl = dgvLavoratori.Rows(selectedRow).Cells("LavoId").Value
                    codLavo = cl
                    LoadLavoratore(codLavo)
                    ' Cleared only after the reselection, so later user row changes update codLavo
                    ' again.
                    alreadySelected = False

                    ButtonAnnulla.Enabled = False
                    ButtonSalva.Enabled = False
                    ButtonModifica.Enabled = True
                    ButtonCopia.Enabled = True
                    ButtonNuovo.Enabled = True

                    ' Delete is not re-enabled here because edit mode never disabled it.
                    EnableControl(False, False)
                End If
            End If
        End If
    End Sub

    Private Sub ButtonCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopia.Click
        ' The wait cursor is shown only over the Copy button and is reset at the end whatever the
        ' outcome.
        ButtonCopia.Cursor = Cursors.WaitCursor
        Dim codice As Integer

        ' Impostazione dei campi comuni
        Dim datiLavoratore As Lavoratore

        ' Acquisisce il dettaglio del lavoratore
        datiLavoratore = Lavoratore.DettaglioLavoratore(codLavo, dbCon)

        ' The copy keeps all remaining fields of the source worker, including this role's flag and
        ' dates, so it appears in this list. A source named "ABC" becomes "Copia di ABC". Only the
        ' worker record is inserted, not its certificate or attached documents.
        With datiLavoratore
            .Nominativo = "Copia di " & .Nominativo
            .Datore = False
            .RSPP = False
            .RSPPEsterno = False
            .RLST = False
            .IsRLST = False
        End With

        codice = Lavoratore.InserisciLavoratore(datiLavoratore, dbCon)
        ' The copy gets a new id from InserisciLavoratore and is then found by linear search in
        ' the name-ordered reload, selected and loaded, as after an insert.
        If codice > 0 Then ' Inserimento eseguito correttamente
            LoadLavoratori()

            Dim trovato As Boolean
            Dim I As Integer

            trovato = False
            I = 0
            While Not trovato And I < dgvLavoratori.RowCount
                If Not dgvLavoratori.Rows(I).Cells("LavoId").Value = codice Then ' valore non trovato continua a leggere
                    I += 1
                Else ' Valore trovato
                    trovato = True
                End If
            End While

            dgvLavoratori.Rows(I).Cells("LavoNome").Selected = True
            codLavo = codice
            LoadLavoratore(codLavo)

        End If

        ButtonCopia.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the expiry from the issue date each time the field loses focus with a non-empty value,
    ''' which overwrites any expiry typed earlier.
    ''' </summary>
    Private Sub txtDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataEmissione.LostFocus
        Dim dataEmissione As Date

        dataEmissione = txtDataEmissione.Value

        ' Scadenza automatica qualificazione
        If dataEmissione <> Date.MinValue Then
            Dim anni As Integer = 0


            ' Roles AP, DI and PR get 5 years and roles PS and AI get 3. For example, a PS
            ' certificate issued on 10 June of year N expires on 10 June of year N+3. An unhandled
            ' type keeps anni at 0, which makes the expiry equal to the issue date.
            Select Case type
                Case "AP"
                    anni = 5
                Case "DI"
                    anni = 5
                Case "PR"
                    anni = 5
                Case "PS"
                    anni = 3
                Case "AI"
                    anni = 3
            End Select

            ' AddYears moves a 29 February issue date to 28 February when the target year is not a
            ' leap year. The result is written through Text, not Value.
            txtDataScadenza.Text = dataEmissione.AddYears(anni)
        End If
    End Sub

    Private Sub dgvDocumenti_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumenti.Resize
        GridViewResizer.Resize(dgvDocumenti, dgvDocumentiWidth)
    End Sub

    Private Sub buttonAcquisisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAcquisisciDoc.Click
        Dim adf As AcquisizioneDocumentiForm

        ' The acquisition dialog is opened for the "L" owner category and the current worker. The
        ' documents grid is reloaded afterwards whether or not anything was acquired.
        adf = New AcquisizioneDocumentiForm(My.Settings.DataPath, "L", codLavo, opz, dbCon)
        adf.Icon = Me.Icon
        adf.ShowDialog()
        adf.Dispose()

        loadDocumenti(codLavo)
    End Sub

    Private Sub buttonEliminaDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonEliminaDoc.Click
        Dim response As Integer
        Dim index As Integer
        Dim codice As Integer

        ' Richiesta conferma
        response = MsgBox("Eliminare il documento?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If response = vbYes Then ' L'utente ha risposto si alla visualizzazione del messaggio
            ' The row comes from the first selected cell. Cells(0) is read as the attachment id,
            ' which holds only while DocId is the grid's first column.
            index = dgvDocumenti.SelectedCells(0).RowIndex
            codice = dgvDocumenti.Rows(index).Cells(0).Value

            Dim daf As DocumentoAllegato
            Dim doc As Documento

            daf = DocumentoAllegato.DettaglioDocumentoAllegato(codice, dbCon)
            doc = Documento.DettaglioDocumento(daf.IdentificativoDocumento, dbCon)

            ' The grid is reloaded only when the deletion reports success.
            If DocumentoAllegato.EliminaDocumentoAllegato(codice, dbCon) Then
                loadDocumenti(codLavo)
            End If
        End If
    End Sub

    Private Sub ButtonModDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModDoc.Click
        Dim index As Integer
        Dim codice As Integer
        Dim daf As DocumentoAllegato
        Dim ddaf As DatiDocumentoAllegatoForm

        ' The attachment is found through the selected cell's row and its DocId column, then
        ' loaded fresh from the store for the edit dialog.
        index = dgvDocumenti.SelectedCells(0).RowIndex
        codice = dgvDocumenti.Rows(index).Cells("DocId").Value

        daf = DocumentoAllegato.DettaglioDocumentoAllegato(codice, dbCon)
        ddaf = New DatiDocumentoAllegatoForm(daf, opz, dbCon)
        ddaf.Icon = Me.Icon
        ddaf.ShowDialog()
        ' The list is reloaded only when the dialog reports a confirmed change. The dialog is
        ' disposed in either case.
        If ddaf.OperazioneConfermata Then
            loadDocumenti(codLavo)
        End If
        ddaf.Dispose()
    End Sub

    Private Sub dgvDocumenti_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDocumenti.CellMouseDoubleClick
        Dim nomeFile As String
        Dim codice As Integer

        If e.RowIndex >= 0 Then
            codice = CInt(dgvDocumenti.Rows(e.RowIndex).Cells("DocId").Value)
            Dim daf As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(codice, dbCon)
            Dim doc As Documento = Documento.DettaglioDocumento(daf.IdentificativoDocumento, dbCon)

            ' Protected documents open only after the entered password matches the configured one.
            ' String.Equals compares ordinally, so case matters.
            If doc.Protetto = True Then
                Dim cpf As ControlloPasswordForm
                cpf = New ControlloPasswordForm(opz)
                cpf.Icon = Me.Icon
                cpf.ShowDialog()
                Dim pass As String = cpf.Password
                cpf.Dispose()
                If Not pass.Equals(opz.OpzioniDiAcquisizione.PasswordDocumenti) Then
                    MsgBox("Password errata!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            ' The DocFile cell holds the stored file reference written by loadDocumenti, and it is
            ' passed to AcquiredDocument.Open as is.
            nomeFile = dgvDocumenti.Rows(e.RowIndex).Cells("DocFile").Value
            AcquiredDocument.Open(nomeFile)
        End If
    End Sub

    'Sub copia di documento
    Private Sub ButtonSalvaDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalvaDoc.Click
        Dim fbd As New FolderBrowserDialog
        fbd.Description = "Seleziona la cartella in cui salvare il documento"
        If fbd.ShowDialog() = DialogResult.OK Then
            Dim saveFolder As String = fbd.SelectedPath
            ' SelectedRows needs a whole row selected, unlike the delete and modify handlers,
            ' which work from SelectedCells.
            Dim row As DataGridViewRow = dgvDocumenti.SelectedRows(0)
            Dim realFile As String = row.Cells("DocFile").Value
            ' One stored document can expand into several files. Each is copied under its own file
            ' name into the chosen folder.
            Dim fileNames As List(Of String) = AcquiredDocument.Extract(realFile)

            Dim errori As Boolean = False
            For Each fileName As String In fileNames
                Try
                    Dim destFile As String = IO.Path.Combine(saveFolder, IO.Path.GetFileName(fileName))
                    ' Overwrite is True, so files of the same name in the folder are replaced. A
                    ' failed copy is reported and the loop moves on to the next file.
                    IO.File.Copy(fileName, destFile, True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    errori = True
                End Try

            Next

            Dim msg As String = ""
            ' The message is singular only for exactly one file. Zero files get the plural text.
            If fileNames.Count = 1 Then
                msg = "Documento copiato correttamente!"
            Else
                msg = "Documenti copiati correttamente!"
            End If

            ' The success message is shown only when no copy failed, so partial copies end with
            ' just the error boxes.
            If Not errori Then MsgBox(msg, MsgBoxStyle.Information)
        End If
    End Sub

End Class

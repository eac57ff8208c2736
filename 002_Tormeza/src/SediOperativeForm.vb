Imports System.Data.OleDb
Imports System.IO

Public Class SediOperativeForm

    Private dbCon As OleDbConnection
    Private opz As Opzioni
    Private codAz As Integer
    ''' <summary>
    ''' -1 means no site is selected, and CodiceSede returns it as is.
    ''' </summary>
    Private codSede As Integer = -1
    ''' <summary>
    ''' Raised only while a saved edit reloads the grid, so RowEnter leaves codSede and selectedRow
    ''' untouched.
    ''' </summary>
    Private alreadySelected As Boolean
    Private selectedRow As Integer
    Private isNew As Boolean

    ''' <summary>
    ''' Reference widths for GridViewResizer. They stay -1 until the constructor reads them from the
    ''' designer layout.
    ''' </summary>
    Private dgvSediWidth As Integer = -1
    Private dgvDocumentiWidth As Integer = -1

    ''' <summary>
    ''' Restituisce il codice della voce inserita o selezionata nella form
    ''' </summary>
    ''' <remarks>Può restituire -1 se non è stata fatta alcuna selezione</remarks>
    Public ReadOnly Property CodiceSede() As Integer
        Get
            Return Me.codSede
        End Get
    End Property

    ''' <summary>
    ''' Costruttore della classe
    ''' </summary>
    ''' <param name="codSede">Codice della sede da selezionare all'avvio della form</param>
    ''' <param name="codAz">Codide dell'azienda da ricercare</param>
    ''' <param name="dbCon">Connessione aperta sul database</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal codSede As String, ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)

        ' Memorizzo il codice dell'azienda
        Me.codAz = codAz

        ' Memorizzo la connessione al database
        Me.dbCon = dbCon

        ' Memorizzo le opzioni
        Me.opz = opz

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Memorizzo le dimensioni iniziali della datagridview
        Me.dgvSediWidth = dgvSedi.Size.Width
        ' Both widths are read after InitializeComponent and before LoadSedi, because LoadSedi and
        ' loadDocumenti already pass them to GridViewResizer as the reference width.
        Me.dgvDocumentiWidth = dgvDocumenti.Size.Width

        ' Carica la lista delle sedi operative
        LoadSedi()

        ' Seleziona la sede indicata
        If codSede.Length > 0 Then
            ' Cerca l'indice della sede da selezionare
            Dim trovato As Boolean = False
            Dim i As Integer = 0
            ' The loop stops at the first matching SeopId. If none matches, the first site chosen
            ' by LoadSedi stays selected.
            While Not trovato And i < dgvSedi.RowCount
                If Not dgvSedi.Rows(i).Cells("SeopId").Value = codSede Then
                    i += 1
                Else
                    trovato = True
                End If
            End While
            ' Seleziona la riga se è stata trovata quella relativa
            ' alla sede cercata
            If trovato Then
                dgvSedi.Rows(i).Cells("SeopInd").Selected = True
                ' The String parameter is stored in the Integer field, so it must hold a numeric
                ' code.
                Me.codSede = codSede
                LoadSede(Me.codSede)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Carica la lista delle Sedi Operative dell'azienda presenti nel database 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSedi()

        ' Definizione ed inizializzazione delle variabili
        Dim sqlQuery As String = "SELECT SeopId, SeopInd, SeopCap, SeopCitta, SeopProv FROM Sedi_Operative WHERE SeopAzieCod = " & codAz & " ORDER BY SeopId"
        Dim dsAree As New DataSet
        Dim daAree As New OleDbDataAdapter(sqlQuery, dbCon)
        daAree.Fill(dsAree)

        ' The column names below must match the aliases in the SELECT, because other handlers read
        ' the cells as "SeopId" and "SeopInd".
        dgvSedi.DataSource = dsAree.Tables(0)
        dsAree.Dispose()
        daAree.Dispose()

        dgvSedi.Columns("SeopId").Visible = False
        dgvSedi.Columns("SeopInd").Width = 368
        dgvSedi.Columns("SeopInd").HeaderText = "Indirizzo"
        dgvSedi.Columns("SeopCap").Width = 80
        dgvSedi.Columns("SeopCap").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvSedi.Columns("SeopCap").HeaderText = "CAP"
        dgvSedi.Columns("SeopCitta").Width = 300
        dgvSedi.Columns("SeopCitta").HeaderText = "Città"
        dgvSedi.Columns("SeopProv").Width = 80
        dgvSedi.Columns("SeopProv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSedi.Columns("SeopProv").HeaderText = "Provincia"

        ' Seleziono la prima sede se ce ne sono
        If dgvSedi.RowCount > 0 Then
            ' Every reload resets codSede to the first row, so callers that need another site must
            ' reselect it afterwards, as the save and copy paths do.
            codSede = dgvSedi.Rows(0).Cells("SeopId").Value
            LoadSede(codSede)
        Else
            codSede = -1
        End If

        If dgvSedi.RowCount = 0 Then
            ButtonElimina.Enabled = False
            ButtonModifica.Enabled = False
            ButtonCopia.Enabled = False
        Else
            ButtonElimina.Enabled = True
            ButtonModifica.Enabled = True
            ButtonCopia.Enabled = True
        End If

        ' Chiamo la sub per ridimensionare automaticamente la datagridview
        GridViewResizer.Resize(Me.dgvSedi, Me.dgvSediWidth)

    End Sub
    ''' <summary>
    ''' Pulisce tutti i campi testuali del tap 1
    ''' </summary>
    ''' <remarks>La sub non effettua abilitazioni o disabilitazioni di controlli</remarks>
    Private Sub ClearSede()
        txtSedeInd.Text = ""
        txtSedeFraz.Text = ""
        txtSedeCom.Text = ""
        txtSedeCap.Text = ""
        txtSedeCittà.Text = ""
        txtSedeProv.Text = ""
        ' The document grid is emptied too, but its buttons keep their state until loadDocumenti
        ' runs.
        dgvDocumenti.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Carica e visualizza il dettaglio della sede passata come parametro
    ''' </summary>
    ''' <param name="codSede">Codice della sede da dettagliare</param>
    ''' <remarks></remarks>
    Private Sub LoadSede(ByVal codSede As String)

        ' Definizione ed inizializzazione delle variabili
        Dim datiSede As Sede

        ' Pulisco i controlli del tap 1
        ClearSede()

        ' Verifico di poter settare i dati senza generare errori
        If Not codSede <= 0 Then
            ' Recupero le informazioni sulla sede indicata
            datiSede = Sede.DettaglioSede(codSede, dbCon)
            ' Imposto i controlli del tap 1
            With datiSede
                txtSedeInd.Text = .Indirizzo
                txtSedeFraz.Text = .Frazione
                txtSedeCom.Text = .CodiceComune
                txtSedeCap.Text = .CAP
                txtSedeCittà.Text = .Città
                txtSedeProv.Text = .Provincia
            End With
            ' Carico la lista dei documenti
            loadDocumenti(codSede)
        End If


    End Sub
    ''' <summary>
    ''' Abilita o disabilita i controlli del tap 1
    ''' </summary>
    ''' <param name="enable">Se vero i controlli saranno abilitati, altrimenti saranno disabilitati</param>
    ''' <remarks>Entrambi i valori booleani devono essere specificati per non avere 
    ''' situazioni in cui un controllo viene abilitato e disabilitato nella stessa
    ''' chiamata.</remarks>
    Private Sub EnableControl(ByVal enable As Boolean, ByVal inserimento As Boolean)
        txtSedeInd.Enabled = enable
        txtSedeFraz.Enabled = enable
        txtSedeCom.Enabled = enable
        ButtonSedeCercaCom.Enabled = enable
        txtSedeCap.Enabled = enable
        txtSedeCittà.Enabled = enable
        txtSedeProv.Enabled = enable
    End Sub
    ''' <summary>
    ''' Carica la lista dei documenti allegati alla sede operativa
    ''' </summary>
    ''' <param name="codSede">Codice della sede</param>
    ''' <remarks></remarks>
    Private Sub loadDocumenti(ByVal codSede As Integer)
        ' Svuoto la lista
        dgvDocumenti.Rows.Clear()
        ' Recupero la lista dei documenti dal database
        Dim listaDA As List(Of DocumentoAllegato)
        ' "S" is the same owner-type code passed to AcquisizioneDocumentiForm, so attachments
        ' acquired there are listed here.
        listaDA = DocumentoAllegato.ListaDocumentiAllegati("S", codSede, dbCon)
        ' Carico la lista nella datagrid view
        Dim i As Integer = 0
        For Each da As DocumentoAllegato In listaDA
            ' The list is cleared first and users cannot add rows, so index i is always the row
            ' just added.
            dgvDocumenti.Rows.Add()
            dgvDocumenti.Rows(i).Cells("DocId").Value = da.Identificativo
            ' This runs one extra lookup per attachment to get the document description.
            dgvDocumenti.Rows(i).Cells("DocDescr").Value = Documento.DettaglioDocumento(da.IdentificativoDocumento, dbCon).Descrizione
            ' A missing expiry arrives as the default Date, and the cell is left empty instead of
            ' showing it.
            If da.DataScadenza <> Nothing Then
                dgvDocumenti.Rows(i).Cells("DocScad").Value = da.DataScadenza
            End If
            dgvDocumenti.Rows(i).Cells("DocUbicaz").Value = da.Ubicazione
            dgvDocumenti.Rows(i).Cells("DocNote").Value = da.Note
            dgvDocumenti.Rows(i).Cells("DocFile").Value = da.Files
            i += 1
        Next
        ' The document buttons are enabled only with at least one row, because their handlers read
        ' SelectedCells(0) or SelectedRows(0).
        If dgvDocumenti.RowCount > 0 Then
            buttonEliminaDoc.Enabled = True
            ButtonModDoc.Enabled = True
            ButtonSalvaDoc.Enabled = True
        Else
            buttonEliminaDoc.Enabled = False
            ButtonModDoc.Enabled = False
            ButtonSalvaDoc.Enabled = False
        End If

        GridViewResizer.Resize(Me.dgvDocumenti, Me.dgvDocumentiWidth)

    End Sub

#Region " GESTIONE COMANDI "
    ''' <summary>
    ''' Ad ogni riga selezionata nella datagridview viene visualizzato il relativo dettaglio ad eccez.
    ''' ione del caso in cui la selezione è stata fatta nella funzione inserimento/modifica (alreadySelected = TRUE).
    ''' Impedisce al tempo stesso di uscire dall'area degli estremi inferiore e superiore della datagridview
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSedi_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSedi.RowEnter

        If e.RowIndex >= 0 Then
            ' The detail is always reloaded, but codSede and selectedRow follow the grid only
            ' while alreadySelected is false, that is, outside the save of an edit.
            Dim idSede As Integer = dgvSedi.Rows(e.RowIndex).Cells("SeopId").Value
            If Not alreadySelected Then
                codSede = idSede
                selectedRow = e.RowIndex
            End If
            LoadSede(idSede)
        End If

    End Sub
    ''' <summary>
    '''  Ridimensiona automaticamente la datagridview all'ampiezza del controllo che la contiene
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dgvSedi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSedi.Resize

        GridViewResizer.Resize(Me.dgvSedi, Me.dgvSediWidth)

    End Sub
    ''' <summary>
    ''' Richiama la sub relativa al bottone modifica. Si verifica in seguito al doppio click ed ha il medesimo
    ''' comportamento del bottone modifica
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Se il doppio click fosse effettuato sulla riga estrema verrebbe generata eccezione perchè lo stato
    ''' della grigliaè irraggiungibil</remarks>
    Private Sub dgvSedi_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSedi.CellMouseDoubleClick

        ' RowIndex -1 is the column header, so a double click there does not start an edit.
        If e.RowIndex >= 0 Then
            buttonModifica_Click(ButtonModifica, New System.EventArgs)
        End If

    End Sub
    ''' <summary>
    ''' Apre i controlli di edit per l'inserimento di una nuova sede operativa
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNuovo.Click

        ' The grid is disabled so that a row change cannot load another site over the fields being
        ' edited.
        dgvSedi.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonCopia.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        ButtonElimina.Enabled = False
        EnableControl(True, True)
        ClearSede()

        txtSedeInd.Focus()
        ' isNew tells buttonSalva_Click whether to insert a record or update the one in codSede.
        isNew = True

    End Sub
    ''' <summary>
    ''' Apre i controlli di edit per la modifica dei dati della sede operativa
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonModifica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click

        dgvSedi.Enabled = False
        ButtonNuovo.Enabled = False
        ButtonModifica.Enabled = False
        ButtonCopia.Enabled = False
        ButtonSalva.Enabled = True
        ButtonAnnulla.Enabled = True
        EnableControl(True, False)

        txtSedeInd.Focus()
        isNew = False

    End Sub
    ''' <summary>
    ''' Chiude i controlli di edit senza apportare modifiche
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click

        dgvSedi.Enabled = True
        ' Reloading the stored site discards whatever was typed, for both a new site and an edit.
        LoadSede(codSede)
        ButtonNuovo.Enabled = True
        ' Edit, copy and delete come back only when there is a site they can act on.
        If dgvSedi.RowCount > 0 Then
            ButtonModifica.Enabled = True
            ButtonCopia.Enabled = True
            ButtonElimina.Enabled = True
        End If
        ButtonSalva.Enabled = False
        ButtonAnnulla.Enabled = False
        EnableControl(False, True)
        ButtonNuovo.Focus()

    End Sub
    ''' <summary>
    ''' Cancella il record dal database salvo siano presenti vincoli di integrità referenziale.
    ''' La conferma sarà richiesta nella form relativa al livello superiore.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonElimina.Click

        ' No confirmation is asked here. When the delete fails, the form is left as it was.
        If Sede.EliminaSede(codSede, dbCon) Then
            dgvSedi.Enabled = True
            ' Pulisce i controlli del Tap 1
            ClearSede()
            ' Svuota e ricarica la lista delle sedi operative
            LoadSedi()
            ' Imposta lo stato della form
            ButtonNuovo.Enabled = True
            ButtonSalva.Enabled = False
            ButtonAnnulla.Enabled = False
            EnableControl(False, True)
        End If

    End Sub
    ''' <summary>
    ''' Inserisce il nuovo record all'interno del database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>L'inserimento può avvenire se e solo se tutti i campi vincolanti sono completi</remarks>
    Private Sub buttonSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click

        Dim datiSede As New Sede
        With datiSede
            .CodiceAzienda = codAz
            .Indirizzo = txtSedeInd.Text
            .CodiceComune = txtSedeCom.Text
            .CAP = txtSedeCap.Text
            .Frazione = txtSedeFraz.Text
            .Città = txtSedeCittà.Text
            .Provincia = txtSedeProv.Text
        End With

        If isNew Then
            ' Permette l'inserimento del record nel database
            Dim id As Integer = Sede.InserisciSede(datiSede, dbCon)
            ' Se l'inserimento ha successo imposta lo stato della form
            ' E carica il dettaglio del record appena inserito
            If id > 0 Then
                dgvSedi.Enabled = True
                ' Svuota la datagridview e ricarica le sedi presenti nel database
                LoadSedi()
                ' Cerca il codice del record appena inserito
                ' per selezionarlo nella datagridview e caricare
                ' i dati nella form
                Dim trovato As Boolean = False
                Dim i As Integer = 0
                While Not trovato And i < dgvSedi.RowCount
                    If Not dgvSedi.Rows(i).Cells("SeopId").Value = id Then
                        i += 1
                    Else
                        trovato = True
                    End If
                End While
                ' Selecting the cell only highlights the row; codSede and the detail are set
                ' explicitly below rather than left to grid events.
                dgvSedi.Rows(i).Cells("SeopInd").Selected = True
                codSede = id
                LoadSede(id)
                ' Resetta lo stato della form
                ButtonAnnulla.Enabled = False
                ButtonSalva.Enabled = False
                ButtonModifica.Enabled = True
                ButtonCopia.Enabled = True
                ButtonNuovo.Enabled = True
                ButtonElimina.Enabled = True
                EnableControl(False, True)
            End If
        Else
            ' Chiede all'utente se desidera confermare la modifica al record
            Dim msg As Integer = MsgBox("Salvare le modifiche apportate alla sede?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If msg = MsgBoxResult.Yes Then
                ' Imposto il codice della sede originale per apportare
                ' le modifiche al giusto tuple del database
                datiSede.Codice = codSede
                ' Modifica il record all'interno del database
                If Sede.ModificaSede(datiSede, dbCon) Then
                    ' Alza la flag per evitare che il caricamento
                    ' del dettaglio sede venga richiamato in lock ricorsivo
                    alreadySelected = True
                    ' LoadSedi has just reset codSede to the first row, so the edited site is found
                    ' again by its code.
                    dgvSedi.Enabled = True
                    ' Ricarica e ripristina le impostazioni della datagridview
                    LoadSedi()
                    ' Seleziono nuovamente la riga per ricaricare 
                    ' i dati nella form
                    selectedRow = RigaConValore(dgvSedi, "SeopId", datiSede.Codice)
                    dgvSedi.Rows(selectedRow).Cells("SeopInd").Selected = True
                    ' Recupero il codice della sede appena modificata
                    Dim idSede As String = dgvSedi.Rows(selectedRow).Cells("SeopId").Value
                    ' Carico il dettaglio della sede appena modificata
                    codSede = idSede
                    LoadSede(codSede)
                    ' Abbasso la flag per poter nuovamente richiamare
                    ' il caricamento del dettaglio sede
                    alreadySelected = False
                    ' Resetta lo stato della form
                    ButtonAnnulla.Enabled = False
                    ButtonSalva.Enabled = False
                    ButtonModifica.Enabled = True
                    ButtonCopia.Enabled = True
                    ButtonNuovo.Enabled = True
                    EnableControl(False, False)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Apre la form di ricerca di comuni e, al ritorno, inserisce 
    ''' nelle caselle di testo i codici selezionati
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonSedeCercaCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSedeCercaCom.Click

        Dim dlg As New ComuniRicercaForm(opz, dbCon)
        dlg.Icon = Me.Icon
        dlg.ShowDialog()
        Dim codCom As String = dlg.CodiceComuneSelezionato
        dlg.Dispose()
        ' An empty code means the search was closed without a choice, and the fields are left
        ' unchanged.
        If codCom.Length > 0 Then
            Dim com As Comune = Comune.DettaglioComune(codCom, dbCon)
            txtSedeCom.Text = codCom
            txtSedeCap.Text = com.Cap
            txtSedeCittà.Text = com.Descrizione
            txtSedeProv.Text = com.Provincia
        End If

    End Sub
    ''' <summary>
    ''' Cerca il codice comune nel database  solo se il 
    ''' controllo txtSedeCom ha almeno un carattere inserito
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtSedeCom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSedeCom.LostFocus

        If txtSedeCom.Text.Length > 0 Then
            ' An unknown code leaves CAP, city and province as they were typed.
            If Comune.EsisteComune(txtSedeCom.Text, dbCon) Then
                Dim com As Comune = Comune.DettaglioComune(txtSedeCom.Text, dbCon)
                With com
                    txtSedeCap.Text = com.Cap
                    txtSedeCittà.Text = com.Descrizione
                    txtSedeProv.Text = com.Provincia
                End With
            End If
        End If

    End Sub
    ''' <summary>
    ''' Effettua una copia della sede selezionata nel database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopia.Click

        ButtonCopia.Cursor = Cursors.WaitCursor
        ' Copio il record
        Dim copiaSede As Sede = Sede.DettaglioSede(codSede, dbCon)
        ' The address gets the "Copia di " prefix.
        copiaSede.Indirizzo = "Copia di " & copiaSede.Indirizzo
        ' A result of zero or less means the insert failed, and the list and selection stay as
        ' they were.
        Dim newId As Integer = Sede.InserisciSede(copiaSede, dbCon)
        ' Ricarico la lista dei record
        If newId > 0 Then
            LoadSedi()
            Dim trovato As Boolean = False
            Dim i As Integer = 0
            While Not trovato And i < dgvSedi.RowCount
                If Not dgvSedi.Rows(i).Cells("SeopId").Value = newId Then
                    i += 1
                Else
                    trovato = True
                End If
            End While
            dgvSedi.Rows(i).Cells("SeopInd").Selected = True
            codSede = newId
            LoadSede(codSede)
        End If
        ButtonCopia.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Ridimensiona automaticamente la datagridview all'ampiezza del controllo che la contiene
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dgvDocumenti_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumenti.Resize

        GridViewResizer.Resize(Me.dgvDocumenti, Me.dgvDocumentiWidth)

    End Sub
    ''' <summary>
    ''' Apre la form di acquisizione dei documenti
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonAcquisisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAcquisisciDoc.Click

        Dim dlgAD As New AcquisizioneDocumentiForm(My.Settings.DataPath, "S", codSede, opz, dbCon)
        dlgAD.Icon = Me.Icon
        ' The list is reloaded after the dialog closes, whatever it returned.
        dlgAD.ShowDialog()
        dlgAD.Dispose()

        ' Ricarico la lista dei documenti allegati
        loadDocumenti(codSede)

    End Sub
    ''' <summary>
    ''' Elimina il documento selezionato dalla lista dei documenti allegati alla sede
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonEliminaDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonEliminaDoc.Click

        ' Chiede se procedere con la cancellazione del documento
        Dim msg As Integer = MsgBox("Eliminare il documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If msg = MsgBoxResult.Yes Then
            ' Recupero l'id del documento allegato selezionato
            Dim i As Integer = dgvDocumenti.SelectedCells(0).RowIndex
            ' Cells(0) is DocId, the first column added to the grid.
            Dim idAll As Integer = dgvDocumenti.Rows(i).Cells(0).Value
            ' Recupero le informazioni sul documento
            Dim docAll As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idAll, dbCon)
            Dim doc As Documento = Documento.DettaglioDocumento(docAll.IdentificativoDocumento, dbCon)
            ' Cancello il documento allegato
            If DocumentoAllegato.EliminaDocumentoAllegato(idAll, dbCon) Then
                ' Ricarico la lista dei documenti allegati
                loadDocumenti(codSede)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Apre la form di modifica dei documenti allegati
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonModDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonModDoc.Click

        ' Recupero l'id del documento allegato selezionato
        Dim i As Integer = dgvDocumenti.SelectedCells(0).RowIndex
        Dim idAll As Integer = dgvDocumenti.Rows(i).Cells("DocId").Value
        ' Recupero le informazioni relative al documento allegato
        Dim doc As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(idAll, dbCon)
        ' Apro la form di modifica
        Dim dlgDoc As New DatiDocumentoAllegatoForm(doc, opz, dbCon)
        dlgDoc.Icon = Me.Icon
        dlgDoc.ShowDialog()

        ' Ricarico la lista dei documenti allegati
        If dlgDoc.OperazioneConfermata Then
            loadDocumenti(codSede)
        End If
        dlgDoc.Dispose()

    End Sub
    ''' <summary>
    ''' Apre il file associato al documento selezionato
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvDocumenti_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDocumenti.CellMouseDoubleClick

        ' RowIndex -1 is the column header, which has no document.
        If e.RowIndex >= 0 Then
            Dim docAll As DocumentoAllegato = _
                DocumentoAllegato.DettaglioDocumentoAllegato( _
                        dgvDocumenti.Rows(e.RowIndex).Cells("DocId").Value, dbCon)
            Dim doc As Documento = Documento.DettaglioDocumento(docAll.IdentificativoDocumento, dbCon)

            If doc.Protetto Then
                Dim pwd As New ControlloPasswordForm(Me.opz)
                pwd.Icon = Me.Icon
                pwd.ShowDialog()
                Dim password As String = pwd.Password
                pwd.Dispose()
                ' Every protected document is checked against the single password in the
                ' acquisition options. The comparison is exact and case-sensitive, and a mismatch
                ' exits without opening the file.
                If Not password.Equals(opz.OpzioniDiAcquisizione.PasswordDocumenti) Then
                    MsgBox("Password errata!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            Dim fileDoc As String = dgvDocumenti.Rows(e.RowIndex).Cells("DocFile").Value
            Tormeza.AcquiredDocument.Open(fileDoc)
        End If

    End Sub
    ''' <summary>
    ''' Salva i file presenti sul documento associato al documento selezionato
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonSalvaDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalvaDoc.Click

        Dim fbd As New FolderBrowserDialog()
        fbd.Description = "Seleziona la cartella in cui salvare il documento"
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim destinationFolder As String = fbd.SelectedPath
            Dim row As DataGridViewRow = dgvDocumenti.SelectedRows(0)
            Dim documentPath As String = row.Cells("DocFile").Value
            Dim files As List(Of String) = AcquiredDocument.Extract(documentPath)
            Dim copiati As Integer = 0
            For Each fileName As String In files
                Try
                    ' Only the file name is kept, so a file named C:\tmp\a\scan.pdf lands as
                    ' D:\out\scan.pdf. Two extracted files with the same name end up in one file.
                    Dim toFile As String = Path.Combine(destinationFolder, Path.GetFileName(fileName))
                    ' Overwrite is on, so an existing file with the same name in the destination
                    ' is replaced.
                    File.Copy(fileName, toFile, True)
                    copiati += 1
                Catch ex As Exception
                    ' A failed copy is reported and the loop goes on with the next file.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            Next
            Dim msg As String = ""
            ' The singular message is used only for exactly one file; several files give
            ' the plural.
            If files.Count = 1 Then
                msg = "Documento copiato correttamente!"
            Else
                msg = "Documenti copiati correttamente!"
            End If
            If copiati > 0 And copiati = files.Count Then
                MsgBox(msg, MsgBoxStyle.Information)
            End If
        End If

    End Sub

#End Region

End Class

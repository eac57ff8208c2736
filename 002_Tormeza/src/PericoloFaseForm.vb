''' <summary>
''' Shows one hazard attached to a work phase, in create mode (the first constructor, with no
''' record) or in view/edit mode (the second, with an existing record), and manages that hazard's
''' risks and each risk's DPI entries. Hazard fields are saved through PericoloFase; once the hazard
''' has a Codice, LoadRischi fills the risk grid, LoadRischioFase fills the risk detail controls for
''' one risk id, and loadDPI fills the DPI grid for that risk. The form-level state perFa, codRisFa
''' (the risk being shown), the mode flags isNew and isNewRisFa, and the pair
''' alreadySelected/selectedRow tie the handlers together. While either the hazard or a risk is
''' being edited, the other tab page is disabled, so only one edit is ever open at a time. Callers
''' read Confermata to learn whether a save succeeded.
''' </summary>
Public Class PericoloFaseForm

#Region "Parametri"

    ''' <summary>
    ''' Company code, -1 until a constructor sets it; it is copied into a new hazard and passed to
    ''' IncaricatiForm.
    ''' </summary>
    Private codAz As Integer = -1
    Private dbCon As OleDb.OleDbConnection

    Private opz As Opzioni
    ''' <summary>
    ''' Family and phase codes for the hazard; they are copied into new records and the family code
    ''' filters the hazard search.
    ''' </summary>
    Private codFam As Integer = -1
    Private codFa As Integer
    ''' <summary>
    ''' Set to True only after an insert or update succeeds and back to False by ButtonAnnulla;
    ''' exposed through Confermata.
    ''' </summary>
    Private conf As Boolean = False

    ''' <summary>
    ''' Nothing in create mode until ButtonSalva builds and inserts it; risk and DPI records copy
    ''' their parent codes from it.
    ''' </summary>
    Private perFa As PericoloFase = Nothing
    ''' <summary>
    ''' True only when the create-mode constructor ran; cleared after the first successful insert so
    ''' later saves become updates.
    ''' </summary>
    Private isNew As Boolean = False

    ''' <summary>
    ''' Id of the risk whose details are shown; -1 when the grid is empty. Annulla, Elimina, AddDPI
    ''' and DelDPI all act on this id.
    ''' </summary>
    Private codRisFa As Integer = -1
    ''' <summary>
    ''' While True, RowEnter still loads details but leaves codRisFa and selectedRow alone, so
    ''' rebinding the grid after an update cannot move the remembered row.
    ''' </summary>
    Private alreadySelected As Boolean
    ''' <summary>
    ''' Index of the row the user last entered, used to reselect the same row after an update
    ''' reloads the grid.
    ''' </summary>
    Private selectedRow As Integer
    ''' <summary>
    ''' Chooses insert (True, from ButtonRischioNuovo) or update (False, from ButtonRischioModifica)
    ''' in ButtonRischioSalva.
    ''' </summary>
    Private isNewRisFa As Boolean = False

    ''' <summary>
    ''' Grid widths recorded right after InitializeComponent and handed to GridViewResizer on every
    ''' load and resize.
    ''' </summary>
    Private dgvRischiWidth As Integer = -1
    Private dgvDPIWidth As Integer = -1

#End Region

#Region "Proprietà"

    Public Property Confermata() As Boolean
        Get
            Return Me.conf
        End Get
        Set(value As Boolean)
            Me.conf = value
        End Set
    End Property

    Public Property PericoloFase() As PericoloFase
        Get
            Return Me.perFa
        End Get
        Set(value As PericoloFase)
            Me.perFa = value
        End Set
    End Property

#End Region

#Region "Costruttori"

    ''' <summary>
    ''' Create mode: no hazard record exists yet, so the risks tab stays disabled because every risk
    ''' query and insert needs perFa.Codice.
    ''' </summary>
    Public Sub New(ByVal codFa As Integer, ByVal codFam As Integer, ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection)

        ' Nuovo Pericolo
        Me.codAz = codAz
        Me.codFam = codFam
        Me.codFa = codFa
        Me.dbCon = dbCon
        Me.opz = opz
        Me.isNew = True

        ' Questa chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.dgvRischiWidth = dgvRischi.Size.Width
        Me.dgvDPIWidth = dgvDPI.Size.Width

        'Imposta il valore di default dei combobox
        Me.cmbRischiTermine.SelectedIndex = 0
        Me.cmbRischiSorveglianza.SelectedIndex = 0

        Me.Text = "Nuovo pericolo"
        Me.TabPageRischi.Enabled = False

        'Carica i dati relativi alla gravità, probailità e danno.
        LoadColorPicker()

    End Sub

    ''' <summary>
    ''' View mode: the hazard fields start read-only with only ButtonModifica enabled, and the risks
    ''' tab is usable at once because perFa already has a Codice.
    ''' </summary>
    Public Sub New(ByVal perFa As PericoloFase, ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection)

        ' Visualizza Pericolo        
        Me.perFa = perFa
        Me.codAz = perFa.CodiceAzienda
        Me.codFam = perFa.CodiceFamiglia
        Me.codFa = perFa.CodiceFase
        Me.dbCon = dbCon
        Me.opz = opz

        ' Questa chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.dgvRischiWidth = dgvRischi.Size.Width
        Me.dgvDPIWidth = dgvDPI.Size.Width

        'Imposta il valore di default dei combobox
        Me.cmbRischiTermine.SelectedIndex = 0
        Me.cmbRischiSorveglianza.SelectedIndex = 0

        'Carica i dati riguardanti il PericoloFase
        LoadPericoloFase()
        Me.Text = txtDescrizione.Text
        EnableControl(False)
        Me.ButtonModifica.Enabled = True
        Me.ButtonSalva.Enabled = False
        Me.ButtonAnnulla.Enabled = False
        ' Picking a hazard from the catalogue is only offered when creating.
        Me.ButtonCercaPericolo.Enabled = False

        'Carica i dati relativi alla gravità, probailità e danno.
        LoadColorPicker()

        'Carica i rischi relativi.
        LoadRischi()

    End Sub

#End Region

    ''' <summary>
    ''' Fills the three colour lists in a fixed order: index 0 is a blank entry meaning unset, and
    ''' indices 1 to 4 run from green to red. The selected index is the stored number itself, e.g.
    ''' choosing "Grave" in cpDanno saves Danno = 3, and cpGravità's indices 1 to 4 are bands of the
    ''' Danno × Probabilità product.
    ''' </summary>
    Private Sub LoadColorPicker()

        Dim item As ColorPicker.ColorInfo

        ' Blank item
        item = New ColorPicker.ColorInfo("", Nothing)

        ' The same blank item goes first in every list, so index 0 means "no value" in all three.
        cpProb.Items.Add(item)
        cpDanno.Items.Add(item)
        cpGravità.Items.Add(item)

        ' Probabilità

        item = New ColorPicker.ColorInfo("Improbabile", Color.Green)
        cpProb.Items.Add(item)

        item = New ColorPicker.ColorInfo("Possibile", Color.Yellow)
        cpProb.Items.Add(item)

        item = New ColorPicker.ColorInfo("Probabile", Color.Orange)
        cpProb.Items.Add(item)

        item = New ColorPicker.ColorInfo("Molto probabile", Color.Red)
        cpProb.Items.Add(item)

        ' Danno

        item = New ColorPicker.ColorInfo("Lieve", Color.Green)
        cpDanno.Items.Add(item)

        item = New ColorPicker.ColorInfo("Modesto", Color.Yellow)
        cpDanno.Items.Add(item)

        item = New ColorPicker.ColorInfo("Grave", Color.Orange)
        cpDanno.Items.Add(item)

        item = New ColorPicker.ColorInfo("Gravissimo", Color.Red)
        cpDanno.Items.Add(item)

        item = New ColorPicker.ColorInfo("Molto basso", Color.Green)
        cpGravità.Items.Add(item)

        item = New ColorPicker.ColorInfo("Basso", Color.Yellow)
        cpGravità.Items.Add(item)

        item = New ColorPicker.ColorInfo("Medio", Color.Orange)
        cpGravità.Items.Add(item)

        item = New ColorPicker.ColorInfo("Alto", Color.Red)
        cpGravità.Items.Add(item)

    End Sub

    ''' <summary>
    ''' Disabling always locks all three text boxes. Enabling unlocks notes and legal reference, but
    ''' unlocks the description only when it was typed by hand: no record yet, or CodicePericolo =
    ''' -1 with neither an equipment nor a raw-material code above 0. For example, a hazard with
    ''' CodicePericolo = 5 keeps its description locked, because LoadPericoloFase takes that text
    ''' from the catalogue.
    ''' </summary>
    Private Sub EnableControl(ByVal enable As Boolean)

        If enable = False Then

            Me.txtDescrizione.Enabled = enable
            Me.txtRifLeg.Enabled = enable
            Me.txtNote.Enabled = enable

        Else

            'Nel caso di inserimento manuale della descrizione
            If Me.perFa Is Nothing Then
                Me.txtDescrizione.Enabled = enable
            Else
                If Me.perFa.CodicePericolo = -1 And Not (Me.perFa.CodiceAttrezzatura > 0 Or Me.perFa.CodiceMateriaPrima > 0) Then
                    Me.txtDescrizione.Enabled = enable
                End If
            End If
            Me.txtNote.Enabled = enable
            Me.txtRifLeg.Enabled = enable

        End If

    End Sub

    ''' <summary>
    ''' Clears first so the fields are empty when perFa is Nothing. A catalogue hazard
    ''' (CodicePericolo not -1) shows the description read through Pericolo.DettaglioPericolo, and
    ''' any other hazard shows its own Descrizione.
    ''' </summary>
    Private Sub LoadPericoloFase()
        ClearPericoloFase()

        If Not Me.perFa Is Nothing Then

            With Me.perFa
                'Carica i dati relativi al Pericolo
                Dim per As Pericolo
                If .CodicePericolo = -1 Then

                    Me.txtDescrizione.Text = .Descrizione

                Else

                    per = Pericolo.DettaglioPericolo(.CodicePericolo, dbCon)
                    Me.txtDescrizione.Text = per.Descrizione

                End If

                Me.txtRifLeg.Text = .RiferimentoLegislativo
                Me.txtNote.Text = .Note

            End With
        End If
    End Sub

    Private Sub ClearPericoloFase()

        Me.txtDescrizione.Text = ""
        Me.txtRifLeg.Text = ""
        Me.txtNote.Text = ""

    End Sub

    ''' <summary>
    ''' Needs perFa set with a Codice; create mode calls it only after the insert has given one.
    ''' RisFaId stays in the bound table, hidden, because RowEnter, the save handlers and the
    ''' reselect loops read it.
    ''' </summary>
    Private Sub LoadRischi()

        Dim sql As String = "SELECT RisFaId, RisFaDescr FROM Rischi_Fasi WHERE RisFaPerFaId = " & perFa.Codice
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter(sql, dbCon)
        da.Fill(ds)
        Me.dgvRischi.DataSource = ds.Tables(0)
        ds.Dispose()
        da.Dispose()

        Me.dgvRischi.Columns("RisFaId").Visible = False
        Me.dgvRischi.Columns("RisFaDescr").Width = 873
        Me.dgvRischi.Columns("RisFaDescr").HeaderText = "Descrizione"
        Dim r As DataGridViewRow
        ' Wrapping is set per row so long risk descriptions grow the row height instead of being
        ' cut off.
        For Each r In dgvRischi.Rows
            r.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Next

        ' An empty grid sets codRisFa to -1 and disables ButtonAddDPI, because a DPI entry can
        ' only hang under a risk.
        If Me.dgvRischi.RowCount > 0 Then
            codRisFa = Me.dgvRischi.Rows(0).Cells("RisFaId").Value
            LoadRischioFase(codRisFa)
            Me.ButtonAddDPI.Enabled = True
        Else
            codRisFa = -1
            Me.ButtonAddDPI.Enabled = False
        End If

        If Me.dgvRischi.RowCount = 0 Then
            Me.ButtonRischioElimina.Enabled = False
            Me.ButtonRischioModifica.Enabled = False
        Else
            Me.ButtonRischioElimina.Enabled = True
            Me.ButtonRischioModifica.Enabled = True
        End If

        ' Re-fits the columns to the width recorded at construction.
        GridViewResizer.Resize(Me.dgvRischi, Me.dgvRischiWidth)

    End Sub

    ''' <summary>
    ''' Always clears first; only a positive id then reads the risk, fills the controls and reloads
    ''' its DPI grid.
    ''' </summary>
    Private Sub LoadRischioFase(codRisFa As Integer)

        ClearRischioFase()

        If codRisFa > 0 Then
            Dim r As RischioFase = RischioFase.DettaglioRischioFase(codRisFa, dbCon)

            With r
                Me.txtRischioDescr.Text = .Descrizione
                Me.txtRischioMisure.Text = .Prevenzione
                ' Danno and Probabilità are list indices as they stand; values of 0 or below keep
                ' the blank index set by ClearRischioFase.
                If .Danno > 0 Then
                    Me.cpDanno.SelectedIndex = .Danno
                End If
                If .Probabilità > 0 Then
                    Me.cpProb.SelectedIndex = .Probabilità
                End If
                ' The stored Gravità is turned into the same band index that
                ' cpProb_SelectionChangeCommitted produces, e.g. Gravità 6 gives index 3
                ' ("Medio"). A value matching no case keeps the blank index.
                If .Gravità > 0 And (.Danno > -1 Or .Probabilità > -1) Then

                    Select Case .Gravità

                        Case 1, 2

                            Me.cpGravità.SelectedIndex = 1

                        Case 3, 4

                            Me.cpGravità.SelectedIndex = 2

                        Case 6, 7, 8, 9

                            Me.cpGravità.SelectedIndex = 3

                        Case 12, 13, 14, 15, 16

                            Me.cpGravità.SelectedIndex = 4

                    End Select

                End If
                Me.txtRischiSupporto.Text = .StrumentiSupporto
                Me.chkRischiInformazione.Checked = .Informazione
                Me.chkRischiFormazione.Checked = .Formazione
                Me.chkRischiAddestramento.Checked = .Addestramento
                Me.chkRischiSorveglianza.Checked = .SorveglianzaSanitaria
                Me.cmbRischiSorveglianza.Text = .SorveglianzaSanitariaDescrizione
                Me.txtRischiMiglioramento.Text = .MisureMiglioramento
                ' Setting the index runs cmbRischiTermine_SelectedIndexChanged, which shows the
                ' date picker only for "Data fissa".
                Me.cmbRischiTermine.SelectedIndex = .TermineAttuazione
                Me.txtRischiDataTermine.Value = .TerminaAttuazioneData
                Me.txtRischiIncaricati.Text = .Incaricati
            End With

            'Carica i DPI relativi.
            loadDPI(codRisFa)

        End If
    End Sub

    ''' <summary>
    ''' Resets every risk control to its blank state. The date picker is hidden here directly, and
    ''' the colour lists go back to their blank entry at index 0.
    ''' </summary>
    Private Sub ClearRischioFase()

        Me.txtRischioDescr.Text = ""
        Me.txtRischioMisure.Text = ""
        Me.chkRischiInformazione.Checked = False
        Me.chkRischiFormazione.Checked = False
        Me.chkRischiAddestramento.Checked = False
        Me.chkRischiSorveglianza.Checked = False
        Me.cmbRischiSorveglianza.Text = ""
        Me.txtRischiSupporto.Text = ""
        Me.txtRischiMiglioramento.Text = ""
        Me.cmbRischiTermine.SelectedIndex = 0
        Me.txtRischiDataTermine.Value = Nothing
        Me.txtRischiDataTermine.Visible = False
        Me.txtRischiIncaricati.Text = ""
        Me.cpDanno.SelectedIndex = 0
        Me.cpProb.SelectedIndex = 0
        Me.cpGravità.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' A non-positive id unbinds the grid. DPIFaId stays hidden for deleting and for reselecting a
    ''' new row; DPIFaDPIId stays hidden for the duplicate check in ButtonAddDPI_Click.
    ''' </summary>
    Private Sub loadDPI(ByVal codRiFa As Integer)

        If codRiFa > 0 Then

            Dim sql As String = "SELECT DPIFaId, DPIFaDPIId, DPIFaDescr FROM DPI_Fasi WHERE DPIFaRisFaId = " & codRiFa
            Dim ds As New DataSet
            Dim da As New OleDb.OleDbDataAdapter(sql, dbCon)
            da.Fill(ds)
            Me.dgvDPI.DataSource = ds.Tables(0)
            ds.Dispose()
            da.Dispose()

            Me.dgvDPI.Columns("DPIFaId").Visible = False
            Me.dgvDPI.Columns("DPIFaDPIId").Visible = False
            Me.dgvDPI.Columns("DPIFaDescr").Width = 204
            Me.dgvDPI.Columns("DPIFaDescr").HeaderText = "Descrizione"

            ' Deletion is only offered when there is a row to delete.
            If Me.dgvDPI.RowCount = 0 Then
                Me.ButtonDelDPI.Enabled = False
            Else
                Me.ButtonDelDPI.Enabled = True
            End If

            GridViewResizer.Resize(Me.dgvDPI, Me.dgvDPIWidth)

        Else

            Me.dgvDPI.DataSource = Nothing

        End If

    End Sub


    ''' <summary>
    ''' cpGravità is left out of this list: it is never edited by hand, only derived from Danno ×
    ''' Probabilità.
    ''' </summary>
    Private Sub EnableControlRischi(ByVal enable As Boolean)

        Me.txtRischioDescr.Enabled = enable
        Me.txtRischioMisure.Enabled = enable
        Me.cpDanno.Enabled = enable
        Me.cpProb.Enabled = enable
        Me.chkRischiInformazione.Enabled = enable
        Me.chkRischiFormazione.Enabled = enable
        Me.chkRischiAddestramento.Enabled = enable
        Me.chkRischiSorveglianza.Enabled = enable
        Me.cmbRischiSorveglianza.Enabled = enable
        Me.txtRischiSupporto.Enabled = enable
        Me.txtRischiMiglioramento.Enabled = enable
        Me.cmbRischiTermine.Enabled = enable
        Me.txtRischiDataTermine.Enabled = enable
        Me.txtRischiDataTermine.Enabled = enable
        Me.txtRischiIncaricati.Enabled = enable
        Me.ButtonFaseAddIncaricato.Enabled = enable

    End Sub

    ''' <summary>
    ''' Locks the risks tab while the hazard is being edited, so a risk cannot be changed under an
    ''' unsaved hazard edit.
    ''' </summary>
    Private Sub ButtonModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModifica.Click

        EnableControl(True)
        Me.ButtonModifica.Enabled = False
        Me.ButtonSalva.Enabled = True
        Me.ButtonAnnulla.Enabled = True
        Me.TabPageRischi.Enabled = False

    End Sub

    ''' <summary>
    ''' Reloading from perFa throws away the typed text, because perFa is only changed by a
    ''' successful save.
    ''' </summary>
    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click

        Me.conf = False
        EnableControl(False)
        Me.ButtonModifica.Enabled = True
        Me.ButtonSalva.Enabled = False
        Me.ButtonAnnulla.Enabled = False
        Me.TabPageRischi.Enabled = True
        LoadPericoloFase()

    End Sub

    ''' <summary>
    ''' An empty description stops the save before any database call; otherwise isNew chooses insert
    ''' or update.
    ''' </summary>
    Private Sub ButtonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click

        If Me.txtDescrizione.Text.Length = 0 Then
            MsgBox("Inserisci la descrizione per il pericolo!", MsgBoxStyle.Exclamation)
            Me.txtDescrizione.Focus()
            Exit Sub
        End If

        'Inserimento 
        If Me.isNew Then

            Me.perFa = New PericoloFase

            With perFa
                .CodiceAzienda = Me.codAz
                .CodiceFase = Me.codFa
                .CodiceFamiglia = Me.codFam
                .Presente = True
                .Descrizione = Me.txtDescrizione.Text
                .RiferimentoLegislativo = Me.txtRifLeg.Text
                .Note = Me.txtNote.Text
            End With

            ' A positive id means the insert worked. The id becomes perFa.Codice, which LoadRischi
            ' and every later risk insert depend on. On failure the form stays in edit mode with
            ' the fields unlocked.
            Dim id As Integer = PericoloFase.InserisciPericoloFase(Me.perFa, dbCon)
            If id > 0 Then
                Me.perFa.Codice = id
                Me.conf = True
                EnableControl(False)
                Me.ButtonModifica.Enabled = True
                Me.ButtonSalva.Enabled = False
                Me.ButtonAnnulla.Enabled = False
                Me.ButtonCercaPericolo.Enabled = False
                Me.TabPageRischi.Enabled = True
                Me.Text = txtDescrizione.Text
                Me.isNew = False
                LoadRischi()
            End If

        Else

            'Modifica PericoloFase
            With Me.perFa
                ' The description is written back only under the same hand-typed condition
                ' EnableControl uses to unlock it, so catalogue text is never overwritten.
                If Me.perFa.CodicePericolo = -1 And Not (Me.perFa.CodiceAttrezzatura > 0 Or Me.perFa.CodiceMateriaPrima > 0) Then
                    .Descrizione = Me.txtDescrizione.Text
                End If
                .RiferimentoLegislativo = Me.txtRifLeg.Text
                .Note = Me.txtNote.Text
            End With

            ' If the update fails, the form stays in edit mode and conf is left unchanged.
            If PericoloFase.ModificaPericoloFase(Me.perFa, dbCon) Then
                Me.conf = True
                EnableControl(False)
                Me.ButtonModifica.Enabled = True
                Me.ButtonSalva.Enabled = False
                Me.ButtonAnnulla.Enabled = False
                Me.TabPageRischi.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the hazard search for this family and copies only the chosen description text; an
    ''' empty selection leaves the field unchanged.
    ''' </summary>
    Private Sub ButtonCercaPericolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCercaPericolo.Click

        Dim form As New PericoliRicercaForm(Me.codFam, dbCon)
        form.Icon = Me.Icon
        form.ShowDialog()

        If form.PericoloSelezionato.Length > 0 Then
            Me.txtDescrizione.Text = form.PericoloSelezionato
        End If
        form.Dispose()

    End Sub

    ''' <summary>
    ''' The surveillance description box is shown only while the surveillance box is checked.
    ''' </summary>
    Private Sub chkRischiSorveglianza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRischiSorveglianza.CheckedChanged
        Me.cmbRischiSorveglianza.Visible = chkRischiSorveglianza.Checked
    End Sub

    ''' <summary>
    ''' The index check skips the case where nothing is selected; the date picker is shown only when
    ''' the chosen item is "Data fissa".
    ''' </summary>
    Private Sub cmbRischiTermine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRischiTermine.SelectedIndexChanged

        If Me.cmbRischiTermine.SelectedIndex >= 0 Then
            If Me.cmbRischiTermine.SelectedItem.Equals("Data fissa") Then
                Me.txtRischiDataTermine.Visible = True
            Else
                Me.txtRischiDataTermine.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' The chosen people's text replaces txtRischiIncaricati only when the dialog was confirmed.
    ''' </summary>
    Private Sub ButtonFaseAddIncaricato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFaseAddIncaricato.Click

        'Apre la finestra degli incaricati
        Dim form As New IncaricatiForm(Me.codAz, dbCon)
        form.Icon = Me.Icon
        form.ShowDialog()

        If form.OperazioneConfermata Then

            Me.txtRischiIncaricati.Text = form.ElementiSelezionati

        End If

    End Sub

    Private Sub dgvRischi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRischi.Resize

        GridViewResizer.Resize(Me.dgvRischi, Me.dgvRischiWidth)

    End Sub

    ''' <summary>
    ''' Row index -1 (the header) is ignored. Every entered row refreshes the detail controls, but
    ''' the remembered id and row change only while alreadySelected is False.
    ''' </summary>
    Private Sub dgvRischi_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRischi.RowEnter
        If e.RowIndex >= 0 Then

            Dim codFaRis As Integer = Me.dgvRischi.Rows(e.RowIndex).Cells("RisFaId").Value
            If Not Me.alreadySelected Then
                Me.codRisFa = codFaRis
                Me.selectedRow = e.RowIndex
            End If
            LoadRischioFase(codFaRis)

        End If
    End Sub

    ''' <summary>
    ''' A double-click on a data row behaves like pressing ButtonRischioModifica; clicks on the
    ''' header give RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub dgvRischi_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRischi.CellMouseDoubleClick

        'verifico se sono nel Body. se sei nella parte bianca a fondo griglia, se faccio doppio click parte l'evento
        If e.RowIndex >= 0 Then
            ButtonRischioModifica_Click(Me.ButtonRischioModifica, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Starts a new risk: the DPI buttons and the hazard tab are locked, the detail controls are
    ''' cleared and unlocked, and isNewRisFa makes the next save an insert.
    ''' </summary>
    Private Sub ButtonRischioNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRischioNuovo.Click

        Me.ButtonRischioNuovo.Enabled = False
        Me.ButtonRischioImporta.Enabled = False
        Me.ButtonRischioModifica.Enabled = False
        Me.ButtonRischioSalva.Enabled = True
        Me.ButtonRischioAnnulla.Enabled = True
        Me.ButtonAddDPI.Enabled = False
        Me.ButtonDelDPI.Enabled = False

        EnableControlRischi(True)
        Me.TabPagePericolo.Enabled = False

        ClearRischioFase()
        Me.txtRischioDescr.Focus()

        Me.isNewRisFa = True

    End Sub

    ''' <summary>
    ''' Same locking as ButtonRischioNuovo_Click, but the current values stay for editing and the
    ''' next save is an update of codRisFa.
    ''' </summary>
    Private Sub ButtonRischioModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRischioModifica.Click

        Me.ButtonRischioNuovo.Enabled = False
        Me.ButtonRischioImporta.Enabled = False
        Me.ButtonRischioModifica.Enabled = False
        Me.ButtonRischioSalva.Enabled = True
        Me.ButtonRischioAnnulla.Enabled = True
        Me.ButtonAddDPI.Enabled = False
        Me.ButtonDelDPI.Enabled = False

        EnableControlRischi(True)
        Me.TabPagePericolo.Enabled = False

        Me.txtRischioDescr.Focus()

        Me.isNewRisFa = False

    End Sub

    ''' <summary>
    ''' Reloads codRisFa from the database to drop the edits, then re-enables the buttons whose
    ''' grids still have rows.
    ''' </summary>
    Private Sub ButtonRischioAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRischioAnnulla.Click

        LoadRischioFase(Me.codRisFa)
        Me.ButtonRischioNuovo.Enabled = True
        Me.ButtonRischioImporta.Enabled = True
        If Me.dgvRischi.RowCount > 0 Then
            Me.ButtonRischioModifica.Enabled = True
        End If
        Me.ButtonRischioSalva.Enabled = False
        Me.ButtonRischioAnnulla.Enabled = False
        If Me.dgvRischi.RowCount > 0 Then
            Me.ButtonAddDPI.Enabled = True
        End If
        If Me.dgvDPI.RowCount > 0 Then
            Me.ButtonDelDPI.Enabled = True
        End If
        Me.TabPagePericolo.Enabled = True
        EnableControlRischi(False)
        Me.ButtonRischioNuovo.Focus()

    End Sub

    ''' <summary>
    ''' After the delete, LoadRischi shows the first remaining risk, or sets codRisFa to -1 when
    ''' none are left.
    ''' </summary>
    Private Sub ButtonRischioElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRischioElimina.Click

        If RischioFase.EliminaRischioFase(Me.codRisFa, Me.dbCon) Then
            ClearRischioFase()
            LoadRischi()
            Me.ButtonRischioNuovo.Enabled = True
            Me.ButtonRischioImporta.Enabled = True
            Me.ButtonRischioSalva.Enabled = False
            Me.ButtonRischioAnnulla.Enabled = False

            EnableControlRischi(False)
        End If

    End Sub

    ''' <summary>
    ''' Checks the input, builds a RischioFase from the hazard's codes and the controls, then
    ''' inserts or updates it according to isNewRisFa. CodiceRischio -1 marks a risk typed by hand,
    ''' where ButtonRischioImporta_Click sets the catalogue code.
    ''' </summary>
    Private Sub ButtonRischioSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRischioSalva.Click

        'Controllo che i dati inseriti siano corretti
        If txtRischioDescr.Text.Length = 0 Then
            MsgBox("Inserisci la descrizione del rischio!", MsgBoxStyle.Exclamation)
            txtRischioDescr.Focus()
            Exit Sub
        End If

        ' When "Data fissa" is chosen, a date equal to the default DateTime value counts as
        ' missing.
        If Me.cmbRischiTermine.SelectedItem.Equals("Data fissa") Then
            If Me.txtRischiDataTermine.Value = Nothing Then
                MsgBox("Inserisci la data di attuazione!", MsgBoxStyle.Exclamation)
                txtRischiDataTermine.Focus()
                Exit Sub
            End If
        End If

        Dim rf As New RischioFase

        With rf
            .CodiceAzienda = perFa.CodiceAzienda
            .CodiceFase = perFa.CodiceFase
            .CodiceFamiglia = perFa.CodiceFamiglia
            .CodicePericolo = perFa.CodicePericolo
            .CodiceRischio = -1
            .CodicePericoloFase = perFa.Codice
            .Descrizione = txtRischioDescr.Text
            .Prevenzione = txtRischioMisure.Text
            ' A blank colour entry (index 0) leaves Danno and Probabilità at whatever RischioFase
            ' holds by default.
            If Me.cpDanno.SelectedIndex > 0 Then
                .Danno = Me.cpDanno.SelectedIndex
            End If
            If Me.cpProb.SelectedIndex > 0 Then
                .Probabilità = Me.cpProb.SelectedIndex
            End If
            .StrumentiSupporto = txtRischiSupporto.Text
            .Informazione = chkRischiInformazione.Checked
            .Formazione = chkRischiFormazione.Checked
            .Addestramento = chkRischiAddestramento.Checked
            .SorveglianzaSanitaria = chkRischiSorveglianza.Checked
            .SorveglianzaSanitariaDescrizione = cmbRischiSorveglianza.Text
            .StrumentiSupporto = txtRischiSupporto.Text
            .MisureMiglioramento = txtRischiMiglioramento.Text
            .TermineAttuazione = cmbRischiTermine.SelectedIndex
            ' The date is stored only for termine index 5.
            If .TermineAttuazione = 5 Then
                .TerminaAttuazioneData = txtRischiDataTermine.Value
            End If
            .Incaricati = txtRischiIncaricati.Text
        End With

        If Me.isNewRisFa Then

            'Inserimento di un nuovo rischio 
            Dim idRiFa As Integer = RischioFase.InserisciRischioFase(rf, dbCon)

            If idRiFa > 0 Then

                ' After the grid is rebuilt, the new id is found by a linear scan over RisFaId,
                ' and that row's description cell is selected.
                LoadRischi()
                Dim trovato As Boolean = False
                Dim i As Integer = 0
                While Not trovato And i < dgvRischi.RowCount
                    If Not dgvRischi.Rows(i).Cells("RisFaId").Value = idRiFa Then
                        i = i + 1
                    Else
                        trovato = True
                    End If
                End While

                dgvRischi.Rows(i).Cells("RisFaDescr").Selected = True

                ' Set explicitly so Annulla, Elimina and the DPI buttons act on the new risk.
                codRisFa = idRiFa
                LoadRischioFase(codRisFa)

                Me.ButtonRischioAnnulla.Enabled = False
                Me.ButtonRischioSalva.Enabled = False
                Me.ButtonRischioModifica.Enabled = True
                Me.ButtonRischioNuovo.Enabled = True
                Me.ButtonRischioImporta.Enabled = True
                If Me.dgvRischi.RowCount > 0 Then
                    Me.ButtonAddDPI.Enabled = True
                End If
                If Me.dgvDPI.RowCount > 0 Then
                    Me.ButtonDelDPI.Enabled = True
                End If

                Me.TabPagePericolo.Enabled = True
                EnableControlRischi(False)

            Else
                'Non è andato a buon fine l'inserimento
            End If

        Else
            ' DefaultButton2 makes No the default answer, so pressing Enter does not save.
            Dim btn As Integer = MsgBox("Salvare le modifiche apportate al rischio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
            If btn = MsgBoxResult.Yes Then
                rf.Codice = Me.codRisFa

                'Modifica rischio senza condizioni
                If RischioFase.ModificaRischioFase(rf, dbCon) Then

                    ' Rebinding the grid fires RowEnter for the first row. With the flag up,
                    ' selectedRow keeps the edited row, e.g. editing row 2 reselects row 2 and
                    ' re-reads its RisFaId.
                    Me.alreadySelected = True
                    'carica l'elenco
                    LoadRischi()
                    Me.dgvRischi.Rows(Me.selectedRow).Cells("RisFaDescr").Selected = True
                    Dim sel As String = CStr(Me.dgvRischi.Rows(Me.selectedRow).Cells("RisFaId").Value)
                    Me.codRisFa = CInt(sel)
                    LoadRischioFase(Me.codRisFa)
                    Me.alreadySelected = False
                    Me.ButtonRischioAnnulla.Enabled = False
                    Me.ButtonRischioSalva.Enabled = False
                    Me.ButtonRischioModifica.Enabled = True
                    Me.ButtonRischioNuovo.Enabled = True
                    Me.ButtonRischioImporta.Enabled = True
                    If Me.dgvRischi.RowCount > 0 Then
                        Me.ButtonAddDPI.Enabled = True
                    End If
                    If Me.dgvDPI.RowCount > 0 Then
                        Me.ButtonDelDPI.Enabled = True
                    End If

                    EnableControlRischi(False)
                    Me.TabPagePericolo.Enabled = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Imports a catalogue risk. A risk whose description exactly equals one already in the grid is
    ''' refused. Otherwise its description, measures, Danno and Probabilità are copied into a new
    ''' RischioFase.
    ''' </summary>
    Private Sub ButtonRischioImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRischioImporta.Click

        Dim form As New RischiRicercaForm(opz, dbCon)
        form.Icon = Me.Icon
        form.ShowDialog()
        Dim codice As Integer = form.CodiceRischioSelezionato
        If codice > 0 Then

            Dim descrizione As String = form.DescrizioneRischioSelezionato
            Dim trovato As Boolean = False
            Dim r As DataGridViewRow
            For Each r In Me.dgvRischi.Rows
                If CStr(r.Cells("RisFaDescr").Value).Equals(descrizione) Then
                    trovato = True
                End If
            Next
            If trovato Then
                MsgBox("Il rischio è già stato inserito!", MsgBoxStyle.Exclamation)
            Else

                ' The catalogue record supplies the copied values and the code used to fetch its
                ' DPI list.
                Dim rischio As Rischio = Rischio.DettaglioRischio(codice, dbCon)

                'Inserisce un nuovo rischio di fase al corrente fase 
                Dim rifa As New RischioFase

                With rifa
                    .CodiceAzienda = perFa.CodiceAzienda
                    .CodiceFase = perFa.CodiceFase
                    .CodiceFamiglia = perFa.CodiceFamiglia
                    .CodicePericolo = perFa.CodicePericolo
                    .CodiceRischio = rischio.Codice
                    .CodicePericoloFase = perFa.Codice
                    .Descrizione = rischio.Descrizione
                    .Prevenzione = rischio.Misure
                    .Danno = rischio.Danno
                    .Probabilità = rischio.Probabilità
                End With

                Dim idRiskFa As Integer = RischioFase.InserisciRischioFase(rifa, dbCon)
                ' The DPI entries are copied only when the risk insert returned a positive id.
                If idRiskFa > 0 Then

                'Inseriamo in automatico tutti i DPI associati al rischio
                Dim dpiLis As List(Of DPIRischi) = DPIRischi.ListaDPIRischi(rischio.Codice, dbCon)

                Dim dpi As DPIFase
                For Each d As DPIRischi In dpiLis
                    dpi = New DPIFase
                    With dpi
                        .CodiceAzienda = perFa.CodiceAzienda
                        .CodiceFase = perFa.CodiceFase
                        .CodiceFamiglia = perFa.CodiceFamiglia
                        .CodicePericolo = perFa.CodicePericolo
                        .CodiceRischio = rischio.Codice
                        .CodicePericoloFase = perFa.Codice
                        .CodiceRischioFase = idRiskFa
                        .CodiceRischioDPI = d.Codice
                        .CodiceDPI = d.CodiceDPI
                        .Descrizione = d.Descrizione
                    End With

                    ' The returned id of each DPI insert is not checked.
                    DPIFase.InserisciDPIFase(dpi, dbCon)
                Next

                ' The grid is reloaded and the imported risk found and selected the same way as
                ' after a hand insert.
                LoadRischi()
                Dim trovato2 As Boolean = False
                Dim i As Integer = 0
                While Not trovato2 And i < dgvRischi.RowCount
                    If Not dgvRischi.Rows(i).Cells("RisFaId").Value = idRiskFa Then
                        i = i + 1
                    Else
                        trovato2 = True
                    End If
                End While

                dgvRischi.Rows(i).Cells("RisFaDescr").Selected = True

                codRisFa = idRiskFa
                LoadRischioFase(codRisFa)
                End If

                ' These buttons are reset whether or not the insert succeeded.
                Me.ButtonRischioAnnulla.Enabled = False
                Me.ButtonRischioSalva.Enabled = False
                Me.ButtonRischioModifica.Enabled = True
                Me.ButtonRischioNuovo.Enabled = True
                Me.ButtonRischioImporta.Enabled = True

            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs for both cpProb and cpDanno. When both are set, Danno × Probabilità (each 1 to 4) picks
    ''' the Gravità band and a default termine index, e.g. Grave (3) × Possibile (2) = 6 gives
    ''' cpGravità 3 ("Medio") and termine index 2. The reachable products 1, 2, 3, 4, 6, 8, 9, 12
    ''' and 16 all fall in cases that set both controls.
    ''' </summary>
    Private Sub cpProb_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpProb.SelectionChangeCommitted, cpDanno.SelectionChangeCommitted
        If cpDanno.SelectedIndex > 0 And cpProb.SelectedIndex > 0 Then

            Select Case cpDanno.SelectedIndex * cpProb.SelectedIndex

                Case 1, 2

                    cpGravità.SelectedIndex = 1
                    cmbRischiTermine.SelectedIndex = 4

                Case 3, 4

                    cpGravità.SelectedIndex = 2
                    cmbRischiTermine.SelectedIndex = 3

                Case 5

                Case 6, 7, 8, 9

                    cpGravità.SelectedIndex = 3
                    cmbRischiTermine.SelectedIndex = 2

                Case 10, 11

                Case 12, 13, 14, 15, 16

                    cpGravità.SelectedIndex = 4
                    cmbRischiTermine.SelectedIndex = 1

            End Select

        Else
            ' If either value is blank, gravity goes back to blank but the termine choice is kept.
            cpGravità.SelectedIndex = 0
        End If

    End Sub

    Private Sub dgvDPI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDPI.Resize

        GridViewResizer.Resize(Me.dgvDPI, Me.dgvDPIWidth)

    End Sub

    ''' <summary>
    ''' Adds one DPI chosen from the search form to the current risk (codRisFa).
    ''' </summary>
    Private Sub ButtonAddDPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddDPI.Click


        'Apriamo la maschera di ricerca dei DPI
        Dim form As New DPIRicercaForm(dbCon)
        form.Icon = Me.Icon
        form.ShowDialog()
        ' Both values are read before the form is disposed.
        Dim codDPI As Integer = form.CodiceDPISelezionato
        Dim descrDPI As String = form.NomeDPISelezionato
        form.Dispose()

        If codDPI > 0 Then

            'Controlliamo che non sia ancora stato aggiunto
            Dim trovato As Boolean = False
            Dim r As DataGridViewRow
            For Each r In Me.dgvDPI.Rows
                ' Duplicates are judged by the DPI code in the hidden DPIFaDPIId column, not by
                ' its description.
                If r.Cells("DPIFaDPIId").Value = codDPI Then
                    trovato = True
                End If
            Next
            If trovato Then
                MsgBox("Il DPI è già associato al rischio!", MsgBoxStyle.Exclamation)
            Else

                ' The risk record is read again to get its catalogue code, which the new DPI entry
                ' stores next to the risk id.
                Dim riskFa As RischioFase = RischioFase.DettaglioRischioFase(Me.codRisFa, dbCon)

                'Inseriamo il DPI selezionato nel rischio di fase corrente
                Dim dpi As New DPIFase
                With dpi
                    .CodiceAzienda = perFa.CodiceAzienda
                    .CodiceFase = perFa.CodiceFase
                    .CodiceFamiglia = perFa.CodiceFamiglia
                    .CodicePericolo = perFa.CodicePericolo
                    .CodiceRischio = riskFa.CodiceRischio
                    .CodicePericoloFase = perFa.Codice
                    .CodiceRischioFase = riskFa.Codice
                    ' -1 marks a DPI added by hand rather than copied from a catalogue risk.
                    .CodiceRischioDPI = -1
                    .CodiceDPI = codDPI
                    .Descrizione = descrDPI
                End With

                Dim idDPI As Integer = DPIFase.InserisciDPIFase(dpi, dbCon)

                ' After the reload, the row with the returned id is selected, or the first row
                ' when that id is not found.
                loadDPI(codRisFa)

                'Cerchiamo se l'id coincide con il DPI inserito, altrimenti mettiamo in autoselected la prima riga
                Dim trovatoDPI As Boolean = False
                Dim i As Integer = 0
                While Not trovatoDPI And i < dgvDPI.RowCount
                    If Not dgvDPI.Rows(i).Cells("DPIFaId").Value = idDPI Then
                        i = i + 1
                    Else
                        trovatoDPI = True
                    End If
                End While

                If trovatoDPI Then
                    dgvDPI.Rows(i).Cells("DPIFaDescr").Selected = True
                ElseIf dgvDPI.RowCount > 0 Then
                    dgvDPI.Rows(0).Cells("DPIFaDescr").Selected = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the DPI entry in the first selected row, found by its hidden DPIFaId, and reloads
    ''' the grid for the current risk.
    ''' </summary>
    Private Sub ButtonDelDPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelDPI.Click

        If Me.dgvDPI.RowCount > 0 Then

            'Recuperaimo l'id del DPI di fase selezionato
            Dim idDPI As Integer = CInt(Me.dgvDPI.SelectedRows(0).Cells("DPIFaId").Value)

            If DPIFase.EliminaDPIFase(idDPI, dbCon) Then
                loadDPI(Me.codRisFa)

            End If

        End If

    End Sub

End Class

' La valutazione dei rischi (strumento "DVR Standard"): ValutazioneRischiForm e le sue finestre,
' guidate come le guida l'utente. Le finestre che il codice apre con ShowDialog sono guidate da un
' timer che le trova aperte e ne preme i pulsanti; ogni dato salvato si rivede dopo aver chiuso e
' riaperto la finestra dal nastro.
Imports Tormeza

''' <summary>
''' Each test gets a fresh main window with the DVR Standard window already open. The constructor
''' and Dispose reset the shared driver state (the action queue, the error list and the Ambiente
''' message and answer queues), because those fields are Shared and would otherwise carry over from
''' one test to the next. Every saved value is checked only after Riapri has closed the window and
''' reopened it, so the check reads stored data.
''' </summary>
Public Class DvrTests
    Implements IDisposable

    ''' <summary>
    ''' The main window started by Ambiente.AvviaMainForm; its dbCon field is the connection that
    ''' Dato and Esegui use to read and write the database directly.
    ''' </summary>
    Private ReadOnly f As MainForm
    ''' <summary>
    ''' Not ReadOnly because Riapri disposes this window and replaces it with the one it reopens
    ''' from the ribbon.
    ''' </summary>
    Private v As ValutazioneRischiForm

    ''' <summary>
    ''' The queues are emptied before the driver timer starts, so no leftover action or answer from
    ''' an earlier test can be matched. The timer is started before the main window and the DVR
    ''' window open, so any modal window that opening shows is already being watched.
    ''' </summary>
    Public Sub New()
        Ambiente.Messaggi.Clear()
        Ambiente.Risposte.Clear()
        azioni.Clear()
        errori.Clear()
        Guida.Start()
        f = Ambiente.AvviaMainForm()
        v = ApriDvr()
    End Sub

    ''' <summary>
    ''' The order matters. The main window is closed first, and DoEvents lets that close run while
    ''' the timer still handles any modal window it raises. The timer is stopped next. The error
    ''' check comes last, so cleanup finishes even when the assertion fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        Application.DoEvents()
        Guida.Stop()
        Ambiente.Messaggi.Clear()
        Ambiente.Risposte.Clear()
        ' Exceptions thrown inside dialog actions are caught in Guida_Tick and stored in errori.
        ' This assertion is where those exceptions make the test fail. The list itself is cleared
        ' only by the next constructor.
        Assert.Empty(errori)
    End Sub

#Region " Guida delle finestre "

    ' Azioni da eseguire, in ordine, sulle finestre modali che il codice apre
    Private Shared ReadOnly azioni As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>
    ''' Failures found by the driver. It holds exceptions from actions and windows that no test
    ''' expected. They are stored here rather than thrown, so the test body keeps running and the
    ''' failure surfaces in Dispose.
    ''' </summary>
    Private Shared ReadOnly errori As New List(Of String)
    ''' <summary>
    ''' Its Tick is raised through the Windows Forms message loop, which keeps pumping while the
    ''' code under test is blocked in ShowDialog. That is how the driver reaches dialogs opened from
    ''' inside a button press.
    ''' </summary>
    Private Shared WithEvents Guida As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Counts consecutive ticks in which a modal window is open but the head of the queue does not
    ''' match it. It is reset whenever an action runs. At 50 ms per tick, the limit of more than 60
    ''' ticks is about three seconds.
    ''' </summary>
    Private Shared attesa As Integer

    ' Quando il codice aprirà una finestra di tipo T, azione la guida (poi, se è ancora aperta, la chiude)
    Private Shared Sub Dialogo(Of T As Form)(ByVal azione As Action(Of T))
        ' The typed action is wrapped into an Action(Of Form) that casts its argument back to T.
        ' The key is the exact type: the tick compares types with Is, so a subclass of T would not
        ' match. The queue is FIFO and only its head is tried, so dialogs must be queued in the
        ' order the code opens them.
        azioni.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(x) azione(CType(x, T))))
    End Sub

    ' Finestre che un'azione sta guidando (un'azione può aprirne un'altra, guidata a sua volta)
    Private Shared ReadOnly inCorso As New List(Of Form)

    ''' <summary>
    ''' Finds a modal, visible window that is not already being driven and matches the queued head.
    ''' It runs that action under a nested timer, then closes the window if the action left it open,
    ''' which ends the ShowDialog call that opened it. If no open window matches, it waits, and
    ''' after a timeout it closes the first unmatched window and records it as an error.
    ''' </summary>
    Private Shared Sub Guida_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Guida.Tick
        ' Windows whose type is named MessageBoxForm are left out, so message boxes never consume
        ' a queued action. Windows listed in inCorso are excluded, so a nested timer cannot pick
        ' up the window its outer action is still driving.
        Dim aperte As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal AndAlso o.Visible AndAlso o.GetType().Name <> "MessageBoxForm" AndAlso Not inCorso.Contains(o)).ToList()
        ' Only the head of the queue is compared, and only the first open window of that exact
        ' type is taken. When the queue is empty, x stays Nothing and the branch below only counts
        ' waiting ticks.
        Dim x As Form = If(azioni.Count > 0, aperte.FirstOrDefault(Function(a) a.GetType() Is azioni.Peek().Key), Nothing)
        If x IsNot Nothing Then
            attesa = 0
            ' The window is marked as in progress before the action runs, because the action may
            ' open another modal window and the nested timer must then ignore this one.
            inCorso.Add(x)
            ' Un timer non scatta dentro il proprio Tick: un altro guida le finestre che l'azione apre
            Dim annidato As New Timer With {.Interval = 50}
            ' The nested timer runs this same handler, so it shares the queue and the inCorso
            ' list. For example, a RischiRicercaForm action queued from inside a PericoloFaseForm
            ' action is matched here while the outer action is blocked inside its own button
            ' press. Nesting can repeat to any depth.
            AddHandler annidato.Tick, AddressOf Guida_Tick
            annidato.Start()
            Try
                ' Dequeue runs before Invoke, so a throwing action is still removed from the
                ' queue. It is not retried on the next tick, and the next queued action is not
                ' blocked behind it.
                azioni.Dequeue().Value.Invoke(x)
            Catch ex As Exception
                errori.Add(x.GetType().Name & ": " & ex.ToString())
            End Try
            ' Disposing the nested timer once the action returns stops it, so it cannot steal
            ' actions meant for a later dialog of the outer test.
            annidato.Dispose()
            inCorso.Remove(x)
            ' Actions that only read the window or cancel something leave it open. Closing it here
            ' lets the ShowDialog in the code under test return, so the button press that opened
            ' it completes.
            If Not x.IsDisposed AndAlso x.Visible Then x.Close()
        ElseIf aperte.Count > 0 Then
            ' Una finestra che nessun test aspetta: chiusa, così il test non resta in attesa
            attesa += 1
            ' After more than 60 unmatched ticks, only the first unexpected window is closed. If
            ' more windows are waiting, the count starts again from zero for each of them.
            If attesa > 60 Then
                errori.Add("Finestra non attesa: " & aperte(0).GetType().Name)
                attesa = 0
                aperte(0).Close()
            End If
        End If
    End Sub

#End Region

#Region " Aiuti "

    ' Apre lo strumento DVR Standard come lo apre MainForm e ne restituisce la finestra
    Private Function ApriDvr() As ValutazioneRischiForm
        ' Single throws when there are zero or several DVR child windows. Riapri therefore checks
        ' that the previous window was disposed before calling this.
        Ambiente.Clicca(f, "DVR Standard")
        Return f.MdiChildren.OfType(Of ValutazioneRischiForm)().Single()
    End Function

    ' Chiude la finestra come l'utente, la riapre dal nastro e vi carica l'azienda cod
    Private Sub Riapri(Optional ByVal cod As Integer = 0)
        ' Closing the window and reopening it through the ribbon makes every later assertion read
        ' what was stored, not what is still held in the old window's controls.
        v.Close()
        ' DoEvents lets the close be processed, so IsDisposed is true before ApriDvr looks for the
        ' single DVR child.
        Application.DoEvents()
        Assert.True(v.IsDisposed, "la finestra non si è chiusa")
        v = ApriDvr()
        ' The default of zero loads nothing and leaves the reopened window empty, as the company
        ' search test needs before it searches.
        If cod > 0 Then Carica(cod)
    End Sub

    ' Scrive il codice dell'azienda e lascia il campo, come l'utente
    Private Sub Carica(ByVal cod As Integer)
        ' The code is typed as text and then the LostFocus handler is called by name with the text
        ' box as sender, which is the point where the window loads the company for that code.
        Testo("txtCodice").Text = cod.ToString()
        Ambiente.Chiama(v, "txtCodice_LostFocus", Testo("txtCodice"), EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' With no x, the lookup runs on the DVR window; otherwise it runs on the dialog or embedded
    ''' sub-form passed in. The cast fails if the named field is not a TextBox.
    ''' </summary>
    Private Function Testo(ByVal nome As String, Optional ByVal x As Object = Nothing) As TextBox
        Return CType(Ambiente.Campo(If(x, v), nome), TextBox)
    End Function

    Private Sub Premi(ByVal nome As String, Optional ByVal x As Object = Nothing)
        ' The enabled check runs first, so a test fails with the button's name instead of pressing
        ' a button the user could not press.
        Dim b As Button = CType(Ambiente.Campo(If(x, v), nome), Button)
        Assert.True(b.Enabled, nome & " disabilitato")
        Ambiente.Chiama(b, "OnClick", EventArgs.Empty)
    End Sub

    ' Scrive in una casella e la lascia (LostFocus), come l'utente
    Private Sub Scrivi(ByVal nome As String, ByVal valore As String, Optional ByVal x As Object = Nothing)
        ' Typed as Control so it works on any field with Text. Unlike Carica, it calls the
        ' control's own OnLostFocus, so whatever the window handles on that event runs.
        Dim t As Control = CType(Ambiente.Campo(If(x, v), nome), Control)
        t.Text = valore
        Ambiente.Chiama(t, "OnLostFocus", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A left double-click (two clicks) at offset 5,5 inside column 0 of the given row, as the
    ''' selection dialogs receive it from the user.
    ''' </summary>
    Private Shared Sub DoppioClic(ByVal dgv As DataGridView, ByVal riga As Integer)
        Dim m As New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)
        Ambiente.Chiama(dgv, "OnCellMouseDoubleClick", New DataGridViewCellMouseEventArgs(0, riga, 5, 5, m))
    End Sub

    ' Nuova azienda salvata con la sola ragione sociale; ne restituisce il codice
    Private Function NuovaAzienda(ByVal nome As String) As Integer
        ' Saves through the user's New-then-Save path with only the name filled in. The new
        ' company's code is then read from the window's codAz field, which the save sets.
        Premi("ButtonNuovo")
        Testo("txtAzRagSoc").Text = nome
        Premi("ButtonSalva")
        Return CInt(Ambiente.Campo(v, "codAz"))
    End Function

    ''' <summary>
    ''' Returns what Ambiente.Scalare gives for sql on the main window's connection. The tests
    ''' compare it directly with Integer, String and Boolean values, so the stored column type
    ''' matters.
    ''' </summary>
    Private Function Dato(ByVal sql As String) As Object
        Return Ambiente.Scalare(Ambiente.Campo(f, "dbCon"), sql)
    End Function

    Private Sub Esegui(ByVal sql As String)
        Ambiente.Comando(Ambiente.Campo(f, "dbCon"), sql).ExecuteNonQuery()
    End Sub

#End Region

    ''' <summary>
    ''' Creates a company, cancels an edit, saves a different edit, and deletes the company. Each
    ''' step is checked after reopening.
    ''' </summary>
    <Fact>
    Public Sub AziendaNuovaModificaAnnullaElimina()
        ' Senza ragione sociale il salvataggio è rifiutato
        Premi("ButtonNuovo")
        ' Saving with an empty name must show exactly one message. Comparing the whole Messaggi
        ' list also proves no other message box appeared before it.
        Premi("ButtonSalva")
        Assert.Equal({"Inserisci la ragione sociale dell'azienda!"}, Ambiente.Messaggi)
        Testo("txtAzRagSoc").Text = "Officine Rossi"
        Testo("txtAzInd").Text = "Via Roma 1"
        Premi("ButtonSalva")
        ' The save with a name fills codAz. A positive code is what Riapri needs to load the
        ' company back.
        Dim cod As Integer = CInt(Ambiente.Campo(v, "codAz"))
        Assert.True(cod > 0)

        ' Reopening and loading by code proves both fields were written to the database, not just
        ' left in the controls.
        Riapri(cod)
        Assert.Equal("Officine Rossi", Testo("txtAzRagSoc").Text)
        Assert.Equal("Via Roma 1", Testo("txtAzInd").Text)
        ' Modifica annullata: torna il valore salvato
        Premi("ButtonModifica")
        Testo("txtAzInd").Text = "Via Milano 2"
        ' Annulla must reload the stored address, so the typed "Via Milano 2" is discarded.
        Premi("ButtonAnnulla")
        Assert.Equal("Via Roma 1", Testo("txtAzInd").Text)
        ' Modifica salvata
        Premi("ButtonModifica")
        Testo("txtAzInd").Text = "Via Milano 2"
        Testo("txtAzPIva").Text = "01234567890"
        Premi("ButtonSalva")

        Riapri(cod)
        Assert.Equal("Via Milano 2", Testo("txtAzInd").Text)
        Assert.Equal("01234567890", Testo("txtAzPIva").Text)
        ' The queued Yes answers the confirmation that Elimina shows, which the next assertion
        ' reads back as the last message.
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        Premi("ButtonElimina")
        Assert.Equal("Eliminare l'azienda?", Ambiente.Messaggi.Last())
        Assert.Equal("", Testo("txtCodice").Text)
        ' Loading the deleted code again finds nothing, so the name stays empty and Modifica stays
        ' disabled, the state of a window with no company loaded.
        Riapri(cod)
        Assert.Equal("", Testo("txtAzRagSoc").Text)
        Assert.False(CType(Ambiente.Campo(v, "ButtonModifica"), Button).Enabled)
        ' A count of zero holds only because this test's database had no other company, so the
        ' deletion leaves the Aziende table empty.
        Assert.Equal(0, Dato("SELECT COUNT(*) AS v FROM Aziende"))
    End Sub

    <Fact>
    Public Sub ComuneAtecoRicercaAzienda()
        ' Il database portato non ha comuni: l'utente li inserisce con lo strumento Comuni
        Esegui("INSERT INTO Comuni VALUES ('F205', 'Milano', 'MI', '02', '20100', '03')")
        Dim cod As Integer = NuovaAzienda("Bar d'Alfa")
        Premi("ButtonModifica")
        ' Queued before the button that opens the search. The action types a prefix, searches, and
        ' double-clicks row 0; if the double-click leaves the dialog open, the driver closes it.
        Dialogo(Of ComuniRicercaForm)(Sub(c)
                                          Testo("txtValore", c).Text = "Mil"
                                          Premi("buttonCerca", c)
                                          DoppioClic(CType(Ambiente.Campo(c, "dgvComuni"), DataGridView), 0)
                                      End Sub)
        Premi("ButtonAzCercaCom")
        Assert.Equal("Milano", Testo("txtAzCittà").Text)
        Dialogo(Of AtecoRicercaForm)(Sub(a)
                                         Testo("txtValore", a).Text = "Costruzioni"
                                         Premi("buttonCerca", a)
                                         DoppioClic(CType(Ambiente.Campo(a, "dgvAteco"), DataGridView), 0)
                                     End Sub)
        Premi("ButtonCercaAteco")
        ' "F" is what the database's ATECO table returns for the first row matching "Costruzioni".
        ' The assertion fixes it.
        Assert.Equal("F", Testo("txtAtecoCod").Text)
        Premi("ButtonSalva")
        ' A second company gives the later search more than one company to choose from.
        NuovaAzienda("Beta")

        ' Riaperta la finestra, l'azienda si trova con la ricerca
        Riapri()
        ' The search text contains an apostrophe, as the stored name does. The later assertions
        ' prove it reached the search without breaking it and found the right company.
        Dialogo(Of AziendeRicercaForm)(Sub(r)
                                           Testo("txtValore", r).Text = "Bar d'A"
                                           Premi("buttonCerca", r)
                                           DoppioClic(CType(Ambiente.Campo(r, "dgvAziende"), DataGridView), 0)
                                       End Sub)
        Premi("ButtonCercaAzienda")
        ' The code, the name, and the municipality, postcode, province and ATECO description
        ' loaded into the window all come from the company picked in the search.
        Assert.Equal(cod, Ambiente.Campo(v, "codAz"))
        Assert.Equal("Bar d'Alfa", Testo("txtAzRagSoc").Text)
        Assert.Equal("F205", Testo("txtAzCom").Text)
        Assert.Equal("20100", Testo("txtAzCap").Text)
        Assert.Equal("MI", Testo("txtAzProv").Text)
        Assert.Equal("Costruzioni", Testo("txtAteco").Text)
        ' No message box appeared anywhere in the test, including the three searches.
        Assert.Empty(Ambiente.Messaggi)
    End Sub

    ''' <summary>
    ''' Adds a site and a legal representative to a new company before its first save and checks
    ''' that both belong to the saved company.
    ''' </summary>
    <Fact>
    Public Sub SedeERappresentanteLegaleDiUnaNuovaAzienda()
        ' Sede e rappresentante inseriti prima del primo salvataggio passano all'azienda salvata
        Premi("ButtonNuovo")
        Testo("txtAzRagSoc").Text = "Delta"
        ' The site is added while the company has no code yet. After the main Save, the reopened
        ' window must still show it, so it was attached to the new code.
        Dialogo(Of SediOperativeForm)(Sub(s)
                                          Premi("ButtonNuovo", s)
                                          Testo("txtSedeInd", s).Text = "Via Po 3"
                                          Testo("txtSedeProv", s).Text = "TO"
                                          Premi("ButtonSalva", s)
                                      End Sub)
        Premi("ButtonAddSede")
        Assert.Equal("Via Po 3", Testo("txtSedeInd").Text)
        Dialogo(Of RappresentanteLegaleForm)(Sub(r)
                                                 ' Confirming with an empty name must be refused with
                                                 ' its own message. The same dialog then accepts the
                                                 ' filled-in name, still inside one action.
                                                 Premi("ButtonConferma", r)
                                                 Assert.Equal("Inserisci il nominativo del rappresentante legale!", Ambiente.Messaggi.Last())
                                                 Testo("txtAnag", r).Text = "Mario Bianchi"
                                                 Testo("txtTel", r).Text = "011 1234"
                                                 Premi("ButtonConferma", r)
                                             End Sub)
        Premi("ButtonRappLegAnag")
        Assert.Equal("Mario Bianchi", Testo("txtRapprLegale").Text)
        Premi("ButtonSalva")
        Dim cod As Integer = CInt(Ambiente.Campo(v, "codAz"))

        Riapri(cod)
        Assert.Equal("Via Po 3", Testo("txtSedeInd").Text)
        Assert.Equal("TO", Testo("txtSedeProv").Text)
        ' The site button's caption shows the number of sites, so "Nr. 1" means exactly one site
        ' was stored.
        Assert.Equal("Nr. 1", CType(Ambiente.Campo(v, "ButtonAddSede"), Button).Text)
        Assert.Equal("Mario Bianchi", Testo("txtRapprLegale").Text)
        ' The phone number is checked in the table by RaleAzieCod, which proves the representative
        ' row carries the code the company received when saved.
        Assert.Equal("011 1234", Dato("SELECT RaleTel AS v FROM Anagrafica_Rapp_Legali WHERE RaleAzieCod = " & cod))
    End Sub

    ' LavoratoriForm di un incarico (ASPP, dirigenti, preposti, pronto soccorso): un nuovo addetto
    Private Sub NuovoAddetto(ByVal pulsante As String, ByVal nome As String)
        ' Queues one LavoratoriForm action and presses the task's button. The worker is created
        ' inside that dialog, so each call adds one new worker to the company.
        Dialogo(Of LavoratoriForm)(Sub(l)
                                       Premi("ButtonNuovo", l)
                                       Testo("txtNominativo", l).Text = nome
                                       Premi("ButtonSalva", l)
                                   End Sub)
        Premi(pulsante)
    End Sub

    ''' <summary>
    ''' Fills in every safety-organization role through its own dialog and checks them all after
    ''' reopening.
    ''' </summary>
    <Fact>
    Public Sub OrganizzazioneDellaSicurezza()
        Dim cod As Integer = NuovaAzienda("Epsilon")
        Dialogo(Of DatoreLavoroForm)(Sub(d)
                                         Testo("txtAnag", d).Text = "Anna Verdi"
                                         Premi("ButtonConferma", d)
                                     End Sub)
        Premi("ButtonDatoreAnag")
        Dialogo(Of RSPPForm)(Sub(r)
                                 Testo("txtAnag", r).Text = "Studio Neri"
                                 ' Ticking chkEsterno here is what makes the reopened window show
                                 ' "Esterno" in cmbRSPPEsterno.
                                 CType(Ambiente.Campo(r, "chkEsterno"), CheckBox).Checked = True
                                 Premi("ButtonConferma", r)
                             End Sub)
        Premi("ButtonRSPPAnag")
        NuovoAddetto("ButtonASPP", "Luca Blu")
        NuovoAddetto("ButtonDirigente", "Paolo Gialli")
        NuovoAddetto("ButtonPreposto", "Sara Rosa")
        NuovoAddetto("ButtonProntoSoccorso", "Elena Viola")
        ' Addetti antincendio scelti tra i lavoratori che ci sono
        Dialogo(Of SelezionaLavoratoriForm)(Sub(s)
                                                ' The list offers the workers created above. Only
                                                ' the rows whose LavoNome is one of the two names
                                                ' are ticked in the Seleziona column.
                                                For Each r As DataGridViewRow In CType(Ambiente.Campo(s, "dgvLavoratori"), DataGridView).Rows
                                                    If {"Luca Blu", "Sara Rosa"}.Contains(CStr(r.Cells("LavoNome").Value)) Then r.Cells("Seleziona").Value = True
                                                Next
                                                Premi("ButtonConferma", s)
                                            End Sub)
        Premi("ButtonSelezionaAntincendio")
        Dialogo(Of RLSForm)(Sub(r)
                                Testo("txtAnag", r).Text = "Gino Grigi"
                                ' Choosing radioRLS here is what makes the reopened window show
                                ' "RLS" in cmbRLS.
                                CType(Ambiente.Campo(r, "radioRLS"), RadioButton).Checked = True
                                Premi("ButtonConferma", r)
                            End Sub)
        Premi("ButtonRLSAnag")
        Dialogo(Of MedicoForm)(Sub(m)
                                   Testo("txtAnag", m).Text = "Dott. Bruni"
                                   Premi("ButtonConferma", m)
                               End Sub)
        Premi("ButtonMedicoAnag")

        Riapri(cod)
        Assert.Equal("Anna Verdi", Testo("txtDatore").Text)
        Assert.Equal("Studio Neri", Testo("txtRSPP").Text)
        Assert.Equal("Esterno", CType(Ambiente.Campo(v, "cmbRSPPEsterno"), ComboBox).SelectedItem)
        Assert.Equal("Luca Blu", Testo("txtASPP").Text)
        Assert.Equal("Paolo Gialli", Testo("txtDirigente").Text)
        Assert.Equal("Sara Rosa", Testo("txtPreposti").Text)
        Assert.Equal("Elena Viola", Testo("txtProntoSoccorso").Text)
        ' The caption counts the designated fire-fighting workers. The two ticked workers give
        ' "Nr. 2".
        Assert.Equal("Nr. 2", CType(Ambiente.Campo(v, "ButtonAntincendio"), Button).Text)
        ' Contains with the trailing semicolon checks both names without fixing the order in which
        ' they are listed.
        Assert.Contains("Luca Blu;", Testo("txtAntincendio").Text)
        Assert.Contains("Sara Rosa;", Testo("txtAntincendio").Text)
        Assert.Equal("Gino Grigi", Testo("txtRLS").Text)
        Assert.Equal("RLS", CType(Ambiente.Campo(v, "cmbRLS"), ComboBox).SelectedItem)
        Assert.Equal("Dott. Bruni", Testo("txtMedico").Text)
        Assert.Empty(Ambiente.Messaggi)
    End Sub

    ' SelezionaElementiForm: spunta tutti gli elementi elencati e conferma
    Private Sub ScegliTutti(ByVal pulsante As String)
        ' Ticking chkSelTutti is meant to select every listed element before confirming. In the
        ' tests that call it, each list holds one element, so that element is the one expected in
        ' the field afterwards.
        Dialogo(Of SelezionaElementiForm)(Sub(s)
                                              CType(Ambiente.Campo(s, "chkSelTutti"), CheckBox).Checked = True
                                              Premi("ButtonConferma", s)
                                          End Sub)
        Premi(pulsante)
    End Sub

    Private Function Griglia(ByVal nome As String, Optional ByVal x As Object = Nothing) As DataGridView
        Return CType(Ambiente.Campo(If(x, v), nome), DataGridView)
    End Function

    ' Nuovo elemento in una delle schede che ospitano AreeForm, AttrezzatureForm, MateriePrimeForm, MansioniForm
    Private Sub NuovoElemento(ByVal sottoForm As String, ByVal tipo As String, ByVal nome As String)
        ' The control names are built from tipo. For example, tipo "Attr" on the attrForm sub-form
        ' gives ButtonAttrNuovo, txtAttrNome and ButtonAttrSalva. Every lookup runs on the
        ' sub-form object, not on the DVR window.
        Dim x As Object = Ambiente.Campo(v, sottoForm)
        Premi("Button" & tipo & "Nuovo", x)
        Testo("txt" & tipo & "Nome", x).Text = nome
        Premi("Button" & tipo & "Salva", x)
    End Sub

    ''' <summary>
    ''' Adds one work area, equipment item, raw material and job role in their tabs and checks each
    ''' grid after reopening.
    ''' </summary>
    <Fact>
    Public Sub AmbientiAttrezzatureMaterieMansioniNelleLoroSchede()
        Dim cod As Integer = NuovaAzienda("Zeta")
        ' Senza nome l'ambiente di lavoro non si salva
        NuovoElemento("areeForm", "Area", "")
        Assert.Equal({"Inserisci l'ambiente di lavoro!"}, Ambiente.Messaggi)
        ' Cancelling ends the refused entry before the same tab starts a new one.
        Premi("ButtonAreaAnnulla", Ambiente.Campo(v, "areeForm"))
        NuovoElemento("areeForm", "Area", "Officina")
        NuovoElemento("attrForm", "Attr", "Tornio")
        NuovoElemento("matPrimeForm", "Materie", "Acciaio")
        NuovoElemento("mansForm", "Mansione", "Tornitore")
        ' Le altre schede sono di nuovo usabili dopo il salvataggio
        Assert.True(CType(Ambiente.Campo(v, "TabPageCompilazione"), TabPage).Enabled)

        Riapri(cod)
        ' Row 0 is checked in each grid because the company has only the single element added in
        ' that tab.
        Assert.Equal("Officina", Griglia("dgvAree", Ambiente.Campo(v, "areeForm")).Rows(0).Cells("AreaNome").Value)
        Assert.Equal("Tornio", Griglia("dgvAttrezzature", Ambiente.Campo(v, "attrForm")).Rows(0).Cells("AttrNome").Value)
        Assert.Equal("Acciaio", Griglia("dgvMaterie", Ambiente.Campo(v, "matPrimeForm")).Rows(0).Cells("MaprNome").Value)
        Assert.Equal("Tornitore", Griglia("dgvMansioni", Ambiente.Campo(v, "mansForm")).Rows(0).Cells("MansNome").Value)
    End Sub

    ''' <summary>
    ''' Creates a worker with a role, a first-aid certificate and a supervisor flag, edits it,
    ''' copies it, and deletes the copy.
    ''' </summary>
    <Fact>
    Public Sub LavoratoriConIncarichiMansioniEAttestati()
        Dim cod As Integer = NuovaAzienda("Eta")
        NuovoElemento("mansForm", "Mansione", "Saldatore")
        Premi("ButtonLavoratoreNuovo")
        ' Saving without a name must produce only the refusal message.
        Premi("ButtonLavoratoreSalva")
        Assert.Equal({"Inserisci il nominativo del lavoratore!"}, Ambiente.Messaggi)
        Testo("txtLavoratoreAnag").Text = "Rossi Mario"
        ScegliTutti("ButtonAggiungiMansioni")
        Assert.Equal("Saldatore; ", Testo("txtLavoratoreMansioni").Text)
        CType(Ambiente.Campo(v, "chkLavoratoreProntoSoccorso"), CheckBox).Checked = True
        ' Accessed late-bound through Object because the field is not a TextBox; Value is resolved
        ' at run time.
        CType(Ambiente.Campo(v, "txtLavoratoreProntoSoccDataEmissione"), Object).Value = New Date(2023, 5, 10)
        Testo("txtLavoratoreProntoSoccEmittente").Text = "Croce Rossa"
        CType(Ambiente.Campo(v, "chkLavoratorePreposto"), CheckBox).Checked = True
        Premi("ButtonLavoratoreSalva")
        ' Modifica e copia
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        ' The Yes queued just above answers the prompt that Modifica raises.
        Premi("ButtonLavoratoreModifica")
        Testo("txtLavoratoreLuogoNascita").Text = "Torino"
        Premi("ButtonLavoratoreSalva")
        ' The copy adds a second row to the grid, which holds the original plus its copy.
        Premi("ButtonLavoratoreCopia")
        Assert.Equal(2, Griglia("dgvLavoratori").RowCount)

        Riapri(cod)
        ' La copia resta addetta al pronto soccorso (perde solo datore, RSPP e RLS)
        Assert.Equal("Copia di Rossi Mario;Rossi Mario;", Testo("txtProntoSoccorso").Text)
        ' The grid order is not fixed, so rows are located by LavoNome. The index of each name is
        ' then used to enter its row.
        Dim nomi As List(Of String) = Griglia("dgvLavoratori").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("LavoNome").Value)).ToList()
        ' Entering the row, as the user does, loads that worker's details into the fields checked
        ' below.
        Ambiente.Chiama(Griglia("dgvLavoratori"), "OnRowEnter", New DataGridViewCellEventArgs(1, nomi.IndexOf("Rossi Mario")))
        Assert.Equal("Torino", Testo("txtLavoratoreLuogoNascita").Text)
        Assert.Equal("Saldatore; ", Testo("txtLavoratoreMansioni").Text)
        Assert.True(CType(Ambiente.Campo(v, "chkLavoratorePreposto"), CheckBox).Checked)
        Assert.Equal("Croce Rossa", Testo("txtLavoratoreProntoSoccEmittente").Text)
        ' The certificate date must come back exactly as it was set before the first save.
        Assert.Equal(New Date(2023, 5, 10), CType(Ambiente.Campo(v, "txtLavoratoreProntoSoccDataEmissione"), Object).Value)
        ' La scheda dei documenti del lavoratore: nessun documento, si può solo acquisire
        Assert.Equal(0, Griglia("dgvDocumentiLavoratori").RowCount)
        Assert.True(CType(Ambiente.Campo(v, "buttonAcquisisciDoc"), Button).Enabled)
        Assert.False(CType(Ambiente.Campo(v, "buttonEliminaDoc"), Button).Enabled)
        ' Eliminazione della copia
        Ambiente.Chiama(Griglia("dgvLavoratori"), "OnRowEnter", New DataGridViewCellEventArgs(1, nomi.IndexOf("Copia di Rossi Mario")))
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        ' The Yes queued just above answers the delete confirmation for the copy, which is the row
        ' entered last.
        Premi("ButtonLavoratoreElimina")
        Riapri(cod)
        Assert.Equal(1, Griglia("dgvLavoratori").RowCount)
        ' With the copy gone, the first-aid field lists only the original worker.
        Assert.Equal("Rossi Mario", Testo("txtProntoSoccorso").Text)
    End Sub

    ''' <summary>
    ''' Works through activities and phases: a refused save, edit, copy, delete, phases with their
    ''' linked elements, and the rule that an activity with phases cannot be deleted.
    ''' </summary>
    <Fact>
    Public Sub AttivitàEFasiConLeLoroAreeAttrezzatureMaterieMansioni()
        Dim cod As Integer = NuovaAzienda("Theta")
        NuovoElemento("areeForm", "Area", "Magazzino")
        NuovoElemento("attrForm", "Attr", "Muletto")
        NuovoElemento("matPrimeForm", "Materie", "Legno")
        NuovoElemento("mansForm", "Mansione", "Magazziniere")
        Premi("ButtonAttivitàNuovo")
        Premi("ButtonAttivitàSalva")
        ' Saving an activity without a name must produce only this message.
        Assert.Equal({"Inserisci il ciclo lavorativo / attività!"}, Ambiente.Messaggi)
        Testo("txtAttivitàNome").Text = "Logistica"
        Premi("ButtonAttivitàSalva")
        ' The Yes answers the prompt that ButtonAttivitàModifica raises before the description can
        ' be edited.
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        Premi("ButtonAttivitàModifica")
        Testo("txtAttivitàDescrizione").Text = "Carico e scarico"
        Premi("ButtonAttivitàSalva")
        Premi("ButtonFaseNuovo")
        Testo("txtFase").Text = "Scarico merci"
        ' Each of the four lists holds only the single element created above. The phase fields
        ' therefore end up as that name followed by "; ", as the assertions after reopening
        ' expect.
        ScegliTutti("ButtonFaseAddArea")
        ScegliTutti("ButtonFaseAddAttrezzatura")
        ScegliTutti("ButtonFaseAddMateriaPrima")
        ScegliTutti("ButtonFaseAddMansione")
        Premi("ButtonFaseSalva")
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        Premi("ButtonFaseModifica")
        Testo("txtFaseNote").Text = "Con guanti"
        Premi("ButtonFaseSalva")
        ' Two phases after the copy; deleting one with the queued Yes leaves one. Then the
        ' activity itself is copied, giving two activities.
        Premi("ButtonFaseCopia")
        Assert.Equal(2, Griglia("dgvFasi").RowCount)
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        Premi("ButtonFaseElimina")
        Premi("ButtonAttivitàCopia")

        Riapri(cod)
        Assert.Equal(2, Griglia("dgvAttività").RowCount)
        Assert.Equal("Carico e scarico", Testo("txtAttivitàDescrizione").Text)
        Assert.Equal(1, Griglia("dgvFasi").RowCount)
        Assert.Equal("Scarico merci", Testo("txtFase").Text)
        Assert.Equal("Magazzino; ", Testo("txtFaseArea").Text)
        Assert.Equal("Muletto; ", Testo("txtFaseAttrezzatura").Text)
        Assert.Equal("Legno; ", Testo("txtFaseMateriaPrima").Text)
        Assert.Equal("Magazziniere; ", Testo("txtFaseMansione").Text)
        Assert.Equal("Con guanti", Testo("txtFaseNote").Text)
        ' Un'attività con fasi non si elimina
        Premi("ButtonAttivitàElimina")
        ' Only the start of the refusal is fixed; the rest of the message is not checked.
        Assert.StartsWith("Impossibile eliminare l'attività!", Ambiente.Messaggi.Last())
        Riapri(cod)
        ' After the refusal and a reopen, the count is still two, so the refused activity was not
        ' deleted.
        Assert.Equal(2, Griglia("dgvAttività").RowCount)
    End Sub

    ' Un clic sinistro su una cella della griglia dei pericoli, come l'utente
    Private Sub Clic(ByVal colonna As String, ByVal riga As Integer)
        ' Sends a single left click inside the named column of the given row, as the user does to
        ' use that column's button.
        Dim g As DataGridView = Griglia("dgvPericoli")
        Ambiente.Chiama(g, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(g.Columns(colonna).Index, riga, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
    End Sub

    Private Function RigaPericolo(ByVal descrizione As String) As Integer
        ' Rows with no PerFaId value are skipped, so only rows tied to a stored hazard record
        ' match the description. First throws if no such row exists.
        Return Griglia("dgvPericoli").Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("ColumnPericoli").Value) = descrizione AndAlso r.Cells("PerFaId").Value IsNot Nothing).Index
    End Function

    ' Scheda Compilazione, vista Valutazione (pericoli della fase), come la apre l'utente
    Private Sub Valutazione()
        ' Selecting the tab and the Pericoli view, then pumping messages with DoEvents, lets their
        ' handlers fill dgvPericoli and TreeViewFamiglie before the test reads them.
        CType(Ambiente.Campo(v, "TabControlPrincipale"), TabControl).SelectedTab = CType(Ambiente.Campo(v, "TabPageCompilazione"), TabPage)
        CType(Ambiente.Campo(v, "RadioButtonPericoli"), RadioButton).Checked = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Builds a small hazard catalogue by hand and evaluates one phase. It edits a present hazard's
    ''' notes, risks, assigned people and PPE, and adds a new hazard under Altro. Everything is
    ''' checked after reopening.
    ''' </summary>
    <Fact>
    Public Sub PericoliDellaFaseConRischiDPIEIncaricati()
        ' Il catalogo dei pericoli (strumento Pericoli): il database portato non ne ha
        Esegui("INSERT INTO Pericoli (PerId, PerDescr, PerLeg, PerFamId, PerSgruAttrCodGru, PerSgruMaprCodGru) VALUES (10, 'Contatto con parti in tensione', 'D.Lgs. 81/08 art. 80', 2, 0, 0)")
        ' Risk 20 belongs to hazard 10 through RisPerId. The doubled quote writes a single
        ' apostrophe into the SQL string, giving "Elettrocuzione dell'operatore".
        Esegui("INSERT INTO Rischi (RisId, RisFamId, RisNumFP, RisPerId, RisDescr, RisDanno, RisProb, RisMis, RisSupp, RisInfo, RsiForma, RisAdd, RisSorv, RisSorvDescr, RisMigl, RisAttuaz, RisIncaricati) VALUES (20, 2, 1, 10, 'Elettrocuzione dell''operatore', 4, 2, 'Impianto a norma', '', 1, 1, 0, 0, '', '', 1, '')")
        Esegui("INSERT INTO DPI (DPIId, DPIGruDPIId, DPINome, DPIDescr, DPIReq, DPIDur, DPIUM) VALUES (30, 5, 'Guanti isolanti', 'Guanti dielettrici', 'EN 60903', 12, 'mesi')")
        ' DPI 31 is in group 1, which is why the DPIRicercaForm tree finds it under "1-Protezione
        ' del capo" with key "31".
        Esegui("INSERT INTO DPI (DPIId, DPIGruDPIId, DPINome, DPIDescr, DPIReq, DPIDur, DPIUM) VALUES (31, 1, 'Elmetto', 'Elmetto dielettrico', 'EN 50365', 24, 'mesi')")
        ' This links DPI 30 to risk 20. That link is why "Guanti isolanti" is already listed in
        ' the hazard dialog's DPI grid when it first opens.
        Esegui("INSERT INTO DPI_Rischi (DPIRIId, DPIRisId, DPIDescr, DPIDPIId) VALUES (40, 20, 'Guanti isolanti', 30)")
        Dim cod As Integer = NuovaAzienda("Iota")
        Dialogo(Of DatoreLavoroForm)(Sub(d)
                                         Testo("txtAnag", d).Text = "Anna Verdi"
                                         Premi("ButtonConferma", d)
                                     End Sub)
        Premi("ButtonDatoreAnag")
        Premi("ButtonAttivitàNuovo")
        Testo("txtAttivitàNome").Text = "Manutenzione"
        Premi("ButtonAttivitàSalva")
        Premi("ButtonFaseNuovo")
        Testo("txtFase").Text = "Quadri elettrici"
        Premi("ButtonFaseSalva")

        ' La nuova fase riceve i pericoli del catalogo, non presenti
        Valutazione()
        ' The row and node counts asserted next come from the database's own catalogue plus the
        ' hazard inserted above. Changing the catalogue changes them.
        Dim g As DataGridView = Griglia("dgvPericoli")
        Dim albero As TreeView = CType(Ambiente.Campo(v, "TreeViewFamiglie"), TreeView)
        Assert.Equal(8, g.RowCount)
        Assert.Equal(7, albero.Nodes(0).Nodes.Count)
        ' Selecting a family node filters the grid. Only rows of that family stay visible, and two
        ' are expected here.
        albero.SelectedNode = albero.Nodes(0).Nodes("Rischio elettrico")
        Assert.Equal(2, g.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Visible))
        Dim riga As Integer = RigaPericolo("Contatto con parti in tensione")
        ' Marking the hazard as present in the phase, as the user ticks the cell.
        g.Rows(riga).Cells("PerFaPres").Value = True

        ' Il pericolo presente si apre: note, rischio importato (già presente), rischio nuovo con
        ' incaricati e DPI
        Dialogo(Of PericoloFaseForm)(Sub(pf)
                                         ' The catalogue risk and its DPI link are what the dialog
                                         ' loads for the hazard at first: one risk and one PPE
                                         ' item.
                                         Assert.Equal(1, Griglia("dgvRischi", pf).RowCount)
                                         Assert.Equal("Guanti isolanti", Griglia("dgvDPI", pf).Rows(0).Cells("DPIFaDescr").Value)
                                         Premi("ButtonModifica", pf)
                                         Testo("txtNote", pf).Text = "Verifica annuale"
                                         Premi("ButtonSalva", pf)
                                         ' Queued before ButtonRischioImporta so the search dialog
                                         ' is driven. Picking the same catalogue risk again must
                                         ' be refused as already inserted.
                                         Dialogo(Of RischiRicercaForm)(Sub(rr) DoppioClic(Griglia("dgvRischi", rr), 0))
                                         Premi("ButtonRischioImporta", pf)
                                         Assert.Equal("Il rischio è già stato inserito!", Ambiente.Messaggi.Last())
                                         Premi("ButtonRischioNuovo", pf)
                                         Premi("ButtonRischioSalva", pf)
                                         Assert.Equal("Inserisci la descrizione del rischio!", Ambiente.Messaggi.Last())
                                         Testo("txtRischioDescr", pf).Text = "Arco elettrico"
                                         Dialogo(Of IncaricatiForm)(Sub(i)
                                                                        ' Ticking the "DL" node assigns the new risk.
                                                                        ' Reading Rischi_Fasi after reopening, "Datore di
                                                                        ' Lavoro" is what was stored for it.
                                                                        CType(Ambiente.Campo(i, "TreeViewFamiglie"), TreeView).Nodes(0).Nodes("DL").Checked = True
                                                                        Premi("ButtonConferma", i)
                                                                    End Sub)
                                         Premi("ButtonFaseAddIncaricato", pf)
                                         Premi("ButtonRischioSalva", pf)
                                         Dialogo(Of DPIRicercaForm)(Sub(d)
                                                                        Dim t As TreeView = CType(Ambiente.Campo(d, "TreeViewDPI"), TreeView)
                                                                        t.SelectedNode = t.Nodes(0).Nodes("1-Protezione del capo").Nodes("31")
                                                                        ' The double-click on the tree picks the node
                                                                        ' selected just above, so "Elmetto" becomes the PPE
                                                                        ' item of the new risk.
                                                                        Ambiente.Chiama(t, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                                                                    End Sub)
                                         Premi("ButtonAddDPI", pf)
                                     End Sub)
        Clic("ColumnValuta", riga)
        ' Un pericolo nuovo nella famiglia Altro, con la descrizione presa dal catalogo
        Dialogo(Of PericoloFaseForm)(Sub(pf)
                                         ' Saving a new hazard with no description must be refused
                                         ' before the catalogue search fills one in.
                                         Premi("ButtonSalva", pf)
                                         Assert.Equal("Inserisci la descrizione per il pericolo!", Ambiente.Messaggi.Last())
                                         Dialogo(Of PericoliRicercaForm)(Sub(pr)
                                                                             Dim t As TreeView = CType(Ambiente.Campo(pr, "TreeViewFamiglie"), TreeView)
                                                                             t.SelectedNode = t.Nodes(0).Nodes("2.Rischio elettrico").Nodes("10")
                                                                             Premi("ButtonConferma", pr)
                                                                         End Sub)
                                         Premi("ButtonCercaPericolo", pf)
                                         ' &= appends to the description copied from the
                                         ' catalogue, so the new hazard differs from the one
                                         ' already present.
                                         Testo("txtDescrizione", pf).Text &= " (d'officina)"
                                         Premi("ButtonSalva", pf)
                                     End Sub)
        albero.SelectedNode = albero.Nodes(0)
        ' Selecting the tree root shows every row again. The Valuta click goes to the first row
        ' whose hazard column reads "Altro", which opens an empty hazard dialog.
        Clic("ColumnValuta", g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("ColumnPericoli").Value) = "Altro").Index)
        ' The saved hazard appears at once as a node under Altro, keyed by its full description.
        Assert.NotNull(albero.Nodes(0).Nodes("Altro").Nodes("Contatto con parti in tensione (d'officina)"))

        Riapri(cod)
        Valutazione()
        g = Griglia("dgvPericoli")
        riga = RigaPericolo("Contatto con parti in tensione")
        Assert.Equal(True, g.Rows(riga).Cells("PerFaPres").Value)
        Assert.Equal("Verifica annuale", g.Rows(riga).Cells("PerFaNote").Value)
        ' The risk column lists the phase's risks joined by Environment.NewLine, in the order they
        ' were added.
        Assert.Equal("Elettrocuzione dell'operatore" & Environment.NewLine & "Arco elettrico", g.Rows(riga).Cells("ColumnRischi").Value)
        Assert.Equal("Datore di Lavoro", Dato("SELECT RisFaIncaricati AS v FROM Rischi_Fasi WHERE RisFaDescr = 'Arco elettrico'"))
        Assert.Equal("Elmetto", Dato("SELECT DPIFaDescr AS v FROM DPI_Fasi, Rischi_Fasi WHERE DPIFaRisFaId = RisFaId AND RisFaDescr = 'Arco elettrico'"))
        ' Eliminazione del pericolo aggiunto
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        ' The Yes queued just above answers the confirmation raised by the delete column for the
        ' hazard added under Altro.
        Clic("ColumnElimina", RigaPericolo("Contatto con parti in tensione (d'officina)"))
        Riapri(cod)
        ' Back to the row count seen before anything was added.
        Assert.Equal(8, Griglia("dgvPericoli").RowCount)
    End Sub

    ''' <summary>
    ''' Covers revisions, the floor plan, print options and the company's document list.
    ''' </summary>
    <Fact>
    Public Sub RevisioniPlanimetriaOpzioniEDocumentiDellAzienda()
        Dim cod As Integer = NuovaAzienda("Kappa")
        ' A new company starts at revision "0". Adding one revision through the dialog makes it
        ' "1".
        Assert.Equal("0", Testo("txtRevNum").Text)
        Dialogo(Of RevisioniForm)(Sub(r)
                                      Premi("buttonNuovo", r)
                                      Testo("txtDescrizione", r).Text = "Aggiornamento"
                                      CType(Ambiente.Campo(r, "txtData"), Object).Value = New Date(2024, 3, 1)
                                      Premi("buttonSalva", r)
                                  End Sub)
        Premi("ButtonAddRev")
        Assert.Equal("1", Testo("txtRevNum").Text)

        ' Planimetria: ciò che il codice fa dopo la scelta del file (la finestra di scelta resta fuori)
        Dim impostazioni As Object = GetType(MainForm).Assembly.GetType("Tormeza.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ' The folder the code uses for this company's files. The plan image must be there before
        ' ModificaPlanimetria records its name.
        Dim cartella As String = EntityDescription.GetDirectory(impostazioni.DataPath, "A", cod)
        Directory.CreateDirectory(cartella)
        Dim planimetria As String = Path.Combine(cartella, "planimetria.png")
        ' A 40 by 30 pixel PNG, so the reopened picture box can be checked by its width of 40.
        Using b As New Drawing.Bitmap(40, 30), m As New MemoryStream()
            b.Save(m, Drawing.Imaging.ImageFormat.Png)
            File.WriteAllBytes(planimetria, m.ToArray())
        End Using
        ' Calls the step the code runs once the user has chosen a file, skipping the file chooser.
        Azienda.ModificaPlanimetria(cod, "planimetria.png", Ambiente.Campo(f, "dbCon"))

        ' Opzioni del DVR: gli allegati da stampare
        Dim allegato As Object = Nothing
        ' Captures the AllCod of the first row and flips its AllPres value before confirming, so
        ' the stored value must differ from the one read before.
        Dialogo(Of OpzioniForm)(Sub(o)
                                    Dim g As DataGridView = Griglia("dgvAllegati", o)
                                    allegato = g.Rows(0).Cells("AllCod").Value
                                    g.Rows(0).Cells("AllPres").Value = Not CBool(g.Rows(0).Cells("AllPres").Value)
                                    Premi("ButtonConferma", o)
                                End Sub)
        ' Read before the Options button is pressed, to compare with the value stored after the
        ' dialog confirms.
        Dim prima As Object = Dato("SELECT AllPres AS v FROM Allegati WHERE AllCod = 1")
        Premi("ButtonOpzioni")
        Assert.NotEqual(prima, Dato("SELECT AllPres AS v FROM Allegati WHERE AllCod = " & CStr(allegato)))
        ' I documenti dell'azienda: nessuno ancora acquisito; Acquisisci, annullato, lascia l'elenco
        ' abilitato e il suo pulsante riapre l'acquisizione
        Dim documenti As Integer = -1, acquisizioni As Integer = 0
        Dialogo(Of AziendaDocumentiForm)(Sub(d)
                                             documenti = Griglia("dgvDocumenti", d).RowCount
                                             ' Two cancelled acquisitions in a row. Each loop
                                             ' queues a fresh AcquisizioneDocumentiForm action
                                             ' before its press, because each press consumes one
                                             ' queued action.
                                             For i As Integer = 1 To 2
                                                 Dialogo(Of AcquisizioneDocumentiForm)(Sub(a)
                                                                                           acquisizioni += 1
                                                                                           Premi("buttonAnnulla", a)
                                                                                       End Sub)
                                                 Premi("buttonAcquisisci", d)
                                                 Assert.True(d.Enabled)
                                             Next
                                         End Sub)
        Premi("ButtonDocumenti")
        Assert.Equal(0, documenti)
        ' Both presses opened the acquisition dialog, so the button still works after a cancel.
        Assert.Equal(2, acquisizioni)

        Riapri(cod)
        Assert.Equal("1", Testo("txtRevNum").Text)
        Assert.Equal("planimetria.png", Testo("txtPlanFile").Text)
        Assert.Equal(40, CType(Ambiente.Campo(v, "PictureBoxPlanimetria"), PictureBox).Image.Width)
        Ambiente.Risposte.Enqueue(DialogResult.Yes)
        Premi("ButtonPlanimetriaDel")
        ' Deleting the plan also removes the image file created above from the company folder.
        Assert.False(File.Exists(planimetria))
        Riapri(cod)
        Assert.Equal("", Testo("txtPlanFile").Text)
        Assert.False(CType(Ambiente.Campo(v, "ButtonPlanimetriaDel"), Button).Enabled)
        ' The whole test showed only this prompt, whose text has no question mark.
        Assert.Equal({"Eliminare la planimetria"}, Ambiente.Messaggi)
    End Sub

    ''' <summary>
    ''' Checks that the forms and training documents are refused without an employer, and that in
    ''' demo mode every attempt to compile them ends in the demo message.
    ''' </summary>
    <Fact>
    Public Sub CompilaModulisticaFormazioneSiFermanoAllaDemo()
        NuovaAzienda("Lambda")
        ' Senza datore di lavoro la modulistica non si apre
        Premi("ButtonModulistica")
        Assert.Equal({"Impossibile compilare la modulistica, è necessario specificare il datore di lavoro!"}, Ambiente.Messaggi)
        ' Datore e RSPP scritti nelle loro caselle della scheda S.P.P.
        Scrivi("txtDatore", "Anna Verdi")
        ' Writing the names and leaving each field runs the window's LostFocus handling. The count
        ' at the end shows this stored two workers flagged as employer or RSPP.
        Scrivi("txtRSPP", "Luca Neri")
        Premi("ButtonCompila")
        Dialogo(Of ModulisticaForm)(Sub(m)
                                        Dim g As DataGridView = Griglia("dgvModulistica", m)
                                        ' A single left click on the Genera column of row 0, as
                                        ' the user generates a document from the list.
                                        Ambiente.Chiama(g, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(g.Columns("Genera").Index, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                                    End Sub)
        Premi("ButtonModulistica")
        Dialogo(Of FormazioneForm)(Sub(fo) Premi("ButtonCompila", fo))
        Premi("ButtonFormazione")
        ' The expected messages follow the order of the presses: the refusal, the direct compile,
        ' the document generated from the list, and the training compile.
        Assert.Equal({"Impossibile compilare la modulistica, è necessario specificare il datore di lavoro!",
                      "La compilazione del documento non è disponibile nella versione demo!",
                      "La compilazione del documento non è disponibile nella versione demo!",
                      "La compilazione dei documenti non è disponibile nella versione demo!"}, Ambiente.Messaggi)
        ' The three demo messages hold only while Protezione.Demo is true.
        Assert.True(Protezione.Demo)
        Assert.Equal(2, Dato("SELECT COUNT(*) AS v FROM Lavoratori WHERE LavoSwDatore OR LavoSwRSPP"))
    End Sub

    ' Le date di designazione al primo soccorso e all'antincendio si rileggono come salvate
    <Fact>
    Public Sub DateProntoSoccorsoEAntincendioSiRileggono()
        ' Sets both designation dates, saves, reopens, enters the only row, and compares each date
        ' with the value set.
        Dim cod As Integer = NuovaAzienda("Date incarichi")
        Premi("ButtonLavoratoreNuovo")
        Testo("txtLavoratoreAnag").Text = "Rossi Mario"
        CType(Ambiente.Campo(v, "chkLavoratoreProntoSoccorso"), CheckBox).Checked = True
        ' Late-bound Value assignment, as for the other date fields that are not TextBox controls.
        Ambiente.Campo(v, "txtLavoratoreProntoSoccDataDesignazione").Value = New Date(2023, 1, 15)
        CType(Ambiente.Campo(v, "chkLavoratoreAntincendio"), CheckBox).Checked = True
        Ambiente.Campo(v, "txtLavoratoreAntincDataDesignazione").Value = New Date(2022, 2, 20)
        Premi("ButtonLavoratoreSalva")
        Riapri(cod)
        ' Row 0 is the only worker of this company; entering it loads its dates.
        Ambiente.Chiama(Griglia("dgvLavoratori"), "OnRowEnter", New DataGridViewCellEventArgs(1, 0))
        Assert.Equal(New Date(2023, 1, 15), Ambiente.Campo(v, "txtLavoratoreProntoSoccDataDesignazione").Value)
        Assert.Equal(New Date(2022, 2, 20), Ambiente.Campo(v, "txtLavoratoreAntincDataDesignazione").Value)
    End Sub

    ' Annulla riporta il nome del rappresentante legale dell'azienda, non di un altro codice
    <Fact>
    Public Sub AnnullaRipristinaIlRappresentanteLegale()
        ' A first company without a representative is saved before the one under test, so the two
        ' have different codes.
        NuovaAzienda("Senza rappresentante")
        Premi("ButtonNuovo")
        Testo("txtAzRagSoc").Text = "Delta"
        Dialogo(Of RappresentanteLegaleForm)(Sub(r)
                                                 Testo("txtAnag", r).Text = "Mario Bianchi"
                                                 Premi("ButtonConferma", r)
                                             End Sub)
        Premi("ButtonRappLegAnag")
        Premi("ButtonSalva")
        Dim cod As Integer = CInt(Ambiente.Campo(v, "codAz"))
        Riapri(cod)
        Premi("ButtonModifica")
        ' Writing and leaving the field runs its LostFocus handling. After Annulla, both the
        ' stored row and the field must still hold the saved name.
        Scrivi("txtRapprLegale", "Luigi Verdi")
        Premi("ButtonAnnulla")
        Assert.Equal("Mario Bianchi", Dato("SELECT RaleNome AS v FROM Anagrafica_Rapp_Legali WHERE RaleAzieCod = " & cod))
        Assert.Equal("Mario Bianchi", Testo("txtRapprLegale").Text)
    End Sub

    ' Una fase copiata dopo una seconda attività nuova si ritrova nell'elenco della sua attività
    <Fact>
    Public Sub FaseCopiataDopoUnaNuovaAttività()
        ' Two activities are created in turn, each saved with one phase.
        NuovaAzienda("Due attività")
        For Each a As String In {"Logistica", "Ufficio"}
            Premi("ButtonAttivitàNuovo")
            Testo("txtAttivitàNome").Text = a
            Testo("txtAttivitàDescrizione").Text = a
            Premi("ButtonAttivitàSalva")
            Premi("ButtonFaseNuovo")
            Testo("txtFase").Text = "Fase di " & a
            Premi("ButtonFaseSalva")
        Next
        ' The copy must be listed too, so the grid holds the two phases created plus the copy,
        ' three rows.
        Premi("ButtonFaseCopia")
        Assert.Equal(3, Griglia("dgvFasi").RowCount)
    End Sub

End Class

' La formazione (pulsante Formazione della schermata DVR): FormazioneForm, gli organismi paritetici
' e la compilazione dei documenti dei corsi.
Imports Tormeza

''' <summary>
''' xUnit tests that drive the course window reached from the DVR screen. Each test builds a company
''' with DvrConAzienda and opens FormazioneForm with ApriFormazione. It steers the window inside a
''' callback, because the click that opens it does not return until the window closes. Checks on
''' saved courses and generated PDFs run after the window is gone.
''' </summary>
Public Class FormazioneTests

    ' Mentre apri() mostra una finestra modale di tipo T, la guida con azione e poi la chiude: la
    ' finestra non aspetta nessuno. Gli errori di azione tornano al test dopo la chiusura.
    Private Shared Sub Modale(Of T As Form)(ByVal apri As Action, ByVal azione As Action(Of T))
        ' Tells whether the timer ever found a visible window of type T, so a call to apri that
        ' opens nothing fails the test instead of passing silently.
        Dim vista As Boolean = False
        ' An exception thrown by azione inside the Tick handler would surface in the modal message
        ' loop, so it is kept here and rethrown after apri returns.
        Dim errore As Exception = Nothing
        ' A WinForms timer ticks on the UI thread, which keeps pumping inside the modal loop
        ' started by apri, so the handler can use the open window's controls; it polls every 50 ms
        ' until that window shows.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    ' Only a visible form of type T counts; when none is visible yet the handler
                    ' returns and tries again at the next tick.
                    Dim w As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                    If w Is Nothing Then Return
                    ' Stopped before azione runs, because azione may open nested modal loops, as
                    ' OrganismoPariteticoCreatoEScelto does, and a still-running timer would fire
                    ' the handler again on the same window.
                    timer.Stop()
                    vista = True
                    Try
                        azione(w)
                    Catch ex As Exception
                        errore = ex
                    Finally
                        ' Chiusa con DialogResult: sotto Mono Close convalida tutte le caselle, e la casella
                        ' numerica di una TextDate che mostra una data con le barre annulla la chiusura
                        If Not w.IsDisposed Then w.DialogResult = DialogResult.Cancel
                    End Try
                End Sub
            ' Started before apri, since apri blocks until the window closes; started afterwards
            ' it would only tick once the window was already gone.
            timer.Start()
            ' Returns only after the window closes, which the handler's Finally causes by setting
            ' DialogResult.
            apri()
        End Using
        Assert.True(vista, GetType(T).Name & " non si è aperta")
        ' The original exception is the inner exception, so its stack trace stays visible in the
        ' test failure.
        If errore IsNot Nothing Then Throw New Exception(errore.Message, errore)
    End Sub

    ' Schermata DVR con un'azienda nuova, il suo datore di lavoro (anche RSPP) e i lavoratori dati
    ' (nome, dirigente), ricaricata come quando l'utente ne scrive il codice
    Private Shared Function DvrConAzienda(ByVal f As MainForm, ByVal nome As String, ByVal lavoratori As String(), ByVal dirigenti As String()) As ValutazioneRischiForm
        ' Opens the DVR child window from the main menu; Single fails if no DVR window or more
        ' than one is open, so callers must start from a fresh main form.
        Ambiente.Clicca(f, "DVR Standard")
        Dim v As ValutazioneRischiForm = f.MdiChildren.OfType(Of ValutazioneRischiForm)().Single()
        ' New, name, then Save: the save assigns the company code that is read back from the
        ' private codAz field.
        CType(Ambiente.Campo(v, "ButtonNuovo"), Button).PerformClick()
        CType(Ambiente.Campo(v, "txtAzRagSoc"), TextBox).Text = nome
        CType(Ambiente.Campo(v, "ButtonSalva"), Button).PerformClick()
        Dim codAz As Integer = CInt(Ambiente.Campo(v, "codAz"))
        Dim dbCon As Object = Ambiente.Campo(v, "dbCon")
        ' The employer is inserted before the named workers and flagged as both Datore and RSPP,
        ' so every test company has exactly this one employer.
        Lavoratore.InserisciLavoratore(New Lavoratore With {.CodiceAzienda = codAz, .Nominativo = "Bianchi Carlo", .Datore = True, .RSPP = True}, dbCon)
        For Each n As String In lavoratori
            ' Dirigente is true only for names also present in dirigenti; an empty array leaves
            ' every worker without it. All workers share the same birthplace and birth date.
            Lavoratore.InserisciLavoratore(New Lavoratore With {.CodiceAzienda = codAz, .Nominativo = n, .LuogoNascita = "Lecco", .DataNascita = New Date(1980, 5, 12), .Dirigente = dirigenti.Contains(n)}, dbCon)
        Next
        ' Typing the code and calling CheckAzienda reloads the company as the user would, so the
        ' window sees the workers inserted straight into the database after the save.
        CType(Ambiente.Campo(v, "txtCodice"), TextBox).Text = codAz.ToString()
        Ambiente.Chiama(v, "CheckAzienda")
        Return v
    End Function

    ' Il pulsante Formazione della schermata DVR, con la finestra guidata da azione
    Private Shared Sub ApriFormazione(ByVal v As ValutazioneRischiForm, ByVal azione As Action(Of FormazioneForm))
        ' The click runs inside apri, so the modal FormazioneForm it opens is the window Modale
        ' finds and passes to azione.
        Modale(Of FormazioneForm)(Sub() CType(Ambiente.Campo(v, "ButtonFormazione"), Button).PerformClick(), azione)
    End Sub

    ''' <summary>
    ''' Reads a private control of the form by name and casts it to T; a wrong T fails at the cast,
    ''' inside the test callback.
    ''' </summary>
    Private Shared Function C(Of T)(ByVal ff As FormazioneForm, ByVal nome As String) As T
        Return CType(Ambiente.Campo(ff, nome), T)
    End Function

    ' Il testo di un PDF: le stringhe che gli operatori Tj e TJ scrivono sulle pagine, unite da spazi
    Private Shared Function TestoPdf(ByVal percorso As String) As String
        ' The reader is closed in Finally even when parsing throws, so the PDF file is not left
        ' open.
        Dim reader As New iTextSharp.text.pdf.PdfReader(percorso)
        Dim parti As New List(Of String)
        Try
            For p As Integer = 1 To reader.NumberOfPages
                ' Parses each page's raw content stream token by token; text drawn by operators
                ' other than Tj and TJ is not collected.
                Dim parser As New iTextSharp.text.pdf.PdfContentParser(New iTextSharp.text.pdf.PrTokeniser(reader.GetPageContent(p)))
                Dim operandi As New List(Of iTextSharp.text.pdf.PdfObject)
                ' Each Parse call fills operandi with the operands and then the operator as the
                ' last item; an empty list marks the end of the page.
                Do While parser.Parse(operandi).Count > 0
                    Dim op As String = operandi(operandi.Count - 1).ToString()
                    If op = "Tj" Then parti.Add(CType(operandi(0), iTextSharp.text.pdf.PdfString).ToUnicodeString())
                    ' A TJ array mixes strings with numeric spacing adjustments, and OfType keeps
                    ' only the strings: [(Ver) -20 (di)] TJ adds "Ver" and "di" as two parts.
                    If op = "TJ" Then parti.AddRange(CType(operandi(0), iTextSharp.text.pdf.PdfArray).ArrayList.OfType(Of iTextSharp.text.pdf.PdfString)().Select(Function(s) s.ToUnicodeString()))
                Loop
            Next
        Finally
            reader.Close()
        End Try
        ' Runs of whitespace become one space, so phrases such as "dal 03/06/2024" match however
        ' the PDF spaces its strings.
        Return Text.RegularExpressions.Regex.Replace(String.Join(" ", parti), "\s+", " ")
    End Function

    <Fact>
    Public Sub CorsoSalvatoERilettoConIPartecipanti()
        ' Both lists are shared with other tests, so they are emptied first to keep earlier
        ' messages and answers out of this test's assertions.
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            ' Verdi Anna is both a worker and a manager; Neri Luca is only a worker.
            Dim v As ValutazioneRischiForm = DvrConAzienda(f, "Officine Riva", {"Verdi Anna", "Neri Luca"}, {"Verdi Anna"})
            Dim codAz As Integer = CInt(Ambiente.Campo(v, "codAz"))
            ApriFormazione(v, Sub(ff)
                              ' Il datore non è tra i partecipanti; il dirigente è spuntato tra i dirigenti
                              Dim dir As CheckedListBox = C(Of CheckedListBox)(ff, "chkListDir")
                              ' The expected order is alphabetical, although Verdi Anna was
                              ' inserted first.
                              Assert.Equal({"Neri Luca", "Verdi Anna"}, dir.Items.Cast(Of String)())
                              Assert.Equal({"Verdi Anna"}, dir.CheckedItems.Cast(Of String)())
                              ' The workers list on the LavA tab also holds both workers and not
                              ' the employer.
                              Assert.Equal(2, C(Of CheckedListBox)(ff, "chkListLavA").Items.Count)
                              ' Le date come le sceglie il calendario, con il cursore fuori dalla casella
                              C(Of TextBoxAlfaNum)(ff, "txtDoc1DescrDir").Focus()
                              ' The values are set directly while focus is elsewhere, as the
                              ' existing comment above describes.
                              C(Of TextDate)(ff, "txtDirDataInizio").Value = New Date(2024, 3, 4)
                              C(Of TextDate)(ff, "txtDirDataFine").Value = New Date(2024, 3, 8)
                              C(Of TextBoxAlfaNum)(ff, "txtDoc1DescrDir").Text = "Galli Piero"
                              C(Of TextBoxAlfaNum)(ff, "txtRespDescrDir").Text = "Sala Marta"
                              C(Of RadioButton)(ff, "radioSoggOrgConsDir").Checked = True
                              C(Of RadioButton)(ff, "radioCorsoPressoDir").Checked = True
                              C(Of TextBoxAlfaNum)(ff, "txtPressoDir").Text = "Centro Studi Lecco"
                              ' Protezione.Demo is left unchanged here, and the message asserted
                              ' below shows that this test runs with demo on.
                              C(Of Button)(ff, "ButtonCompila").PerformClick()
                          End Sub)
            ' In versione demo il corso è salvato, i documenti no
            Assert.Equal({"La compilazione dei documenti non è disponibile nella versione demo!"}, Ambiente.Messaggi)
            Dim dbCon As Object = Ambiente.Campo(v, "dbCon")
            ' After the first save the company has exactly one course.
            Assert.Single(Tormeza.Formazione.ListaFormazione(codAz, dbCon))

            ' Riaperto, il corso mostra i dati salvati; salvarlo di nuovo lo aggiorna
            ApriFormazione(v, Sub(ff)
                              Assert.Equal(New Date(2024, 3, 4), C(Of TextDate)(ff, "txtDirDataInizio").Value)
                              Assert.Equal(New Date(2024, 3, 8), C(Of TextDate)(ff, "txtDirDataFine").Value)
                              Assert.Equal("Galli Piero", C(Of TextBoxAlfaNum)(ff, "txtDoc1DescrDir").Text)
                              Assert.Equal("Sala Marta", C(Of TextBoxAlfaNum)(ff, "txtRespDescrDir").Text)
                              Assert.True(C(Of RadioButton)(ff, "radioSoggOrgConsDir").Checked)
                              Assert.True(C(Of RadioButton)(ff, "radioCorsoPressoDir").Checked)
                              Assert.Equal("Centro Studi Lecco", C(Of TextBoxAlfaNum)(ff, "txtPressoDir").Text)
                              Assert.Equal({"Verdi Anna"}, C(Of CheckedListBox)(ff, "chkListDir").CheckedItems.Cast(Of String)())
                              ' This field was left empty the first time, so the second save has a
                              ' change to write.
                              C(Of TextBoxAlfaNum)(ff, "txtDoc2DescrDir").Text = "Riva Paolo"
                              C(Of Button)(ff, "ButtonCompila").PerformClick()
                          End Sub)
            ' Single proves the second save updated the existing course instead of adding a new
            ' one.
            Dim corso As Tormeza.Formazione = Tormeza.Formazione.ListaFormazione(codAz, dbCon).Single()
            ' Every field filled in belongs to the Dir set, and the course is stored with
            ' Tipologia "DI".
            Assert.Equal("DI", corso.Tipologia)
            Assert.Equal("Riva Paolo", corso.Docente2Descrizione)
            Assert.Equal("Centro Studi Lecco", corso.LuogoSvolgimentoDescrizione)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OrganismoPariteticoCreatoEScelto()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            ' One worker and no managers are enough here; the test checks only the organization
            ' fields.
            Dim v As ValutazioneRischiForm = DvrConAzienda(f, "Edilcasa", {"Neri Luca"}, {})
            ApriFormazione(v, Sub(ff)
                              ' Gestisci: nuovo organismo salvato
                              Modale(Of OrganismiPariteticiForm)(Sub() C(Of Button)(ff, "ButtonGestisciOrgParDir").PerformClick(),
                                  Sub(o)
                                      ' New, then the fields, then Save; the grid is then expected
                                      ' to show exactly the one saved row.
                                      CType(Ambiente.Campo(o, "buttonNuovo"), Button).PerformClick()
                                      CType(Ambiente.Campo(o, "txtDescrizione"), TextBox).Text = "Ente Bilaterale Edile"
                                      CType(Ambiente.Campo(o, "txtIndirizzo"), TextBox).Text = "Via Roma 1"
                                      CType(Ambiente.Campo(o, "txtCittà"), TextBox).Text = "Como"
                                      CType(Ambiente.Campo(o, "buttonSalva"), Button).PerformClick()
                                      Assert.Equal(1, CType(Ambiente.Campo(o, "dgvOrganismi"), DataGridView).RowCount)
                                  End Sub)
                              ' Cerca: doppio clic sulla riga, i campi del corso si riempiono
                              Modale(Of OrganismiPariteticiRicercaForm)(Sub() C(Of Button)(ff, "ButtonCercaOrgParDir").PerformClick(),
                                  Sub(r)
                                      Dim dgv As DataGridView = CType(Ambiente.Campo(r, "dgvOrganismi"), DataGridView)
                                      Assert.Equal(1, dgv.RowCount)
                                      ' Calls the private double-click handler directly for column
                                      ' 1 of row 0, the only row, as a left-button double click.
                                      ' Modale closes the search window afterwards through its
                                      ' Finally, whether or not the handler closes it.
                                      Ambiente.Chiama(r, "dgvOrganismi_CellDoubleClick", dgv, New DataGridViewCellMouseEventArgs(1, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
                                  End Sub)
                              ' The chosen organization's description, address and city come back
                              ' in the Dir fields of the course window.
                              Assert.Equal("Ente Bilaterale Edile", C(Of TextBoxAlfaNum)(ff, "txtOrgParDescrDir").Text)
                              Assert.Equal("Via Roma 1", C(Of TextBoxAlfaNum)(ff, "txtOrgParIndDir").Text)
                              Assert.Equal("Como", C(Of TextBoxAlfaNum)(ff, "txtOrgParCittaDir").Text)
                          End Sub)
            ' Neither window showed a message along the way.
            Assert.Empty(Ambiente.Messaggi)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CompilaCorsoPerDuePartecipanti()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        ' The demo flag is global, so it is saved here and restored in Finally; turned off,
        ' compilation goes on to build the documents.
        Dim demo As Boolean = Protezione.Demo
        Protezione.Demo = False
        Try
            ' Two workers and no managers; the employer Bianchi Carlo is added by DvrConAzienda.
            Dim v As ValutazioneRischiForm = DvrConAzienda(f, "Officine Riva", {"Verdi Anna", "Neri Luca"}, {})
            Dim codAz As Integer = CInt(Ambiente.Campo(v, "codAz"))
            Dim dbCon As Object = Ambiente.Campo(v, "dbCon")
            Dim pdf As List(Of String) = Nothing
            ApriFormazione(v, Sub(ff)
                              Dim tab As TabControl = C(Of TabControl)(ff, "TabControl")
                              ' Switching to the LavoratoriAlto tab first makes its LavA controls
                              ' the ones in use.
                              tab.SelectedTab = C(Of TabPage)(ff, "TabPageLavoratoriAlto")
                              C(Of TextBoxAlfaNum)(ff, "txtDoc1DescrLavA").Focus()
                              C(Of TextDate)(ff, "txtLavADataInizio").Value = New Date(2024, 6, 3)
                              C(Of TextBoxAlfaNum)(ff, "txtDoc1DescrLavA").Text = "Galli Piero"
                              ' Nessun partecipante spuntato: il corso è salvato, i documenti no
                              C(Of CheckBox)(ff, "chkSelTuttiLavA").Checked = False
                              C(Of Button)(ff, "ButtonCompila").PerformClick()
                              Assert.Equal({"Seleziona almeno un lavoratore!"}, Ambiente.Messaggi)
                              ' Checking all again selects both participants for the direct call
                              ' below.
                              C(Of CheckBox)(ff, "chkSelTuttiLavA").Checked = True
                              Dim corso As Tormeza.Formazione = Tormeza.Formazione.ListaFormazione(codAz, dbCon).Single()
                              ' The first worker listed under "DL" is passed as the employer; the
                              ' communication is later expected to name Bianchi Carlo.
                              Dim datore As Lavoratore = Lavoratore.ListaLavoratori("DL", codAz, dbCon)(0)
                              ' Checked before compiling, so a missing template fails with the
                              ' setup hint instead of an error deep inside CompilaFormazione.
                              Assert.True(File.Exists(Path.Combine(Application.StartupPath, "res\1\ALTO_COMUNICAZIONE.dat")), "I modelli si aprono con i percorsi del programma: serve MONO_IOMAP=all all'avvio dei test")
                              ' Calls the private CompilaFormazione directly with the course just
                              ' saved, type "LA", the company details, the given string and the
                              ' employer. The returned paths are kept for checks after the window
                              ' closes.
                              pdf = CType(Ambiente.Chiama(ff, "CompilaFormazione", corso, "LA", Azienda.DettaglioAzienda(codAz, dbCon), "_____________", datore), List(Of String))
                          End Sub)
            ' Six files for two participants: two ALTO_ATTESTATO certificates, ALTO_REGISTRO and
            ' ALTO_COMUNICAZIONE are checked by name, and the other two only as existing PDFs.
            Assert.Equal(6, pdf.Count)
            Assert.All(pdf, Sub(p) Assert.True(File.Exists(p) AndAlso p.EndsWith(".pdf"), p))
            Dim attestati As List(Of String) = pdf.Where(Function(p) Path.GetFileName(p).StartsWith("ALTO_ATTESTATO")).Select(Function(p) TestoPdf(p)).ToList()
            Assert.Equal(2, attestati.Count)
            ' Each certificate belongs to one participant; the birth date New Date(1980, 5, 12)
            ' from DvrConAzienda must print day first, as 12/05/1980.
            Assert.Single(attestati, Function(t) t.Contains("Verdi Anna") AndAlso t.Contains("Lecco il 12/05/1980"))
            Assert.Single(attestati, Function(t) t.Contains("Neri Luca"))
            Dim registro As String = TestoPdf(pdf.Single(Function(p) Path.GetFileName(p) = "ALTO_REGISTRO.pdf"))
            Assert.Contains("Verdi Anna", registro)
            Assert.Contains("Neri Luca", registro)
            Dim comunicazione As String = TestoPdf(pdf.Single(Function(p) Path.GetFileName(p) = "ALTO_COMUNICAZIONE.pdf"))
            Assert.Contains("Officine Riva", comunicazione)
            Assert.Contains("datore di lavoro Bianchi Carlo", comunicazione)
            ' The start date New Date(2024, 6, 3) set on txtLavADataInizio prints as 03/06/2024.
            Assert.Contains("dal 03/06/2024", comunicazione)
            Assert.Contains("Galli Piero", comunicazione)
            ' Checks the text of all six files together: no "<vv_" marker may remain anywhere.
            Assert.DoesNotContain("<vv_", String.Join(" ", pdf.Select(Function(p) TestoPdf(p))))
        Finally
            ' Restored before closing, so later tests see the demo flag as it was.
            Protezione.Demo = demo
            f.Close()
        End Try
    End Sub

End Class

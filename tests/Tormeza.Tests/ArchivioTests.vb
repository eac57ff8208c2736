' L'archiviazione ottica: acquisizione di documenti (scanner o file) e l'elenco dei documenti
' allegati (apertura, modifica, eliminazione, esportazione, documenti protetti da password).
' AcquisizioneDocumentiForm e DatiDocumentoAllegatoForm sono aperte con Show come le costruisce
' l'elenco; le finestre che un gestore apre da sé a metà lavoro (data di scadenza, note,
' ubicazione, password) sono compilate e confermate dal test appena compaiono.
Imports System.Drawing
Imports Tormeza

''' <summary>
''' Each test starts its own MainForm on a new database through Ambiente and closes it in Finally.
''' The message log and answer queue in Ambiente are shared by all tests, so every test clears them
''' first.
''' </summary>
Public Class ArchivioTests

    ' My.Settings del programma (Friend)
    Private Shared Function Impostazioni() As Object
        ' The settings object is reached by reflection on each call. The tests read DataPath and
        ' Scanner from it and, at the end, put Scanner back.
        Return GetType(MainForm).Assembly.GetType("Tormeza.My.MySettings").GetProperty("Default").GetValue(Nothing)
    End Function

    ' Gruppo, sottogruppo e tipo di documento aggiunti con le loro maschere (i pulsanti "+" di
    ' AcquisizioneDocumentiForm), aperte con Show
    Private Shared Sub NuovoTipoDocumento(ByVal opz As Object, ByVal dbCon As Object, ByVal descr As String, Optional ByVal chiede As Boolean = False)
        For Each tipo As Type In {GetType(GruppiDocumentiForm), GetType(SottoGruppiDocumentiForm), GetType(DocumentiForm)}
            ' Every form gets opz, dbCon and Nothing as constructor arguments. Close in Finally
            ' runs even when a handler throws part way through.
            Dim frm As Form = Activator.CreateInstance(tipo, opz, dbCon, Nothing)
            Try
                frm.Show()
                ' Event handlers are invoked directly with a Nothing sender. buttonNuovo_Click
                ' runs before the fields are filled in, and buttonSalva_Click runs after.
                Ambiente.Chiama(frm, "buttonNuovo_Click", Nothing, EventArgs.Empty)
                ' Group and subgroup always get code AMM. The document type gets the first three
                ' letters of descr in upper case: "Contratto" gives "CON" and "Busta paga" gives
                ' "BUS". Because of this, descr needs at least three characters or Substring
                ' throws.
                Ambiente.Campo(frm, "txtCodice").Text = If(tipo Is GetType(DocumentiForm), descr.Substring(0, 3).ToUpper(), "AMM")
                Ambiente.Campo(frm, "txtDescrizione").Text = If(tipo Is GetType(DocumentiForm), descr, "Amministrazione")
                ' Only the document type form has the three switches. With chiede True, acquiring
                ' a document of this type opens the date, note and location windows, which the
                ' caller answers through AlDialogo.
                If tipo Is GetType(DocumentiForm) Then
                    For Each chk As String In {"chkScadenza", "chkNote", "chkUbicaz"}
                        Ambiente.Campo(frm, chk).Checked = chiede
                    Next
                End If
                Ambiente.Chiama(frm, "buttonSalva_Click", Nothing, EventArgs.Empty)
            Finally
                frm.Close()
            End Try
        Next
    End Sub

    ' Acquisisci nell'elenco dei documenti: la maschera come la costruisce, mostrata con Show
    Private Shared Function Acquisizione(ByVal opz As Object, ByVal dbCon As Object, ByVal codAz As Integer) As AcquisizioneDocumentiForm
        ' "A" and codAz are the values the tests later look for in Movimenti_Acquisizione as
        ' MoacTipoAnag and MoacAnagCod. The archive is written under DataPath\Azienda\codAz.
        Dim acq As New AcquisizioneDocumentiForm(Impostazioni().DataPath, "A", codAz, opz, dbCon)
        acq.Show()
        ' The form is returned already past buttonAvanti. The caller then chooses the acquisition
        ' kind, clicks buttonFine and disposes of the form.
        Ambiente.Campo(acq, "buttonAvanti").PerformClick()
        Return acq
    End Function

    Private Shared Sub DoppioClic(ByVal elenco As AziendaDocumentiForm)
        ' The event args name column 1 and row 0, so the handler opens the first row of the grid.
        ' In every test here that row is the only one.
        Ambiente.Chiama(elenco, "dgvDocumenti_CellMouseDoubleClick", Nothing, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
    End Sub

    Private Shared Function Cella(ByVal elenco As AziendaDocumentiForm, ByVal colonna As String) As Object
        ' This reads row 0 only, which is enough because each test gives its company a single
        ' attached document.
        Return Ambiente.Campo(elenco, "dgvDocumenti").Rows(0).Cells(colonna).Value
    End Function

    <Fact>
    Public Sub DuePagineScansioniteDiventanoUnDocumentoCheSiRiapre()
        ' Ambiente's timer records every message box and answers it from the queue. Leftovers from
        ' an earlier test would shift both lists.
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        ' The folder named by TORMEZA_SCANNER_DIR is the scanner the program lists. cmbScanner
        ' shows it by its folder name, which a fresh Guid keeps unique.
        Dim scanner As String = Path.Combine(Ambiente.Cartella, "scanner-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(scanner)
        For i As Integer = 1 To 3
            Using bmp As New Bitmap(200, 280)
                ' Each page gets a different red level (60, 120 and 180, with green 0) and a white
                ' strip 10 pixels wide down its left edge. The scroll check below must get past
                ' that strip.
                Using gr As Graphics = Graphics.FromImage(bmp) : gr.Clear(Color.FromArgb(i * 60, 0, 0)) : gr.FillRectangle(Brushes.White, 0, 0, 10, 280) : End Using
                bmp.Save(Path.Combine(scanner, "pagina" & i & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        ' The variable is set before MainForm starts and cleared in Finally, because it is
        ' process-wide and other tests expect no scanner.
        Environment.SetEnvironmentVariable("TORMEZA_SCANNER_DIR", scanner)
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Dim acq As AcquisizioneDocumentiForm = Nothing
        Dim elenco As AziendaDocumentiForm = Nothing
        Try
            Dim opz As Object = Ambiente.Campo(f, "opz")
            Dim dbCon As Object = Ambiente.Campo(f, "dbCon")
            NuovoTipoDocumento(opz, dbCon, "Contratto")
            acq = Acquisizione(opz, dbCon, 1)
            Assert.Equal(Path.GetFileName(scanner), Ambiente.Campo(acq, "cmbScanner").SelectedItem)
            Ambiente.Campo(acq, "buttonAcquisisci").PerformClick()
            ' Tre pagine in anteprima; la terza si guarda e si elimina
            Dim anteprime As Control.ControlCollection = Ambiente.Campo(acq, "AnteprimaPanel").Controls
            ' Each of the three image files in the folder becomes one preview control, in order.
            Assert.Equal(3, anteprime.Count)
            Dim terza As AnteprimaImmagine = anteprime(2)
            Using vis As New VisualizzatoreImmaginiForm(terza.ImagePath)
                vis.Show()
                Ambiente.Campo(vis, "ButtonZoomIn").PerformClick()
                Dim larghezza As Integer = Ambiente.Campo(vis, "ScrollablePictureBox").Image.Width
                Ambiente.Campo(vis, "ButtonZoomIn").PerformClick()
                ' The test expects consecutive zoom steps to differ by a factor of 1.1, rounded by
                ' CInt; for example, 300 pixels become 330.
                Assert.Equal(CInt(larghezza * 1.1), Ambiente.Campo(vis, "ScrollablePictureBox").Image.Width)
                ' Scorsa a destra, la pagina si ridisegna dal punto raggiunto, oltre il bordo bianco
                Dim spb As ScrollablePictureBox = Ambiente.Campo(vis, "ScrollablePictureBox")
                Dim barra As HScrollBar = Ambiente.Campo(spb, "hsBar")
                ' Maximum - LargeChange + 1 is the largest value a user can reach with the scroll
                ' bar, so the view lands at its right edge.
                barra.Value = barra.Maximum - barra.LargeChange + 1
                ' Setting Value in code raises no Scroll event, so the handler is called by hand
                ' with the new position.
                Ambiente.Chiama(spb, "hsBar_Scroll", barra, New ScrollEventArgs(ScrollEventType.ThumbPosition, barra.Value))
                Dim box As PictureBox = Ambiente.Campo(spb, "PictureBox")
                Using schermo As New Bitmap(box.Width, box.Height)
                    box.DrawToBitmap(schermo, New Rectangle(0, 0, box.Width, box.Height))
                    ' The white strip has green 255 and the pages have green 0. A green value
                    ' under 100 at the top-left pixel therefore shows the drawing starts past the
                    ' strip.
                    Assert.True(schermo.GetPixel(0, 0).G < 100)
                End Using
            End Using
            ' The path is saved before the click because deleting the preview also removes its
            ' temporary image, which the next checks confirm.
            Dim paginaTemporanea As String = terza.ImagePath
            terza.Button.PerformClick()
            Assert.Equal(2, anteprime.Count)
            Assert.False(File.Exists(paginaTemporanea))
            Ambiente.Campo(acq, "buttonFine").PerformClick()
            ' A successful buttonFine disposes of the form. The empty message list shows that no
            ' warning came up on the way.
            Assert.True(acq.IsDisposed)
            Assert.Empty(Ambiente.Messaggi)

            ' L'elenco dei documenti dell'azienda lo mostra e, con un doppio clic, lo riapre
            elenco = New AziendaDocumentiForm(1, opz, dbCon)
            elenco.Show()
            Assert.Equal("Contratto", Cella(elenco, "DocDescr"))
            Dim archivio As String = Path.Combine(Impostazioni().DataPath, "Azienda", "1", "Contratto.tech")
            ' DocFile holds the archive path followed by a semicolon. For a scan, the archive is
            ' named after the document type plus .tech, in the company's folder.
            Assert.Equal(archivio & ";", Cella(elenco, "DocFile"))
            ' COUNT(*) comes back as a Long, so the expected value is 1L. Scans are recorded with
            ' MoacTipoAcq 'S', while file imports use 'F'.
            Assert.Equal(1L, Ambiente.Scalare(dbCon, "SELECT COUNT(*) AS v FROM Movimenti_Acquisizione WHERE MoacTipoAnag = 'A' AND MoacAnagCod = 1 AND MoacTipoAcq = 'S'"))
            DoppioClic(elenco)
            ' Opening the document extracts the archive into Tormeza under the temp folder, in a
            ' subfolder named after the archive. Only two pages remain after the deletion above.
            Dim pdf As String = Path.Combine(Path.GetTempPath(), "Tormeza", "Contratto.tech", "Contratto.pdf")
            Dim lettore As New iTextSharp.text.pdf.PdfReader(pdf)
            Assert.Equal(2, lettore.NumberOfPages)
            lettore.Close()

            ' Di nuovo lo stesso tipo: non lo sostituisce, gli aggiunge le tre pagine
            Ambiente.Messaggi.Clear()
            acq = Acquisizione(opz, dbCon, 1)
            Ambiente.Campo(acq, "buttonAcquisisci").PerformClick()
            ' The answers are used in order: No to replacing the existing document, then Yes to
            ' adding the new pages to it. The message check below confirms both questions came up
            ' in that order.
            Ambiente.Risposte.Enqueue(DialogResult.No) : Ambiente.Risposte.Enqueue(DialogResult.Yes)
            Ambiente.Campo(acq, "buttonFine").PerformClick()
            Assert.Equal({"Il documento risulta già associato. Sostituirlo?", "Acquisire una nuova pagina per il documento?"}, Ambiente.Messaggi)
            Ambiente.Chiama(elenco, "loadDocumenti")
            Assert.Equal(1, Ambiente.Campo(elenco, "dgvDocumenti").RowCount)
            ' The company folder still holds a single archive file, so the pages went into the
            ' existing archive instead of a second file.
            Assert.Equal({archivio}, Directory.GetFiles(Path.GetDirectoryName(archivio)))
            DoppioClic(elenco)
            lettore = New iTextSharp.text.pdf.PdfReader(pdf)
            ' Two pages kept from the first scan plus three from this one give five.
            Assert.Equal(5, lettore.NumberOfPages)
            lettore.Close()
        Finally
            If elenco IsNot Nothing Then elenco.Close()
            If acq IsNot Nothing Then acq.Dispose()
            f.Close()
            Environment.SetEnvironmentVariable("TORMEZA_SCANNER_DIR", Nothing)
        End Try
    End Sub

    ' Un file importato (il file che Sfoglia farebbe scegliere) come documento dell'azienda codAz
    Private Shared Function Importa(ByVal opz As Object, ByVal dbCon As Object, ByVal codAz As Integer) As String
        Dim origine As String = Path.Combine(Ambiente.Cartella, "visura-" & Guid.NewGuid().ToString("N") & ".pdf")
        ' The content only looks like a PDF header. What matters is that the export later returns
        ' the same bytes.
        File.WriteAllText(origine, "%PDF-1.4 visura camerale")
        ' Using disposes of the form even if buttonFine refused and left it open. IsDisposed being
        ' True is what shows the import was accepted.
        Using acq As AcquisizioneDocumentiForm = Acquisizione(opz, dbCon, codAz)
            Ambiente.Campo(acq, "cmbTipoAcquisizione").SelectedItem = "File"
            Ambiente.Campo(acq, "txtFile").Text = origine
            Ambiente.Campo(acq, "buttonFine").PerformClick()
            Assert.True(acq.IsDisposed)
        End Using
        Return origine
    End Function

    <Fact>
    Public Sub FileImportatoConScadenzaNoteEUbicazione()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Dim elenco As AziendaDocumentiForm = Nothing
        Try
            Dim opz As Object = Ambiente.Campo(f, "opz")
            Dim dbCon As Object = Ambiente.Campo(f, "dbCon")
            NuovoTipoDocumento(opz, dbCon, "Visura", True)
            ' The handlers are armed before the import because the date, note and location windows
            ' open modally while buttonFine runs. Each handler acts once, on the first visible
            ' form of its type.
            AlDialogo(Of SelezionaDataForm)(Sub(d)
                                                 Ambiente.Campo(d, "dtpData").Value = New Date(2030, 6, 30)
                                                 Ambiente.Campo(d, "buttonAddData").PerformClick()
                                             End Sub)
            AlDialogo(Of NoteForm)(Sub(n)
                                        Ambiente.Campo(n, "txtNote").Text = "copia conforme"
                                        Ambiente.Campo(n, "ButtonConferma").PerformClick()
                                    End Sub)
            AlDialogo(Of UbicazioneForm)(Sub(u)
                                              Ambiente.Campo(u, "txtUbicaz").Text = "armadio 3"
                                              Ambiente.Campo(u, "ButtonConferma").PerformClick()
                                          End Sub)
            Dim origine As String = Importa(opz, dbCon, 2)

            elenco = New AziendaDocumentiForm(2, opz, dbCon)
            elenco.Show()
            Assert.Equal("Visura", Cella(elenco, "DocDescr"))
            Assert.Equal(New Date(2030, 6, 30), Cella(elenco, "DocScad"))
            Assert.Equal("copia conforme", Cella(elenco, "DocNote"))
            Assert.Equal("armadio 3", Cella(elenco, "DocUbicaz"))
            ' For an imported file, the archive is named after the source file instead of after
            ' the document type as with scans.
            Dim archivio As String = Path.Combine(Impostazioni().DataPath, "Azienda", "2", Path.GetFileNameWithoutExtension(origine) & ".tech")
            Assert.Equal(archivio & ";", Cella(elenco, "DocFile"))
            Assert.Equal(1L, Ambiente.Scalare(dbCon, "SELECT COUNT(*) AS v FROM Movimenti_Acquisizione WHERE MoacAnagCod = 2 AND MoacTipoAcq = 'F'"))
            Assert.Empty(Ambiente.Messaggi)

            ' Sostituirlo? Sì, ma la data di scadenza si annulla: il documento resta
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            ' Closing the date window without buttonAddData is the cancel path that the
            ' replacement must survive.
            AlDialogo(Of SelezionaDataForm)(Sub(d) d.Close())
            Using acq As AcquisizioneDocumentiForm = Acquisizione(opz, dbCon, 2)
                Ambiente.Campo(acq, "cmbTipoAcquisizione").SelectedItem = "File"
                Ambiente.Campo(acq, "txtFile").Text = origine
                Ambiente.Campo(acq, "buttonFine").PerformClick()
            End Using
            Ambiente.Chiama(elenco, "loadDocumenti")
            Assert.Equal("armadio 3", Cella(elenco, "DocUbicaz"))
            ' After the cancelled replacement, the archive file from the first import is still on
            ' disk.
            Assert.True(File.Exists(archivio))
        Finally
            If elenco IsNot Nothing Then elenco.Close()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AllegatoSiModificaSiEsportaESiElimina()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Dim elenco As AziendaDocumentiForm = Nothing
        Try
            Dim opz As Object = Ambiente.Campo(f, "opz")
            Dim dbCon As Object = Ambiente.Campo(f, "dbCon")
            NuovoTipoDocumento(opz, dbCon, "Visura")
            Dim origine As String = Importa(opz, dbCon, 3)
            elenco = New AziendaDocumentiForm(3, opz, dbCon)
            elenco.Show()
            Dim dgv As DataGridView = Ambiente.Campo(elenco, "dgvDocumenti")
            dgv.Rows(0).Selected = True

            ' Modifica: DatiDocumentoAllegatoForm come la costruisce ButtonModDoc
            For Each scadenza As Date In {New Date(2031, 1, 15), Nothing}
                Using dati As New DatiDocumentoAllegatoForm(DocumentoAllegato.DettaglioDocumentoAllegato(Cella(elenco, "DocId"), dbCon), opz, dbCon)
                    dati.Show()
                    ' An unchecked picker is how an empty expiry is entered; the grid cell is then
                    ' compared with Nothing.
                    Ambiente.Campo(dati, "dtpScad").Checked = scadenza <> Nothing
                    If scadenza <> Nothing Then Ambiente.Campo(dati, "dtpScad").Value = scadenza
                    Ambiente.Campo(dati, "txtUbicaz").Text = "archivio"
                    Ambiente.Campo(dati, "txtNote").Text = "scadenza " & scadenza.Year
                    Ambiente.Campo(dati, "ButtonConferma").PerformClick()
                    ' OperazioneConfermata being True shows that ButtonConferma accepted the data.
                    Assert.True(dati.OperazioneConfermata)
                End Using
                Ambiente.Chiama(elenco, "loadDocumenti")
                Assert.Equal(If(scadenza = Nothing, Nothing, CObj(scadenza)), Cella(elenco, "DocScad"))
                Assert.Equal("archivio", Cella(elenco, "DocUbicaz"))
                Assert.Equal("scadenza " & scadenza.Year, Cella(elenco, "DocNote"))
            Next

            ' Esporta (ButtonSalva): il lavoro dopo la scelta della cartella
            Dim cartella As String = Path.Combine(Ambiente.Cartella, "esportati-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(cartella)
            ' Extract receives DocFile with its trailing semicolon and returns the paths of the
            ' extracted files.
            For Each estratto As String In AcquiredDocument.Extract(Cella(elenco, "DocFile"))
                File.Copy(estratto, Path.Combine(cartella, Path.GetFileName(estratto)), True)
            Next
            ' A byte-for-byte comparison shows the file came out of the archive exactly as it was
            ' imported.
            Assert.Equal(File.ReadAllBytes(origine), File.ReadAllBytes(Path.Combine(cartella, Path.GetFileName(origine))))

            ' Elimina, confermato: via la riga, il movimento, l'archivio e la sua cartella
            Dim archivio As String = CStr(Cella(elenco, "DocFile")).TrimEnd(";"c)
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            Ambiente.Campo(elenco, "buttonEliminaDoc").PerformClick()
            Assert.Equal({"Eliminare il documento?"}, Ambiente.Messaggi)
            ' After confirmation, the grid reloads empty and the archive file, its folder and the
            ' movement row are all gone.
            Assert.Equal(0, dgv.RowCount)
            Assert.False(File.Exists(archivio))
            Assert.False(Directory.Exists(Path.GetDirectoryName(archivio)))
            Assert.Equal(0L, Ambiente.Scalare(dbCon, "SELECT COUNT(*) AS v FROM Movimenti_Acquisizione"))
        Finally
            If elenco IsNot Nothing Then elenco.Close()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DocumentoProtettoRifiutaLaPasswordSbagliata()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Dim elenco As AziendaDocumentiForm = Nothing
        Try
            Dim opz As Object = Ambiente.Campo(f, "opz")
            Dim dbCon As Object = Ambiente.Campo(f, "dbCon")
            NuovoTipoDocumento(opz, dbCon, "Busta paga")
            ' Nessuna maschera scrive la protezione del tipo né la password: le prepara il test
            Ambiente.Comando(dbCon, "UPDATE Documenti SET DocuSwPassword = 1").ExecuteNonQuery()
            ' The password is set on the options object in memory; no table is written for it.
            opz.OpzioniDiAcquisizione.PasswordDocumenti = "segreta"
            Dim origine As String = Importa(opz, dbCon, 4)
            elenco = New AziendaDocumentiForm(4, opz, dbCon)
            elenco.Show()
            ' This is the folder that a successful opening extracts into, named after the archive.
            Dim estratto As String = Path.Combine(Path.GetTempPath(), "Tormeza", Path.GetFileNameWithoutExtension(origine) & ".tech")
            For Each pwd As String In {"sbagliata", "segreta"}
                ' A new handler is armed on each pass, because each one stops its timer after its
                ' first use.
                AlDialogo(Of ControlloPasswordForm)(Sub(c)
                                                         Ambiente.Campo(c, "txtPassword").Text = pwd
                                                         Ambiente.Campo(c, "ButtonConferma").PerformClick()
                                                     End Sub)
                Ambiente.Messaggi.Clear()
                DoppioClic(elenco)
                ' The wrong password comes first, so the missing folder and the "Password errata!"
                ' message are checked before the correct password extracts the archive.
                Assert.Equal(pwd = "segreta", Directory.Exists(estratto))
                Assert.Equal(pwd = "sbagliata", Ambiente.Messaggi.Contains("Password errata!"))
            Next
        Finally
            If elenco IsNot Nothing Then elenco.Close()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SenzaTipoScannerPagineOFileLAcquisizioneRifiuta()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        ' The variable is cleared again here, so the acquisition finds no scanner whatever ran
        ' before.
        Environment.SetEnvironmentVariable("TORMEZA_SCANNER_DIR", Nothing)
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim opz As Object = Ambiente.Campo(f, "opz")
            Dim dbCon As Object = Ambiente.Campo(f, "dbCon")
            Using acq As AcquisizioneDocumentiForm = Acquisizione(opz, dbCon, 5)
                ' With no document type defined yet, this first buttonFine gives the first
                ' expected message.
                Ambiente.Campo(acq, "buttonFine").PerformClick()
                ' Il tipo aggiunto al volo (i pulsanti "+"), poi l'elenco si ricarica come dopo la loro finestra
                NuovoTipoDocumento(opz, dbCon, "Contratto")
                ' LoadGruppi refills the lists as after the "+" windows. The only type, the one
                ' just added, ends up selected.
                Ambiente.Chiama(acq, "LoadGruppi")
                Assert.Equal("Contratto", Ambiente.Campo(acq, "cmbDocumenti").SelectedItem)
                ' Acquiring with no scanner, then finishing with no pages, then finishing a file
                ' import with no file each give one refusal. The messages come in the order they
                ' are listed below.
                Ambiente.Campo(acq, "buttonAcquisisci").PerformClick()
                Ambiente.Campo(acq, "buttonFine").PerformClick()
                Ambiente.Campo(acq, "cmbTipoAcquisizione").SelectedItem = "File"
                Ambiente.Campo(acq, "buttonFine").PerformClick()
                Assert.Equal({"Specificare il documento da acquisire!", "Nessuno scanner installato!", "Nessuna immagine acquisita!", "Specificare il file da acquisire!"}, Ambiente.Messaggi)
                ' None of the four refusals closes the form.
                Assert.False(acq.IsDisposed)
            End Using
            ' Because every attempt was refused, no attached document row was written.
            Assert.Equal(0L, Ambiente.Scalare(dbCon, "SELECT COUNT(*) AS v FROM Documenti_Allegati"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OpzioniElencaLoScannerEloRicordaComePreferito()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim scanner As String = Path.Combine(Ambiente.Cartella, "scanner-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(scanner)
        ' A single image in the folder is enough for the scanner to be listed.
        Using bmp As New Bitmap(10, 10) : bmp.Save(Path.Combine(scanner, "p.png"), Imaging.ImageFormat.Png) : End Using
        Environment.SetEnvironmentVariable("TORMEZA_SCANNER_DIR", scanner)
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim opz As Object = Ambiente.Campo(f, "opz")
            Dim dbCon As Object = Ambiente.Campo(f, "dbCon")
            ' Lo strumento "Opzioni" di MainForm, mostrato con Show
            Using o As New OpzioniForm("G", opz, dbCon)
                o.Show()
                ' One folder means one entry. The option starts on asking each time, because no
                ' preferred scanner is stored yet.
                Assert.Equal(1, Ambiente.Campo(o, "cmbScanner").Items.Count)
                Assert.Equal(Path.GetFileName(scanner), Ambiente.Campo(o, "cmbScanner").Items(0))
                Assert.True(Ambiente.Campo(o, "RadioButtonScannerAsk").Checked)
                Ambiente.Campo(o, "RadioButtonScannerSetPref").Checked = True
                Ambiente.Campo(o, "ButtonConferma").PerformClick()
            End Using
            ' The preferred scanner is saved in the settings under its folder name.
            Assert.Equal(Path.GetFileName(scanner), Impostazioni().Scanner)
            Using o As New OpzioniForm("G", opz, dbCon)
                o.Show()
                Assert.True(Ambiente.Campo(o, "RadioButtonScannerSetPref").Checked)
            End Using
            ' Senza scanner il preferito scelto resta vuoto, e le opzioni si riaprono
            Environment.SetEnvironmentVariable("TORMEZA_SCANNER_DIR", Nothing)
            Using o As New OpzioniForm("G", opz, dbCon)
                o.Show()
                Ambiente.Campo(o, "RadioButtonScannerSetPref").Checked = True
                Ambiente.Campo(o, "ButtonConferma").PerformClick()
            End Using
            Using o As New OpzioniForm("G", opz, dbCon)
                o.Show()
                Assert.True(Ambiente.Campo(o, "RadioButtonScannerAsk").Checked)
            End Using
        Finally
            ' The shared settings are reset so that a preferred scanner does not carry over into
            ' other tests.
            Impostazioni().Scanner = ""
            f.Close()
            Environment.SetEnvironmentVariable("TORMEZA_SCANNER_DIR", Nothing)
        End Try
    End Sub

End Class

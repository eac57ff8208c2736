' Licenze e attivazione, dietro il controllo della versione demo: richiesta, attivazione, rimozione
' delle licenze e CheckLicenze con la protezione attiva. Nessun codice di attivazione valido è
' calcolato qui: i test mostrano i rifiuti e le strade che non chiedono un codice valido.
Imports System.Drawing
Imports System.Reflection
Imports Tormeza

''' <summary>
''' xUnit tests for AttivazioneForm and the license checks in MainForm. A connected key is simulated
''' through an environment variable. Because the variable, the Protezione flags and the message list
''' are process-wide, each test saves them and restores or clears them in Finally.
''' </summary>
Public Class LicenzeTests

    ' La variabile da cui il sostituto della chiavetta legge l'ID della chiave collegata
    Private Const VarChiave As String = "TORMEZA_PENDRIVE_ID"

    <Fact>
    Public Sub RichiestaFileEStampaConLaChiave()
        Dim con As Object = Ambiente.Connessione()
        Dim chiave As String = Environment.GetEnvironmentVariable(VarChiave)
        ' Opened with "R" and used through the request buttons; AttivazioneRifiutaCodiciNonValidi
        ' opens it with "A" and uses the activation buttons.
        Dim f As New AttivazioneForm("R", con)
        Dim anteprima As String = Nothing
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            f.Show()
            Dim file As Button = Ambiente.Campo(f, "ButtonRichiestaFile")
            Dim stampa As Button = Ambiente.Campo(f, "ButtonRichiestaStampa")

            ' Senza chiavetta
            Environment.SetEnvironmentVariable(VarChiave, Nothing)
            ' Without a key, each button stops at the key check and shows PenDrive.Messaggio.
            file.PerformClick()
            stampa.PerformClick()
            Assert.Equal({PenDrive.Messaggio, PenDrive.Messaggio}, Ambiente.Messaggi)
            ' Prevents the previous assertion from passing with two empty messages.
            Assert.NotEmpty(PenDrive.Messaggio)

            ' Con la chiavetta, senza intestazione, poi senza e-mail e senza fax
            Environment.SetEnvironmentVariable(VarChiave, "CHIAVE-RICHIESTA")
            ' Both buttons reject a missing header. Once the name is set, the file button asks for
            ' the e-mail and the print button asks for the fax, in that order.
            Ambiente.Messaggi.Clear()
            file.PerformClick()
            stampa.PerformClick()
            Ambiente.Campo(f, "txtNome").Text = "Officine Rossi Srl"
            file.PerformClick()
            stampa.PerformClick()
            Assert.Equal({"Inserisci l'intestazione!", "Inserisci l'intestazione!",
                          "Per generare il documento di richiesta è necessario specificare l'indirizzo e-mail!",
                          "Per effettuare la stampa è necessario specificare il numero di fax!"}, Ambiente.Messaggi)
            ' Nothing was saved by the rejected attempts: the buyer row still has an empty
            ' description.
            Assert.Equal("", Ambiente.Scalare(con, "SELECT AcqDescr AS v FROM Acquirente WHERE AcqCod = 1"))

            ' Richiesta stampa: salva l'acquirente e mostra RichAttReport nell'anteprima
            Ambiente.Campo(f, "txtMail").Text = "info@rossi.example"
            ' With e-mail and fax set, the print button gets past every check.
            Ambiente.Campo(f, "txtFax").Text = "0301234567"
            Ambiente.Messaggi.Clear()
            ' L'anteprima si apre con ShowDialog: il test ne legge il testo e la chiude
            AlDialogo(Of AnteprimaStampaForm)(Sub(a)
                                                 ' The text of the viewer's first child control is
                                                 ' kept, so it can be checked after the dialog
                                                 ' closes.
                                                 anteprima = Ambiente.Campo(a, "CrystalReportViewer1").Controls(0).Text
                                                 a.Close()
                                             End Sub)
            ' The preview handler is registered before this click because PerformClick does not
            ' return until the modal preview closes.
            stampa.PerformClick()
            Assert.Empty(Ambiente.Messaggi)
            Assert.Equal("Officine Rossi Srl", Ambiente.Scalare(con, "SELECT AcqDescr AS v FROM Acquirente WHERE AcqCod = 1"))
            Assert.Equal("0301234567", Ambiente.Scalare(con, "SELECT AcqFax AS v FROM Acquirente WHERE AcqCod = 1"))
            Assert.Contains("txtNominativo: Officine Rossi Srl", anteprima)
            ' The code printed is the key ID followed by "/"; what comes after the slash is not
            ' checked.
            Assert.Contains("txtCodice: CHIAVE-RICHIESTA/", anteprima)
            ' Modules 1 to 3 appear in code order, joined by <br>.
            Assert.Contains("'1 - DVR Standard<br>2 - Modulistica<br>3 - Banca Dati Legislativa'", anteprima)

            ' Richiesta file: il test risponde alla finestra di salvataggio con il percorso
            Dim percorso As String = Path.Combine(Ambiente.Cartella, "richiesta.txt")
            ' The queued path answers the form's save dialog.
            Ambiente.Percorsi.Enqueue(percorso)
            Ambiente.Campo(f, "ButtonRichiestaFile").PerformClick()
            Assert.Equal({"File di Richiesta Attivazione creato correttamente!"}, Ambiente.Messaggi)
            Dim r As New ZenreLin.RichiestaAttivazione
            ' The file is read back with the extension .rps, not the .txt chosen in the dialog.
            r.ReadActivationFile(Path.ChangeExtension(percorso, ".rps"))
            Assert.Equal("Officine Rossi Srl", r.RagioneSociale)
            Assert.Equal("info@rossi.example", r.IndirizzoEMail)
            Assert.Equal("CHIAVE-RICHIESTA", r.PenDrive)
            ' The serial depends only on the key ID, so recomputing it with GeneraSeriale must
            ' give the same value.
            Assert.Equal(Moduli.GeneraSeriale("CHIAVE-RICHIESTA"), r.Seriale)
            ' Semicolon-separated, with a trailing semicolon after the last module.
            Assert.Equal("1 - DVR Standard;2 - Modulistica;3 - Banca Dati Legislativa;", r.Moduli)
            Assert.NotEmpty(r.Release)
        Finally
            f.Close()
            Environment.SetEnvironmentVariable(VarChiave, chiave)
            Ambiente.Messaggi.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub AttivazioneRifiutaCodiciNonValidi()
        Dim con As Object = Ambiente.Connessione()
        Dim chiave As String = Environment.GetEnvironmentVariable(VarChiave)
        Dim f As New AttivazioneForm("A", con)
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            ' The key is set before Show, so the form finds a connected key from the start.
            Environment.SetEnvironmentVariable(VarChiave, "CHIAVE-ATTIVAZIONE")
            f.Show()

            ' File di attivazione (.aps) scritto come lo scrive la libreria, con codici sbagliati
            Dim tab As New DataTable
            tab.Columns.Add("IndiceModulo", GetType(String))
            tab.Columns.Add("LicenzaModulo", GetType(String))
            ' Each row gives one rejection named after its module, in row order: index 1 is DVR
            ' Standard and index 3 is Banca Dati Legislativa.
            tab.Rows.Add("1", "0000-0000-0000-0000")
            tab.Rows.Add("3", "codice-sbagliato")
            Dim ds As New DataSet
            ds.Tables.Add(tab)
            Dim aps As String = Path.Combine(Ambiente.Cartella, "attivazione.aps")
            ' The private GetADORS writes the DataSet to the .aps path in the library's own
            ' format; the queued path then answers the form's open dialog.
            Ambiente.Chiama(New ZenreLin.ConvertToRs(), "GetADORS", ds, aps)
            Ambiente.Percorsi.Enqueue(aps)
            CType(Ambiente.Campo(f, "ButtonAttivazioneFile"), Button).PerformClick()
            Assert.Equal({"Licenza non valida per il modulo DVR Standard", "Licenza non valida per il modulo Banca Dati Legislativa"}, Ambiente.Messaggi)

            ' Chiave scritta a mano: modulo e codice richiesti, codice sbagliato, poi senza chiavetta
            Ambiente.Campo(f, "ButtonAttivazioneManuale").PerformClick()
            ' Manual mode shows the module combo, the license box and ButtonAttiva.
            Dim attiva As Button = Ambiente.Campo(f, "ButtonAttiva")
            Ambiente.Messaggi.Clear()
            ' The four clicks run with no module, with module index 1 but no code, with a wrong
            ' code, and with no key. The last click still reports an invalid license rather than
            ' the key message.
            attiva.PerformClick()
            Ambiente.Campo(f, "cmbModulo").SelectedIndex = 1
            attiva.PerformClick()
            Ambiente.Campo(f, "txtLicenza").Text = "0000-0000-0000-0000"
            attiva.PerformClick()
            Environment.SetEnvironmentVariable(VarChiave, Nothing)
            attiva.PerformClick()
            Assert.Equal({"Seleziona il modulo di riferimento!", "Inserisci la licenza del modulo selezionato!",
                          "Licenza non valida per il modulo Modulistica", "Licenza non valida per il modulo Modulistica"}, Ambiente.Messaggi)
            ' No rejected code reached the Licenze table.
            Assert.Equal(0L, CLng(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Licenze")))
        Finally
            f.Close()
            Environment.SetEnvironmentVariable(VarChiave, chiave)
            Ambiente.Messaggi.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub RimuoviLicenzeSvuotaLaTabellaERicontrolla()
        ' Saved so that Demo can be turned off below and restored in Finally.
        Dim demo As Boolean = Protezione.Demo
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Dim con As Object = Ambiente.Campo(f, "dbCon")
            ' Nella versione demo lo strumento è rifiutato
            Ambiente.Clicca(f, "Rimuovi Licenze")
            ' With demo on, the tool is refused before it looks at the table.
            Assert.Equal({"Funzione non disponibile nella versione demo!"}, Ambiente.Messaggi)

            Protezione.Demo = False
            Ambiente.Messaggi.Clear()
            ' The first click finds the table empty and reports that there is nothing to remove.
            Ambiente.Clicca(f, "Rimuovi Licenze")
            ' One row, so the next click gets past the empty-table check.
            Dim cmd As Object = Ambiente.Comando(con, "INSERT INTO Licenze (LicModCod, LicModLic) VALUES (?, ?)")
            cmd.Parameters.AddWithValue("?", Moduli.Modulistica)
            cmd.Parameters.AddWithValue("?", "licenza-qualsiasi")
            cmd.ExecuteNonQuery()
            ' An open MDI child makes the tool ask for every window to be closed. It is closed and
            ' DoEvents runs, so the next click finds no children.
            Dim figlio As New Form With {.MdiParent = f}
            figlio.Show()
            Ambiente.Clicca(f, "Rimuovi Licenze")
            figlio.Close()
            Application.DoEvents()
            Assert.Equal({"Nessuna licenza di rimuovere!", "Prima di rimuovere le licenze è necessario chiudere tutte le finestre!"}, Ambiente.Messaggi)

            ' Sì alla domanda: la tabella si svuota e CheckLicenze riempie di nuovo i moduli attivi
            Moduli.ModuliAttivi.Clear()
            ' ModuliAttivi was emptied just before, so the last assertion proves that the tool's
            ' call to CheckLicenze filled it again.
            Ambiente.Messaggi.Clear()
            ' Answers Yes to the confirmation question the tool asks next.
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            Ambiente.Clicca(f, "Rimuovi Licenze")
            ' The two messages are the question and the success notice; only the start of the
            ' question is checked.
            Assert.Equal(2, Ambiente.Messaggi.Count)
            Assert.StartsWith("Rimuovere le licenze?", Ambiente.Messaggi(0))
            Assert.Equal("Rimozione delle licenze effettuata correttamente!", Ambiente.Messaggi(1))
            Assert.Equal(0L, CLng(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Licenze")))
            ' After the removal, the active modules match the full list from ListaModuliCodici.
            Assert.Equal(Moduli.ListaModuliCodici(), Moduli.ModuliAttivi)
        Finally
            Protezione.Demo = demo
            f.Close()
            Ambiente.Messaggi.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub CheckLicenzeBloccaIModuliSenzaLicenzaValida()
        ' Attiva and the key variable are global, so both are saved and restored in Finally.
        Dim attiva As Boolean = Protezione.Attiva
        Dim chiave As String = Environment.GetEnvironmentVariable(VarChiave)
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Environment.SetEnvironmentVariable(VarChiave, "CHIAVE-CONTROLLO")
            ' Una licenza qualsiasi (non valida) per il DVR, nessuna per gli altri moduli
            Dim cmd As Object = Ambiente.Comando(Ambiente.Campo(f, "dbCon"), "INSERT INTO Licenze (LicModCod, LicModLic) VALUES (?, ?)")
            cmd.Parameters.AddWithValue("?", Moduli.DVR_Standard)
            cmd.Parameters.AddWithValue("?", "licenza-qualsiasi")
            cmd.ExecuteNonQuery()
            ' With protection on, CheckLicenze validates the rows against the key.
            Protezione.Attiva = True
            Ambiente.Chiama(f, "CheckLicenze")
            ' No module stays active, not even the DVR with its invalid row.
            Assert.Empty(Moduli.ModuliAttivi)
            ' The lock icons are read through reflection, because the resource properties are
            ' static and not public.
            Dim risorse As Type = GetType(MainForm).Assembly.GetType("Tormeza.My.Resources.Resources")
            Dim lock16 As Bitmap = risorse.GetProperty("lock16", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
            Dim lock48 As Bitmap = risorse.GetProperty("lock48", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
            For Each k As String In {"DVR Standard", "Modulistica", "Banca Dati Legislativa"}
                ' Each menu tool's small and large images must match lock16 and lock48 pixel by
                ' pixel, since Bitmap instances compare by reference.
                Dim p As Object = Ambiente.Campo(f, "MainMenù").Tools(k).SharedProps
                Assert.True(StessaImmagine(lock16, p.AppearancesSmall.Appearance.Image), k)
                Assert.True(StessaImmagine(lock48, p.AppearancesLarge.Appearance.Image), k)
            Next

            ' Banca Dati e Modulistica rifiutano di aprirsi, il DVR avvisa e si apre
            Ambiente.Clicca(f, "Banca Dati Legislativa")
            ' With an inactive module, Banca Dati and Modulistica refuse to open, so there are
            ' still no MDI children.
            Ambiente.Clicca(f, "Modulistica")
            Assert.Empty(f.MdiChildren)
            Ambiente.Clicca(f, "DVR Standard")
            ' The DVR warns but still opens, which gives the third message and the single child
            ' window.
            Assert.Equal({"Il modulo non è attivo!", "Il modulo non è attivo!", "Il modulo non è attivo, non sarà possibile generare documenti!"}, Ambiente.Messaggi)
            Assert.IsType(Of ValutazioneRischiForm)(Assert.Single(f.MdiChildren))
        Finally
            ' Dispose: chiusa con Close, sotto Mono la finestra del DVR convalida l'albero vuoto e lancia
            For Each c As Form In f.MdiChildren : c.Dispose() : Next
            ' Attiva and the key are restored before the CheckLicenze call below, so that call
            ' rebuilds the active modules under the original settings.
            Protezione.Attiva = attiva
            Environment.SetEnvironmentVariable(VarChiave, chiave)
            ' I moduli attivi tornano come prima
            Ambiente.Chiama(f, "CheckLicenze")
            f.Close()
            Ambiente.Messaggi.Clear()
        End Try
    End Sub

    ' Stessa dimensione e stessi pixel
    Private Shared Function StessaImmagine(ByVal a As Bitmap, ByVal b As Bitmap) As Boolean
        ' Different sizes return false before the pixel loop, which would otherwise index past the
        ' edge of the smaller bitmap.
        If a.Size <> b.Size Then Return False
        For x As Integer = 0 To a.Width - 1
            For y As Integer = 0 To a.Height - 1
                ' Compares each pixel's color; the first difference returns false.
                If a.GetPixel(x, y) <> b.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function

End Class

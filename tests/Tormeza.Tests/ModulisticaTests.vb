' La modulistica dell'azienda (pulsante Modulistica del DVR): ModulisticaForm genera i moduli dai
' modelli in res\modulistica. La finestra di scelta dei lavoratori si apre con Show e si preme il
' suo pulsante; la finestra di salvataggio non si apre: il test legge la copia che CompilaDoc salva.
Imports System.Reflection
Imports Tormeza

''' <summary>
''' Generates company forms from templates on a fresh database seeded with one company, four
''' workers, a doctor, two job roles, two phases and three protective devices. ApriModulistica runs
''' the Dati inserts on a new connection and opens ModulisticaForm for company 1. Riga and Modello
''' look up a grid row by ModuCod and the template file behind it. Genera does the generation
''' without the save dialog: it gives the form a new Word application, makes one working copy per
''' worker, fills each through CompilaDoc and returns the saved texts in worker order. Both tests
''' change the shared Protezione flags and restore them in Finally.
''' </summary>
Public Class ModulisticaTests

    ''' <summary>
    ''' The company row comes first and every later row refers to it through AzieCod 1. Worker 1 is
    ''' the employer and worker 2 the RSPP. Workers 3 and 4 hold roles in LavoMans as
    ''' semicolon-separated ids, so '1;2' gives Verdi Luca both Saldatore and Magazziniere. DPI_Fasi
    ''' links phase 1 to devices 1 and 2 and phase 2 to device 3. DPI rows are positional, and their
    ''' last two values are the duration and its unit.
    ''' </summary>
    Private Shared ReadOnly Dati As String() = {
        "INSERT INTO Aziende (AzieCod, AzieRaso, AzieInd, AzieCap, AzieCitta, AzieProv, AzieAttEconomica, AzieSeOpId) VALUES (1, 'Officine Prova Srl', 'Via Roma 1', '20100', 'Milano', 'MI', 'Carpenteria', 0)",
        "INSERT INTO Lavoratori (LavoId, LavoAzieCod, LavoNome, LavoSwDatore, LavoSwRSPP, LavoRSPPEst, LavoMans) VALUES (1, 1, 'Rossi Mario', 1, 0, 0, '')",
        "INSERT INTO Lavoratori (LavoId, LavoAzieCod, LavoNome, LavoSwDatore, LavoSwRSPP, LavoRSPPEst, LavoMans) VALUES (2, 1, 'Bianchi Anna', 0, 1, 1, '')",
        "INSERT INTO Lavoratori (LavoId, LavoAzieCod, LavoNome, LavoSwDatore, LavoSwRSPP, LavoRSPPEst, LavoMans) VALUES (3, 1, 'Verdi Luca', 0, 0, 0, '1;2')",
        "INSERT INTO Lavoratori (LavoId, LavoAzieCod, LavoNome, LavoSwDatore, LavoSwRSPP, LavoRSPPEst, LavoMans) VALUES (4, 1, 'Neri Sara', 0, 0, 0, '2')",
        "INSERT INTO Anagrafica_Medici (MediId, MediAzieCod, MediNome) VALUES (1, 1, 'Gialli Paolo')",
        "INSERT INTO Mansioni (MansId, MansAzieCod, MansNome) VALUES (1, 1, 'Saldatore')",
        "INSERT INTO Mansioni (MansId, MansAzieCod, MansNome) VALUES (2, 1, 'Magazziniere')",
        "INSERT INTO Fasi (FaId, FaAzieCod, FaAttId, FaFase, FaMans) VALUES (1, 1, 1, 'Saldatura', '1;')",
        "INSERT INTO Fasi (FaId, FaAzieCod, FaAttId, FaFase, FaMans) VALUES (2, 1, 1, 'Carico', '2')",
        "INSERT INTO Pericoli_Fasi (PerFaId, PerFaAzieCod, PerFaFaId, PerFaPres) VALUES (1, 1, 1, 1)",
        "INSERT INTO Pericoli_Fasi (PerFaId, PerFaAzieCod, PerFaFaId, PerFaPres) VALUES (2, 1, 2, 1)",
        "INSERT INTO DPI VALUES (1, 5, 'Guanti da saldatore', 'Saldatura', 'EN 12477', 6, 'mesi')",
        "INSERT INTO DPI VALUES (2, 2, 'Maschera per saldatura', 'Saldatura', 'EN 175', 0, '')",
        "INSERT INTO DPI VALUES (3, 6, 'Scarpe antinfortunistiche', 'Movimentazione', 'EN ISO 20345', 12, 'mesi')",
        "INSERT INTO DPI_Fasi (DPIFaId, DPIFaAzieCod, DPIFaFaId, DPIFaPerFaId, DPIFaDPIId) VALUES (1, 1, 1, 1, 1)",
        "INSERT INTO DPI_Fasi (DPIFaId, DPIFaAzieCod, DPIFaFaId, DPIFaPerFaId, DPIFaDPIId) VALUES (2, 1, 1, 1, 2)",
        "INSERT INTO DPI_Fasi (DPIFaId, DPIFaAzieCod, DPIFaFaId, DPIFaPerFaId, DPIFaDPIId) VALUES (3, 1, 2, 2, 3)"}

    ' La finestra come la apre il pulsante Modulistica del DVR, sull'azienda 1 di un database nuovo
    Private Shared Function ApriModulistica() As ModulisticaForm
        Dim con As Object = Ambiente.Connessione()
        ' The inserts run before the form is created, so whatever the form loads already sees
        ' company 1 and its workers.
        For Each sql As String In Dati
            Ambiente.Comando(con, sql).ExecuteNonQuery()
        Next
        ' The two arguments go to the constructor that takes the company code and the open
        ' connection. Show and DoEvents let the form finish its startup work before the tests read
        ' its grid and its worker list.
        Dim f As ModulisticaForm = CType(Activator.CreateInstance(GetType(ModulisticaForm), 1, con), ModulisticaForm)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Riga(ByVal f As ModulisticaForm, ByVal codModu As Integer) As DataGridViewRow
        Dim dgv As DataGridView = CType(Ambiente.Campo(f, "dgvModulistica"), DataGridView)
        ' Single fails the test if no row has that ModuCod, or if more than one does, so the codes
        ' in the list must be unique.
        Return dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("ModuCod").Value) = codModu)
    End Function

    ' Il modello di un modulo, in res\modulistica accanto al programma
    Private Shared Function Modello(ByVal f As ModulisticaForm, ByVal codModu As Integer) As String
        ' The file name comes from the row's ModuDoc cell and is joined under the program's base
        ' directory, e.g. BaseDirectory\res\modulistica\ plus that name.
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "res", "modulistica", CStr(Riga(f, codModu).Cells("ModuDoc").Value))
    End Function

    ' Il lavoro di GeneraModulistica senza la finestra di salvataggio: Word, la copia di lavoro del
    ' modello per ogni lavoratore fatta da InizializzaDocumento.Copia, CompilaDoc; il testo dei
    ' documenti salvati
    Private Shared Function Genera(ByVal f As ModulisticaForm, ByVal codModu As Integer, ByVal lavoratori As List(Of Lavoratore)) As List(Of String)
        ' objWordApp is a private field of the form. The test fills it with a new instance of the
        ' field's declared type so that CompilaDoc finds an application to work with.
        Dim campo As FieldInfo = GetType(ModulisticaForm).GetField("objWordApp", BindingFlags.Instance Or BindingFlags.NonPublic)
        campo.SetValue(f, Activator.CreateInstance(campo.FieldType))
        Dim testi As New List(Of String)
        For Each lav As Lavoratore In lavoratori
            ' Copia receives the template path relative to the program folder, with a leading
            ' backslash, plus the worker code. It returns the path of the working copy that
            ' CompilaDoc fills.
            Dim doc As String = InizializzaDocumento.Copia("\res\modulistica\" & CStr(Riga(f, codModu).Cells("ModuDoc").Value), lav.Codice)
            ' CompilaDoc must report success for each worker. Its saved file is then read back as
            ' text, so testi keeps the same order as lavoratori.
            Assert.True(CBool(Ambiente.Chiama(f, "CompilaDoc", doc, lav, codModu)))
            testi.Add(File.ReadAllText(doc))
        Next
        ' Quit(False) is a late-bound call that closes Word without saving changes, once every
        ' document has been read.
        campo.GetValue(f).Quit(False)
        Return testi
    End Function

    <Fact>
    Public Sub GeneraUnModuloPerOgniLavoratoreScelto()
        ' Messaggi and Risposte are shared between tests, so both are emptied first. The final
        ' Assert.Empty on Messaggi then means generation recorded no message.
        Ambiente.Messaggi.Clear()
        Ambiente.Risposte.Clear()
        ' The demo flag is saved and then cleared, because generation in demo mode stops at the
        ' demo message, as the other test shows.
        Dim demo As Boolean = Protezione.Demo
        Protezione.Demo = False
        Dim f As ModulisticaForm = ApriModulistica()
        Try
            ' Un modello per ogni riga della modulistica
            For i As Integer = 1 To 19
                ' Codes 1 to 19 must each match exactly one grid row and a template file that
                ' exists. The path also serves as the failure message.
                Assert.True(File.Exists(Modello(f, i)), Modello(f, i))
            Next

            ' Informazione dei lavoratori (11): i lavoratori che non sono datori, scelti tutti
            Dim candidati As List(Of Lavoratore) = CType(Ambiente.Campo(f, "lavoratori"), List(Of Lavoratore)).FindAll(Function(l) Not l.Datore)
            Dim sel As New SelezionaLavoratoriModulisticaForm(candidati)
            sel.Show()
            ' With select-all checked and the choice confirmed, the list is expected to hold Neri
            ' Sara and Verdi Luca in that order, without Bianchi Anna, who is flagged as RSPP.
            CType(Ambiente.Campo(sel, "chkSelezionaTutti"), CheckBox).Checked = True
            CType(Ambiente.Campo(sel, "ButtonConferma"), Button).PerformClick()
            Dim scelti As List(Of Lavoratore) = sel.ListaLavoratoriScelti
            Assert.Equal({"Neri Sara", "Verdi Luca"}, scelti.Select(Function(l) l.Nominativo).ToArray())

            ' Form 11 is generated once per chosen worker, so testi(i) belongs to scelti(i).
            Dim testi As List(Of String) = Genera(f, 11, scelti)
            For i As Integer = 0 To 1
                ' Each text must name its own worker and start with the company name. It must also
                ' name the employer and the RSPP drawn from the worker flags, and keep no
                ' unreplaced '<vv_' placeholder.
                Assert.Contains("Il lavoratore " & scelti(i).Nominativo & " dichiara", testi(i))
                Assert.StartsWith("Officine Prova Srl", testi(i))
                Assert.Contains("datore di lavoro Rossi Mario dell'azienda Officine Prova Srl", testi(i))
                Assert.Contains("RSPP: Bianchi Anna", testi(i))
                Assert.DoesNotContain("<vv_", testi(i))
            Next
            ' The first document must not contain the second worker's name, which shows that each
            ' copy is filled for one worker only.
            Assert.DoesNotContain(scelti(1).Nominativo, testi(0))

            ' Consegna dei DPI (5) a Verdi Luca: una riga della tabella per ogni DPI delle sue mansioni
            Dim tabella As String() = Genera(f, 5, New List(Of Lavoratore) From {scelti(1)})(0).Split({vbCrLf, vbLf}, StringSplitOptions.None).Where(Function(r) r.StartsWith("|")).ToArray()
            ' There are four lines: a first line not checked here, then one line per device
            ' reachable from his roles. Devices 1 and 2 come through Saldatore's phase and device
            ' 3 through Magazziniere's phase. Each device name is followed by its group
            ' description.
            Assert.Equal(4, tabella.Length)
            ' A duration of 6 with unit 'mesi' prints as '6 mesi', while 0 with an empty unit
            ' leaves the last cell empty, as the next line expects.
            Assert.Equal("| Saldatore | Guanti da saldatore - Protezione delle mani | Saldatura | EN 12477 | 6 mesi |", tabella(1))
            Assert.Equal("| Saldatore | Maschera per saldatura - Protezione degli occhi e del viso | Saldatura | EN 175 |  |", tabella(2))
            Assert.StartsWith("| Magazziniere | Scarpe antinfortunistiche - Protezione dei piedi |", tabella(3))
            Assert.Empty(Ambiente.Messaggi)
        Finally
            ' Closing the form and putting the demo flag back here keeps later tests independent
            ' of a failure in this one.
            f.Close()
            Protezione.Demo = demo
        End Try
    End Sub

    <Fact>
    Public Sub GeneraRifiutaInDemoOSenzaIncaricati()
        Ambiente.Messaggi.Clear()
        Ambiente.Risposte.Clear()
        Dim demo As Boolean = Protezione.Demo
        Dim attiva As Boolean = Protezione.Attiva
        Dim f As ModulisticaForm = ApriModulistica()
        Try
            Dim dgv As DataGridView = CType(Ambiente.Campo(f, "dgvModulistica"), DataGridView)
            ' Saved copies would go to a Tormeza folder under the system temp path. copie lists
            ' the files there starting with either prefix.
            Dim tmp As String = IO.Path.Combine(IO.Path.GetTempPath(), "Tormeza")
            Directory.CreateDirectory(tmp)
            Dim copie = Function() Directory.GetFiles(tmp, "Informazione lavoratori*").Concat(Directory.GetFiles(tmp, "Designazione primo soccorso*")).ToArray()
            ' Stale copies are deleted first, so the final Assert.Empty only sees files written by
            ' this run.
            For Each vecchia As String In copie()
                File.Delete(vecchia)
            Next
            ' clic calls the grid's click handler directly with a single left click on the Genera
            ' column of the row for the given code, as if the user had clicked that cell.
            Dim clic = Sub(codModu As Integer) Ambiente.Chiama(f, "dgvModulistica_CellMouseClick", dgv,
                New DataGridViewCellMouseEventArgs(dgv.Columns("Genera").Index, Riga(f, codModu).Index, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))

            Protezione.Demo = True
            ' In demo mode the click on form 11 records the demo message and nothing more.
            clic(11)
            Assert.Equal({"La compilazione del documento non è disponibile nella versione demo!"}, Ambiente.Messaggi)

            ' Fuori dalla demo il primo soccorso (3) chiede almeno un addetto
            Ambiente.Messaggi.Clear()
            Protezione.Demo = False
            ' Outside demo mode, with Attiva also False, form 3 is refused with a message saying
            ' no first aid appointee was found. Exactly one message is recorded and no copy is
            ' saved.
            Protezione.Attiva = False
            clic(3)
            Assert.Single(Ambiente.Messaggi)
            Assert.StartsWith("Non sono stati individuati addetti al servizio di primo soccorso.", Ambiente.Messaggi(0))
            Assert.Empty(copie())
        Finally
            f.Close()
            Protezione.Demo = demo
            Protezione.Attiva = attiva
        End Try
    End Sub

End Class

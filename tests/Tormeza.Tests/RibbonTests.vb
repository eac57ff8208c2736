' Gli strumenti della barra multifunzione della finestra principale, guidati come li usa una persona:
' ogni archivio si apre da Ambiente.Clicca come figlio MDI (uno solo, barra ridotta finché resta
' aperto), rifiuta i campi vuoti, crea, trova con la sua ricerca, modifica ed elimina una riga.
Imports Tormeza

''' <summary>
''' Drives the tools of the main window's ribbon the way a user would, each test starting its own
''' MainForm with Ambiente.AvviaMainForm and closing it in Finally. A tool is opened through Apri,
''' which expects a single MDI child of the right type and a minimised ribbon. Fields are then
''' filled, buttons are clicked through Premi, and results are read straight from the database
''' behind the main form's dbCon. Answers to confirmation prompts go on the Ambiente.Risposte queue
''' before the click that raises them. Search and modal dialogs get an action registered with
''' AlDialogo before the click that opens them.
''' </summary>
Public Class RibbonTests

    ''' <summary>
    ''' xUnit creates a new instance of the class for every test, so this constructor empties the
    ''' shared message and answer queues before each one.
    ''' </summary>
    Sub New()
        Ambiente.Messaggi.Clear()
        Ambiente.Risposte.Clear()
    End Sub

#Region "Aiuti"

    ' Apre lo strumento due volte: un solo figlio del tipo T, barra ridotta
    Private Function Apri(Of T As Form)(ByVal f As MainForm, ByVal chiave As String) As T
        Ambiente.Clicca(f, chiave)
        Ambiente.Clicca(f, chiave)
        ' OfType filters the children by type. Other tools that are still open, like the group
        ' form kept open while subgroups and documents are edited, therefore do not affect the
        ' count.
        Dim frm As T = f.MdiChildren.OfType(Of T)().Single()
        Assert.Same(f, frm.MdiParent)
        Assert.True(Ridotta(f))
        Return frm
    End Function

    Private Function Ridotta(ByVal f As MainForm) As Boolean
        ' MainMenù is read through Ambiente.Campo and its Ribbon.IsMinimized property is reached
        ' late bound. CBool turns the result into the Boolean the callers assert on.
        Return CBool(Ambiente.Campo(f, "MainMenù").Ribbon.IsMinimized)
    End Function

    ' Chiude i figli come l'utente: si chiudono tutti e l'ultimo rimette la barra
    Private Sub ChiudiFigli(ByVal f As MainForm)
        ' MdiChildren returns an array, so closing forms inside the loop does not disturb the
        ' iteration. DoEvents after each close lets the close handling run before the next form.
        For Each c As Form In f.MdiChildren
            c.Close()
            Application.DoEvents()
        Next
        Assert.Empty(f.MdiChildren)
        Assert.False(Ridotta(f))
    End Sub

    ''' <summary>
    ''' Used in Finally, so it must work even when a test stops halfway. Children are disposed
    ''' directly, without the checks ChiudiFigli makes, and then the main form is closed.
    ''' </summary>
    Private Sub Chiudi(ByVal f As MainForm)
        For Each c As Form In f.MdiChildren
            c.Dispose()
        Next
        f.Close()
    End Sub

    ' Un clic sul bottone del form (deve essere abilitato)
    Private Sub Premi(ByVal frm As Control, ByVal nome As String, ParamArray risposte() As DialogResult)
        ' Answers are queued before the click, so every confirmation prompt raised during the
        ' click takes the next answer in order. For example, Premi(frm, "ButtonSalva",
        ' DialogResult.Yes) answers Yes to the confirmation that saving an edit asks for.
        For Each r As DialogResult In risposte : Ambiente.Risposte.Enqueue(r) : Next
        Dim b As Button = CType(Ambiente.Campo(frm, nome), Button)
        ' PerformClick does nothing on a disabled button, so this check turns a silently skipped
        ' click into a failure that names the button.
        Assert.True(b.Enabled, nome & " disabilitato")
        b.PerformClick()
        ' DoEvents lets messages posted by the click handlers be processed before the test checks
        ' any result.
        Application.DoEvents()
    End Sub

    Private Sub Scrivi(ByVal frm As Control, ByVal nome As String, ByVal testo As String)
        ' Setting Text raises the control's usual text-change handling, just as typing into it
        ' would.
        CType(Ambiente.Campo(frm, nome), Control).Text = testo
    End Sub

    Private Sub Scegli(ByVal frm As Control, ByVal nome As String, ByVal voce As String)
        Dim c As System.Windows.Forms.ComboBox = CType(Ambiente.Campo(frm, nome), System.Windows.Forms.ComboBox)
        ' IndexOf returns -1 when the item is missing, which clears the selection. The assert then
        ' reports both the missing item and the combo name.
        c.SelectedIndex = c.Items.IndexOf(voce)
        Assert.True(c.SelectedIndex >= 0, voce & " non in " & nome)
    End Sub

    ' Nel dialogo di ricerca a griglia: valore, Cerca, doppio clic sulla prima riga trovata
    Private Sub CercaInGriglia(ByVal d As Form, ByVal valore As String, ByVal griglia As String, ByVal doppioClic As String, Optional ByVal attese As Integer = 1)
        Scrivi(d, "txtValore", valore)
        Premi(d, "buttonCerca")
        Dim g As DataGridView = CType(Ambiente.Campo(d, griglia), DataGridView)
        ' attese defaults to 1. Passing 0 checks that nothing was found and skips the double
        ' click, so doppioClic may then be Nothing.
        Assert.Equal(attese, g.RowCount)
        ' The event arguments point at column 1 of row 0 with a click count of 2, and they go
        ' straight to the named handler of the dialog.
        If attese > 0 Then Ambiente.Chiama(d, doppioClic, g, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
    End Sub

    Private Function Conta(ByVal f As MainForm, ByVal sql As String) As Integer
        ' sql is everything after FROM: a table name with an optional WHERE. For example, "DPI
        ' WHERE DPINome = 'Guanti'" becomes SELECT COUNT(*) AS v FROM DPI WHERE DPINome =
        ' 'Guanti'. Every scalar query in these tests names its single column v.
        Return CInt(Ambiente.Scalare(Ambiente.Campo(f, "dbCon"), "SELECT COUNT(*) AS v FROM " & sql))
    End Function

    Private Function Valore(ByVal f As MainForm, ByVal sql As String) As Object
        ' The query runs on the main form's own connection, so it sees exactly what the forms have
        ' saved.
        Return Ambiente.Scalare(Ambiente.Campo(f, "dbCon"), sql)
    End Function

    Private Function Selezionato(ByVal frm As Control, ByVal albero As String) As TreeNode
        Return CType(Ambiente.Campo(frm, albero), TreeView).SelectedNode
    End Function

#End Region

    <Fact>
    Public Sub DPI_CreaTrovaModificaElimina()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim frm As DPIForm = Apri(Of DPIForm)(f, "DPI")
            Premi(frm, "ButtonNuovo")
            ' An empty device fails validation one field at a time: first the name, then the
            ' group, then the duration unit once a duration is typed. After the first message,
            ' only Messaggi.Last is checked.
            Premi(frm, "ButtonSalva")
            Assert.Equal({"Inserisci il nome del DPI!"}, Ambiente.Messaggi)
            Scrivi(frm, "txtNome", "Guanti anticalore")
            Premi(frm, "ButtonSalva")
            Assert.Equal("Seleziona il gruppo di appartenenza!", Ambiente.Messaggi.Last())
            Dim cmb As System.Windows.Forms.ComboBox = CType(Ambiente.Campo(frm, "cmbGruppo"), System.Windows.Forms.ComboBox)
            ' Index 0 picks the first group, whatever its text, so the test does not depend on the
            ' group list.
            cmb.SelectedIndex = 0
            Scrivi(frm, "txtDurata", "6")
            Premi(frm, "ButtonSalva")
            Assert.Equal("Seleziona l'unità di misura per la durata!", Ambiente.Messaggi.Last())
            Scegli(frm, "cmbDurataUM", "mesi")
            Premi(frm, "ButtonSalva")
            ' The saved row keeps the typed duration 6 as a number, and the new node becomes the
            ' tree's selection.
            Assert.Equal(1, Conta(f, "DPI WHERE DPINome = 'Guanti anticalore' AND DPIDur = 6"))
            Assert.Equal("Guanti anticalore", Selezionato(frm, "TreeViewDPI").Text)

            ' La ricerca trova il nodo e lo seleziona nel form
            CType(Ambiente.Campo(frm, "TreeViewDPI"), TreeView).SelectedNode = CType(Ambiente.Campo(frm, "TreeViewDPI"), TreeView).Nodes(0)
            ' Selecting the root node first means the search has to move the selection. The dialog
            ' action is registered before ButtonCerca opens the dialog: it types part of the name,
            ' searches and double-clicks the tree to choose the result.
            AlDialogo(Of DPIRicercaForm)(Sub(d)
                                             Scrivi(d, "txtValore", "anticalore")
                                             Premi(d, "buttonCerca")
                                             Ambiente.Chiama(d, "TreeViewDPI_MouseDoubleClick", Nothing, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                                         End Sub)
            Premi(frm, "ButtonCerca")
            Assert.Equal("Guanti anticalore", Selezionato(frm, "TreeViewDPI").Text)
            ' The device found is also loaded into the detail fields, not only selected in the
            ' tree.
            Assert.Equal("Guanti anticalore", CType(Ambiente.Campo(frm, "txtNome"), Control).Text)

            ' An edit takes Modifica, a field change and then Salva with Yes to its confirmation.
            ' Elimina asks as well and is answered Yes.
            Premi(frm, "ButtonModifica")
            Scrivi(frm, "txtNome", "Guanti")
            Premi(frm, "ButtonSalva", DialogResult.Yes)
            Assert.Equal(1, Conta(f, "DPI WHERE DPINome = 'Guanti'"))
            Premi(frm, "ButtonElimina", DialogResult.Yes)
            ' The count over the whole table drops to 0, so the table held only the device created
            ' here.
            Assert.Equal(0, Conta(f, "DPI"))
            ChiudiFigli(f)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub Mansioni_CreaTrovaModificaElimina()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim frm As MansForm = Apri(Of MansForm)(f, "Mansioni")
            Premi(frm, "ButtonNuovo")
            Premi(frm, "ButtonSalva")
            ' Job roles are validated by name and then by subgroup. With a group chosen but no
            ' subgroup, saving gives the subgroup message.
            Assert.Equal({"Inserisci il nome della Mansione!"}, Ambiente.Messaggi)
            Scrivi(frm, "txtNome", "Saldatore")
            CType(Ambiente.Campo(frm, "cmbGruppo"), System.Windows.Forms.ComboBox).SelectedIndex = 0
            Premi(frm, "ButtonSalva")
            Assert.Equal("Seleziona il sottogruppo di appartenenza!", Ambiente.Messaggi.Last())
            CType(Ambiente.Campo(frm, "cmbSottoGruppo"), System.Windows.Forms.ComboBox).SelectedIndex = 0
            Premi(frm, "ButtonSalva")
            ' The job role form saves into the Mans table.
            Assert.Equal(1, Conta(f, "Mans WHERE MansNome = 'Saldatore'"))
            Assert.Equal("Saldatore", Selezionato(frm, "TreeViewMansioni").Text)

            CType(Ambiente.Campo(frm, "TreeViewMansioni"), TreeView).SelectedNode = CType(Ambiente.Campo(frm, "TreeViewMansioni"), TreeView).Nodes(0)
            ' Job roles share the search dialog used for substances and tools. 'Sald' must give
            ' exactly one row in dgvSostanze, and that row is double-clicked.
            AlDialogo(Of SostanzeAttrezziMansioniRicercaForm)(Sub(d) CercaInGriglia(d, "Sald", "dgvSostanze", "dgvSostanze_CellDoubleClick"))
            Premi(frm, "ButtonCerca")
            Assert.Equal("Saldatore", Selezionato(frm, "TreeViewMansioni").Text)

            Premi(frm, "ButtonModifica")
            Scrivi(frm, "txtDescrizione", "Saldatura a filo")
            Premi(frm, "ButtonSalva", DialogResult.Yes)
            ' MansDescr is read with no WHERE, which relies on Mans holding only this one row.
            Assert.Equal("Saldatura a filo", Valore(f, "SELECT MansDescr AS v FROM Mans"))
            Premi(frm, "ButtonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Mans"))
            ChiudiFigli(f)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub Comuni_CreaTrovaModificaElimina()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim frm As ComuniForm = Apri(Of ComuniForm)(f, "Comuni")
            Premi(frm, "buttonNuovo")
            Scrivi(frm, "txtCodice", "A001")
            Premi(frm, "buttonSalva")
            ' A code alone is not enough: saving without a description is refused with a single
            ' message.
            Assert.Equal({"Inserisci una descrizione per il Comune!"}, Ambiente.Messaggi)
            Scrivi(frm, "txtDescrizione", "Abano Terme")
            Scrivi(frm, "txtProvincia", "PD")
            Scrivi(frm, "txtCAP", "35031")
            Premi(frm, "buttonSalva")
            ' The row must keep the typed code, description and CAP together.
            Assert.Equal(1, Conta(f, "Comuni WHERE ComuCod = 'A001' AND ComuDes = 'Abano Terme' AND ComuCap = '35031'"))

            ' 'Abano' must match exactly one municipality, which is opened by double click and
            ' shown back in the form.
            AlDialogo(Of ComuniRicercaForm)(Sub(d) CercaInGriglia(d, "Abano", "dgvComuni", "dgvComuni_CellDoubleClick"))
            Premi(frm, "buttonCerca")
            Assert.Equal("Abano Terme", CType(Ambiente.Campo(frm, "txtDescrizione"), Control).Text)

            Premi(frm, "buttonModifica")
            Scrivi(frm, "txtPrefisso", "049")
            Premi(frm, "buttonSalva", DialogResult.Yes)
            ' The dialing prefix typed in the edit is stored in ComuPreTel for code A001.
            Assert.Equal("049", Valore(f, "SELECT ComuPreTel AS v FROM Comuni WHERE ComuCod = 'A001'"))
            Premi(frm, "buttonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Comuni"))
            ChiudiFigli(f)
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' Archiviazione ottica: gruppo, poi un suo sottogruppo, poi un documento in entrambi
    <Fact>
    Public Sub GruppiSottogruppiDocumenti_CreaTrovaModificaElimina()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            ' The group, subgroup and document forms stay open together as MDI children. Each is
            ' checked through its own validation, search and edit, and at the end they are deleted
            ' document first and group last.
            Dim gru As GruppiDocumentiForm = Apri(Of GruppiDocumentiForm)(f, "GruppiDocumenti")
            Premi(gru, "buttonNuovo")
            Scrivi(gru, "txtCodice", "SIC")
            Premi(gru, "buttonSalva")
            Assert.Equal({"Inserisci una descrizione per il Gruppo Documenti!"}, Ambiente.Messaggi)
            Scrivi(gru, "txtDescrizione", "Sicurezza")
            Premi(gru, "buttonSalva")
            ' The group is stored under the typed code SIC, which the subgroup later refers to.
            Assert.Equal(1, Conta(f, "Documenti_Gruppi WHERE GruCod = 'SIC'"))
            AlDialogo(Of GruppiDocumentiRicercaForm)(Sub(d) CercaInGriglia(d, "SI", "dgvGruppi", "dgvGruppi_CellDoubleClick"))
            Premi(gru, "buttonCerca")
            Assert.Equal("Sicurezza", CType(Ambiente.Campo(gru, "txtDescrizione"), Control).Text)
            Premi(gru, "buttonModifica")
            Scrivi(gru, "txtDescrizione", "Sicurezza sul lavoro")
            Premi(gru, "buttonSalva", DialogResult.Yes)
            Assert.Equal(1, Conta(f, "Documenti_Gruppi WHERE GruDes = 'Sicurezza sul lavoro'"))

            Dim sgr As SottoGruppiDocumentiForm = Apri(Of SottoGruppiDocumentiForm)(f, "SottogruppiDocumenti")
            ' The group combo already shows the renamed description. Choosing it makes the new
            ' subgroup belong to code SIC, as the count on SgruGruCod checks.
            Scegli(sgr, "cmbGruppo", "Sicurezza sul lavoro")
            Premi(sgr, "buttonNuovo")
            Scrivi(sgr, "txtCodice", "VR")
            Premi(sgr, "buttonSalva")
            Assert.Equal("Inserisci una descrizione per il SottoGruppo Documenti!", Ambiente.Messaggi.Last())
            Scrivi(sgr, "txtDescrizione", "Valutazioni")
            Premi(sgr, "buttonSalva")
            Assert.Equal(1, Conta(f, "Documenti_Sottogruppi WHERE SgruGruCod = 'SIC' AND SgruCod = 'VR'"))
            ' 'V' must match only the one subgroup.
            AlDialogo(Of SottoGruppiDocumentiRicercaForm)(Sub(d) CercaInGriglia(d, "V", "dgvSottoGru", "dgvSottoGru_CellDoubleClick"))
            Premi(sgr, "buttonCerca")
            Assert.Equal("Valutazioni", CType(Ambiente.Campo(sgr, "txtDescrizione"), Control).Text)
            Premi(sgr, "buttonModifica")
            Scrivi(sgr, "txtDescrizione", "Valutazioni dei rischi")
            Premi(sgr, "buttonSalva", DialogResult.Yes)
            Assert.Equal(1, Conta(f, "Documenti_Sottogruppi WHERE SgruDes = 'Valutazioni dei rischi'"))

            Dim doc As DocumentiForm = Apri(Of DocumentiForm)(f, "Documenti")
            Premi(doc, "buttonNuovo")
            ' An empty document is refused first for its code. Group and subgroup are then picked
            ' by their edited descriptions.
            Premi(doc, "buttonSalva")
            Assert.Equal("Inserisci un codice per il Documento!", Ambiente.Messaggi.Last())
            Scegli(doc, "cmbGruppo", "Sicurezza sul lavoro")
            Scegli(doc, "cmbSottoGruppo", "Valutazioni dei rischi")
            Scrivi(doc, "txtCodice", "DVR")
            Scrivi(doc, "txtDescrizione", "Documento di valutazione")
            Premi(doc, "buttonSalva")
            Assert.Equal(1, Conta(f, "Documenti WHERE DocuDes = 'Documento di valutazione'"))
            AlDialogo(Of DocumentiRicercaForm)(Sub(d) CercaInGriglia(d, "DV", "dgvDocumenti", "dgvDocumenti_CellDoubleClick"))
            Premi(doc, "buttonCerca")
            Assert.Equal("Documento di valutazione", CType(Ambiente.Campo(doc, "txtDescrizione"), Control).Text)
            Premi(doc, "buttonModifica")
            Scrivi(doc, "txtNote", "Da rivedere ogni anno")
            Premi(doc, "buttonSalva", DialogResult.Yes)
            Assert.Equal(1, Conta(f, "Documenti WHERE DocuNote = 'Da rivedere ogni anno'"))

            ' Each parent is deleted only after its children are gone: document, then subgroup,
            ' then group, each answered Yes and followed by a zero count.
            Premi(doc, "buttonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Documenti"))
            Premi(sgr, "buttonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Documenti_Sottogruppi"))
            Premi(gru, "buttonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Documenti_Gruppi"))
            ChiudiFigli(f)
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' Nel dialogo dei DPI: cerca il nome e lo sceglie con il doppio clic
    Private Sub ScegliDPI(ByVal d As DPIRicercaForm, ByVal nome As String)
        Scrivi(d, "txtValore", nome)
        Premi(d, "buttonCerca")
        Ambiente.Chiama(d, "TreeViewDPI_MouseDoubleClick", Nothing, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
    End Sub

    ' Attrezzature e Sostanze: dalla radice dell'albero la ricerca ritrova l'elemento; nella scheda
    ' dei rischi un rischio vuoto si rifiuta, poi si crea, riceve e perde il DPI, si modifica e si
    ' elimina; infine si torna alla scheda dell'elemento. tabRischi e tabDPI sono le tabelle dei
    ' rischi e dei loro DPI, campoRischi e campoDPI i prefissi dei loro campi.
    Private Sub CercaERischioConDPI(ByVal f As MainForm, ByVal frm As Form, ByVal cerca As String, ByVal nome As String, ByVal rischio As String, ByVal nomeDPI As String, ByVal misure As String, ByVal tabRischi As String, ByVal campoRischi As String, ByVal tabDPI As String, ByVal campoDPI As String)
        ' Selecting the root of TreeViewFamiglie first means the search has to move the selection
        ' back to the element.
        CType(Ambiente.Campo(frm, "TreeViewFamiglie"), TreeView).SelectedNode = CType(Ambiente.Campo(frm, "TreeViewFamiglie"), TreeView).Nodes(0)
        ' Tools and substances share SostanzeAttrezziMansioniRicercaForm and its dgvSostanze grid,
        ' so cerca must match exactly one row.
        AlDialogo(Of SostanzeAttrezziMansioniRicercaForm)(Sub(d) CercaInGriglia(d, cerca, "dgvSostanze", "dgvSostanze_CellDoubleClick"))
        Premi(frm, "ButtonCerca")
        Assert.Equal(nome, Selezionato(frm, "TreeViewFamiglie").Text)

        ' Risks live on TabPageRischi. DoEvents lets the tab switch be handled before the risk
        ' buttons are pressed.
        Dim tab As TabControl = CType(Ambiente.Campo(frm, "TabControlPrincipale"), TabControl)
        tab.SelectedTab = CType(Ambiente.Campo(frm, "TabPageRischi"), TabPage)
        Application.DoEvents()
        Premi(frm, "ButtonRischioNuovo")
        Premi(frm, "ButtonRischioSalva")
        Assert.Equal("Inserisci la descrizione del rischio!", Ambiente.Messaggi.Last())
        Scrivi(frm, "txtRischioDescr", rischio)
        Premi(frm, "ButtonRischioSalva")
        ' Column names are built from the prefixes. With campoRischi 'RisAttr', this check reads
        ' RisAttrDescr and the later one reads RisAttrMis. With campoDPI 'DPIRiAttr', the link
        ' check reads DPIRiAttrDPIId.
        Assert.Equal(1, Conta(f, tabRischi & " WHERE " & campoRischi & "Descr = '" & rischio & "'"))
        ' The device dialog is prepared before ButtonAddDPI opens it. The chosen device must be
        ' the one with id 1 that the caller inserted.
        AlDialogo(Of DPIRicercaForm)(Sub(d) ScegliDPI(d, nomeDPI))
        Premi(frm, "ButtonAddDPI")
        Assert.Equal(1, Conta(f, tabDPI & " WHERE " & campoDPI & "DPIId = 1"))
        ' Removing the link asks for confirmation. After a Yes the whole link table must be empty.
        Premi(frm, "ButtonDelDPI", DialogResult.Yes)
        Assert.Equal(0, Conta(f, tabDPI))
        Premi(frm, "ButtonRischioModifica")
        Scrivi(frm, "txtRischioMisure", misure)
        Premi(frm, "ButtonRischioSalva", DialogResult.Yes)
        ' The measures are read with no WHERE, which relies on the risk table holding only this
        ' one risk.
        Assert.Equal(misure, Valore(f, "SELECT " & campoRischi & "Mis AS v FROM " & tabRischi))
        Premi(frm, "ButtonRischioElimina", DialogResult.Yes)
        Assert.Equal(0, Conta(f, tabRischi))

        ' Both callers return to TabPageSostanza, so their next ButtonModifica acts on the element
        ' itself and not on a risk.
        tab.SelectedTab = CType(Ambiente.Campo(frm, "TabPageSostanza"), TabPage)
        Application.DoEvents()
    End Sub

    ' Attrezzatura con un rischio e il DPI del rischio
    <Fact>
    Public Sub Attrezzature_ConRischiEDPI()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            ' Device 1 is inserted directly on the main connection, so the risk's device search
            ' has something to find and the link check can expect DPIId 1.
            Ambiente.Comando(Ambiente.Campo(f, "dbCon"), "INSERT INTO DPI (DPIId, DPIGruDPIId, DPINome) VALUES (1, 1, 'Elmetto')").ExecuteNonQuery()
            Dim frm As AttrezziForm = Apri(Of AttrezziForm)(f, "Attrezzature")
            Premi(frm, "ButtonNuovo")
            Premi(frm, "ButtonSalva")
            Assert.Equal({"Inserisci il nome dell'attrezzatura!"}, Ambiente.Messaggi)
            Scrivi(frm, "txtNome", "Scala doppia")
            Scegli(frm, "cmbGruAttr", "Attrezzature per lavori in quota")
            Scegli(frm, "cmbSottoGruAttr", "Scale portatili")
            Premi(frm, "ButtonSalva")
            ' The chosen group and subgroup are both stored as code 1 in AtrrGruAttrCod and
            ' AtrrSgruAttrCodGru.
            Assert.Equal(1, Conta(f, "Attrezzi WHERE AtrrNome = 'Scala doppia' AND AtrrGruAttrCod = 1 AND AtrrSgruAttrCodGru = 1"))
            Assert.Equal("Scala doppia", Selezionato(frm, "TreeViewFamiglie").Text)

            ' 'Scala' finds the tool; the risk 'Caduta in quota' is created, gets and loses
            ' 'Elmetto', is edited and deleted on the Rischi_Attrezzature and DPI_Rischi_Attrezzi
            ' tables.
            CercaERischioConDPI(f, frm, "Scala", "Scala doppia", "Caduta in quota", "Elmetto", "Scala a norma", "Rischi_Attrezzature", "RisAttr", "DPI_Rischi_Attrezzi", "DPIRiAttr")
            Premi(frm, "ButtonModifica")
            Scrivi(frm, "txtDescrizione", "In alluminio")
            Premi(frm, "ButtonSalva", DialogResult.Yes)
            Assert.Equal("In alluminio", Valore(f, "SELECT AtrrDescr AS v FROM Attrezzi"))
            Premi(frm, "ButtonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Attrezzi"))
            ChiudiFigli(f)
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' Sostanza con un rischio e il DPI del rischio
    <Fact>
    Public Sub Sostanze_ConRischiEDPI()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Ambiente.Comando(Ambiente.Campo(f, "dbCon"), "INSERT INTO DPI (DPIId, DPIGruDPIId, DPINome) VALUES (1, 1, 'Guanti')").ExecuteNonQuery()
            Dim frm As SostanzeForm = Apri(Of SostanzeForm)(f, "Sostanze")
            Premi(frm, "ButtonNuovo")
            Premi(frm, "ButtonSalva")
            Assert.Equal({"Inserisci il nome della sostanza!"}, Ambiente.Messaggi)
            Scrivi(frm, "txtNome", "Acetone")
            Premi(frm, "ButtonSalva")
            ' A substance with a name is still refused until a category is chosen.
            Assert.Equal("Seleziona la categoria di appartenenza!", Ambiente.Messaggi.Last())
            Scegli(frm, "cmbCategoria", "Sostanze pericolose")
            Premi(frm, "ButtonSalva")
            ' The chosen category is stored as SostGruSostId 1.
            Assert.Equal(1, Conta(f, "Sostanze WHERE SostNome = 'Acetone' AND SostGruSostId = 1"))
            Assert.Equal("Acetone", Selezionato(frm, "TreeViewFamiglie").Text)

            ' Same flow as for tools, on the Rischi_Sostanze and DPI_Rischi_Sostanze tables with
            ' their RisSost and DPIRiSost prefixes.
            CercaERischioConDPI(f, frm, "Acet", "Acetone", "Irritazione cutanea", "Guanti", "Guanti in nitrile", "Rischi_Sostanze", "RisSost", "DPI_Rischi_Sostanze", "DPIRiSost")
            Premi(frm, "ButtonModifica")
            Scrivi(frm, "txtDescrizione", "Solvente")
            Premi(frm, "ButtonSalva", DialogResult.Yes)
            Assert.Equal("Solvente", Valore(f, "SELECT SostDescr AS v FROM Sostanze"))
            Premi(frm, "ButtonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Sostanze"))
            ChiudiFigli(f)
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' Pericolo di una famiglia, un suo rischio e il DPI del rischio
    <Fact>
    Public Sub Pericoli_ConRischiEDPI()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Ambiente.Comando(Ambiente.Campo(f, "dbCon"), "INSERT INTO DPI (DPIId, DPIGruDPIId, DPINome) VALUES (1, 1, 'Guanti isolanti')").ExecuteNonQuery()
            Dim frm As PericoliForm = Apri(Of PericoliForm)(f, "Pericoli")
            Premi(frm, "ButtonNuovo")
            Premi(frm, "ButtonSalva")
            Assert.Equal({"Inserisci la descrizione del pericolo!"}, Ambiente.Messaggi)
            Scrivi(frm, "txtDescrizione", "Contatto con parti in tensione")
            Premi(frm, "ButtonSalva")
            Assert.Equal("Seleziona la famiglia di appartenenza!", Ambiente.Messaggi.Last())
            Scegli(frm, "cmbFamiglia", "Rischio elettrico")
            Premi(frm, "ButtonSalva")
            ' The chosen family is stored as PerFamId 2, and the risk created later carries the
            ' same value in RisFamId.
            Assert.Equal(1, Conta(f, "Pericoli WHERE PerDescr = 'Contatto con parti in tensione' AND PerFamId = 2"))
            Assert.Equal("Contatto con parti in tensione", Selezionato(frm, "TreeViewFamiglie").Text)

            CType(Ambiente.Campo(frm, "TreeViewFamiglie"), TreeView).SelectedNode = CType(Ambiente.Campo(frm, "TreeViewFamiglie"), TreeView).Nodes(0)
            ' The hazard search dialog is confirmed with ButtonConferma after the search rather
            ' than by a double click.
            AlDialogo(Of PericoliRicercaForm)(Sub(d)
                                                  Scrivi(d, "txtValore", "tensione")
                                                  Premi(d, "buttonCerca")
                                                  Premi(d, "ButtonConferma")
                                              End Sub)
            Premi(frm, "ButtonCerca")
            Assert.Equal("Contatto con parti in tensione", Selezionato(frm, "TreeViewFamiglie").Text)

            Dim tab As TabControl = CType(Ambiente.Campo(frm, "TabControlPrincipale"), TabControl)
            tab.SelectedTab = CType(Ambiente.Campo(frm, "TabPageRischi"), TabPage)
            Application.DoEvents()
            ' The risk steps run inline instead of through CercaERischioConDPI, because hazards
            ' use the Rischi and DPI_Rischi tables and add a check on deletion.
            Premi(frm, "ButtonRischioNuovo")
            Premi(frm, "ButtonRischioSalva")
            Assert.Equal("Inserisci la descrizione del rischio!", Ambiente.Messaggi.Last())
            Scrivi(frm, "txtRischioDescr", "Elettrocuzione")
            Premi(frm, "ButtonRischioSalva")
            Assert.Equal(1, Conta(f, "Rischi WHERE RisDescr = 'Elettrocuzione' AND RisFamId = 2"))
            AlDialogo(Of DPIRicercaForm)(Sub(d) ScegliDPI(d, "isolanti"))
            Premi(frm, "ButtonAddDPI")
            ' The link table stores the device id in DPIDPIId, here the device with id 1 inserted
            ' at the start.
            Assert.Equal(1, Conta(f, "DPI_Rischi WHERE DPIDPIId = 1"))
            Premi(frm, "ButtonDelDPI", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "DPI_Rischi"))
            Premi(frm, "ButtonRischioModifica")
            Scrivi(frm, "txtRischioMisure", "Lavori fuori tensione")
            Premi(frm, "ButtonRischioSalva", DialogResult.Yes)
            Assert.Equal("Lavori fuori tensione", Valore(f, "SELECT RisMis AS v FROM Rischi"))

            ' Con un rischio il pericolo non si elimina
            tab.SelectedTab = CType(Ambiente.Campo(frm, "TabPagePericolo"), TabPage)
            Application.DoEvents()
            ' While a risk exists, ButtonElimina is refused with a message and asks nothing, so no
            ' answer is queued.
            Premi(frm, "ButtonElimina")
            Assert.StartsWith("Impossibile eliminare il Pericolo!", Ambiente.Messaggi.Last())
            tab.SelectedTab = CType(Ambiente.Campo(frm, "TabPageRischi"), TabPage)
            Application.DoEvents()
            ' Once the risk is removed, the same hazard can be edited and then deleted.
            Premi(frm, "ButtonRischioElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Rischi"))

            tab.SelectedTab = CType(Ambiente.Campo(frm, "TabPagePericolo"), TabPage)
            Application.DoEvents()
            Premi(frm, "ButtonModifica")
            Scrivi(frm, "txtLegislazione", "D.Lgs. 81/2008")
            Premi(frm, "ButtonSalva", DialogResult.Yes)
            Assert.Equal("D.Lgs. 81/2008", Valore(f, "SELECT PerLeg AS v FROM Pericoli"))
            Premi(frm, "ButtonElimina", DialogResult.Yes)
            Assert.Equal(0, Conta(f, "Pericoli"))
            ChiudiFigli(f)
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' Banca dati legislativa: il testo di ogni legge portata dal programma si apre, dietro il
    ' controllo della versione dimostrativa; la legge si aggiunge, si trova, si modifica e si elimina
    <Fact>
    Public Sub BancaDatiLegislativa_CreaTrovaModificaElimina()
        ' Le date si scrivono e si leggono come in Italia
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The current culture is kept in cultura and restored in Finally.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim frm As BancaDatiLegislativaForm = Apri(Of BancaDatiLegislativaForm)(f, "Banca Dati Legislativa")
            Dim dgv As DataGridView = CType(Ambiente.Campo(frm, "dgvLegislazione"), DataGridView)
            ' The grid starts with four laws. The final count of 4 after the delete shows that the
            ' table holds only those again.
            Assert.Equal(4, dgv.RowCount)
            ' In demo mode, a click on the Apri column of row 0 only records the demo message.
            Ambiente.Chiama(frm, "dgvLegislazione_CellMouseClick", dgv, New DataGridViewCellMouseEventArgs(dgv.Columns("Apri").Index, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.Equal({"L'apertura del documento non è disponibile nella versione demo!"}, Ambiente.Messaggi)
            ' Dietro il controllo demo Apri estrae il testo di ogni legge portata dal programma e
            ' lo passa al sistema (qui nessun programma lo apre)
            Protezione.Demo = False
            For i As Integer = 0 To 3
                ' The extracted PDF is expected in the Tormeza temp folder, under the LegFile name
                ' with its extension changed to .pdf.
                Dim pdf As String = Path.Combine(Path.GetTempPath(), "Tormeza", Path.ChangeExtension(CStr(dgv.Rows(i).Cells("LegFile").Value), ".pdf"))
                ' Deleting the file first means the reader below opens a file written by this
                ' click.
                File.Delete(pdf)
                Dim ex As Exception = Record.Exception(Sub() Ambiente.Chiama(frm, "dgvLegislazione_CellMouseClick", dgv, New DataGridViewCellMouseEventArgs(dgv.Columns("Apri").Index, i, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))))
                ' A Win32Exception is allowed for when the system has no program to open a PDF.
                Assert.True(ex Is Nothing OrElse TypeOf ex Is ComponentModel.Win32Exception)
                Dim lettore As New iTextSharp.text.pdf.PdfReader(pdf)
                ' Each extracted file must be a readable PDF with one page.
                Assert.Equal(1, lettore.NumberOfPages)
                lettore.Close()
            Next
            ' The four opens add no message to the single demo message.
            Assert.Single(Ambiente.Messaggi)

            Dim testo As String = Path.Combine(Ambiente.Cartella, "circolare.pdf")
            ' A file whose text is just the PDF header is enough to serve as the reference file.
            File.WriteAllText(testo, "%PDF-1.4")
            Premi(frm, "ButtonNuovo")
            Premi(frm, "ButtonSalva")
            ' Validation asks for the date first. After the other fields are filled, it asks for
            ' the file.
            Assert.Equal("Inserisci la data di riferimento!", Ambiente.Messaggi.Last())
            ' La data come la scrive l'utente, poi l'uscita dal campo la completa
            Dim data As TextDate = CType(Ambiente.Campo(frm, "txtData"), TextDate)
            ' Un giorno che il mese non ha, o il giorno zero, si cancella
            For Each impossibile As String In {"31042019", "00052019"}
                data.Text = impossibile
                CType(Ambiente.Campo(frm, "txtTipo"), Control).Focus()
                ' Moving focus to txtTipo is what triggers the date check on txtData.
                Assert.Equal("", data.Text)
            Next
            data.Text = "20052019"
            CType(Ambiente.Campo(frm, "txtTipo"), Control).Focus()
            ' '20052019' is completed to 20/05/2019 in it-IT order, and the next checks show it
            ' stored as 20 May 2019.
            Assert.Equal("20/05/2019", data.Text)
            Scrivi(frm, "txtTipo", "Circolare")
            Scrivi(frm, "txtNumero", "12")
            Scrivi(frm, "txtOggetto", "Zone a rischio di esplosione")
            Premi(frm, "ButtonSalva")
            Assert.Equal("Seleziona il file di riferimento!", Ambiente.Messaggi.Last())
            Scrivi(frm, "txtFile", testo)
            Premi(frm, "ButtonSalva")
            Assert.Equal(1, Conta(f, "Legislazione WHERE LegOggetto = 'Zone a rischio di esplosione' AND LegNumero = '12'"))
            Assert.Equal(New Date(2019, 5, 20), Valore(f, "SELECT LegData AS v FROM Legislazione WHERE LegNumero = '12'"))

            AlDialogo(Of BancaDatiLegislativaRicercaForm)(Sub(d)
                                                              ' "*" nel testo cercato è una lettera, non un carattere jolly
                                                              CercaInGriglia(d, "Zone*esplosione", "dgvLegislazione", Nothing, 0)
                                                              ' A second search for 'Zone' finds the one new law
                                                              ' as the only row and opens it by double click.
                                                              CercaInGriglia(d, "Zone", "dgvLegislazione", "dgvLegislazione_CellDoubleClick")
                                                          End Sub)
            Premi(frm, "ButtonCerca")
            Assert.Equal("Zone a rischio di esplosione", CType(Ambiente.Campo(frm, "txtOggetto"), Control).Text)

            Premi(frm, "ButtonModifica")
            Scrivi(frm, "txtTipo", "Circolare ministeriale")
            Premi(frm, "ButtonSalva", DialogResult.Yes)
            Assert.Equal("Circolare ministeriale", Valore(f, "SELECT LegTipo AS v FROM Legislazione WHERE LegNumero = '12'"))
            ' After the edit is saved, ButtonCerca is enabled again.
            Assert.True(CType(Ambiente.Campo(frm, "ButtonCerca"), Button).Enabled)
            Premi(frm, "ButtonElimina", DialogResult.Yes)
            Assert.Equal(4, Conta(f, "Legislazione"))
        Finally
            Chiudi(f)
            ' Demo goes back to True, and the culture saved at the start is restored.
            Protezione.Demo = True
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ' Modulistica: la ricerca dei modelli; salvarne una copia, dietro il controllo demo
    <Fact>
    Public Sub Modulistica_CercaESalvataggioDemo()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim frm As ModelliForm = Apri(Of ModelliForm)(f, "Modulistica")
            ' ModelliForm lists its models in a grid also named dgvLegislazione. Three models are
            ' shipped, and 'Registro' narrows them to one.
            Dim dgv As DataGridView = CType(Ambiente.Campo(frm, "dgvLegislazione"), DataGridView)
            Assert.Equal(3, dgv.RowCount)
            Scrivi(frm, "txtValore", "Registro")
            Premi(frm, "ButtonCerca")
            Assert.Equal(1, dgv.RowCount)
            Assert.Equal("Registro delle presenze ai corsi", dgv.Rows(0).Cells("ModDescr").Value)
            ' In demo mode the Salva click only records the demo message.
            Ambiente.Chiama(frm, "dgvLegislazione_CellMouseClick", dgv, New DataGridViewCellMouseEventArgs(dgv.Columns("Salva").Index, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.Equal({"Il salvataggio del documento non è disponibile nella versione demo!"}, Ambiente.Messaggi)
            ' Dietro il controllo demo ogni modello portato dal programma si salva dove si sceglie
            Protezione.Demo = False
            ' An empty filter brings back all three rows, in the order that titoli follows.
            Scrivi(frm, "txtValore", "")
            Premi(frm, "ButtonCerca")
            Dim titoli As String() = {"CONSEGNA DEI DISPOSITIVI", "REGISTRO DELLE PRESENZE", "SEGNALAZIONE DI INFORTUNIO"}
            For i As Integer = 0 To 2
                Dim copia As String = Path.Combine(Ambiente.Cartella, Guid.NewGuid().ToString("N") & ".doc")
                ' Percorsi supplies the path the save dialog would return, so each copy lands in a
                ' new file under Ambiente.Cartella.
                Ambiente.Percorsi.Enqueue(copia)
                Ambiente.Chiama(frm, "dgvLegislazione_CellMouseClick", dgv, New DataGridViewCellMouseEventArgs(dgv.Columns("Salva").Index, i, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                Assert.Equal("Documento salvato correttamente!", Ambiente.Messaggi.Last())
                ' Each copy's text must contain its model's title; for example, row 1 must contain
                ' 'REGISTRO DELLE PRESENZE'.
                Assert.Contains(titoli(i), File.ReadAllText(copia))
            Next
            ' One demo message plus three success messages gives 4.
            Assert.Equal(4, Ambiente.Messaggi.Count)
            ChiudiFigli(f)
        Finally
            Chiudi(f)
            Protezione.Demo = True
        End Try
    End Sub

    ' Opzioni (finestra modale, confermata dal test): la ricerca automatica si salva
    <Fact>
    Public Sub Opzioni_SalvaLaRicercaAutomatica()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            ' The stored value is read first, so the test works whichever way the option starts.
            Dim prima As Boolean = CBool(Valore(f, "SELECT OpzRicAut AS v FROM Opzioni"))
            ' The options window is modal, so its action is registered before the click that shows
            ' it. The action checks that the box mirrors the stored value, flips it and confirms.
            AlDialogo(Of OpzioniForm)(Sub(d)
                                          Dim chk As CheckBox = CType(Ambiente.Campo(d, "chkRicAut"), CheckBox)
                                          Assert.Equal(prima, chk.Checked)
                                          chk.Checked = Not prima
                                          Premi(d, "ButtonConferma")
                                      End Sub)
            Ambiente.Clicca(f, "Opzioni")
            ' The flip must reach both the Opzioni table and the main form's opz object.
            Assert.Equal(Not prima, CBool(Valore(f, "SELECT OpzRicAut AS v FROM Opzioni")))
            Assert.Equal(Not prima, CType(Ambiente.Campo(f, "opz"), Opzioni).RicercaAutomatica)
            ' The options window opens no MDI child.
            Assert.Empty(f.MdiChildren)
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' Copia Azienda (finestra modale guidata dal test): la copia porta sedi, rappresentante,
    ' medico, lavoratori, aree e mansioni nella nuova azienda
    <Fact>
    Public Sub CopiaAzienda_CopiaIDati()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim con As Object = Ambiente.Campo(f, "dbCon")
            ' Company 1 is seeded with one row in each table the copy carries. Aziende,
            ' Sedi_Operative, Aree_Lavoro and Mansioni use positional values.
            For Each sql As String In {
                "INSERT INTO Aziende VALUES (1, 'Officina Rossi', 'Via Roma 1', '', '35100', '', 'Padova', 'PD', 'Meccanica', '25.62', 1, '01234567890', '', '049000000', '', '')",
                "INSERT INTO Sedi_Operative VALUES (1, 1, 'Via Roma 1', '', '35100', '', 'Padova', 'PD')",
                "INSERT INTO Anagrafica_Rapp_Legali (RaleId, RaleAzieCod, RaleNome, RaleCittaNasc, RaleTel, RaleCell, RaleEmail) VALUES (1, 1, 'Mario Rossi', 'Padova', '', '', '')",
                "INSERT INTO Anagrafica_Medici (MediId, MediAzieCod, MediNome, MediCittaNasc, MediTel, MediCell, MediEmail) VALUES (1, 1, 'Anna Bianchi', 'Venezia', '', '', '')",
                "INSERT INTO Lavoratori (LavoId, LavoAzieCod, LavoNome, LavoCittaNasc, LavoTel, LavoCell, LavoEmail, LavoSesso) VALUES (1, 1, 'Luca Verdi', 'Padova', '', '', '', 'M')",
                "INSERT INTO Aree_Lavoro VALUES (1, 1, 'Officina', '', 1)",
                "INSERT INTO Mansioni VALUES (1, 1, 'Tornitore', '', 1)"}
                Ambiente.Comando(con, sql).ExecuteNonQuery()
            Next
            ' Three confirms cover the cases in order: no code, the unknown code 9, and then
            ' company 1, which succeeds. The action closes the dialog itself afterwards.
            AlDialogo(Of CopiaAziendaForm)(Sub(d)
                                               Premi(d, "ButtonConferma")
                                               Scrivi(d, "txtCodice", "9")
                                               Premi(d, "ButtonConferma")
                                               Scrivi(d, "txtCodice", "1")
                                               Premi(d, "ButtonConferma")
                                               d.Close()
                                           End Sub)
            Ambiente.Clicca(f, "Copia Azienda")
            ' The three messages match those cases in order. The last reports code 2 for the new
            ' company, whose name is 'Copia di' followed by the source name.
            Assert.Equal({"Seleziona l'azienda da copiare!", "Il codice inserito non è associato a nessun'azienda!", "Elaborazione terminata correttamente." & Environment.NewLine & "La nuova azienda è stata creata con il codice [2]"}, Ambiente.Messaggi)
            Assert.Equal("Copia di Officina Rossi", Valore(f, "SELECT AzieRaso AS v FROM Aziende WHERE AzieCod = 2"))
            ' Each copied table must hold exactly one matching row for company 2.
            For Each tabella As String In {"Sedi_Operative WHERE SeopAzieCod = 2", "Anagrafica_Rapp_Legali WHERE RaleAzieCod = 2 AND RaleNome = 'Mario Rossi'", "Anagrafica_Medici WHERE MediAzieCod = 2", "Lavoratori WHERE LavoAzieCod = 2 AND LavoNome = 'Luca Verdi'", "Aree_Lavoro WHERE AreAzieCod = 2", "Mansioni WHERE MansAzieCod = 2 AND MansNome = 'Tornitore'"}
                Assert.Equal(1, Conta(f, tabella))
            Next
            ' The new company's AzieSeOpId must equal the id of the seat copied for it.
            Assert.Equal(Valore(f, "SELECT SeopId AS v FROM Sedi_Operative WHERE SeopAzieCod = 2"), Valore(f, "SELECT AzieSeOpId AS v FROM Aziende WHERE AzieCod = 2"))
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' Informazioni su..., Guida, Web, i programmi ospiti e i tre strumenti di attivazione: qui
    ' nessun programma ospite c'è, e per ognuno compare il messaggio del codice
    <Fact>
    Public Sub Informazioni_Programmi_Attivazione()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim titolo As String = "", versione As String = ""
            ' Title and version are read while InfoForm is open, and then it is closed with OK.
            AlDialogo(Of InfoForm)(Sub(d)
                                       titolo = CType(Ambiente.Campo(d, "LabelTitolo"), Label).Text
                                       versione = CType(Ambiente.Campo(d, "LabelVersione"), Label).Text
                                       Premi(d, "ButtonOK")
                                   End Sub)
            Ambiente.Clicca(f, "Informazioni su...")
            ' Nome e versione dell'assembly avviato (sotto i test quelli dell'esecutore), nel formato della schermata iniziale
            Assert.False(String.IsNullOrEmpty(titolo))
            ' The version must look like 'Versione 1.05': one or more digits, a dot, then exactly
            ' two digits.
            Assert.Matches("^Versione \d+\.\d\d$", versione)

            ' These cover three host programs and three activation tools. Each click adds one
            ' message, in click order.
            For Each k As String In {"WordNewDoc", "ExcelNewDoc", "AccessNewDoc", "Richiedi chiave di attivazione", "Attiva modulo", "Rimuovi Licenze"}
                Ambiente.Clicca(f, k)
            Next
            Assert.Equal({"Microsoft Word non risulta correttamente installato!", "Microsoft Excel non risulta correttamente installato!", "Microsoft Access non risulta correttamente installato!", "Funzione non disponibile nella versione demo!", "Funzione non disponibile nella versione demo!", "Funzione non disponibile nella versione demo!"}, Ambiente.Messaggi)
            ' Blocco note e calcolatrice mostrano il messaggio dell'eccezione
            Ambiente.Clicca(f, "Blocco Note")
            ' Blocco Note and Calcolatrice add one message each, bringing the total to 8.
            Ambiente.Clicca(f, "Calcolatrice")
            Assert.Equal(8, Ambiente.Messaggi.Count)
            ' La Guida trova il manuale portato dal programma e lo passa al sistema
            Ambiente.Clicca(f, "Guida")
            ' The guide only has to avoid the file-not-found message. Any other message it adds is
            ' not counted.
            Assert.DoesNotContain(Ambiente.Messaggi, Function(m) m.StartsWith("Impossibile trovare il file"))
            ' Web avvia l'indirizzo senza Try: senza browser l'eccezione arriva al chiamante
            Dim ex As Exception = Record.Exception(Sub() Ambiente.Clicca(f, "Web"))
            ' As with the PDFs, a Win32Exception is allowed when the system has nothing to open
            ' the address with.
            Assert.True(ex Is Nothing OrElse TypeOf ex Is ComponentModel.Win32Exception)
            ' None of these tools may hide the main window or leave an MDI child open.
            Assert.True(f.Visible)
            Assert.Empty(f.MdiChildren)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub Database_BackupPercorsoECartellaDocumenti()
        ' A database file of its own lets the test compare bytes and switch to a copy without
        ' affecting other tests.
        Dim db As String = Ambiente.NuovoDatabase()
        Dim f As MainForm = Ambiente.AvviaMainForm(db)
        Try
            ' Backup: il database in uso copiato nel file scelto
            Dim copia As String = Path.Combine(Ambiente.Cartella, Guid.NewGuid().ToString("N") & ".mdb")
            ' The queued path answers the backup's save dialog.
            Ambiente.Percorsi.Enqueue(copia)
            Ambiente.Clicca(f, "Backup Database")
            Assert.Equal({"Backup creato correttamente!"}, Ambiente.Messaggi)
            ' The backup must be a byte-for-byte copy of the database in use.
            Assert.Equal(File.ReadAllBytes(db), File.ReadAllBytes(copia))

            ' Percorso Database: la copia diventa il database in uso
            Ambiente.Comando(Ambiente.Connessione(copia), "INSERT INTO Comuni (ComuCod, ComuDes) VALUES ('X999', 'Solo nella copia')").ExecuteNonQuery()
            ' A row written only into the copy tells the two databases apart. The same path is
            ' then queued for the Percorso Database dialog.
            Ambiente.Percorsi.Enqueue(copia)
            Ambiente.Clicca(f, "Percorso Database")
            Assert.Equal("Database: " & copia, CType(Ambiente.Campo(f, "ToolStripStatusLabelDB"), ToolStripStatusLabel).Text)
            ' dbCon now reads the copy, so the row that exists only there is found.
            Assert.Equal("Solo nella copia", Ambiente.Scalare(Ambiente.Campo(f, "dbCon"), "SELECT ComuDes AS v FROM Comuni WHERE ComuCod = 'X999'"))

            ' Percorso Cartella: la nuova cartella dei documenti nella barra di stato
            Dim cartella As String = Directory.CreateDirectory(Path.Combine(Ambiente.Cartella, Guid.NewGuid().ToString("N"))).FullName
            ' A new empty folder under Ambiente.Cartella answers the folder dialog and becomes the
            ' documents folder shown in the status bar.
            Ambiente.Percorsi.Enqueue(cartella)
            Ambiente.Clicca(f, "Percorso Cartella Documenti")
            Assert.Equal("Cartella documenti acquisiti: " & cartella, CType(Ambiente.Campo(f, "ToolStripStatusLabelDoc"), ToolStripStatusLabel).Text)
        Finally
            Chiudi(f)
        End Try
    End Sub

End Class

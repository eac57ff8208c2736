' Sviste messe a posto nelle anagrafiche (gaps.md §6 e §7): ogni prova fallisce sul codice com'era.
Imports Tormeza

Public Class SlittamentiAnagraficheTests

    ' AttrezziForm (strumento Attrezzature): un'attrezzatura del gruppo "Altro", che non ha nodo
    ' nell'albero, si salva e si modifica (prima NullReferenceException dopo il salvataggio)
    <Fact>
    Public Sub AttrezzoDelGruppoAltroSalvatoEModificato()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Ambiente.Clicca(f, "Attrezzature")
            Dim a As AttrezziForm = f.MdiChildren.OfType(Of AttrezziForm)().Single()
            Dim premi = Sub(b As String) CType(Ambiente.Campo(a, b), Button).PerformClick()
            premi("ButtonNuovo")
            CType(Ambiente.Campo(a, "txtNome"), Control).Text = "Transpallet"
            Dim gruppo As Object = Ambiente.Campo(a, "cmbGruAttr")
            gruppo.SelectedIndex = gruppo.Items.Count - 1
            premi("ButtonSalva")
            premi("ButtonModifica")
            CType(Ambiente.Campo(a, "txtNome"), Control).Text = "Carrello"
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            premi("ButtonSalva")
            Dim con As Object = Ambiente.Campo(f, "dbCon")
            Assert.Equal("Carrello", Ambiente.Scalare(con, "SELECT AtrrNome AS v FROM Attrezzi WHERE AtrrGruAttrCod = 7"))
            Assert.Equal("Carrello", CType(Ambiente.Campo(a, "txtNome"), Control).Text)
            ' e si ritrova con la ricerca
            premi("ButtonNuovo") : premi("ButtonAnnulla")
            AlDialogo(Of SostanzeAttrezziMansioniRicercaForm)(Sub(r) Ambiente.Chiama(r, "dgvSostanze_CellDoubleClick", Nothing, New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))))
            premi("ButtonCerca")
            Assert.Equal("Carrello", CType(Ambiente.Campo(a, "txtNome"), Control).Text)
        Finally
            For Each c As Form In f.MdiChildren : c.Dispose() : Next
            f.Close()
        End Try
    End Sub

    ' LavoratoriForm dei preposti: date di designazione e di fine incarico mostrate e salvate
    <Fact>
    Public Sub PrepostoMostraESalvaLeDate()
        Dim con As Object = Ambiente.Connessione()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim cod As Integer = Lavoratore.InserisciLavoratore(New Lavoratore With {.CodiceAzienda = 1, .Nominativo = "Sara Rosa", .Preposto = True, .DataInizioPreposto = New Date(2024, 3, 4), .DataFinePreposto = New Date(2027, 3, 4)}, con)
        Using l As New LavoratoriForm("PR", 1, New Opzioni(), con)
            l.Show()
            Assert.Equal(New Date(2024, 3, 4), CType(Ambiente.Campo(l, "txtDataDesignazione"), TextDate).Value)
            Assert.Equal(New Date(2027, 3, 4), CType(Ambiente.Campo(l, "txtDataFineIncarico"), TextDate).Value)
            CType(Ambiente.Campo(l, "ButtonModifica"), Button).PerformClick()
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            CType(Ambiente.Campo(l, "ButtonSalva"), Button).PerformClick()
        End Using
        Assert.Equal(New Date(2027, 3, 4), Lavoratore.DettaglioLavoratore(cod, con).DataFinePreposto)
    End Sub

    ' Un lavoratore con telefono e mansioni, confermato senza cambi nella finestra data
    Private Shared Function TelefonoEMansioniDopo(ByVal conferma As Func(Of Integer, Object, Form)) As String
        Dim con As Object = Ambiente.Connessione()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim cod As Integer = Lavoratore.InserisciLavoratore(New Lavoratore With {.CodiceAzienda = 1, .Nominativo = "Carlo Neri", .Datore = True, .RLST = True, .NumeroTelefono = "049 1", .Mansioni = "Saldatore; "}, con)
        Using d As Form = conferma(cod, con)
            d.Show()
            CType(Ambiente.Campo(d, "ButtonConferma"), Button).PerformClick()
        End Using
        Dim l As Lavoratore = Lavoratore.DettaglioLavoratore(cod, con)
        Return l.NumeroTelefono & " | " & l.Mansioni
    End Function

    ' DatoreLavoroForm: la modifica del datore di lavoro tiene gli altri dati del lavoratore
    <Fact>
    Public Sub DatoreModificatoTieneTelefonoEMansioni()
        Assert.Equal("049 1 | Saldatore; ", TelefonoEMansioniDopo(Function(cod, con) New DatoreLavoroForm(cod, 1, con)))
    End Sub

    ' RLSForm: la modifica dell'RLS tiene gli altri dati del lavoratore
    <Fact>
    Public Sub RLSModificatoTieneTelefonoEMansioni()
        Assert.Equal("049 1 | Saldatore; ", TelefonoEMansioniDopo(Function(cod, con) New RLSForm(cod, 1, con)))
    End Sub

    ' RLSForm: l'attestato di un altro ruolo (qui RSPP) non si mostra né si salva come "RS"
    <Fact>
    Public Sub RLSNonPrendeLAttestatoDiUnAltroRuolo()
        Dim con As Object = Ambiente.Connessione()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim cod As Integer = Lavoratore.InserisciLavoratore(New Lavoratore With {.CodiceAzienda = 1, .Nominativo = "Carlo Neri", .RSPP = True, .RLST = True}, con)
        AttestatoLavoratore.InserisciAttestatoLavoratore(New AttestatoLavoratore With {.CodiceLavoratore = cod, .Tipologia = "RP", .EnteEmittente = "Ente RSPP"}, con)
        Using r As New RLSForm(cod, 1, con)
            r.Show()
            Assert.Equal("", CType(Ambiente.Campo(r, "txtEmittente"), Control).Text)
            CType(Ambiente.Campo(r, "ButtonConferma"), Button).PerformClick()
        End Using
        Assert.Equal(0, CInt(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Attestati_Lavoratori WHERE AtlaType = 'RS'")))
    End Sub

    ' FormazioneForm: il pulsante degli organismi paritetici dei lavoratori a rischio medio apre la
    ' loro gestione come i pulsanti delle altre schede
    <Fact>
    Public Sub OrganismiPariteticiDaiLavoratoriARischioMedio()
        Dim con As Object = Ambiente.Connessione()
        Ambiente.Comando(con, "INSERT INTO Aziende VALUES (1, 'Officina Rossi', 'Via Roma 1', '', '35100', '', 'Padova', 'PD', 'Meccanica', '', 1, '01234567890', '', '049000000', '', '')").ExecuteNonQuery()
        Dim aperta As Boolean = False
        Using ff As New FormazioneForm(1, New Opzioni(), con)
            AlDialogo(Of OrganismiPariteticiForm)(Sub(o)
                                                      aperta = True
                                                      o.DialogResult = DialogResult.Cancel
                                                  End Sub)
            Ambiente.Chiama(Ambiente.Campo(ff, "ButtonGestisciOrgParLavM"), "OnClick", EventArgs.Empty)
        End Using
        Assert.True(aperta)
    End Sub

    ' BancaDatiLegislativaRicercaForm: cercando per data, cambiare la data rifà la ricerca
    <Fact>
    Public Sub RicercaLeggiRifattaAlCambioDiData()
        Using r As New BancaDatiLegislativaRicercaForm(New Opzioni(), Ambiente.Connessione())
            Dim campo As Object = Ambiente.Campo(r, "cmbCampo")
            campo.SelectedItem = "Data"
            Ambiente.Chiama(r, "cmbCampo_SelectionChangeCommitted", campo, EventArgs.Empty)
            CType(Ambiente.Campo(r, "dtpData"), DateTimePicker).Value = New Date(2008, 4, 9)
            Dim g As DataGridView = Ambiente.Campo(r, "dgvLegislazione")
            Assert.Equal(1, g.RowCount)
            Assert.Equal("81", CStr(g.Rows(0).Cells("LegNumero").Value))
        End Using
    End Sub

End Class

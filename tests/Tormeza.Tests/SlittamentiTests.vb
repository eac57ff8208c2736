' Sviste messe a posto (gaps.md §6): ogni prova fallisce sul codice com'era.
Imports Tormeza

''' <summary>
''' Each test below drives a form or shared method through the helpers in Ambiente. It clears
''' Ambiente.Messaggi and Ambiente.Risposte first, so queued answers and counted messages belong
''' only to that test.
''' </summary>
Public Class SlittamentiTests

    <Fact>
    Public Sub RimuoviLicenzeRispostoNoTieneLeLicenze()
        Dim con As Object = Ambiente.Connessione()
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Ambiente.Risposte.Enqueue(DialogResult.No)
            ' The single queued No is the answer the removal receives. RimuoviLicenze must then
            ' return False instead of going ahead.
            Assert.False(Licenza.RimuoviLicenze(con))
    End Sub

    <Fact>
    Public Sub EliminaAziendaToglieIRischiDelleFasi()
        Dim con As Object = Ambiente.Connessione()
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            ' The row points at company 99, and no Aziende row with that code is inserted. The
            ' count below can reach zero only if EliminaAzienda deletes Rischi_Fasi rows by
            ' company code.
            Ambiente.Comando(con, "INSERT INTO Rischi_Fasi(RisFaId, RisFaAzieCod) VALUES (1, 99)").ExecuteNonQuery()
            ' One Yes is queued for the confirmation that EliminaAzienda raises before deleting.
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            Azienda.EliminaAzienda(99, con)
            Assert.Equal(0, CInt(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Rischi_Fasi")))
    End Sub

    ' CopiaAziendaForm: un'azienda senza medico si copia (prima NullReferenceException a metà
    ' copia), col nome e il suo apostrofo una volta sola
    <Fact>
    Public Sub CopiaAziendaSenzaMedico()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Dim d As CopiaAziendaForm = Nothing
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Dim con As Object = Ambiente.Campo(f, "dbCon")
            ' The doubled quote inside the SQL literal stores a single apostrophe, so the company
            ' name holds exactly one. No Anagrafica_Medici row is inserted, which makes this a
            ' company without a doctor.
            Ambiente.Comando(con, "INSERT INTO Aziende VALUES (1, 'Officina d''Orso', 'Via Roma 1', '', '35100', '', 'Padova', 'PD', 'Meccanica', '25.62', 1, '01234567890', '', '049000000', '', '')").ExecuteNonQuery()
            Ambiente.Comando(con, "INSERT INTO Sedi_Operative VALUES (1, 1, 'Via Roma 1', '', '35100', '', 'Padova', 'PD')").ExecuteNonQuery()
            Ambiente.Comando(con, "INSERT INTO Anagrafica_Rapp_Legali (RaleId, RaleAzieCod, RaleNome, RaleCittaNasc, RaleTel, RaleCell, RaleEmail) VALUES (1, 1, 'Mario Rossi', 'Padova', '', '', '')").ExecuteNonQuery()
            d = New CopiaAziendaForm(Ambiente.Campo(f, "opz"), con)
            d.Show()
            CType(Ambiente.Campo(d, "txtCodice"), Control).Text = "1"
            CType(Ambiente.Campo(d, "ButtonConferma"), Button).PerformClick()
            ' DoEvents processes pending window messages, so any work queued by the Confirm click
            ' finishes before the database is read.
            Application.DoEvents()
            ' The copy receives code 2, next to the original's code 1. Its legal representative
            ' must be duplicated under that code.
            Assert.Equal(1, CInt(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Anagrafica_Rapp_Legali WHERE RaleAzieCod = 2")))
            ' No doctor row may be created for a source that has none.
            Assert.Equal(0, CInt(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Anagrafica_Medici")))
            ' Reading the name back with one apostrophe shows it was not escaped twice on the way
            ' through the copy.
            Assert.Equal("Copia di Officina d'Orso", Ambiente.Scalare(con, "SELECT AzieRaso AS v FROM Aziende WHERE AzieCod = 2"))
        Finally
            If d IsNot Nothing Then d.Dispose()
            f.Close()
        End Try
    End Sub

    ' LavoratoriForm dei preposti, come lo apre la valutazione dei rischi: Modifica → Salva tiene
    ' telefono e mansioni del lavoratore (prima li cancellava); la copia si seleziona
    <Fact>
    Public Sub LavoratoreModificatoTieneTelefonoEMansioni()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Dim l As LavoratoriForm = Nothing
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Dim con As Object = Ambiente.Campo(f, "dbCon")
            ' The "PR" mode with company 1 matches how the risk assessment opens the form for
            ' supervisors.
            l = New LavoratoriForm("PR", 1, Ambiente.Campo(f, "opz"), con)
            l.Show()
            Dim premi = Sub(b As String)
                            CType(Ambiente.Campo(l, b), Button).PerformClick()
                            Application.DoEvents()
                        End Sub
            premi("ButtonNuovo")
            CType(Ambiente.Campo(l, "txtNominativo"), Control).Text = "Sara Rosa"
            premi("ButtonSalva")
            ' Phone and tasks are written straight into the table, not through the form. The later
            ' Save must therefore keep them rather than overwrite them with the form's values.
            Ambiente.Comando(con, "UPDATE Lavoratori SET LavoTel = '049 1', LavoMans = 'Saldatore; '").ExecuteNonQuery()
            premi("ButtonModifica")
            ' The apostrophe in the new name exercises quoting on the update path.
            CType(Ambiente.Campo(l, "txtNominativo"), Control).Text = "Sara D'Orsi"
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            premi("ButtonSalva")
            ' The filter also requires LavoSwPreposto to still be True, so the edit must keep the
            ' supervisor flag as well.
            Assert.Equal("049 1", Ambiente.Scalare(con, "SELECT LavoTel AS v FROM Lavoratori WHERE LavoNome = 'Sara D''Orsi' AND LavoSwPreposto = True"))
            Assert.Equal("Saldatore; ", Ambiente.Scalare(con, "SELECT LavoMans AS v FROM Lavoratori"))
            ' Copia → si apre la copia, col nome e il suo apostrofo una volta sola
            premi("ButtonCopia")
            ' After Copy, the form shows the new record, prefixed with "Copia di" and with the
            ' apostrophe not doubled.
            Assert.Equal("Copia di Sara D'Orsi", CType(Ambiente.Campo(l, "txtNominativo"), Control).Text)
        Finally
            If l IsNot Nothing Then l.Dispose()
            f.Close()
        End Try
    End Sub

    ' DocumentiRicercaForm: "Diverso da" su una colonna di testo (prima il valore andava senza apici)
    <Fact>
    Public Sub RicercaDocumentiDiversoDa()
        Dim con As Object = Ambiente.Connessione()
        ' Both documents share group G and subgroup S, and those rows are inserted before the
        ' documents that reference them.
        For Each sql As String In {"INSERT INTO Documenti_Gruppi VALUES ('G', 'Gruppo')", "INSERT INTO Documenti_Sottogruppi VALUES ('G', 'S', 'Sotto')",
                                   "INSERT INTO Documenti (DocuId, DocuCod, DocuDes, DocuGruCod, DocuSGruCod) VALUES (1, 'D1', 'Patente', 'G', 'S')",
                                   "INSERT INTO Documenti (DocuId, DocuCod, DocuDes, DocuGruCod, DocuSGruCod) VALUES (2, 'D2', 'Visita', 'G', 'S')"}
            Ambiente.Comando(con, sql).ExecuteNonQuery()
        Next
        Using d As New DocumentiRicercaForm(New Opzioni(), con)
            Dim campo As System.Windows.Forms.ComboBox = Ambiente.Campo(d, "cmbCampo"), criteri As System.Windows.Forms.ComboBox = Ambiente.Campo(d, "cmbCriteri")
            campo.SelectedItem = "Descrizione"
            criteri.SelectedItem = "Diverso da"
            CType(Ambiente.Campo(d, "txtValore"), Control).Text = "Patente"
            ' Cerca is invoked directly, so the filter comes from the three field values just set.
            Ambiente.Chiama(d, "Cerca")
            Dim g As DataGridView = Ambiente.Campo(d, "dgvDocumenti")
            ' "Diverso da" with "Patente" leaves only document D2. This works only when the text
            ' value is quoted in the filter.
            Assert.Equal(1, g.RowCount)
            Assert.Equal("Visita", CStr(g.Rows(0).Cells(2).Value))
        End Using
    End Sub

    ' ComuniForm: dopo Modifica → Salva la griglia torna abilitata
    <Fact>
    Public Sub ComuneModificatoRiabilitaLaGriglia()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Ambiente.Comando(Ambiente.Campo(f, "dbCon"), "INSERT INTO Comuni VALUES ('F205', 'Milano', 'MI', '02', '20100', '03')").ExecuteNonQuery()
            Dim c As New ComuniForm(Ambiente.Campo(f, "opz"), Ambiente.Campo(f, "dbCon"), f)
            c.Show()
            ' This first Modify and Save runs on the existing Milano row without changing any
            ' field.
            CType(Ambiente.Campo(c, "buttonModifica"), Button).PerformClick()
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            CType(Ambiente.Campo(c, "buttonSalva"), Button).PerformClick()
            Application.DoEvents()
            ' Exactly one message is expected after the confirmed save.
            Assert.Equal(1, Ambiente.Messaggi.Count)
            Assert.True(CType(Ambiente.Campo(c, "dgvComuni"), DataGridView).Enabled)
            ' Un comune nuovo, poi modificato, resta quello corrente
            CType(Ambiente.Campo(c, "buttonNuovo"), Button).PerformClick()
            ' Ambiente.Campo returns Object, so .Text is resolved late-bound here.
            Ambiente.Campo(c, "txtCodice").Text = "Z404"
            Ambiente.Campo(c, "txtDescrizione").Text = "Zelo"
            Ambiente.Campo(c, "txtProvincia").Text = "LO"
            ' No answer is queued for this save of a new record. The next Modify and Save, which
            ' does get a Yes, must leave codComune at Z404.
            CType(Ambiente.Campo(c, "buttonSalva"), Button).PerformClick()
            CType(Ambiente.Campo(c, "buttonModifica"), Button).PerformClick()
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            CType(Ambiente.Campo(c, "buttonSalva"), Button).PerformClick()
            Assert.Equal("Z404", Ambiente.Campo(c, "codComune"))
        Finally
            For Each c As Form In f.MdiChildren : c.Dispose() : Next
            f.Close()
        End Try
    End Sub

    ' BancaDatiLegislativaForm: tolte tutte le leggi, la prima nuova ricarica la griglia con "Apri"
    <Fact>
    Public Sub LegislazioneVuotaPoiUnaLegge()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            Dim con As Object = Ambiente.Campo(f, "dbCon")
            Dim codici As New List(Of Integer)
            ' The codes are collected first and the reader is closed before any delete, so no
            ' reader stays open on the connection while rows are removed.
            Dim r As Object = Ambiente.Comando(con, "SELECT LegCod FROM Legislazione").ExecuteReader()
            While r.Read() : codici.Add(CInt(r("LegCod"))) : End While
            r.Close()
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            For Each c As Integer In codici
                ' One Yes is queued per deletion. Each EliminaLegislazione call must return True.
                Ambiente.Risposte.Enqueue(DialogResult.Yes)
                Assert.True(Legislazione.EliminaLegislazione(c, con))
            Next
            ' This form is built while the Legislazione table is empty, so its grid starts with no
            ' data.
            Dim b As New BancaDatiLegislativaForm(Ambiente.Campo(f, "opz"), con, f)
            Legislazione.InserisciLegislazione(New Legislazione With {.Data = New Date(2008, 4, 9), .Numero = "81", .Tipo = "D.Lgs.", .Oggetto = "Sicurezza", .File = "x.pdf"}, con)
            ' Reloading after the first insert must rebuild the columns, including "Apri".
            Ambiente.Chiama(b, "LoadLegislazioni")
            Dim g As DataGridView = Ambiente.Campo(b, "dgvLegislazione")
            ' A second form is built with one law already present, and it serves as the reference
            ' grid layout.
            Dim b0 As New BancaDatiLegislativaForm(Ambiente.Campo(f, "opz"), con, f)
            Dim g0 As DataGridView = Ambiente.Campo(b0, "dgvLegislazione")
            ' The column count and the display index of "Apri" are joined into one string, so a
            ' single assertion compares both against the reference.
            Assert.Equal(g0.Columns.Count & "/" & g0.Columns("Apri").DisplayIndex, g.Columns.Count & "/" & g.Columns("Apri").DisplayIndex)
            Assert.Equal(1, g.RowCount)
        Finally
            For Each c As Form In f.MdiChildren : c.Dispose() : Next
            f.Close()
        End Try
    End Sub

    ' SelezionaLavoratoriForm: chiuso con Annulla, InsiemeLavoratori dà gli addetti salvati, non le spunte
    <Fact>
    Public Sub SelezioneAnnullataDaGliAddettiSalvati()
        Dim con As Object = Ambiente.Connessione()
        ' Only this worker has ASPP set, which makes him the saved member for the "AP" selection.
        Dim salvato As New Lavoratore With {.CodiceAzienda = 1, .Nominativo = "Luca Blu", .ASPP = True}
        Lavoratore.InserisciLavoratore(salvato, con)
        Lavoratore.InserisciLavoratore(New Lavoratore With {.CodiceAzienda = 1, .Nominativo = "Sara Rosa"}, con)
        Using s As New SelezionaLavoratoriForm("AP", 1, con)
            s.Show()
            For Each r As DataGridViewRow In CType(Ambiente.Campo(s, "dgvLavoratori"), DataGridView).Rows
                ' Every checkbox is flipped, so the ticks end up opposite to the saved state: Luca
                ' unticked and Sara ticked.
                r.Cells("Seleziona").Value = Not CBool(r.Cells("Seleziona").Value)
            Next
            CType(Ambiente.Campo(s, "ButtonAnnulla"), Button).PerformClick()
            ' After Cancel, the result must be the saved set, Luca alone, not the flipped ticks.
            Assert.Equal({"Luca Blu"}, s.InsiemeLavoratori.Values.Cast(Of String)())
        End Using
    End Sub

    ' RevisioniForm: elenca le sole revisioni dell'azienda e del modulo
    <Fact>
    Public Sub RevisioniDellaSolaAzienda()
        Dim con As Object = Ambiente.Connessione()
        ' The values are given in the order RevCod, RevModCod, RevAzCod, RevNum, RevDescr. Row 2
        ' differs from row 1 only in company (6 instead of 5), and row 3 only in module (2 instead
        ' of 1).
        For Each v As String In {"1, 1, 5, 1, 'Prima'", "2, 1, 6, 1, 'Altra azienda'", "3, 2, 5, 1, 'Altro modulo'"}
            Ambiente.Comando(con, "INSERT INTO Revisioni (RevCod, RevModCod, RevAzCod, RevNum, RevDescr) VALUES (" & v & ")").ExecuteNonQuery()
        Next
        ' With company 5 and module 1, only revision 1, "Prima", matches both filters.
        Using r As New RevisioniForm(5, 1, New Opzioni(), con)
            Dim g As DataGridView = Ambiente.Campo(r, "dgvRevisioni")
            Assert.Equal(1, g.RowCount)
            Assert.Equal("Prima", CStr(g.Rows(0).Cells("RevDescr").Value))
        End Using
    End Sub

    ' Le scadenze automatiche (RSPPForm, LavoratoriForm, ...) scrivono una data in Text: Value la rilegge
    <Fact>
    Public Sub DataScrittaInTextSiRilegge()
        Using t As New TextDate()
            ' A Date assigned to Text is implicitly converted to a string in the current culture.
            ' Value must parse that string back to the same date.
            t.Text = New Date(2029, 6, 15)
            Assert.Equal(New Date(2029, 6, 15), t.Value)
        End Using
    End Sub

End Class

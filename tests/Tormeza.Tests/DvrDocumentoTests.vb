' La compilazione del DVR (CompilaDocumentoForm.ThreadTaskAzienda), dietro il controllo demo:
' il modulo si apre come lo apre il pulsante Compila, con Show, e il suo Shown avvia il thread.
Imports Tormeza

Public Class DvrDocumentoTests

    <Fact>
    Public Sub CompilaIlDvrDiAttivitàFasiPericoliERuoli()
        ' Both the collected messages and the queued answers are emptied so that no earlier test's
        ' dialogs affect this compilation.
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim con As Object = Ambiente.Connessione()
        Dim codAz As Integer = NuovaAzienda(con, "Officine Rossi")
        NuovoLavoratore(con, codAz, New Lavoratore With {.Nominativo = "Mario Rossi", .Datore = True})
        NuovoLavoratore(con, codAz, New Lavoratore With {.Nominativo = "Luca Bianchi", .RSPP = True})
        NuovoLavoratore(con, codAz, New Lavoratore With {.Nominativo = "Sara Blu", .Gravidanza = True})
        ' The company has three workers in the roles of employer, RSPP and pregnancy, plus one
        ' doctor, which together give the Organigramma 47 line and the pregnancy worker list
        ' checked below.
        Medico.InserisciMedico(New Medico With {.CodiceAzienda = codAz, .Nominativo = "Dott.ssa Verdi"}, con)
        For Each a As String In {"Saldatura", "Verniciatura"}
            Dim codAtt As Integer = Attività.InserisciAttività(New Attività With {.CodiceAzienda = codAz, .Nome = a}, con)
            Dim codFa As Integer = Fase.InserisciFase(New Fase With {.CodiceAzienda = codAz, .CodiceAttività = codAtt, .NomeFase = "Fase di " & a}, False, con)
            ' Every phase gets one present hazard and one absent hazard, so the two Compila runs
            ' differ only in the absent ones.
            NuovoPericolo(con, codAz, codFa, "Fumi di " & a, True)
            NuovoPericolo(con, codAz, codFa, "Rumore di " & a, False)
        Next
        ' L'allegato dei lavoratori particolari spuntato nelle opzioni porta quello della gravidanza
        Allegato.ModificaPresenzaAllegato(7, True, con)

        ' Il database nuovo stampa anche i pericoli non presenti
        Dim testo As String = Compila(con, codAz, True)
        ' In the Fumi di Verniciatura row, 2, 3 and 6 match the Probabilità 2 and Danno 3 set in
        ' NuovoPericolo and their product, followed by the prevention text and the DPI.
        For Each atteso As String In {"Azienda: Officine Rossi", "Datore di lavoro: Mario Rossi", "RSPP: Luca Bianchi",
                                      "Medico competente: Dott.ssa Verdi", "Organigramma 47: Datore di lavoro Mario Rossi - RSPP Luca Bianchi - Medico competente Dott.ssa Verdi - RLST territoriale",
                                      "Allegato 7 - Lavoratrici in gravidanza, minori e stranieri", "ATTIVITÀ: Saldatura", "ATTIVITÀ: Verniciatura",
                                      "Fase: Fase di Verniciatura", "| Fumi di Verniciatura | Sì | Esposizione a Fumi di Verniciatura | 2 | 3 | 6 | Aspirazione | Maschera FFP3 |",
                                      "| Rumore di Saldatura | No |", "Lavoratrici: Sara Blu"}
            Assert.Contains(atteso, testo)
        Next
        ' No "<vv_" marker may survive in the text, and with no minor workers the minors section
        ' must be absent.
        Assert.DoesNotContain("<vv_", testo)
        Assert.DoesNotContain("LAVORATORI MINORI", testo)
        ' Each activity heading must come before the heading of its own phase.
        Assert.True(testo.IndexOf("ATTIVITÀ: Saldatura") < testo.IndexOf("Fase: Fase di Saldatura"))

        ' Con i soli pericoli presenti il pericolo non presente non c'è
        testo = Compila(con, codAz, False)
        Assert.Contains("| Fumi di Saldatura | Sì |", testo)
        Assert.DoesNotContain("Rumore", testo)
        ' Each phase keeps one present hazard with one risk, so its count line reads 1 and 1 once
        ' the absent "Rumore" hazards are left out.
        Assert.Contains("Pericoli: 1 - Rischi: 1", testo)
        Assert.Empty(Ambiente.Messaggi)
    End Sub

    <Fact>
    Public Sub LOrganigrammaSceltoEntraNelDocumento()
        Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
        Dim con As Object = Ambiente.Connessione()
        Dim codAz As Integer = NuovaAzienda(con, "Bar Centrale")
        ' Datore che è anche RSPP, un ASPP, un RLS e nessun medico: ORG 28
        NuovoLavoratore(con, codAz, New Lavoratore With {.Nominativo = "Mario Rossi", .Datore = True, .RSPP = True})
        NuovoLavoratore(con, codAz, New Lavoratore With {.Nominativo = "Anna Neri", .ASPP = True})
        NuovoLavoratore(con, codAz, New Lavoratore With {.Nominativo = "Paolo Gialli", .RLST = True})
        Dim testo As String = Compila(con, codAz, True)
        ' The heading and the organigram line are each followed by vbLf; the match is exact, so
        ' any change in role order, wording or line ending breaks it.
        Assert.Contains("ORGANIGRAMMA" & vbLf & "Organigramma 28: Datore di lavoro e RSPP Mario Rossi - ASPP Anna Neri - RLS Paolo Gialli" & vbLf, testo)
        Assert.Empty(Ambiente.Messaggi)
    End Sub

    ' Apre il modulo come il pulsante Compila, attende il thread e restituisce il testo di resultDoc
    Private Function Compila(ByVal con As Object, ByVal codAz As Integer, ByVal stampaNonPresenti As Boolean) As String
        ' The print flag is changed only on the loaded Opzioni object that is handed to the form.
        Dim opz As Opzioni = Opzioni.DettaglioOpzioni(con)
        opz.OpzioniDelDVR.StampaPericoliNonPresenti = stampaNonPresenti
        Dim f As New CompilaDocumentoForm(Moduli.DVR_Standard, opz, con)
        Try
            f.CodiceAzienda = codAz
            f.Show()
            ' The deadline is 60 seconds, after which the loop ends even if the thread is still
            ' running.
            Dim limite As Date = Now.AddSeconds(60)
            Dim trd As Threading.Thread = Nothing
            ' DoEvents lets Shown fire and the form process its messages; trd stays Nothing until
            ' Shown starts it, so the loop waits both for the thread to start and for it to
            ' finish.
            Do
                Application.DoEvents()
                Threading.Thread.Sleep(20)
                trd = CType(Ambiente.Campo(f, "trd"), Threading.Thread)
            Loop Until (trd IsNot Nothing AndAlso Not trd.IsAlive) OrElse Now > limite
            Dim doc As String = CStr(Ambiente.Campo(f, "resultDoc"))
            ' On an empty result, the failure message lists the items of ListBoxProgressi joined
            ' by " / ".
            Assert.True(doc.Length > 0, String.Join(" / ", CType(Ambiente.Campo(f, "ListBoxProgressi"), ListBox).Items.Cast(Of Object)()))
            Assert.Equal(Path.Combine(Path.GetTempPath(), "Tormeza"), Path.GetDirectoryName(doc))
            ' When the run has finished, the document path lies in the Tormeza folder under the
            ' temp path and the interrupt button is hidden.
            Assert.False(CType(Ambiente.Campo(f, "ButtonInterrompi"), Button).Visible)
            Return File.ReadAllText(doc)
        Finally
            f.Close()
        End Try
    End Function

    Private Function NuovaAzienda(ByVal con As Object, ByVal nome As String) As Integer
        ' The company code comes from Azienda.GetCode and is returned only if InserisciAzienda
        ' reports success.
        Dim az As New Azienda With {.Codice = Azienda.GetCode(con), .RagioneSociale = nome}
        Assert.True(Azienda.InserisciAzienda(az, con))
        Return az.Codice
    End Function

    Private Function NuovoLavoratore(ByVal con As Object, ByVal codAz As Integer, ByVal lav As Lavoratore) As Integer
        lav.CodiceAzienda = codAz
        Return Lavoratore.InserisciLavoratore(lav, con)
    End Function

    ' Un pericolo della fase con un rischio e il suo DPI
    Private Sub NuovoPericolo(ByVal con As Object, ByVal codAz As Integer, ByVal codFa As Integer, ByVal nome As String, ByVal presente As Boolean)
        ' The hazard, risk and DPI are chained through the codes each insert returns: the risk
        ' points to the hazard, and the DPI points to both.
        Dim codPerFa As Integer = PericoloFase.InserisciPericoloFase(New PericoloFase With {.CodiceAzienda = codAz, .CodiceFase = codFa, .Descrizione = nome, .Presente = presente}, con)
        Dim codRisFa As Integer = RischioFase.InserisciRischioFase(New RischioFase With {.CodiceAzienda = codAz, .CodiceFase = codFa, .CodicePericoloFase = codPerFa,
                                                                   .Descrizione = "Esposizione a " & nome, .Prevenzione = "Aspirazione", .Probabilità = 2, .Danno = 3}, con)
        DPIFase.InserisciDPIFase(New DPIFase With {.CodiceAzienda = codAz, .CodiceFase = codFa, .CodicePericoloFase = codPerFa, .CodiceRischioFase = codRisFa, .Descrizione = "Maschera FFP3"}, con)
    End Sub

End Class

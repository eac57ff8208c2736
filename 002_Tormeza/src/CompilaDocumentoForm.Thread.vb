Imports Microsoft.Office.Interop

Partial Public Class CompilaDocumentoForm

    ''' <summary>
    ''' Compila il DVR dell'azienda codAz: copia il master nella cartella temporanea, lo riempie con
    ''' i dati dell'azienda, l'organizzazione della sicurezza e l'organigramma scelto, poi gli
    ''' accoda una parte per ogni attività e per ogni sua fase e infine gli allegati. Alla fine
    ''' resultDoc è il documento compilato, che Salva copia dove sceglie l'utente.
    ''' </summary>
    Private Sub ThreadTaskAzienda()

        ' Apertura di Word
        Try
            ' Word is driven through COM automation; if the application object cannot be created,
            ' the method reports it and returns before any document is touched.
            objWordApp = New Word.ApplicationClass
        Catch ex As Exception
            ScriviStato("Microsoft Word non risulta installato!")
            MsgBox("Microsoft Word non risulta installato!", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' Everything from here runs inside one Try whose Finally quits Word, so the Word instance
        ' is closed on success, on an abort and on any other exception.
        Try
            Dim az As Azienda = Azienda.DettaglioAzienda(codAz, dbCon)
            ScriviStato("Compilazione del DVR dell'azienda " & az.RagioneSociale)

            ' Organizzazione della sicurezza: i ruoli con un solo titolare prendono il primo
            ScriviStato("Lettura dell'organizzazione della sicurezza...")
            ' FirstOrDefault gives Nothing when no worker holds the role; Nomi drops Nothing
            ' entries, so the employer or RSPP placeholder then becomes "-".
            Dim dato As Lavoratore = Lavoratore.ListaLavoratori("DL", codAz, dbCon).FirstOrDefault()
            Dim rspp As Lavoratore = Lavoratore.ListaLavoratori("RP", codAz, dbCon).FirstOrDefault()
            Dim aspp As List(Of Lavoratore) = Lavoratore.ListaLavoratori("AP", codAz, dbCon)
            Dim diri As List(Of Lavoratore) = Lavoratore.ListaLavoratori("DI", codAz, dbCon)
            Dim prep As List(Of Lavoratore) = Lavoratore.ListaLavoratori("PR", codAz, dbCon)
            Dim rls As List(Of Lavoratore) = Lavoratore.ListaLavoratori("RS", codAz, dbCon)
            Dim med As Medico = Medico.DettaglioMedicoAzienda(codAz, dbCon)

            ScriviStato("Preparazione del documento principale...")
            ' docMaster is the path of the opened copy, and it is the path later saved and stored
            ' in resultDoc.
            Dim docMaster As String = InizializzaDocumento.Copia(doc)
            Dim oDoc As Word.Document = objWordApp.Documents.Open(docMaster)

            ' L'organigramma entra per primo: porta i segnaposto dei ruoli riempiti qui sotto
            Dim fOrga As String = FileOrganigramma(dato, rspp, aspp, med, diri, prep, rls)
            ScriviStato("Inserimento dell'organigramma (" & IO.Path.GetFileNameWithoutExtension(fOrga) & ")...")
            Dim oOrga As Word.Document = objWordApp.Documents.Open(InizializzaDocumento.Copia(fOrga))
            ' Only the plain text of the organigram copy is inserted, so its formatting, tables
            ' and pictures do not reach the master.
            Sostituisci(oDoc, "<vv_organigramma>", oOrga.Content.Text)
            oOrga.Close()

            ScriviStato("Dati dell'azienda e organizzazione della sicurezza...")
            ' rev is Nothing when the company has no revision for this module; the three revision
            ' placeholders then become empty strings, not "-".
            Dim rev As Revisione = Revisione.UltimaRevisione(Moduli.DVR_Standard, codAz, dbCon)
            With az
                Sostituisci(oDoc, "<vv_ragione_sociale>", .RagioneSociale)
                Sostituisci(oDoc, "<vv_indirizzo>", .Indirizzo)
                Sostituisci(oDoc, "<vv_cap>", .CAP)
                Sostituisci(oDoc, "<vv_comune>", .Comune)
                Sostituisci(oDoc, "<vv_provincia>", .Provincia)
                Sostituisci(oDoc, "<vv_partita_iva>", .PartitaIVA)
                Sostituisci(oDoc, "<vv_codice_fiscale>", .CodiceFiscale)
                Sostituisci(oDoc, "<vv_telefono>", .NumeroTelefono)
                Sostituisci(oDoc, "<vv_fax>", .NumeroFax)
                Sostituisci(oDoc, "<vv_ateco>", .CodiceATECO)
                Sostituisci(oDoc, "<vv_attivita_economica>", .AttivitàEconomica)
            End With
            Sostituisci(oDoc, "<vv_revisione>", If(rev Is Nothing, "", CStr(rev.Numero)))
            ' Day and month are zero-padded, with a four-digit year.
            Sostituisci(oDoc, "<vv_data_revisione>", If(rev Is Nothing, "", Format(rev.Data, "dd/MM/yyyy")))
            Sostituisci(oDoc, "<vv_descrizione_revisione>", If(rev Is Nothing, "", rev.Descrizione))
            Sostituisci(oDoc, "<vv_data>", Format(Date.Today, "dd/MM/yyyy"))
            Sostituisci(oDoc, "<vv_datore>", Nomi(New List(Of Lavoratore) From {dato}))
            Sostituisci(oDoc, "<vv_rspp>", Nomi(New List(Of Lavoratore) From {rspp}))
            Sostituisci(oDoc, "<vv_aspp>", Nomi(aspp))
            ' A missing doctor gives "-" directly, the same mark Nomi returns for an empty list.
            Sostituisci(oDoc, "<vv_medico>", If(med Is Nothing, "-", med.Nominativo))
            Sostituisci(oDoc, "<vv_dirigenti>", Nomi(diri))
            Sostituisci(oDoc, "<vv_preposti>", Nomi(prep))
            Sostituisci(oDoc, "<vv_rls>", Nomi(rls))
            ' The first-aid and fire-fighting teams are read only here, because unlike the other
            ' roles they are not passed to FileOrganigramma.
            Sostituisci(oDoc, "<vv_primo_soccorso>", Nomi(Lavoratore.ListaLavoratori("PS", codAz, dbCon)))
            Sostituisci(oDoc, "<vv_antincendio>", Nomi(Lavoratore.ListaLavoratori("AI", codAz, dbCon)))

            ' Allegati spuntati nelle opzioni; quello dei lavoratori particolari porta le parti per
            ' gravidanza, minori e stranieri, quello delle tipologie contrattuali il contratto di ognuno
            Dim lavoratori As List(Of Lavoratore) = Lavoratore.ListaLavoratori(codAz, dbCon)
            ' elenco collects one line per ticked annex, plus an indented line per worker under a
            ' contract-type annex; lavoPart records whether any ticked annex asks for the
            ' special-worker parts appended after the activities.
            Dim elenco As New List(Of String), lavoPart As Boolean = False
            For Each all As Allegato In Allegato.ListaAllegati(modulo, dbCon)
                If all.Presente Then
                    elenco.Add("Allegato " & all.Numero & " - " & all.Descrizione)
                    ' Or keeps lavoPart True once any annex sets it; a later annex cannot clear
                    ' it.
                    lavoPart = lavoPart Or all.AllegatoLavoratoriParticolari
                    If all.AllegatoTipologiaContrattuale Then
                        For Each lav As Lavoratore In lavoratori
                            ' A worker whose contract code finds no contract type gets no line.
                            Dim tico As TipologiaContrattuale = TipologiaContrattuale.DettaglioTipologiaContrattuale(lav.CodiceTipologiaContrattuale, dbCon)
                            If tico IsNot Nothing Then elenco.Add("    " & lav.Nominativo & ": " & tico.Descrizione)
                        Next
                    End If
                End If
            Next
            ' Example: two ticked annexes, one of them for contract types with three workers whose
            ' contracts are found, give five lines joined by newlines; with nothing ticked the
            ' placeholder becomes "-".
            Sostituisci(oDoc, "<vv_allegati>", If(elenco.Count > 0, String.Join(Environment.NewLine, elenco), "-"))

            ' Attività e fasi
            For Each att As Attività In Attività.ListaAttività(codAz, dbCon)
                ScriviStato("Attività: " & att.Nome)
                ' Each activity is filled in its own opened copy and appended before its phases,
                ' so in the final text every activity precedes its phases.
                Dim oAtt As Word.Document = objWordApp.Documents.Open(InizializzaDocumento.Copia(docAtt, att.Codice))
                Sostituisci(oAtt, "<vv_attivita>", att.Nome)
                Sostituisci(oAtt, "<vv_descrizione_attivita>", att.Descrizione)
                Accoda(oDoc, oAtt)

                For Each fa As Fase In Fase.ListaFasi(att.Codice, dbCon)
                    ScriviStato("    Fase: " & fa.NomeFase)
                    Dim oFase As Word.Document = objWordApp.Documents.Open(InizializzaDocumento.Copia(docFase, fa.Codice))
                    Sostituisci(oFase, "<vv_fase>", fa.NomeFase)
                    Sostituisci(oFase, "<vv_descrizione_fase>", fa.Descrizione)
                    ' Every code is looked up for its name and the names are joined with "; ": two
                    ' areas named A and B give "A; B", and an empty code list gives an empty
                    ' string.
                    Sostituisci(oFase, "<vv_aree>", String.Join("; ", Fase.GetAree(fa).Select(Function(c) Area.DettaglioArea(c, dbCon).Nome)))
                    Sostituisci(oFase, "<vv_attrezzature>", String.Join("; ", Fase.GetAttrezzature(fa).Select(Function(c) Attrezzatura.DettaglioAttrezzatura(c, dbCon).Nome)))
                    Sostituisci(oFase, "<vv_materie_prime>", String.Join("; ", Fase.GetMateriePrime(fa).Select(Function(c) MateriaPrima.DettaglioMateriaPrima(c, dbCon).Nome)))
                    Sostituisci(oFase, "<vv_mansioni>", String.Join("; ", Fase.GetMansioni(fa).Select(Function(c) Mansione.DettaglioMansione(c, dbCon).Nome)))
                    ' Both counts follow the same soloPericoliPresenti switch that filters the
                    ' table rows below.
                    Sostituisci(oFase, "<vv_numero_pericoli>", PericoloFase.NumeroPericoli(fa.Codice, soloPericoliPresenti, dbCon))
                    Sostituisci(oFase, "<vv_numero_rischi>", RischioFase.NumeroRischiFase(fa.Codice, soloPericoliPresenti, dbCon))

                    ' Una riga della tabella per ogni rischio del pericolo (una sola se non ne ha)
                    Dim tbl As Word.Table = oFase.Tables(1)
                    ' Rows go into the first table of the phase copy, which reaches the master
                    ' only as text through Accoda.
                    For Each per As PericoloFase In PericoloFase.ListaPericoliFase(fa.Codice, dbCon)
                        ' With soloPericoliPresenti False every hazard is listed, present or not;
                        ' with True only present ones are.
                        If per.Presente Or Not soloPericoliPresenti Then
                            Dim nomePer As String = per.Descrizione
                            ' A CodicePericolo of -1 marks a hazard with its own description; any
                            ' other code takes the description from the hazard catalogue.
                            If per.CodicePericolo <> -1 Then nomePer = Pericolo.DettaglioPericolo(per.CodicePericolo, dbCon).Descrizione
                            Dim rischi As List(Of RischioFase) = RischioFase.ListaRischioFase(per.Codice, dbCon)
                            ' Math.Max forces at least one pass: three risks give i = 0 to 2 and
                            ' three rows, while no risks give i = 0 only and one row holding just
                            ' the hazard name and presence, with columns 3 to 8 left blank.
                            For i As Integer = 0 To Math.Max(rischi.Count, 1) - 1
                                tbl.Rows.Add()
                                ' The added row is the last one, so its 1-based index equals
                                ' Rows.Count.
                                Dim r As Integer = tbl.Rows.Count
                                tbl.Cell(r, 1).Range.Text = nomePer
                                tbl.Cell(r, 2).Range.Text = If(per.Presente, "Sì", "No")
                                If i < rischi.Count Then
                                    With rischi(i)
                                        tbl.Cell(r, 3).Range.Text = .Descrizione
                                        tbl.Cell(r, 4).Range.Text = .Probabilità
                                        tbl.Cell(r, 5).Range.Text = .Danno
                                        tbl.Cell(r, 6).Range.Text = .Gravità
                                        tbl.Cell(r, 7).Range.Text = .Prevenzione
                                        ' Column 8 joins with commas the descriptions of the
                                        ' protective equipment recorded for this risk.
                                        tbl.Cell(r, 8).Range.Text = String.Join(", ", DPIFase.ListaDPIFase(.Codice, dbCon).Select(Function(d) d.Descrizione))
                                    End With
                                End If
                            Next
                        End If
                    Next
                    ' Accoda saves the filled phase copy, appends its text and closes it.
                    Accoda(oDoc, oFase)
                Next fa
            Next att

            If lavoPart Then
                ' Each special-worker annex is appended only when its filter matches someone,
                ' because AllegatoLavoratori skips an empty sequence.
                AllegatoLavoratori(oDoc, docGravidanza, lavoratori.Where(Function(l) l.Gravidanza))
                ' A worker counts as a minor while the eighteenth birthday is still after today; a
                ' birth date of Date.MinValue is treated as unknown and excluded.
                AllegatoLavoratori(oDoc, docMinorenne, lavoratori.Where(Function(l) l.DataNascita > Date.MinValue AndAlso l.DataNascita.AddYears(18) > Date.Today))
                ' A worker with a nation code above zero counts as foreign unless the nation's
                ' description is exactly "Italia"; a lookup that returns Nothing yields Nothing
                ' through ?., so such a worker also counts as foreign.
                AllegatoLavoratori(oDoc, docStraniero, lavoratori.Where(Function(l) l.CodiceNazione > 0 AndAlso Not "Italia".Equals(Nazione.DettaglioNazione(l.CodiceNazione, dbCon)?.Descrizione)))
            End If

            ' Salvataggio nella cartella temporanea: Salva lo copia dove sceglie l'utente
            ScriviStato("Salvataggio del documento...")
            ' The master copy is saved in place before resultDoc is set to its path.
            oDoc.Save()
            oDoc.Close()
            resultDoc = docMaster
            ScriviStato("Compilazione completata.")
            ' The progress bar and button belong to the form, so they are changed through Invoke
            ' from this worker method.
            Me.Invoke(New MethodInvoker(Sub()
                                            ProgressBar1.Style = ProgressBarStyle.Continuous
                                            ProgressBar1.Value = ProgressBar1.Maximum
                                            ButtonInterrompi.Visible = False
                                        End Sub))

        Catch ex As Threading.ThreadAbortException
            ' Interrompi: il thread finisce qui
        Catch ex As Exception
            ' Chiusa la finestra, la compilazione si ferma senza altro messaggio
            If Not Me.IsDisposed Then ScriviStato("Errore durante la compilazione: " & ex.Message)
        Finally
            ' Chiusura di Word senza salvare: il documento compilato è già salvato
            objWordApp.Quit(False)
            ' Clearing the field after Quit leaves no reference to the closed Word instance.
            objWordApp = Nothing
        End Try

    End Sub

    Private Sub Sostituisci(ByVal oDoc As Word.Document, ByVal tag As String, ByVal valore As String)
        ' Content is the main text story, so every occurrence there is replaced, while headers and
        ' footers are not searched; an absent tag leaves the document unchanged.
        oDoc.Content.Find.Execute(FindText:=tag, ReplaceWith:=valore, Replace:=Word.WdReplace.wdReplaceAll)
    End Sub

    ''' <summary>Salva la parte compilata e ne accoda il testo al documento principale.</summary>
    Private Sub Accoda(ByVal oDoc As Word.Document, ByVal oParte As Word.Document)
        ' The part is saved before its text is read, so the filled copy remains on disk after
        ' Close.
        oParte.Save()
        ' The newline starts each appended part on its own paragraph at the end of the master.
        oDoc.Content.InsertAfter(Environment.NewLine & oParte.Content.Text)
        oParte.Close()
    End Sub

    Private Sub AllegatoLavoratori(ByVal oDoc As Word.Document, ByVal modello As String, ByVal lavoratori As IEnumerable(Of Lavoratore))
        ' The sequence is a deferred query, so its filter runs here and again in ToList below.
        If lavoratori.Any() Then
            ScriviStato("Allegato: " & IO.Path.GetFileNameWithoutExtension(modello))
            Dim oAll As Word.Document = objWordApp.Documents.Open(InizializzaDocumento.Copia(modello))
            Sostituisci(oAll, "<vv_lavoratori>", Nomi(lavoratori.ToList()))
            Accoda(oDoc, oAll)
        End If
    End Sub

    ''' <summary>I nominativi separati da virgole, "-" se non c'è nessuno.</summary>
    Private Function Nomi(ByVal lista As List(Of Lavoratore)) As String
        ' Nothing entries are dropped, so a list holding only Nothing, like the one built for an
        ' absent employer, gives "-"; two workers named A and B give "A, B".
        Dim n As String = String.Join(", ", lista.Where(Function(l) l IsNot Nothing).Select(Function(l) l.Nominativo))
        Return If(n.Length > 0, n, "-")
    End Function

End Class

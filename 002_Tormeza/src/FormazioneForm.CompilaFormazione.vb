Imports System.IO
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class FormazioneForm

    ''' <summary>
    ''' Produce i documenti PDF del corso per il tipo indicato (DI, PR, LA, LM, LB, AI, PS): comunicazione,
    ''' programma, registro e test dai modelli del tipo, e un attestato per ogni partecipante spuntato.
    ''' Antincendio e primo soccorso hanno solo registro, attestato e test, scelti in base al livello di
    ''' rischio (A/M/B) o al gruppo dell'azienda (A, B o C: B e C hanno lo stesso corso).
    ''' Restituisce i percorsi dei PDF, salvati in %TEMP%\Tormeza.
    ''' </summary>
    Private Function CompilaFormazione(ByVal f As Formazione, ByVal tipo As String, ByVal az As Azienda, ByVal descrAteco As String, ByVal datore As Lavoratore) As List(Of String)
        Dim listaPDF As New List(Of String)

        'Modelli e partecipanti del tipo di corso
        Dim modelli As String() = Nothing
        Dim modAttestato As String = ""
        Dim chkLista As CheckedListBox = Nothing
        Dim lavoratori As List(Of Lavoratore) = listaLav
        Select Case tipo
            Case "DI"
                modelli = {docComDir, docProgDir, docRegDir, docTestDir} : modAttestato = docAttDir
                chkLista = chkListDir : lavoratori = listaDiri
            Case "PR"
                modelli = {docComPrep, docProgPrep, docRegPrep, docTestPrep} : modAttestato = docAttPrep
                chkLista = chkListPrep : lavoratori = listaPrep
            Case "LA"
                modelli = {docComLavA, docProgLavA, docRegLavA, docTestLavA} : modAttestato = docAttLavA
                chkLista = chkListLavA
            Case "LM"
                modelli = {docComLavM, docProgLavM, docRegLavM, docTestLavM} : modAttestato = docAttLavM
                chkLista = chkListLavM
            Case "LB"
                modelli = {docComLavB, docProgLavB, docRegLavB, docTestLavB} : modAttestato = docAttLavB
                chkLista = chkListLavB
            Case "AI"
                Select Case f.RischioAntincendio
                    Case "A"
                        modelli = {docRegAIA, docTestAIA} : modAttestato = docAttAIA
                    Case "M"
                        modelli = {docRegAIM, docTestAIM} : modAttestato = docAttAIM
                    Case Else
                        modelli = {docRegAIB, docTestAIB} : modAttestato = docAttAIB
                End Select
                chkLista = chkListAI : lavoratori = listaAI
            Case "PS"
                If f.GruppoAziendaPrimoSoccorso = "A" Then
                    modelli = {docRegPSA, docTestPSA} : modAttestato = docAttPSA
                Else
                    modelli = {docRegPSB, docTestPSB} : modAttestato = docAttPSB
                End If
                chkLista = chkListPS : lavoratori = listaPS
        End Select

        Dim partecipanti As New List(Of Lavoratore)
        For Each i As Integer In chkLista.CheckedIndices
            partecipanti.Add(lavoratori(i))
        Next

        'Campi dei modelli
        Dim luogo As String = ""
        Select Case f.LuogoSvolgimento
            Case "A"
                luogo = "presso la sede dell'azienda"
            Case "L"
                luogo = "presso " & f.LuogoSvolgimentoDescrizione
            Case "U"
                luogo = "in aula"
            Case "E"
                luogo = "in modalità e-learning"
        End Select
        Dim unisci As Func(Of String(), String) = Function(parti) String.Join(", ", parti.Where(Function(p) Len(p) > 0))
        Dim campi As New Dictionary(Of String, String)
        campi("<vv_NomeAzienda>") = az.RagioneSociale
        campi("<vv_IndirizzoSedeLeg>") = az.Indirizzo
        campi("<vv_CittaSedeLeg>") = (az.CAP & " " & az.Comune).Trim & If(Len(az.Provincia) > 0, " (" & az.Provincia & ")", "")
        campi("<vv_Ateco>") = descrAteco
        campi("<vv_DatLav>") = datore.Nominativo
        campi("<vv_DataInizio>") = If(f.DataInizio = Nothing, "__/__/____", f.DataInizio.ToString("dd/MM/yyyy"))
        campi("<vv_DataFine>") = If(f.DataFine = Nothing, "__/__/____", f.DataFine.ToString("dd/MM/yyyy"))
        campi("<vv_Luogo>") = luogo
        campi("<vv_OrgPar>") = unisci({f.OrganismoPariteticoDescrizione, f.OrganismoPariteticoIndirizzo, f.OrganismoPariteticoCittà})
        campi("<vv_SoggOrg>") = unisci({f.SoggettoOrganizzatoreDescrizione, f.SoggettoOrganizzatoreIndirizzo, f.SoggettoOrganizzatoreCittà})
        campi("<vv_Resp>") = f.ResponsabileDescrizione
        campi("<vv_Docente1>") = f.Docente1Descrizione
        campi("<vv_Docente2>") = f.Docente2Descrizione
        campi("<vv_RLS>") = If(f.RLSConsultato, "sì", "no")
        campi("<vv_NumPartecipanti>") = partecipanti.Count.ToString

        objWordApp = New Word.ApplicationClass
        Try
            For Each modello As String In modelli
                listaPDF.Add(CompilaDocumentoFormazione(modello, -1, campi, partecipanti))
            Next
            'Un attestato per partecipante
            For Each lav As Lavoratore In partecipanti
                campi("<vv_Lavo>") = lav.Nominativo
                campi("<vv_LavoNascita>") = lav.LuogoNascita & If(lav.DataNascita = Nothing, "", " il " & lav.DataNascita.ToString("dd/MM/yyyy"))
                listaPDF.Add(CompilaDocumentoFormazione(modAttestato, lav.Codice, campi, partecipanti))
            Next
        Finally
            objWordApp.Quit(False)
        End Try

        Return listaPDF
    End Function

    ''' <summary>
    ''' Copia il modello, ne sostituisce i campi e, se ha una tabella, vi scrive i partecipanti (una riga
    ''' ciascuno dopo l'intestazione); lo salva come PDF accanto alla copia e ne restituisce il percorso.
    ''' </summary>
    Private Function CompilaDocumentoFormazione(ByVal modello As String, ByVal codice As Integer, ByVal campi As Dictionary(Of String, String), ByVal partecipanti As List(Of Lavoratore)) As String
        Dim fileDoc As String = InizializzaDocumento.Copia(modello, codice)
        Dim oDoc As Word.Document = objWordApp.Documents.Open(fileDoc)
        For Each campo As KeyValuePair(Of String, String) In campi
            oDoc.Content.Find.Execute(FindText:=campo.Key, ReplaceWith:=campo.Value, Replace:=Word.WdReplace.wdReplaceAll)
        Next
        If oDoc.Tables.Count > 0 Then
            Dim tabella As Word.Table = oDoc.Tables(1)
            For i As Integer = 0 To partecipanti.Count - 1
                If tabella.Rows.Count < i + 2 Then tabella.Rows.Add()
                tabella.Cell(i + 2, 1).Range.Text = (i + 1).ToString
                tabella.Cell(i + 2, 2).Range.Text = partecipanti(i).Nominativo
            Next
        End If
        Dim filePDF As String = Path.ChangeExtension(fileDoc, ".pdf")
        oDoc.ExportAsFixedFormat(OutputFileName:=filePDF, ExportFormat:=Word.WdExportFormat.wdExportFormatPDF)
        'Il modello copiato resta com'era: si salva solo il PDF
        oDoc.Close(SaveChanges:=False)
        Return filePDF
    End Function

End Class

' Esempio della libreria ZenreLin: richiesta e file di attivazione, seriale, licenza temporanea, AES
' e, se nominata sulla riga di comando, una delle sue finestre.
' Uso: ZenreLinExample [chiave=valore ...] [SerialeForm|LicenzaTemporaneaForm|AESForm|AttivazioneForm]
' Chiavi: ragionesociale indirizzo civico cap comune provincia piva email codice moduli testo scadenza
Imports ZenreLin

Module Program

    Sub Main(ByVal args As String())
        ' Keys match whatever their case, so "PIVA=123" on the command line replaces the "piva"
        ' default; a key with no default is added but never read.
        Dim par As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"ragionesociale", "Ditta Esempio Srl"}, {"indirizzo", "Via Roma"}, {"civico", "1"},
            {"cap", "00100"}, {"comune", "Roma"}, {"provincia", "RM"}, {"piva", "01234567890"},
            {"email", "info@esempio.example"}, {"codice", "24680"},
            {"moduli", "101 - Anagrafica;102 - Stampe;103 - Archivio;"},
            {"testo", "ZenreLin"}, {"scadenza", Date.Today.AddDays(30).ToString("yyyy-MM-dd")}}
        Dim finestra As String = Nothing
        ' Each argument is split at its first "=", so "testo=a=b" sets testo to "a=b"; an argument
        ' without "=" names the window, and the last such argument wins.
        For Each a As String In args
            If a.Contains("=") Then
                par(a.Substring(0, a.IndexOf("="c))) = a.Substring(a.IndexOf("="c) + 1)
            Else
                finestra = a
            End If
        Next

        ' Richiesta di attivazione
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "ZenreLinExample")
        ' Request and activation files always use these two fixed names in a ZenreLinExample
        ' folder under the temporary directory.
        Directory.CreateDirectory(cartella)
        Dim fileRichiesta As String = Path.Combine(cartella, "richiesta.rps")
        Dim fileAttivazione As String = Path.Combine(cartella, "attivazione.aps")
        Dim richiesta As New RichiestaAttivazione
        With richiesta
            .RagioneSociale = par("ragionesociale")
            .Indirizzo = par("indirizzo")
            .Civico = par("civico")
            .CAP = par("cap")
            .Comune = par("comune")
            .Provincia = par("provincia")
            .PartitaIVA = par("piva")
            .IndirizzoEMail = par("email")
            .CampoDiCalcolo = par("codice")
            ' The serial is derived from CampoDiCalcolo, so it must be set after that property.
            .Seriale = Serial.GenerateSerial(.CampoDiCalcolo)
            .Moduli = par("moduli")
            .Release = "1.0"
        End With
        richiesta.CreateActivationFile(fileRichiesta)
        Console.WriteLine("Richiesta di attivazione: " & fileRichiesta)
        Console.WriteLine("  " & richiesta.RagioneSociale & ", seriale " & richiesta.Seriale)

        ' File di attivazione, riletto
        Dim attivazione As New Attivazione
        ' The activation file is built from the request file, so the request must be written to
        ' disk first.
        attivazione.CreateActivationFile(fileRichiesta, fileAttivazione)
        Dim letta As New Attivazione
        letta.ReadActivationFile(fileAttivazione)
        Console.WriteLine("File di attivazione: " & fileAttivazione)
        ' Maps each module index to its description, e.g. "101 - Anagrafica" gives key "101" and
        ' value "Anagrafica"; the empty piece after the trailing ";" has no "-" and is dropped.
        Dim descrizioni = richiesta.Moduli.Split(";"c).Where(Function(m) m.Contains("-")).ToDictionary(
            Function(m) m.Split("-"c)(0).Trim(), Function(m) m.Substring(m.IndexOf("-"c) + 1).Trim())
        ' Each module license read back from the activation file is checked against the request's
        ' serial and the module's own index.
        For Each m As AttivazioneModulo In letta.ListaAttivazioneModuli
            Console.WriteLine("  Modulo " & m.IndiceModulo & " - " & descrizioni(m.IndiceModulo) & ": " & m.LicenzaModulo &
                              If(Serial.Validate(richiesta.Seriale, CInt(m.IndiceModulo), m.LicenzaModulo), " (valido)", " (NON valido)"))
        Next

        ' Seriale e codice di attivazione
        Dim seriale As String = Serial.GenerateSerial(par("testo"))
        ' The code is bound to index 1, and checking it against index 2 shows that binding.
        Dim codice As String = Serial.GenerateActivationCode(seriale, 1)
        Console.WriteLine("Seriale di """ & par("testo") & """: " & seriale)
        Console.WriteLine("Codice " & codice & " valido per l'indice 1: " & Serial.Validate(seriale, 1, codice) &
                          ", per l'indice 2: " & Serial.Validate(seriale, 2, codice))

        ' Licenza temporanea
        Dim scadenza As Date = Date.Parse(par("scadenza"))
        ' The temporary license key is the numeric "codice" value (24680 by default); a
        ' non-numeric value makes CInt throw.
        Dim lic As New LicenzaTemporanea(CInt(par("codice")))
        Dim codLic As String = lic.Cripta(scadenza)
        Console.WriteLine("Licenza temporanea al " & scadenza.ToString("dd/MM/yyyy") & ": " & codLic &
                          " -> " & lic.Decripta(codLic).ToString("dd/MM/yyyy"))

        ' AES
        Dim aes As New AES
        Dim cifrato As String = aes.Cripta(par("testo"))
        Console.WriteLine("AES: """ & par("testo") & """ -> " & cifrato & " -> """ & aes.Decripta(cifrato) & """")

        ' Una finestra della libreria
        Dim form As Form = Nothing
        ' A missing window name becomes "", and the match ignores case, so "AESForm" and "aesform"
        ' open the same window; an unknown name only prints a message.
        Select Case If(finestra, "").ToLowerInvariant()
            Case "serialeform" : form = New SerialeForm
            Case "licenzatemporaneaform" : form = New LicenzaTemporaneaForm
            Case "aesform" : form = New AESForm
            Case "attivazioneform" : form = New AttivazioneForm
            Case "" : form = Nothing
            Case Else : Console.WriteLine("Finestra sconosciuta: " & finestra)
        End Select
        If form IsNot Nothing Then
            Application.EnableVisualStyles()
            ' Application.Run blocks until the window is closed.
            Application.Run(form)
        End If
    End Sub

End Module

' Un test breve per ogni lavoro della libreria ZenreLin, attraverso il suo stesso codice.
' I moduli sono quelli di prova della libreria (101, 102), non quelli di un programma.
Imports System.Reflection
Imports ZenreLin

Public Class ZenreLinTests

    ''' <summary>
    ''' Module list in "index - name;" form, with each entry ending in a semicolon; the activation
    ''' and report tests expect it to yield exactly the indices 101 and 102, in that order.
    ''' </summary>
    Private Const ModuliProva As String = "101 - Anagrafica;102 - Stampe;"

    ''' <summary>
    ''' Fills every text property with a distinct non-empty value so that the property-by-property
    ''' comparison in the round-trip test checks real values rather than matching defaults.
    ''' </summary>
    Private Shared Function NuovaRichiesta() As RichiestaAttivazione
        Dim r As New RichiestaAttivazione
        With r
            .RagioneSociale = "Ditta Prova Srl"
            .Indirizzo = "Via Verdi"
            .Civico = "7"
            .CAP = "20100"
            .Comune = "Milano"
            .Provincia = "MI"
            .CodiceFiscale = "PRVDTT00A01F205X"
            .PartitaIVA = "09876543210"
            .NumeroTelefono1 = "021234567"
            .NumeroTelefono2 = "027654321"
            .NumeroFax = "021111111"
            .IndirizzoEMail = "prova@esempio.example"
            .CampoDiCalcolo = "13579"
            ' Must follow the CampoDiCalcolo assignment inside the With block, because it reads
            ' .CampoDiCalcolo; tests take the serial from this property rather than recomputing
            ' it.
            .Seriale = Serial.GenerateSerial(.CampoDiCalcolo)
            .Moduli = ModuliProva
            .Release = "2.0"
            .PenDrive = "PROVA-USB"
        End With
        Return r
    End Function

    Private Shared Function FileTemp() As String
        ' A new Guid per call gives each test its own file, so tests that run at the same time
        ' never share a path.
        Return Path.Combine(Path.GetTempPath(), "zenrelin-test-" & Guid.NewGuid().ToString("N") & ".xml")
    End Function

    ' I controlli dei form sono Friend: li si raggiunge per riflessione
    Private Shared Function Ctl(Of T)(ByVal form As Form, ByVal name As String) As T
        ' If the name is wrong, GetProperty returns Nothing and GetValue throws a
        ' NullReferenceException; a control of another type makes CType throw. Either way the test
        ' fails rather than passing silently.
        Return CType(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form), T)
    End Function

    <Fact>
    Public Sub SerialeECodiceDiAttivazione()
        Dim seriale As String = Serial.GenerateSerial("testo qualsiasi")
        Dim codice As String = Serial.GenerateActivationCode(seriale, 4)
        ' The serial must be eight groups of four uppercase hex digits joined by hyphens.
        Assert.Matches("^([0-9A-F]{4}-){7}[0-9A-F]{4}$", seriale)
        Assert.True(Serial.Validate(seriale, 4, codice))
        ' Validation ignores the case of the code but is bound to the index: the same code checked
        ' with index 5 instead of 4 must fail.
        Assert.True(Serial.Validate(seriale, 4, codice.ToLower()))
        Assert.False(Serial.Validate(seriale, 5, codice))
    End Sub

    <Fact>
    Public Sub LicenzaTemporaneaAndataERitorno()
        Dim lic As New LicenzaTemporanea(54321)
        Dim data As New Date(2031, 5, 17)
        Assert.Equal(data, lic.Decripta(lic.Cripta(data)))
        ' A string not produced by Cripta must decode to Date.MinValue instead of throwing.
        Assert.Equal(Date.MinValue, lic.Decripta("QQQQ-QQQQ-QQQQ-QQQQ-QQQQ-QQQQ-QQ"))
    End Sub

    <Fact>
    Public Sub AESRestituisceIlTestoEsatto()
        Dim aes As New AES
        ' Accented letters are included so the round trip also covers non-ASCII characters.
        Dim cifrato As String = aes.Cripta("Testo di prova àè")
        Assert.NotEqual("Testo di prova àè", cifrato)
        Assert.Equal("Testo di prova àè", aes.Decripta(cifrato))
    End Sub

    <Fact>
    Public Sub RichiestaScrittaERiletta()
        Dim percorso As String = FileTemp()
        Dim scritta As RichiestaAttivazione = NuovaRichiesta()
        scritta.CreateActivationFile(percorso)
        Dim letta As New RichiestaAttivazione
        letta.ReadActivationFile(percorso)
        ' Compares every public property. A property set in NuovaRichiesta but lost by the file
        ' makes this fail, while one left unset compares two default values and passes.
        For Each p As PropertyInfo In GetType(RichiestaAttivazione).GetProperties()
            Assert.Equal(p.GetValue(scritta), p.GetValue(letta))
        Next
        File.Delete(percorso)
    End Sub

    <Fact>
    Public Sub FileDiAttivazioneConICodiciDeiModuli()
        Dim fileRichiesta As String = FileTemp()
        Dim fileAttivazione As String = FileTemp()
        Dim richiesta As RichiestaAttivazione = NuovaRichiesta()
        richiesta.CreateActivationFile(fileRichiesta)
        ' One instance turns the request file into the activation file, and a separate instance
        ' reads it back, so the checks cover the file content rather than in-memory state.
        Call New Attivazione().CreateActivationFile(fileRichiesta, fileAttivazione)
        Dim letta As New Attivazione
        letta.ReadActivationFile(fileAttivazione)
        Assert.Equal({"101", "102"}, letta.ListaAttivazioneModuli.Select(Function(m) m.IndiceModulo).ToArray())
        For Each m As AttivazioneModulo In letta.ListaAttivazioneModuli
            Assert.True(Serial.Validate(richiesta.Seriale, CInt(m.IndiceModulo), m.LicenzaModulo))
        Next
        File.Delete(fileRichiesta)
        File.Delete(fileAttivazione)
    End Sub

    <Fact>
    Public Sub ReportDiAttivazioneUnaRigaPerModulo()
        Dim richiesta As RichiestaAttivazione = NuovaRichiesta()
        Dim report = New Attivazione().CreateActivationReport(richiesta)
        Dim dati As DataTable = report.DataSource
        Assert.Equal(2, dati.Rows.Count)
        ' Passes only if LicModCod holds Integer values, because a boxed Integer never equals a
        ' boxed value of another numeric type.
        Assert.Equal(101, dati.Rows(0)("LicModCod"))
        Assert.Equal(102, dati.Rows(1)("LicModCod"))
        For Each riga As DataRow In dati.Rows
            Assert.Equal(richiesta.Seriale, riga("LicSeriale"))
            ' Each row's license must equal the code generated from the request's serial and that
            ' row's module index.
            Assert.Equal(Serial.GenerateActivationCode(richiesta.Seriale, CInt(riga("LicModCod"))), riga("LicLicenza"))
        Next
    End Sub

    <Fact>
    Public Sub SerialeFormGeneraSerialeECodice()
        Using f As New SerialeForm
            ' Show is needed because PerformClick raises Click only on a button that can be
            ' selected, which requires it to be visible.
            f.Show()
            Ctl(Of TextBox)(f, "txtPartenza").Text = "partenza"
            Ctl(Of TextBox)(f, "txtIndice").Text = "3"
            Ctl(Of Button)(f, "buttonGeneraSeriale").PerformClick()
            Assert.Equal(Serial.GenerateSerial("partenza"), Ctl(Of TextBox)(f, "txtSeriale").Text)
            ' Clicked after the serial has been generated; the assertion expects a code that
            ' validates against that serial and the index typed in txtIndice.
            Ctl(Of Button)(f, "ButtonGeneraCodControllo").PerformClick()
            Assert.True(Serial.Validate(Serial.GenerateSerial("partenza"), 3, Ctl(Of TextBox)(f, "txtCodiceControllo").Text))
        End Using
    End Sub

    <Fact>
    Public Sub LicenzaTemporaneaFormGeneraEConverte()
        Using f As New LicenzaTemporaneaForm
            f.Show()
            Dim data As New Date(2031, 5, 17)
            Ctl(Of TextBox)(f, "txtUserKey").Text = "54321"
            Ctl(Of DateTimePicker)(f, "dtpData").Value = data
            Ctl(Of Button)(f, "ButtonGenera").PerformClick()
            ' The key is typed as text, so the form must parse it to the same 54321 used to build
            ' the expected result.
            Assert.Equal(New LicenzaTemporanea(54321).Cripta(data), Ctl(Of TextBox)(f, "txtResult").Text)
            Ctl(Of Button)(f, "ButtonConvertiData").PerformClick()
            ' Both the form and the expected value use the current culture's short date format, so
            ' the check holds in any locale.
            Assert.Equal(data.ToShortDateString(), Ctl(Of TextBox)(f, "txtData").Text)
        End Using
    End Sub

End Class

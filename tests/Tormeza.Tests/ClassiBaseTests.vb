' Le classi del programma su cui poggiano i lavori: GridViewResizer, Moduli, Zipper.
Imports Tormeza

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ClassiBaseTests

    <Fact>
    Public Sub GridViewResizerScalaLeColonneSenzaAccumulare()
        Using dgv As New DataGridView()
            dgv.Columns.Add("A", "A")
            dgv.Columns.Add("B", "B")
            dgv.Columns("A").Width = 100
            dgv.Columns("B").Width = 200
            dgv.Width = 600
            GridViewResizer.Resize(dgv, 300)
            Assert.Equal(200, dgv.Columns("A").Width)
            Assert.Equal(400, dgv.Columns("B").Width)
            ' Una seconda chiamata alla stessa larghezza non cambia nulla
            Utility.GridViewResizer.Resize(dgv, 300)
            Assert.Equal(200, dgv.Columns("A").Width)
            dgv.Width = 150
            Tormeza.GridViewResizer.Resize(dgv, 300)
            Assert.Equal(50, dgv.Columns("A").Width)
            ' Senza larghezza di riferimento (MedicoForm) la griglia resta com'è
            GridViewResizer.Resize(dgv, -1)
            Assert.Equal(50, dgv.Columns("A").Width)
        End Using
    End Sub

    <Fact>
    Public Sub ValidaLicenzaRifiutaCodiciSbagliatiOAltreChiavi()
        ' Nessun codice valido per un modulo del programma è calcolato qui: il codice viene da un
        ' seriale qualsiasi della libreria, non da Moduli.GeneraSeriale, e il test mostra i rifiuti.
        Dim codiceAltroSeriale As String = ZenreLin.Serial.GenerateActivationCode(ZenreLin.Serial.GenerateSerial("CHIAVE-PROVA"), Moduli.DVR_Standard)
        Assert.False(Moduli.ValidaLicenza(Moduli.DVR_Standard, codiceAltroSeriale, "CHIAVE-PROVA"))
        Assert.False(Moduli.ValidaLicenza(Moduli.DVR_Standard, "0000-0000-0000-0000-0000-0000-0000-0000", "CHIAVE-PROVA"))
        Assert.False(Moduli.ValidaLicenza(Moduli.DVR_Standard, codiceAltroSeriale, ""))
        Assert.Equal(Moduli.ListaModuliCodici().Count, Moduli.ListaModuliDescrizioni().Count)
    End Sub

    <Fact>
    Public Sub ZipperAndataERitorno()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "tormeza-zip-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim origine As String = Path.Combine(dir, "documento.pdf")
        File.WriteAllBytes(origine, New Byte() {37, 80, 68, 70, 0, 1, 2, 255})
        Dim archivio As String = Path.Combine(dir, "1.tech")
        Zipper.CompressEncrypt(origine, archivio)
        Assert.DoesNotContain("%PDF", File.ReadAllText(archivio))
        Dim dest As String = Path.Combine(dir, "estratto")
        Zipper.DecompressEncrypt(archivio, dest)
        Dim files As String() = Directory.GetFiles(dest)
        Assert.Single(files)
        Assert.Equal("documento.pdf", Path.GetFileName(files(0)))
        Assert.Equal(File.ReadAllBytes(origine), File.ReadAllBytes(files(0)))
    End Sub

End Class

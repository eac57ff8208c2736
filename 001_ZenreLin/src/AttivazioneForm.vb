''' <summary>
''' Test form whose three buttons drive the activation round trip using fixed paths on drive C. One
''' button builds and saves an activation request, one turns that request file into an activation
''' file, and one reads the activation file back, so they are meant to be pressed in that order.
''' </summary>
Public Class AttivazioneForm

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ab As New Attivazione
        ' Passes the request path that Button2 writes and the activation file path to produce, so
        ' Button2 must have run first.
        ab.CreateActivationFile("C:\req.rps", "C:\lix.aps")
        MsgBox("Fatto!")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Crea la richiesta di attivazione
        Dim richiesta As New RichiestaAttivazione
        With richiesta
            ' Dati cliente
            .RagioneSociale = "BelnoNix"
            .Indirizzo = "Via Garibaldi"
            .Civico = "1"
            .CAP = "00100"
            .Comune = "Roma"
            .Provincia = "RM"
            .PartitaIVA = "00000000000"
            .NumeroTelefono1 = "0123456789"
            .NumeroFax = "0123456789"
            .IndirizzoEMail = "info@belnonix.example"
            ' Serial
            .CampoDiCalcolo = "10138"
            ' Seriale is computed from CampoDiCalcolo, so that field must already be set when this
            ' line runs inside the With block.
            .Seriale = Serial.GenerateSerial(.CampoDiCalcolo)
            ' Moduli e versione
            .Moduli = "1 - Base;2 - Esteso;"
            .Release = "1.0"
        End With

        richiesta.CreateActivationFile("C:\req.rps")
        MsgBox("Fatto!")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ab As New Attivazione
        ab.ReadActivationFile("C:\lix.aps")
    End Sub
End Class

' Sviste messe a posto (gaps.md §6): ogni prova fallisce sul codice com'era.
Imports Tormeza

Public Class SlittamentiTests

    <Fact>
    Public Sub RimuoviLicenzeRispostoNoTieneLeLicenze()
        Dim con As Object = Ambiente.Connessione()
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Ambiente.Risposte.Enqueue(DialogResult.No)
            Assert.False(Licenza.RimuoviLicenze(con))
    End Sub

    <Fact>
    Public Sub EliminaAziendaToglieIRischiDelleFasi()
        Dim con As Object = Ambiente.Connessione()
            Ambiente.Messaggi.Clear() : Ambiente.Risposte.Clear()
            Ambiente.Comando(con, "INSERT INTO Rischi_Fasi(RisFaId, RisFaAzieCod) VALUES (1, 99)").ExecuteNonQuery()
            Ambiente.Risposte.Enqueue(DialogResult.Yes)
            Azienda.EliminaAzienda(99, con)
            Assert.Equal(0, CInt(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Rischi_Fasi")))
    End Sub

End Class

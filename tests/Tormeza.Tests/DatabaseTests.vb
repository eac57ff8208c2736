' Il database: avvio del programma sul database nuovo e regole del sostituto di Jet su cui
' poggiano i lavori.
Imports Tormeza

Public Class DatabaseTests

    ''' <summary>
    ''' Ambiente.Messaggi is cleared first so that the Assert.Empty after the Finally block sees
    ''' only the messages raised while this MainForm starts and closes.
    ''' </summary>
    <Fact>
    Public Sub AvvioApreIlDatabaseECaricaLeOpzioni()
        Ambiente.Messaggi.Clear()
        Dim f As MainForm = Ambiente.AvviaMainForm()
        Try
            ' The private fields dbCon and opz are read by name through Ambiente.Campo; both must
            ' be set once startup has opened the new database and loaded its options.
            Assert.NotNull(Ambiente.Campo(f, "dbCon"))
            Dim opz As Opzioni = CType(Ambiente.Campo(f, "opz"), Opzioni)
            Assert.NotNull(opz)
            Assert.EndsWith(" - DEMO", f.Text)
            ' With no activation the program runs as a demo: the title ends in " - DEMO",
            ' Protezione.Demo is True, Protezione.Attiva is False, and DVR_Standard is still among
            ' the active modules.
            Assert.True(Protezione.Demo)
            Assert.False(Protezione.Attiva)
            Assert.Contains(Moduli.DVR_Standard, Moduli.ModuliAttivi)
            Assert.True(Directory.Exists(Path.Combine(Path.GetTempPath(), "Tormeza")))
            ' Chiudi: la società temporanea -1 viene tolta
            Dim con As Object = Ambiente.Campo(f, "dbCon")
            ' A worker is written under the temporary company code -1 so that the Chiudi click has
            ' a row to remove; the count of such rows must then be 0.
            Ambiente.Comando(con, "INSERT INTO Lavoratori (LavoId, LavoAzieCod, LavoNome) VALUES (1, -1, 'Provvisorio')").ExecuteNonQuery()
            Ambiente.Clicca(f, "Chiudi")
            Assert.False(f.Visible)
            Assert.Equal(0, Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Lavoratori WHERE LavoAzieCod = -1"))
        Finally
            ' Close runs even when an assertion above fails, so a broken startup does not leave
            ' the form open for the next test.
            f.Close()
        End Try
        Assert.Empty(Ambiente.Messaggi)
        ' Senza un database da aprire la finestra si chiude
        Dim g As MainForm = Ambiente.AvviaMainForm(Path.Combine(Ambiente.Cartella, "manca.mdb"))
        ' When the database file does not exist, dbCon stays Nothing and startup disposes the form
        ' instead of showing it.
        Assert.Null(Ambiente.Campo(g, "dbCon"))
        Assert.True(g.IsDisposed)
    End Sub

    <Fact>
    Public Sub ParametriPerPosizioneBooleaniEDate()
        Dim con As Object = Ambiente.Connessione()
        ' I nomi dei parametri non contano: vale l'ordine in cui sono aggiunti
        Dim cmd As Object = Ambiente.Comando(con, "INSERT INTO Legislazione (LegCod, LegData, LegTipo, LegNumero, LegOggetto, LegFile, LegDefault) VALUES (?, ?, ?, ?, ?, ?, ?)")
        ' The seven values bind to the seven placeholders in the order they are added: 900 goes to
        ' LegCod, the date to LegData, and so on, with True going to LegDefault.
        cmd.Parameters.AddWithValue("@Z", 900)
        cmd.Parameters.AddWithValue("@A", New Date(2021, 3, 15))
        cmd.Parameters.AddWithValue("?", "Legge")
        cmd.Parameters.AddWithValue("TicoDes", "12")
        ' The question mark travels inside a parameter value, not in the SQL text, so it must not
        ' be taken as an eighth placeholder; it is read back unchanged below.
        cmd.Parameters.AddWithValue("@X", "Oggetto con ? dentro")
        cmd.Parameters.AddWithValue("@Y", "")
        cmd.Parameters.AddWithValue("@B", True)
        cmd.ExecuteNonQuery()
        ' Data scritta come testo breve della cultura corrente e parola null, come ConvertiData
        Ambiente.Comando(con, "INSERT INTO Revisioni (RevCod, RevModCod, RevAzCod, RevNum, RevDescr, RevData) VALUES (1, 1, 5, 1, 'Prima', " & ConvertiData.InserimentoDB(New Date(2022, 7, 1)) & ")").ExecuteNonQuery()
        ' Passing Nothing writes no date at all, so RevData for row 2 is read back as
        ' DBNull.Value.
        Ambiente.Comando(con, "INSERT INTO Revisioni (RevCod, RevModCod, RevAzCod, RevNum, RevDescr, RevData) VALUES (2, 1, 5, 2, 'Seconda', " & ConvertiData.InserimentoDB(Nothing) & ")").ExecuteNonQuery()

        ' The filter LegDefault = True checks that the Boolean bound by AddWithValue matches the
        ' SQL literal True, and the reader must return it as Boolean.
        Dim r As Object = Ambiente.Comando(con, "SELECT LegData, LegOggetto, LegDefault FROM Legislazione WHERE LegCod = 900 AND LegDefault = True").ExecuteReader()
        Assert.True(r.Read())
        Assert.Equal(New Date(2021, 3, 15), r.GetDateTime(0))
        Assert.Equal("Oggetto con ? dentro", r("LegOggetto"))
        Assert.IsType(Of Boolean)(r("LegDefault"))
        r.Close()
        Assert.Equal(New Date(2022, 7, 1), Ambiente.Scalare(con, "SELECT RevData AS v FROM Revisioni WHERE RevCod = 1"))
        Assert.Equal(DBNull.Value, Ambiente.Scalare(con, "SELECT RevData AS v FROM Revisioni WHERE RevCod = 2"))
        ' COUNT must come back as Integer; MAX(RevNum) over the two rows with RevNum 1 and 2 gives
        ' 2.
        Assert.IsType(Of Integer)(Ambiente.Scalare(con, "SELECT COUNT(*) AS v FROM Revisioni WHERE RevAzCod = 5"))
        Assert.Equal(2, Ambiente.Scalare(con, "SELECT MAX(RevNum) AS v FROM Revisioni"))
    End Sub

    <Fact>
    Public Sub LenLettoreApertoEAdapterTipizzato()
        Dim con As Object = Ambiente.Connessione()
        ' In the new database the Famiglie row described as 'Altro' has FamId 25; LEN is tested in
        ' the same WHERE clause.
        Assert.Equal(25, Ambiente.Scalare(con, "SELECT FamId AS v FROM Famiglie WHERE LEN(FamDescr) > 0 AND FamDescr = 'Altro'"))
        ' Un lettore resta aperto mentre altri comandi scrivono sulla stessa connessione
        Dim r As Object = Ambiente.Comando(con, "SELECT GruAreaCod FROM Gruppi_Area").ExecuteReader()
        Dim n As Integer = 0
        ' Each group row read causes one insert, so AreaId runs from 1 to n with no duplicates,
        ' and the company code 7 marks these rows for the adapter query.
        While r.Read()
            n += 1
            Ambiente.Comando(con, "INSERT INTO Aree_Lavoro (AreaId, AreAzieCod, AreaNome, AreaDes, AreaCodGru) VALUES (" & n & ", 7, 'Area', '', " & r.GetInt32(0) & ")").ExecuteNonQuery()
        End While
        r.Close()
        Assert.True(n > 0)
        ' The adapter type is looked up by name in the assembly that holds MainForm and is built
        ' by reflection with the query and the open connection.
        Dim t As Type = GetType(MainForm).Assembly.GetType("System.Data.OleDb.OleDbDataAdapter")
        Dim da As Object = Activator.CreateInstance(t, "SELECT AreaId, AreaNome, AreaCodGru, AreaCodGru FROM Aree_Lavoro WHERE AreAzieCod = 7", con)
        Dim ds As New DataSet()
        da.Fill(ds)
        Dim dt As DataTable = ds.Tables(0)
        Assert.Equal(n, dt.Rows.Count)
        ' AreaCodGru is selected twice, yet the table must still hold four columns, so the
        ' repeated name becomes a separate column.
        Assert.Equal(4, dt.Columns.Count)
        Assert.Equal(GetType(Integer), dt.Columns("AreaId").DataType)
        Assert.Equal(GetType(String), dt.Columns("AreaNome").DataType)
    End Sub

End Class

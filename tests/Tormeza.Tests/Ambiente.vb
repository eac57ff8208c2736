' Ambiente dei test: database nuovo fatto dallo schema del programma, registro spostato in una
' cartella temporanea, avvio di MainForm come lo fa il programma, campi privati, risposte ai
' messaggi (MsgBox) che il codice mostra.
Imports System.Reflection
Imports Tormeza

Public Module Ambiente

    Public ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "tormeza-test-" & Guid.NewGuid().ToString("N"))

    ''' <summary>Messaggi mostrati dal codice e chiusi dal test, nell'ordine</summary>
    Public ReadOnly Messaggi As New List(Of String)
    ''' <summary>Risposta data al prossimo messaggio (poi si torna a OK)</summary>
    Public Risposte As New Queue(Of DialogResult)
    ''' <summary>Percorsi dati ai prossimi dialoghi di file o cartelle (Annulla se la coda è vuota)</summary>
    Public Percorsi As New Queue(Of String)
    Private WithEvents Timer As New Timer With {.Interval = 50}

    Sub New()
        Directory.CreateDirectory(Cartella)
        ' Va impostato prima di ogni accesso al registro nel processo
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Cartella, "registro"))
        Environment.SetEnvironmentVariable("MONO_IOMAP", "all")
        Timer.Start()
    End Sub

    ''' <summary>Un database nuovo, fatto dallo schema e dalle righe che il programma porta con sé</summary>
    Public Function NuovoDatabase() As String
        Dim db As String = Path.Combine(Cartella, Guid.NewGuid().ToString("N") & ".mdb")
        Dim schema As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tormeza.sql")
        Dim psi As New ProcessStartInfo("sqlite3", "-bail """ & db & """ "".read '" & schema & "'""") With {.UseShellExecute = False}
        Using p As Process = Process.Start(psi)
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
        Return db
    End Function

    ''' <summary>La connessione del programma (il sostituto di OleDb compilato in Tormeza) aperta su db</summary>
    Public Function Connessione(Optional ByVal db As String = Nothing) As Object
        If db Is Nothing Then db = NuovoDatabase()
        Dim t As Type = GetType(MainForm).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Dim con As Object = Activator.CreateInstance(t, "Provider=Microsoft.JET.OLEDB.4.0;Data Source=" & db & ";")
        con.Open()
        Return con
    End Function

    ''' <summary>Un comando del programma sulla connessione, per preparare o controllare i dati</summary>
    Public Function Comando(ByVal con As Object, ByVal sql As String) As Object
        Dim t As Type = GetType(MainForm).Assembly.GetType("System.Data.OleDb.OleDbCommand")
        Return Activator.CreateInstance(t, sql, con)
    End Function

    ' Il valore della colonna "v" della prima riga (la query la chiama "AS v")
    Public Function Scalare(ByVal con As Object, ByVal sql As String) As Object
        Dim r As Object = Comando(con, sql).ExecuteReader()
        Dim v As Object = DBNull.Value
        If r.Read() Then v = r("v")
        r.Close()
        Return v
    End Function

    ''' <summary>
    ''' MainForm aperto come all'avvio del programma: registro con il database db (nuovo se non
    ''' dato) e la cartella dei documenti, poi Show, che esegue MainForm_Load.
    ''' </summary>
    Public Function AvviaMainForm(Optional ByVal db As String = Nothing) As MainForm
        If db Is Nothing Then db = NuovoDatabase()
        Dim doc As String = Path.Combine(Cartella, "doc")
        Directory.CreateDirectory(doc)
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\BrisaLia.Com\TormezaPS")
        k.SetValue("DbPath", db)
        k.SetValue("DataPath", doc)
        ' My.Application del programma (Friend): niente attesa della schermata iniziale
        Dim app As Object = GetType(MainForm).Assembly.GetType("Tormeza.My.MyProject").GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        app.MinimumSplashScreenDisplayTime = 0
        Dim f As New MainForm()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Un clic sullo strumento della barra multifunzione, come lo fa il programma: ToolClick di MainForm
    Public Sub Clicca(ByVal f As MainForm, ByVal chiave As String)
        Dim menu As Object = Campo(f, "MainMenù")
        Chiama(menu, "OnToolClick", menu.Tools(chiave))
        Application.DoEvents()
    End Sub

    Public Function Campo(ByVal obj As Object, ByVal nome As String) As Object
        Dim t As Type = obj.GetType()
        Do While t IsNot Nothing
            Dim fi As FieldInfo = t.GetField(nome, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then Return fi.GetValue(obj)
            Dim pi As PropertyInfo = t.GetProperty(nome, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
            If pi IsNot Nothing Then Return pi.GetValue(obj)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, nome)
    End Function

    Public Sub ImpostaCampo(ByVal obj As Object, ByVal nome As String, ByVal valore As Object)
        Dim t As Type = obj.GetType()
        Do While t IsNot Nothing
            Dim fi As FieldInfo = t.GetField(nome, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then fi.SetValue(obj, valore) : Return
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, nome)
    End Sub

    ''' <summary>Guida il dialogo di tipo T che il codice apre con ShowDialog, appena compare</summary>
    Public Sub AlDialogo(Of T As Form)(ByVal azione As Action(Of T))
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim d As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If d IsNot Nothing Then
                                    tm.Stop()
                                    tm.Dispose()
                                    azione(d)
                                End If
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Chiama un metodo privato (per esempio un gestore di evento) dell'oggetto</summary>
    Public Function Chiama(ByVal obj As Object, ByVal nome As String, ParamArray args() As Object) As Object
        Dim mi As MethodInfo = obj.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(m) m.Name = nome AndAlso m.GetParameters().Length = args.Length)
        Try
            Return mi.Invoke(If(mi.IsStatic, Nothing, obj), args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ' Chiude i messaggi (MsgBox / MessageBox) che il codice apre mentre il test lo guida, ne
    ' conserva il testo e risponde con la prossima risposta in coda (OK se la coda è vuota); ai
    ' dialoghi di file e cartelle dà il prossimo percorso in coda, o li annulla.
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim testo As Object = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f)
                Messaggi.Add(CStr(testo))
                f.DialogResult = If(Risposte.Count > 0, Risposte.Dequeue(), DialogResult.OK)
            ElseIf f.GetType().Name = "DialogForm" Then
                Dim dialogo As Object = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                If Percorsi.Count = 0 Then
                    f.DialogResult = DialogResult.Cancel
                ElseIf TypeOf dialogo Is FileDialog Then
                    Dim campi As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                    ' ComboBox qui sarebbe quello del programma (Tormeza.ComboBox)
                    CType(GetType(FileDialog).GetField("fileNameComboBox", campi).GetValue(dialogo), System.Windows.Forms.ComboBox).Text = Percorsi.Dequeue()
                    CType(GetType(FileDialog).GetField("openSaveButton", campi).GetValue(dialogo), Button).PerformClick()
                Else
                    CType(dialogo, FolderBrowserDialog).SelectedPath = Percorsi.Dequeue()
                    f.DialogResult = DialogResult.OK
                End If
            End If
        Next
    End Sub

End Module

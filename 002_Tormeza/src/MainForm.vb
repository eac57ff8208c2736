' Main MDI window of the application. On load it sets the protection flags, holds the splash
' screen and checks the pen drive. It then resolves the documents folder and the Access database
' path through the registry, asking the user when either is missing, and opens a Jet OLE DB
' connection. After that it loads the options, prepares the scanner library and a temp folder, and
' works out which licensed modules are active. The fields dbCon, dbPath, dataPath and opz are
' filled during Load in that dependency order and are then read by the ribbon's ToolClick
' dispatcher, which passes them to the child forms it opens. Closing calls
' Azienda.EliminaDatiCorrelati and deletes the temp folder.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32
Imports System.ComponentModel

Public Class MainForm

#Region "Var e Prop"

    ''' <summary>
    ''' Copied into Protezione.Attiva at load; while it is False, CheckLicenze leaves every module
    ''' code in ModuliAttivi and the licence tests in ToolClick always pass.
    ''' </summary>
    Dim prot As Boolean = False
    ''' <summary>
    ''' Copied into Protezione.Demo at load; when True the title gets " - DEMO" and the three
    ''' activation and licence-removal menu items only show a message.
    ''' </summary>
    Dim demo As Boolean = True

    ''' <summary>Connessione al Database Access</summary>
    ''' <remarks></remarks>
    Private dbCon As OleDbConnection
    ''' <summary>
    ''' Set by ControllaDB at startup or by the "Percorso Database" handler after a successful
    ''' reconnection; used for the connection string, the backup source and the status bar.
    ''' </summary>
    Private dbPath As String
    ''' <summary>
    ''' Documents folder resolved by controllaRegistri (registry value, default StartupPath\doc\ or
    ''' user choice) and mirrored into the registry and My.Settings.
    ''' </summary>
    Private dataPath As String
    ''' <summary>
    ''' Loaded once by Opzioni.DettaglioOpzioni right after the connection opens and handed to every
    ''' child form and dialog; it stays Nothing if the connection could not be opened.
    ''' </summary>
    Private opz As Opzioni

#End Region

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub MinimizeMenù(ByVal value As Boolean)

        ' Called with True before each child form is opened, so the collapsed ribbon leaves more
        ' room for the MDI child.
        Me.MainMenù.Ribbon.IsMinimized = value

    End Sub

    ''' <summary>
    ''' Chiude ogni Form comunque figlia del MainForm
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CloseAllChildren()

        ' Used before the connection is swapped, so that no open child form keeps the connection
        ' that is disposed right afterwards.
        For Each frm As Form In Me.MdiChildren

            frm.Close()

        Next

    End Sub

    ''' <summary>
    ''' Returns False when the user cancels the folder choice or no database file is found; the
    ''' database check still runs after a cancelled folder choice, so both dialogs can appear in a
    ''' single call.
    ''' </summary>
    Private Function controllaRegistri() As Boolean

        Dim temp_dbPath As String
        Dim cont As New Boolean

        cont = True

        'Controllo Data Path (se non esiste lo creo)
        Try

            ' OpenSubKey returns Nothing for a missing key, so the chained call throws and control
            ' goes to the Catch branch on first run. If the key exists but the value is missing or
            ' points to a nonexistent folder, the default StartupPath\doc\ is taken without
            ' checking that it exists.
            Dim label As String = CStr(Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS").GetValue("DataPath"))

            If Directory.Exists(label) Then

                dataPath = label

            Else

                dataPath = Application.StartupPath & "\doc\"

            End If

            ' Writes the resolved path back so the registry always holds the folder in use; this
            ' needs write access to the HKLM key, and any exception here also sends control to the
            ' Catch branch.
            Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS", True).SetValue("DataPath", dataPath)

        Catch ex As Exception

            ' CreateSubKey opens the key when it already exists, so this branch also serves when
            ' only the write above failed.
            Registry.LocalMachine.OpenSubKey("Software", True).CreateSubKey("BrisaLia.Com")
            Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com", True).CreateSubKey("TormezaPS")
            dataPath = Application.StartupPath & "\doc\"

            ' The user is asked for a folder only when the default folder is missing; cancelling
            ' sets cont to False but keeps going to the database check.
            If Not Directory.Exists(dataPath) Then

                Dim bw As New FolderBrowserDialog()
                bw.ShowNewFolderButton = True
                bw.Description = "Seleziona la Cartella dei documenti (archiviazione ottica)"

                If bw.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    dataPath = bw.SelectedPath

                Else

                    cont = False

                End If

            End If

            ' This write is outside any Try, so an exception here propagates out of
            ' controllaRegistri into MainForm_Load.
            Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS", True).SetValue("DataPath", dataPath)

        End Try

        'Controllo del database
        temp_dbPath = CStr(Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS").GetValue("DbPath"))

        ' In VB, comparing a String with Nothing is also True for "", so both a missing and an
        ' empty DbPath value fall back to StartupPath\data\Tormeza.mdb.
        If temp_dbPath = Nothing Then

            temp_dbPath = Application.StartupPath & "\data\Tormeza.mdb"

        End If

        ' ControllaDB fills Me.dbPath on success, and that field, not temp_dbPath, is stored, so a
        ' file picked in the dialog replaces the registry value.
        If Not Me.ControllaDB(temp_dbPath) Then

            cont = False

        Else

            ' Only a path that exists on disk or was picked by the user reaches the registry;
            ' nothing here checks that it is a valid database.
            Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS", True).SetValue("DbPath", Me.dbPath)

        End If

        Return cont

    End Function

    ''' <summary>
    ''' The parameter shadows the dbPath field, which is why the field is written as Me.dbPath; on
    ''' failure the field keeps its earlier value.
    ''' </summary>
    Private Function ControllaDB(ByVal dbPath As String) As Boolean

        Dim cont As New Boolean
        cont = False

        If IO.File.Exists(dbPath) Then

            Me.dbPath = dbPath
            cont = True

        Else

            ' When the file is missing, the user is asked to pick one; SearchDB returns "" on
            ' cancel, which makes this function return False.
            Dim temp As String = SearchDB()

            If temp.Length > 0 Then

                Me.dbPath = temp
                cont = True

            End If

        End If

        Return cont

    End Function

    ''' <summary>
    ''' Returns the chosen file name, or "" when the dialog is cancelled; every caller tests Length
    ''' &gt; 0 rather than Nothing.
    ''' </summary>
    Private Function SearchDB() As String

        Dim result As String = ""
        Dim openFile As New OpenFileDialog()
        openFile.Title = "Seleziona il database"
        openFile.InitialDirectory = Application.StartupPath & "\data\"
        ' The pattern *.mdb* also lists files whose extension only begins with .mdb.
        openFile.Filter = "File di Microsoft Office Access (*.mdb)|*.mdb*"

        If openFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            result = openFile.FileName


        End If

        Return result

    End Function

    ''' <summary>
    ''' Rebuilds ModuliAttivi from scratch on each call, so removals made by an earlier call do not
    ''' linger; it runs at load and again after a database swap, an activation or a licence removal.
    ''' Only DVR_Standard, Modulistica and BancaDati are tested, and every other module code stays
    ''' in the list.
    ''' </summary>
    Private Sub CheckLicenze()

        'Riordino la lista dei moduli attivi...puliscto in modo da qualificare lo stato delle licenze
        Moduli.ModuliAttivi.Clear()

        For Each m As Integer In Moduli.ListaModuliCodici()

            Moduli.ModuliAttivi.Add(m)

        Next

        'Inizio a qualificare stato delle licenze in modalità attiva
        If Protezione.Attiva Then

            ' Read once and used for all three validations, so each licence is checked against the
            ' same pen drive.
            Dim idpd As String = PenDrive.GetPenDriveID 'Ottengo l'ID da percorso collegato
            Dim cont As Boolean
            Dim l As Licenza = Nothing
            Dim b As Infragistics.Win.UltraWinToolbars.ButtonTool = Nothing

            '-----------------------
            'Controllo licenza DVR
            '-----------------------
            cont = False

            ' A module passes only if a licence record exists in the database and ValidaLicenza
            ' accepts its key for this pen drive ID; cont is reset to False before each module.
            If Licenza.EsisteLicenza(Moduli.DVR_Standard, dbCon) Then

                l = Licenza.DettaglioLicenza(Moduli.DVR_Standard, dbCon)

                If Moduli.ValidaLicenza(Moduli.DVR_Standard, l.Licenza, idpd) Then cont = True

            End If

            If Not cont Then

                ' The ribbon tool is looked up by the same key that ToolClick switches on; CType
                ' throws if the tool is missing or is not a ButtonTool.
                b = CType(Me.MainMenù.Tools("DVR Standard"), Infragistics.Win.UltraWinToolbars.ButtonTool)
                b.SharedProps.AppearancesSmall.Appearance.Image = My.Resources.lock16
                b.SharedProps.AppearancesLarge.Appearance.Image = My.Resources.lock48
                ' Removing the code is what makes the ToolClick licence checks refuse the module
                ' or warn about it.
                Moduli.ModuliAttivi.Remove(Moduli.DVR_Standard)

            Else

                ' Setting the normal icons is needed because an earlier call may have left the
                ' lock icons on this tool.
                b = CType(Me.MainMenù.Tools("DVR Standard"), Infragistics.Win.UltraWinToolbars.ButtonTool)
                b.SharedProps.AppearancesSmall.Appearance.Image = My.Resources.doc16
                b.SharedProps.AppearancesLarge.Appearance.Image = My.Resources.doc48

            End If

            '------------------------------------
            'Controllo licenza modulistica
            '------------------------------------
            cont = False

            ' Same existence, detail and validation sequence as for DVR_Standard, applied to the
            ' Modulistica code.
            If Licenza.EsisteLicenza(Moduli.Modulistica, dbCon) Then

                l = Licenza.DettaglioLicenza(Moduli.Modulistica, dbCon)

                If Moduli.ValidaLicenza(Moduli.Modulistica, l.Licenza, idpd) Then cont = True

            End If

            If Not cont Then

                b = CType(Me.MainMenù.Tools("Modulistica"), Infragistics.Win.UltraWinToolbars.ButtonTool)
                b.SharedProps.AppearancesSmall.Appearance.Image = My.Resources.lock16
                b.SharedProps.AppearancesLarge.Appearance.Image = My.Resources.lock48
                Moduli.ModuliAttivi.Remove(Moduli.Modulistica)

            Else

                b = CType(Me.MainMenù.Tools("Modulistica"), Infragistics.Win.UltraWinToolbars.ButtonTool)
                b.SharedProps.AppearancesSmall.Appearance.Image = My.Resources.documenti16
                b.SharedProps.AppearancesLarge.Appearance.Image = My.Resources.documenti48

            End If

            '--------------------------------------------
            'Controllo licenza banca dati legislativa
            '--------------------------------------------
            cont = False

            ' Same sequence again for the legislative database module, using the tool key "Banca
            ' Dati Legislativa".
            If Licenza.EsisteLicenza(Moduli.BancaDati, dbCon) Then

                l = Licenza.DettaglioLicenza(Moduli.BancaDati, dbCon)

                If Moduli.ValidaLicenza(Moduli.BancaDati, l.Licenza, idpd) Then cont = True

            End If

            If Not cont Then

                b = CType(Me.MainMenù.Tools("Banca Dati Legislativa"), Infragistics.Win.UltraWinToolbars.ButtonTool)
                b.SharedProps.AppearancesSmall.Appearance.Image = My.Resources.lock16
                b.SharedProps.AppearancesLarge.Appearance.Image = My.Resources.lock48
                Moduli.ModuliAttivi.Remove(Moduli.BancaDati)

            Else

                b = CType(Me.MainMenù.Tools("Banca Dati Legislativa"), Infragistics.Win.UltraWinToolbars.ButtonTool)
                b.SharedProps.AppearancesSmall.Appearance.Image = My.Resources.legge16
                b.SharedProps.AppearancesLarge.Appearance.Image = My.Resources.legge48

            End If

        End If

    End Sub

    ''' <summary>
    ''' Order matters: the flags are set before anything reads Protezione, controllaRegistri fills
    ''' dbPath before the connection string is built, and the connection must exist before opz is
    ''' loaded and CheckLicenze runs.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Protezione.Attiva = prot
        Protezione.Demo = demo

        If demo Then

            Me.Text &= " - DEMO"

        End If

        ' The form stays hidden during the splash wait and the pen drive check, and is shown only
        ' once it has been maximised.
        Me.Hide()

        Dim s As DateTime = System.DateTime.Now
        ' Elapsed time since s, in milliseconds, is compared with the splash minimum below.
        Dim ms As Integer = (System.DateTime.Now - s).Milliseconds

        ' Se è trascorso meno di Minimumslashscreendisplytime nella
        ' creazione e nel caricamento del form principale (forzando il .NET
        ' a lavorare), ritardare l'operazione di modo
        ' che si possa visualizzare la splash screen
        If (ms < My.Application.MinimumSplashScreenDisplayTime) Then
            ' For example, with MinimumSplashScreenDisplayTime at 2000 and ms at 5, the thread
            ' sleeps 1995 ms; the sleep blocks the UI thread.
            ms = My.Application.MinimumSplashScreenDisplayTime - ms
            Threading.Thread.Sleep(ms)
        End If

        'Controllo quale chiavetta è collegata
        PenDrive.ChechkPenDrive()

        ' The window is visible before controllaRegistri runs, so its dialogs, shown with Me as
        ' owner, have a visible parent.
        Me.WindowState = FormWindowState.Maximized
        Me.Show()

        '-----------------------------------------------
        'Check dei registri e opzioni di sistema (selezione database e cartella documenti)
        '-----------------------------------------------
        If controllaRegistri() Then

            '-----------------------------------------
            'Apertura connessione al database
            '-----------------------------------------
            Dim fileMDW As String = Application.StartupPath & "\data\Tormeza.mdw"

            ' The Jet 4.0 OLE DB provider exists only as 32-bit, so the process must run as
            ' 32-bit. The workgroup file is expected at StartupPath\data\Tormeza.mdw.
            Me.dbCon = New OleDbConnection("Provider=Microsoft.JET.OLEDB.4.0;Data Source=" & Me.dbPath & ";Jet OLEDB:System Database=" & fileMDW & "; User ID=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;")
            ' When opening fails, the user may pick another database. That path is only written to
            ' the registry, without being tested, and takes effect at the next start, because this
            ' run closes.
            Try

                Me.dbCon.Open()
                Me.ToolStripStatusLabelDB.Text = "Database: " & Me.dbPath

            Catch ex As Exception

                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Dim temp As String = SearchDB()

                If temp.Length > 0 Then

                    Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS", True).SetValue("DbPath", temp)

                End If

                ' Setting dbCon to Nothing makes the check below take its Close branch and makes
                ' FormClosing skip its database cleanup.
                Me.dbCon = Nothing
                Me.Close()

            End Try


            'Controllo apertura database e caricamento opzioni
            If Not Me.dbCon Is Nothing Then

                ' The documents folder is kept both in the registry and in the user settings,
                ' which are saved immediately here.
                My.Settings.DataPath = Me.dataPath
                My.Settings.Save()

                Me.ToolStripStatusLabelDoc.Text = "Cartella documenti acquisiti: " & Me.dataPath

                'Caricamento opzioni
                Me.opz = Opzioni.DettaglioOpzioni(dbCon)

                'Caricamento libreria scanner
                EZTwain.SetVendorKey("YOUR_EZTWAIN_VENDOR_NAME", 0)
                ' The scanner library is configured once per run, before any child form can start
                ' an acquisition.
                EZTwain.SetAppTitle("Tormeza")

                'controllo cartella temp applicazione
                Dim folderTemp As String

                'folder temporary
                folderTemp = IO.Path.Combine(IO.Path.GetTempPath, "Tormeza")

                ' A folder left by an earlier run is removed first; deletion errors are ignored,
                ' so a locked file does not stop startup, and the folder is then reused as it is.
                If System.IO.Directory.Exists(folderTemp) Then

                    Try

                        System.IO.Directory.Delete(folderTemp, True)

                    Catch ex As Exception
                    End Try

                End If

                Dim cont As Integer = 0
                ' The loop ends as soon as the folder exists, with cont counting the creation
                ' attempts; an exception from CreateDirectory is not caught here.
                Do While Not System.IO.Directory.Exists(folderTemp) And cont < 100

                    System.IO.Directory.CreateDirectory(folderTemp)
                    cont += 1

                Loop

                ' End terminates the process at once, so FormClosing and FormClosed do not run.
                If cont = 100 Then

                    MsgBox("Non è stato possibile creare la cartella temporanea necessaria al corretto funzionamento di Tormeza!", MsgBoxStyle.Critical)
                    End

                End If

            Else

                Me.Close()

            End If

            '---------------------
            'Controllo licenze
            '---------------------
            CheckLicenze()

        Else

            ' Closed once Load is over: under Mono a form closed inside its own Load leaves Show
            ' working on a disposed form.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

        End If

    End Sub

    ''' <summary>
    ''' Runs only while a connection exists, passing -1 to Azienda.EliminaDatiCorrelati; any
    ''' exception is swallowed so that closing is never blocked.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not Me.dbCon Is Nothing Then

            Try

                Azienda.EliminaDatiCorrelati(-1, dbCon)

            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Uses the same temp path built in Load; deletion is best-effort and errors are ignored.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'pulizia folder temporanea
        Dim folderTemp As String = IO.Path.Combine(IO.Path.GetTempPath, "Tormeza")

        If System.IO.Directory.Exists(folderTemp) Then

            Try

                System.IO.Directory.Delete(folderTemp, True)

            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Always cancels, so the toolbar list dropdown never opens.
    ''' </summary>
    Private Sub MainMenù_BeforeToolbarListDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolbarListDropdownEventArgs) Handles MainMenù.BeforeToolbarListDropdown

        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Dispatches on e.Tool.Key, which must match the tool keys used in the designer and in
    ''' CheckLicenze. Child forms follow one pattern: scan MdiChildren for an instance of the type,
    ''' and only if there is none, collapse the ribbon and create the form with opz, dbCon and this
    ''' form as parent. An already open instance is not brought forward.
    ''' </summary>
    Private Sub MainMenù_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainMenù.ToolClick

        Select Case e.Tool.Key

#Region "TOP"

            Case "Chiudi"

                Me.Close()

            Case "DVR Standard"

                ' Unlike the other licensed modules, the DVR form opens even without a licence;
                ' the user is only warned.
                Dim licP As Boolean = True 'Allo load verifico prima se è attiva la licenza. In caso il metodo che fa l'output del doc sarà disabilitato
                ' With protection off, AndAlso skips the list lookup and licP stays True.
                If Protezione.Attiva AndAlso Not Moduli.ModuliAttivi.Contains(Moduli.DVR_Standard) Then licP = False
                If Not licP Then MsgBox("Il modulo non è attivo, non sarà possibile generare documenti!", MsgBoxStyle.Information)

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is ValutazioneRischiForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    ' The module code is passed to the form, which is the only child here that
                    ' receives it.
                    Dim documento As New ValutazioneRischiForm(Moduli.DVR_Standard, opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "Banca Dati Legislativa"

                'Controllo licenze
                Dim licP As Boolean = True 'Allo load verifico prima se è attiva la licenza. In caso il metodo che fa l'output del doc sarà disabilitato
                ' Without an active licence the form is not opened and only a message appears.
                If Protezione.Attiva AndAlso Not Moduli.ModuliAttivi.Contains(Moduli.BancaDati) Then licP = False

                If licP Then

                    Dim nonTrovato As New Boolean
                    nonTrovato = True

                    For Each childForm As Form In Me.MdiChildren

                        If TypeOf childForm Is BancaDatiLegislativaForm Then

                            nonTrovato = False

                        End If

                    Next

                    If nonTrovato Then

                        Me.MinimizeMenù(True)
                        Dim documento As New BancaDatiLegislativaForm(opz, dbCon, Me)
                        documento.Icon = Me.Icon
                        documento.Show()

                    End If

                Else

                    MsgBox("Il modulo non è attivo!", MsgBoxStyle.Information)

                End If

            Case "Modulistica"

                'Controllo licenze
                Dim licP As Boolean = True 'Allo load verifico prima se è attiva la licenza. In caso il metodo che fa l'output del doc sarà disabilitato
                ' Same licence gate as above, applied to the Modulistica code.
                If Protezione.Attiva AndAlso Not Moduli.ModuliAttivi.Contains(Moduli.Modulistica) Then licP = False

                If licP Then

                    Dim nonTrovato As New Boolean
                    nonTrovato = True

                    For Each childForm As Form In Me.MdiChildren

                        If TypeOf childForm Is ModelliForm Then

                            nonTrovato = False

                        End If

                    Next

                    If nonTrovato Then

                        Me.MinimizeMenù(True)
                        Dim documento As New ModelliForm(opz, dbCon, Me)
                        documento.Icon = Me.Icon
                        documento.Show()

                    End If

                Else

                    MsgBox("Il modulo non è attivo!", MsgBoxStyle.Information)

                End If

#End Region

#Region "MIDDLE CENTER"

            ' The child forms from here down to "Documenti" have no licence gate and open whenever
            ' no instance of their type is already open.
            Case "Pericoli"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is PericoliForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New PericoliForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "DPI"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is DPIForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New DPIForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If


            Case "Attrezzature"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is AttrezziForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New AttrezziForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "Sostanze"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is SostanzeForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New SostanzeForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "Mansioni"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is MansForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New MansForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "Comuni"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is ComuniForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New ComuniForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

#End Region

#Region "BOTTOM"

            Case "GruppiDocumenti"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is GruppiDocumentiForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New GruppiDocumentiForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "SottogruppiDocumenti"

                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is SottoGruppiDocumentiForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New SottoGruppiDocumentiForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "Documenti"


                Dim nonTrovato As New Boolean
                nonTrovato = True

                For Each childForm As Form In Me.MdiChildren

                    If TypeOf childForm Is DocumentiForm Then

                        nonTrovato = False

                    End If

                Next

                If nonTrovato Then

                    Me.MinimizeMenù(True)
                    Dim documento As New DocumentiForm(opz, dbCon, Me)
                    documento.Icon = Me.Icon
                    documento.Show()

                End If

            Case "Opzioni"

                ' Opened modally and not tracked among the MDI children, so a new instance is
                ' created on each click; "G" is passed unchanged.
                Dim documento As New OpzioniForm("G", opz, dbCon)
                documento.Icon = Me.Icon
                documento.ShowDialog()

            Case "Copia Azienda"

                ' Modal dialog that receives the shared options and the connection directly.
                Dim documento As New CopiaAziendaForm(opz, dbCon)
                documento.Icon = Me.Icon
                documento.ShowDialog()

            Case "Backup Database"

                Dim file As SaveFileDialog = New SaveFileDialog()
                file.Title = "Creazione backup database Tormeza"
                file.Filter = "Database di Microsoft Access (*.mdb)|*.mdb*"
                ' The date and time are formatted with hyphens, because colons cannot appear in
                ' file names.
                Dim strDate As String = Format(Today, "dd-MM-yyy")
                Dim strTime As String = Format(Now, "HH-mm")
                file.FileName = "Tormeza - " & strDate & " " & strTime & ".mdb"

                If file.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    ' The live .mdb file is copied while the main connection stays open; Copy with
                    ' True overwrites an existing target, and any failure is only shown to the
                    ' user.
                    Dim percorso As String = IO.Path.GetFullPath(Me.dbPath)

                    Try

                        IO.File.Copy(percorso, file.FileName, True)
                        MsgBox("Backup creato correttamente!", MsgBoxStyle.Information)

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.OkOnly)

                    End Try

                End If

            ' The new database is opened on a separate connection first, so a failure leaves the
            ' current connection, path and open windows untouched. Only after a successful open
            ' are the children closed, the old connection disposed and replaced, the registry and
            ' status bar updated, and the licences rechecked against the new database.
            Case "Percorso Database"

                Dim temp As String = SearchDB()

                If temp.Length > 0 Then

                    Dim fileMDW As String = Application.StartupPath & "\data\Tormeza.mdw"
                    Dim tempDBCon As OleDbConnection = New OleDbConnection("Provider=Microsoft.JET.OLEDB.4.0;Data Source=" & temp & ";Jet OLEDB:System Database=" & fileMDW & "; User ID=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;")

                    Try

                        'Riconnessione al database
                        tempDBCon.Open()
                        Me.dbPath = temp
                        If Me.dbCon IsNot Nothing Then
                            Me.CloseAllChildren()
                            Me.dbCon.Dispose()
                        End If
                        Me.dbCon = tempDBCon
                        Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS", True).SetValue("DbPath", Me.dbPath)
                        Me.ToolStripStatusLabelDB.Text = "Database: " & Me.dbPath

                        'Check Licenze
                        Me.CheckLicenze()

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                        ' On failure the current dbCon and dbPath are still in use.
                        tempDBCon = Nothing

                    End Try

                End If

            Case "Percorso Cartella Documenti"

                ' The dialog always starts at the default folder, not at the current dataPath.
                Dim defDataPath As String = Application.StartupPath & "\doc\"
                Dim b As New System.Windows.Forms.FolderBrowserDialog
                b.Description = "Seleziona la cartella in cui risiedono i documenti acquisiti"
                b.SelectedPath = defDataPath

                If b.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim newDataPath As String = b.SelectedPath
                    Me.dataPath = newDataPath

                    'Riscrivo i settings
                    My.Settings.DataPath = Me.dataPath
                    ' The registry, the settings and the status bar are updated together, so the
                    ' next startup reads the same folder.
                    Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("BrisaLia.Com").OpenSubKey("TormezaPS", True).SetValue("DataPath", Me.dataPath)
                    Me.ToolStripStatusLabelDoc.Text = "Cartella documenti acquisiti: " & Me.dataPath

                End If

#End Region

#Region "STRUMENTI"

            Case "WordNewDoc"

                Try

                    ' Process.Start with a bare program name depends on the system resolving the
                    ' executable; any failure is reported as Word not being installed.
                    Process.Start("winword")

                Catch ex As Exception

                    MsgBox("Microsoft Word non risulta correttamente installato!", MsgBoxStyle.Exclamation)

                End Try

            Case "WordOpenDoc"

                ' OpenMSDoc maps "W", "E" and "A" to the dialog title and file filter.
                OpenMSDoc("W")

            Case "ExcelNewDoc"

                Try

                    ' Same launch-by-name approach as for Word, with its own message on failure.
                    Process.Start("excel")

                Catch ex As Exception

                    MsgBox("Microsoft Excel non risulta correttamente installato!", MsgBoxStyle.Exclamation)

                End Try

            Case "ExcelOpenDoc"

                OpenMSDoc("E")

            Case "AccessNewDoc"

                Try

                    Process.Start("msaccess")

                Catch ex As Exception

                    MsgBox("Microsoft Access non risulta correttamente installato!", MsgBoxStyle.Exclamation)

                End Try

            Case "AccessOpenDoc"

                OpenMSDoc("A")

            Case "Blocco Note"

                Try

                    ' For Notepad and the calculator, the exception text itself is shown instead
                    ' of a fixed message.
                    Process.Start("notepad")

                Catch ex As Exception

                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                End Try

            Case "Calcolatrice"

                Try

                    Process.Start("calc")

                Catch ex As Exception

                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                End Try

#End Region

#Region "INFO"

            Case "Web"

                'Apre l'homepage
                System.Diagnostics.Process.Start("http://www.brisalia.example")

            Case "Informazioni su..."

                'Controllo dati informativi
                Dim info As New InfoForm
                info.Icon = Me.Icon
                info.ShowDialog()

            Case "Guida"

                'Apre il file pdf
                Dim v_pdf As String = Application.StartupPath & "\guide\Manuale TORMEZA.pdf"

                ' The manual is looked for only under StartupPath\guide; a missing file gives a
                ' message instead of an exception.
                If File.Exists(v_pdf) Then

                    Try

                        Process.Start(v_pdf)

                    Catch ex As Exception

                        MsgBox(ex.Message)

                    End Try

                Else

                    MsgBox("Impossibile trovare il file " & v_pdf, MsgBoxStyle.Exclamation)

                End If

            Case "Richiedi chiave di attivazione"

                ' In demo mode the activation dialog is never opened.
                If Protezione.Demo Then

                    MsgBox("Funzione non disponibile nella versione demo!", MsgBoxStyle.Exclamation)

                Else

                    Dim documento As New AttivazioneForm("R", dbCon)
                    documento.Icon = Me.Icon
                    documento.ShowDialog()

                End If

            Case "Attiva modulo"

                If Protezione.Demo Then

                    MsgBox("Funzione non disponibile nella versione demo!", MsgBoxStyle.Exclamation)

                Else

                    ' After the modal dialog closes, CheckLicenze rebuilds ModuliAttivi and the
                    ' icons from the licences now stored.
                    Dim documento As New AttivazioneForm("A", dbCon)
                    documento.Icon = Me.Icon
                    documento.ShowDialog()

                    'ricarico la situazione delle licenze
                    Me.CheckLicenze()

                End If

            Case "Rimuovi Licenze"

                If Protezione.Demo Then

                    MsgBox("Funzione non disponibile nella versione demo!", MsgBoxStyle.Exclamation)

                Else

                    ' All child windows must be closed first; then an empty licence list is
                    ' reported, and only otherwise are the licences removed.
                    If Me.MdiChildren.Length > 0 Then

                        MsgBox("Prima di rimuovere le licenze è necessario chiudere tutte le finestre!", MsgBoxStyle.Information)

                    ElseIf Licenza.ListaLicenze(dbCon).Count = 0 Then

                        MsgBox("Nessuna licenza di rimuovere!", MsgBoxStyle.Information)

                    Else

                        ' When RimuoviLicenze returns False, no message is shown and the licence
                        ' state is not recomputed.
                        If Licenza.RimuoviLicenze(dbCon) Then

                            MsgBox("Rimozione delle licenze effettuata correttamente!", MsgBoxStyle.Information)

                            'ricarico la situazione delle licenze
                            Me.CheckLicenze()

                        End If

                    End If

                End If

#End Region

        End Select

    End Sub


    ''' <summary>
    ''' An unknown type leaves the dialog with its default title and no filter; the chosen file is
    ''' opened through the shell with whatever program is associated with its extension.
    ''' </summary>
    Private Sub OpenMSDoc(ByVal type As String)

        Dim visualizza As New OpenFileDialog()

        Select Case type

            Case "W"

                visualizza.Title = "Apri documento di Microsoft Word"
                visualizza.Filter = "Documento di Word 1997-2003 (*.doc)|*.doc|Documento di Word 2007-2010 (*.docx)|*.docx"

            Case "E"

                visualizza.Title = "Apri cartella di lavoro di Microsoft Excel"
                visualizza.Filter = "Cartella di lavoro di Excel 1997-2003 (*.xls)|*.xls|Cartella di lavoro di Excel 2007-2010 (*.xlsx)|*.xlsx"

            Case "A"

                visualizza.Title = "Apri database di Microsoft Access"
                visualizza.Filter = "Database di Access 2000-2003 (*.mdb)|*.mdb|Database di Access 2007 (*.accdb)|*.accdb"

        End Select

        If visualizza.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim myOfficeFiel As String = visualizza.FileName
            ' Process.Start has no Try here, so a missing file association raises an exception to
            ' the caller.
            Process.Start(myOfficeFiel)

        End If

    End Sub

End Class

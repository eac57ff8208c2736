' Lets the user request and apply licences for the program's modules. It runs in one of two modes
' chosen at construction. In request mode it saves the buyer's data and then either writes a
' request file or prints a request report; both embed the pen drive ID and values derived from it.
' In activation mode it reads licences from an activation file or takes one typed by hand. Each
' licence is checked against the pen drive, skipped if that module already has one, and otherwise
' stored through the shared OleDb connection. The two module lists loaded at startup must stay
' index-aligned with the combo box.
Imports System.Data.OleDb
Imports System.IO
Imports ZenreLin

Public Class AttivazioneForm

#Region "Variabili"

    ''' <summary>
    ''' Connection received from the caller and passed to every buyer, licence and print-preview
    ''' call; the form never opens or closes it.
    ''' </summary>
    Private dbCon As OleDbConnection
    ''' <summary>
    ''' "R" selects request mode; any other value, including empty, selects activation mode.
    ''' </summary>
    Private type As String = ""
    ''' <summary>
    ''' Module codes, kept in the same positions as listaModDescr and the cmbModulo items so that
    ''' one index picks a code and its description.
    ''' </summary>
    Private listaModCod As List(Of Integer)
    Private listaModDescr As List(Of String)

#End Region

#Region "Inizializzazione"

    Public Sub New(ByVal type As String, ByRef dbCon As OleDbConnection)
        Me.type = type
        Me.dbCon = dbCon

        ' The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Me.type.Equals("R") Then
            Me.Text = "Richiesta attivazione"
            Me.PanelRichiesta.Visible = True
            Me.PanelAttivazione.Visible = False
        Else
            Me.Text = "Attivazione"
            Me.PanelRichiesta.Visible = False
            Me.PanelAttivazione.Visible = True
            Me.txtNome.Enabled = False
            Me.txtCF.Enabled = False
            Me.txtPIVA.Enabled = False
            Me.txtTel1.Enabled = False
            Me.txtTel2.Enabled = False
            Me.txtFax.Enabled = False
            Me.txtMail.Enabled = False
        End If
        ' Both loads run in either mode, so the buyer fields and the module list are always filled
        ' before the form appears.
        Me.LoadAcquirente()
        Me.LoadModuli()
    End Sub

    ''' <summary>
    ''' Copies the stored buyer record into the text boxes, one field per box.
    ''' </summary>
    Private Sub LoadAcquirente()

        Dim a As Acquirente = Acquirente.DettaglioAcquirente(Me.dbCon)
        With a
            Me.txtNome.Text = .Nominativo
            Me.txtCF.Text = .CodiceFiscale
            Me.txtPIVA.Text = .PartitaIVA
            Me.txtTel1.Text = .NumeroTelefono1
            Me.txtTel2.Text = .NumeroTelefono2
            Me.txtFax.Text = .NumeroFax
            Me.txtMail.Text = .EMail
        End With
    End Sub

    ''' <summary>
    ''' Re-reads the stored buyer and overwrites only the seven form fields before saving, so any
    ''' other properties of the loaded record are written back as they were read.
    ''' </summary>
    Private Sub ModificaAcquirente()

        Dim a As Acquirente = Acquirente.DettaglioAcquirente(Me.dbCon)
        With a
            .Nominativo = Me.txtNome.Text
            .CodiceFiscale = Me.txtCF.Text
            .PartitaIVA = Me.txtPIVA.Text
            .NumeroTelefono1 = Me.txtTel1.Text
            .NumeroTelefono2 = Me.txtTel2.Text
            .NumeroFax = Me.txtFax.Text
            .EMail = Me.txtMail.Text
        End With

        Acquirente.ModificaAcquirente(a, Me.dbCon)
    End Sub

    ''' <summary>
    ''' Items are added in list order, which keeps combo box index i matched to listaModCod(i);
    ''' ButtonAttiva_Click relies on this.
    ''' </summary>
    Private Sub LoadModuli()

        Me.listaModCod = Moduli.ListaModuliCodici
        Me.listaModDescr = Moduli.ListaModuliDescrizioni
        For Each descr As String In Me.listaModDescr
            Me.cmbModulo.Items.Add(descr)
        Next
    End Sub

#End Region

#Region "Richiesta"

    Private Sub ButtonRichiestaFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRichiestaFile.Click
        ' Nothing is validated or saved unless the pen drive check passes; otherwise its message
        ' is shown instead.
        If PenDrive.ChechkPenDriveNoExit Then
            If Me.txtNome.Text.Length = 0 Then
                MsgBox("Inserisci l'intestazione!", MsgBoxStyle.Exclamation)
                Me.txtNome.Focus()
                Exit Sub
            End If

            ' The e-mail is required only for the file request; the printed request requires the
            ' fax instead.
            If Me.txtMail.Text.Length = 0 Then
                MsgBox("Per generare il documento di richiesta è necessario specificare l'indirizzo e-mail!", MsgBoxStyle.Exclamation)
                Me.txtMail.Focus()
                Exit Sub
            End If

            ' The buyer is saved before the dialog opens, so the edits persist even if the user
            ' cancels the save.
            Me.ModificaAcquirente()

            Dim s As New SaveFileDialog
            s.Title = "Creazione file Richiesta di Attivazione"
            s.Filter = "File richiesta di attivazione (*.rps)|*.rps*"
            s.FileName = Me.txtNome.Text
            Dim result As DialogResult = s.ShowDialog(Me)

            If result = DialogResult.OK Then
                Dim fileName As String = s.FileName
                ' Forces the .rps extension whatever the user typed, e.g. "Rossi.txt" becomes
                ' "Rossi.rps".
                fileName = Path.ChangeExtension(fileName, ".rps")
                Dim richiesta = New RichiestaAttivazione
                With richiesta
                    .RagioneSociale = Me.txtNome.Text
                    .Indirizzo = ""
                    .Civico = ""
                    .CAP = ""
                    .Comune = ""
                    .Provincia = ""
                    .CodiceFiscale = Me.txtCF.Text
                    .PartitaIVA = Me.txtPIVA.Text
                    .NumeroTelefono1 = Me.txtTel1.Text
                    .NumeroTelefono2 = Me.txtTel2.Text
                    .NumeroFax = Me.txtFax.Text
                    .IndirizzoEMail = Me.txtMail.Text
                    ' The pen drive ID is read once and reused for both derived fields, so they
                    ' always come from the same ID.
                    .PenDrive = Tormeza.PenDrive.GetPenDriveID
                    .CampoDiCalcolo = Serial.GenerateSerial(.PenDrive)
                    .Seriale = Moduli.GeneraSeriale(.PenDrive)
                    ' Lists the three module entries as "code - description" pairs, each ending
                    ' with ";".
                    .Moduli = Moduli.DVR_Standard & " - " & Moduli.DVR_Standard_Descrizione & ";" _
                        & Moduli.Modulistica & " - " & Moduli.Modulistica_Descrizione & ";" _
                        & Moduli.BancaDati & " - " & Moduli.BancaDati_Descrizione & ";"
                    ' Records the running application's version in the request.
                    .Release = Application.ProductVersion
                End With
                richiesta.CreateActivationFile(fileName)
                MsgBox("File di Richiesta Attivazione creato correttamente!", MsgBoxStyle.Information)
            End If
        Else
            MsgBox(PenDrive.Messaggio, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub ButtonRichiestaStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRichiestaStampa.Click
        If PenDrive.ChechkPenDriveNoExit Then
            If Me.txtNome.Text.Length = 0 Then
                MsgBox("Inserisci l'intestazione!", MsgBoxStyle.Exclamation)
                Me.txtNome.Focus()
                Exit Sub
            End If

            ' Printing requires a fax number, which is placed on the report.
            If Me.txtFax.Text.Length = 0 Then
                MsgBox("Per effettuare la stampa è necessario specificare il numero di fax!", MsgBoxStyle.Exclamation)
                Me.txtFax.Focus()
                Exit Sub
            End If
            Me.ModificaAcquirente()

            ' The request code shown on the report is "ID/serial", the ID followed by a serial
            ' generated from it.
            Dim pendriveid = PenDrive.GetPenDriveID()
            Dim serialePenDrive As String = ZenreLin.Serial.GenerateSerial(pendriveid)
            ' The request serial comes from a fixed prefix and suffix wrapped around the pen drive
            ' ID, so the same drive always gives the same value.
            Dim richiestaSeriale As String = ZenreLin.Serial.GenerateSerial("2013" & pendriveid & "PIRORUPADA_STANDARD")
            Dim report As New Tormeza.RichAttReport

            ' The named text objects are looked up in section index 1 of the report; a renamed
            ' object or a non-text object there would make the lookup or the cast fail.
            CType(report.ReportDefinition.Sections(1).ReportObjects.Item("txtNominativo"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.txtNome.Text
            CType(report.ReportDefinition.Sections(1).ReportObjects.Item("txtFax"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.txtFax.Text
            CType(report.ReportDefinition.Sections(1).ReportObjects.Item("txtCodice"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = pendriveid & "/" & serialePenDrive
            CType(report.ReportDefinition.Sections(1).ReportObjects.Item("txtSeriale"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = richiestaSeriale

            ' Builds a Crystal formula string literal: the single quotes delimit it and "<br>"
            ' separates the three "code - description" module lines.
            Dim descrizione = "'"
            descrizione = descrizione & Moduli.DVR_Standard & " - " & Moduli.DVR_Standard_Descrizione & "<br>"
            descrizione = descrizione & Moduli.Modulistica & " - " & Moduli.Modulistica_Descrizione & "<br>"
            descrizione = descrizione & Moduli.BancaDati & " - " & Moduli.BancaDati_Descrizione & "'"
            report.DataDefinition.FormulaFields(0).Text = descrizione

            ' The preview is modal, so this handler returns only after the preview is closed.
            Dim stampa As New AnteprimaStampaForm(Me.dbCon, report, Nothing)
            stampa.ShowDialog()
        Else
            MsgBox(PenDrive.Messaggio, MsgBoxStyle.Exclamation)
        End If
    End Sub

#End Region

#Region "Attivazione"

    Private Sub ButtonAttivazioneFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttivazioneFile.Click
        ' Brings back the buyer group box in case manual activation had hidden it.
        Me.GroupBoxAcquirente.Visible = True
        Me.GroupBoxAttivazione.Visible = False

        Dim o As New OpenFileDialog
        o.Title = "Apri file di Attivazione"
        o.Filter = "File di attivazione (*.aps)|*.aps*"
        Dim result As DialogResult = o.ShowDialog(Me)

        If result = DialogResult.OK Then
            ' Counts only licences actually inserted; rejected or duplicate modules show their own
            ' message and do not stop the loop.
            Dim countAttivazione As Integer = 0
            Dim pendriveId = PenDrive.GetPenDriveID
            Dim fileName As String = o.FileName
            Dim attivazione As New Attivazione
            attivazione.ReadActivationFile(fileName)

            For Each att As AttivazioneModulo In attivazione.ListaAttivazioneModuli
                Dim indexMod As Integer = 0
                ' Scans all codes without stopping, so if a code appeared twice the last matching
                ' position would be used for the description.
                For i As Integer = 0 To Me.listaModCod.Count - 1
                    If Me.listaModCod(i) = att.IndiceModulo Then
                        indexMod = i
                    End If
                Next
                Dim descrMod As String = Me.listaModDescr(indexMod)
                ' A licence is accepted only if it validates for this module code on the current
                ' pen drive ID.
                Dim validaLic As Boolean = Moduli.ValidaLicenza(att.IndiceModulo, att.LicenzaModulo, pendriveId)

                If validaLic Then
                    Dim esisteLic As Boolean = Licenza.EsisteLicenza(att.IndiceModulo, Me.dbCon)
                    If Not esisteLic Then
                        Dim lic As New Licenza()
                        With lic
                            .Modulo = att.IndiceModulo
                            .Licenza = att.LicenzaModulo
                        End With
                        ' A failed insert gives no message and simply leaves the count unchanged.
                        If Licenza.InserisciLicenza(lic, Me.dbCon) Then
                            countAttivazione += 1
                        End If
                    Else
                        MsgBox("Licenza già presente per per il modulo " & descrMod, MsgBoxStyle.Exclamation)
                    End If
                Else
                    MsgBox("Licenza non valida per il modulo " & descrMod, MsgBoxStyle.Exclamation)
                End If
            Next
            ' The success message appears if at least one module was activated; if every entry was
            ' rejected, only the per-module warnings are shown.
            If countAttivazione > 0 Then
                MsgBox("Attivazione effettuata correttamente!", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub ButtonAttivazioneManuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttivazioneManuale.Click
        ' Switches the visible group to the manual licence entry controls.
        Me.GroupBoxAcquirente.Visible = False
        Me.GroupBoxAttivazione.Visible = True
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order (module chosen, licence entered, licence valid, no existing
    ''' licence) and stop at the first failure, so nothing is written unless all pass.
    ''' </summary>
    Private Sub ButtonAttiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttiva.Click
        If Me.cmbModulo.SelectedIndex = -1 Then
            MsgBox("Seleziona il modulo di riferimento!", MsgBoxStyle.Exclamation)
            Me.cmbModulo.Focus()
            Exit Sub
        End If

        If Me.txtLicenza.Text.Length = 0 Then
            MsgBox("Inserisci la licenza del modulo selezionato!", MsgBoxStyle.Exclamation)
            Me.txtLicenza.Focus()
            Exit Sub
        End If

        Dim pendriveId = PenDrive.GetPenDriveID
        ' Maps the selected combo position to its module code through the aligned list filled in
        ' LoadModuli.
        Dim modulo As Integer = Me.listaModCod(Me.cmbModulo.SelectedIndex)
        Dim valida As Boolean = Moduli.ValidaLicenza(modulo, Me.txtLicenza.Text, pendriveId)
        If Not valida Then
            MsgBox("Licenza non valida per il modulo " & Me.cmbModulo.SelectedItem, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim esisteLicenza As Boolean = Licenza.EsisteLicenza(modulo, Me.dbCon)
        If esisteLicenza Then
            MsgBox("Licenza già presente per per il modulo " & Me.cmbModulo.SelectedItem, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim lic As New Licenza()
        With lic
            .Modulo = modulo
            .Licenza = Me.txtLicenza.Text
        End With
        Dim esito As Boolean = Licenza.InserisciLicenza(lic, Me.dbCon)
        If esito Then
            MsgBox("Licenza inserita correttamente!", MsgBoxStyle.Information)
            ' The inputs are cleared only after a successful insert, so after a failure the user
            ' can retry with the same values.
            Me.cmbModulo.SelectedIndex = -1
            Me.txtLicenza.Text = ""
        End If
    End Sub

#End Region

End Class

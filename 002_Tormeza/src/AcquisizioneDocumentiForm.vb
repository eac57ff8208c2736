' Runs a two-step wizard that files one document against an entity, given as an entity type and
' code. The first step picks the document through cascading group, subgroup and document combo
' boxes. The second step either takes page images from a TWAIN scanner through EZTwain or takes an
' existing file. Each combo shows descriptions, and each level keeps a pair of Hashtables mapping
' codes to descriptions and back, so a selection can be turned into the codes the database calls
' need. Scanned pages wait as temporary files, shown as previews in AnteprimaPanel, until Fine.
' Fine records an acquisition movement, writes the output under dataPath through AcquiredDocument,
' and inserts or updates the entity's attachment record, while Fine, Annulla and closing the form
' all delete the temporary pages.
Imports System.Text
Imports System.Data.OleDb

Public Class AcquisizioneDocumentiForm
    ''' <summary>
    ''' The connection and options are the caller's objects, used for every lookup and write; this
    ''' form never opens or closes the connection.
    ''' </summary>
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' Root folder of the archive; Fine writes under dataPath, then the entity description, then
    ''' the entity code.
    ''' </summary>
    Private dataPath As String
    ''' <summary>
    ''' Each level has two tables filled together by its Load method: code to description, used to
    ''' preselect from a Documento, and description to code, used to turn the combo's selected text
    ''' back into a code. Hashtable.Add throws on a repeated key, so within one list both the codes
    ''' and the descriptions must be unique.
    ''' </summary>
    Private gruppiCodDescr As New Hashtable
    Private gruppiDescrCod As New Hashtable
    Private sottoGruppiCodDescr As New Hashtable
    Private sottoGruppiDescrCod As New Hashtable
    Private documentiIdDescr As New Hashtable
    Private documentiDescrId As New Hashtable
    Private causaliCodDescr As New Hashtable
    Private causaliDescrCod As New Hashtable
    ''' <summary>
    ''' Entity type code, passed to EntityDescription and stored on the movement and the attachment;
    ''' codEnt is the entity's own code.
    ''' </summary>
    Private type As String
    Private codEnt As Integer
    Private prot As String = ""

    Public ReadOnly Property Panel() As System.Windows.Forms.Panel
        Get
            Return PanelloPrincipale
        End Get
    End Property

    Public Sub New(ByVal dataPath As String, ByVal typeEnt As String, ByVal codEnt As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.dataPath = dataPath
        Me.opz = opz
        Me.type = type
        Me.dbCon = dbCon

        ' From here on the field holds typeEnt, which the title below and every later call read.
        type = typeEnt
        Me.codEnt = codEnt

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Text = "Acquisisci Documento " & EntityDescription.GetDescription(type)
        DtpFormat()
        ' Setting the item raises cmbTipoAcquisizione_SelectedIndexChanged once
        ' InitializeComponent has wired the handlers, so the form opens in scanner mode with
        ' PanelScanner shown.
        cmbTipoAcquisizione.SelectedItem = "Scanner"
        LoadScanner()
        ' Selecting the first group raises the group handler, which loads the subgroups and
        ' selects the first one, which in turn loads the documents, so all three combos are filled
        ' when the data has rows.
        LoadGruppi()
        ' The saved options only set the starting state of the checkboxes; the user can change
        ' them for each acquisition.
        chkNoScannerGUI.Checked = Me.opz.OpzioniDiAcquisizione.NascondiInterfacciaScanner
        chkColor.Checked = Me.opz.OpzioniDiAcquisizione.AcquisisciColori

    End Sub

    ' Contructor per nuovo documento proveniente dalla scheda dell'entià
    Public Sub New(ByVal dataPath As String, ByVal typeEnt As String, ByVal codEnt As Integer, ByVal doc As Documento, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        ' Runs the full setup first, so the combos and their tables exist before the preselection
        ' below.
        Me.New(dataPath, typeEnt, codEnt, opz, dbCon)

        ' Order matters here. Setting the group reloads the subgroup table through its handler, so
        ' the subgroup lookup on the next line already reads that group's subgroups. The same
        ' holds for the documents once the subgroup is set.
        cmbGruppo.SelectedItem = gruppiCodDescr(doc.CodiceGruppo)
        cmbSottoGruppo.SelectedItem = sottoGruppiCodDescr(doc.CodiceSottoGruppo)
        cmbDocumenti.SelectedItem = documentiIdDescr(doc.Identificativo)
    End Sub

    Private Sub DtpFormat()
        ' HH:mm makes the picker show and edit only a 24-hour time; its Value still carries a full
        ' date, and that value is stored as OraAcquisizione.
        dtpOrarioDoc.CustomFormat = "HH:mm"
        dtpOrarioDoc.Format = DateTimePickerFormat.Custom
    End Sub

    ''' <summary>
    ''' Replaces both tables with new ones rather than clearing them, then refills the combo in the
    ''' order the database list gives. Selecting index 0 starts the cascade to subgroups and
    ''' documents; when there are no groups, nothing is selected here.
    ''' </summary>
    Private Sub LoadGruppi()
        gruppiCodDescr = New Hashtable
        gruppiDescrCod = New Hashtable
        cmbGruppo.Items.Clear()
        cmbGruppo.Text = ""
        Dim gruppi As List(Of GruppoDocumenti) = GruppoDocumenti.ListaGruppi(dbCon)

        For Each gruppo As GruppoDocumenti In gruppi
            gruppiCodDescr.Add(gruppo.Codice, gruppo.Descrizione)
            gruppiDescrCod.Add(gruppo.Descrizione, gruppo.Codice)
            cmbGruppo.Items.Add(gruppo.Descrizione)
        Next

        If cmbGruppo.Items.Count > 0 Then
            cmbGruppo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as LoadGruppi for one group's subgroups; selecting the first one
    ''' raises the subgroup handler, which loads that subgroup's documents.
    ''' </summary>
    Private Sub LoadSottoGruppi(ByVal codGruppo As String)
        sottoGruppiCodDescr = New Hashtable
        sottoGruppiDescrCod = New Hashtable
        cmbSottoGruppo.Items.Clear()
        cmbSottoGruppo.Text = ""
        Dim sottoGruppi As List(Of SottoGruppoDocumenti) = SottoGruppoDocumenti.ListaSottoGruppi(codGruppo, dbCon)

        For Each sottoGruppo As SottoGruppoDocumenti In sottoGruppi
            sottoGruppiCodDescr.Add(sottoGruppo.Codice, sottoGruppo.Descrizione)
            sottoGruppiDescrCod.Add(sottoGruppo.Descrizione, sottoGruppo.Codice)
            cmbSottoGruppo.Items.Add(sottoGruppo.Descrizione)
        Next

        If cmbSottoGruppo.Items.Count > 0 Then
            cmbSottoGruppo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Lists the TWAIN sources EZTwain reports and picks one: the scanner saved in
    ''' My.Settings.Scanner when it is among them, otherwise the default source. With no sources the
    ''' combo stays empty, and buttonAcquisisci treats that as no scanner installed.
    ''' </summary>
    Private Sub LoadScanner()
        Dim sb As New StringBuilder(64)

        If EZTwain.GetSourceList() Then
            While EZTwain.GetNextSourceName(sb)
                Dim sourceName As String = sb.ToString()
                cmbScanner.Items.Add(sourceName)
            End While
        End If

        ' Ottiene il nome dello scanner di default
        sb = New StringBuilder(64)
        EZTwain.GetDefaultSourceName(sb)
        Dim defaultSource As String = sb.ToString()

        If cmbScanner.Items.Count > 0 Then
            If My.Settings.Scanner.Length > 0 Then
                If cmbScanner.Items.Contains(My.Settings.Scanner) Then
                    cmbScanner.SelectedItem = My.Settings.Scanner
                Else
                    cmbScanner.SelectedItem = defaultSource
                End If
            Else
                cmbScanner.SelectedItem = defaultSource
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the document combo for one group and subgroup pair and selects the first document; the
    ''' identifiers kept in the tables are what Fine stores as CodiceDocumento.
    ''' </summary>
    Private Sub LoadDocumenti(ByVal codGruppo As String, ByVal codSottoGruppo As String)
        documentiIdDescr = New Hashtable
        documentiDescrId = New Hashtable
        cmbDocumenti.Items.Clear()
        cmbDocumenti.Text = ""
        Dim documenti As List(Of Documento) = Documento.ListaDocumenti(codGruppo, codSottoGruppo, dbCon)

        For Each documento As Documento In documenti
            documentiIdDescr.Add(documento.Identificativo, documento.Descrizione)
            documentiDescrId.Add(documento.Descrizione, documento.Identificativo)
            cmbDocumenti.Items.Add(documento.Descrizione)
        Next

        If cmbDocumenti.Items.Count > 0 Then
            cmbDocumenti.SelectedIndex = 0
        End If
    End Sub

    ' Cancella le immagini temporanee dal pannello delle anteprime e dal disco
    Private Sub CancellaImmaginiTemporanee()
        ' ImagePath is cleared before the delete, in the same order ButtonElimina_Click uses, so
        ' the preview no longer refers to the file being removed.
        For Each anteprima As AnteprimaImmagine In AnteprimaPanel.Controls
            Dim imgPath As String = anteprima.ImagePath
            anteprima.ImagePath = Nothing
            System.IO.File.Delete(imgPath)
        Next
    End Sub

#Region "Handlers"

    Private Sub cmbGruppo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGruppo.SelectedIndexChanged
        ' Turns the shown description back into a group code and reloads the subgroups, which
        ' cascades to the documents.
        Dim gruppo As String = gruppiDescrCod(cmbGruppo.SelectedItem)
        LoadSottoGruppi(gruppo)
    End Sub

    Private Sub cmbSottoGruppo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSottoGruppo.SelectedIndexChanged
        ' Both codes are read from the current selections, because a document list belongs to a
        ' group and subgroup pair.
        Dim gruppo As String = gruppiDescrCod(cmbGruppo.SelectedItem)
        Dim sottoGruppo As String = sottoGruppiDescrCod(cmbSottoGruppo.SelectedItem)
        LoadDocumenti(gruppo, sottoGruppo)
    End Sub

    Private Sub cmbDocumenti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDocumenti.SelectedIndexChanged
        ' The selected description is mapped back to its numeric identifier.
        Dim identificativo As Integer = documentiDescrId(cmbDocumenti.SelectedItem)

        Dim doc As Documento = Documento.DettaglioDocumento(identificativo, dbCon)

    End Sub

    Private Sub buttonSfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSfoglia.Click
        ' Only the path is taken here; the file itself is read in Fine.
        Dim fileDlg As New OpenFileDialog()

        If fileDlg.ShowDialog(Me) = DialogResult.OK Then
            txtFile.Text = fileDlg.FileName
        End If
    End Sub

    Private Sub cmbTipoAcquisizione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoAcquisizione.SelectedIndexChanged
        ' Any item other than Scanner counts as file mode. Fine decides the mode from
        ' PanelFile.Visible, and this handler keeps that in step with the combo.
        If cmbTipoAcquisizione.SelectedItem = "Scanner" Then
            PanelScanner.Visible = True
            PanelFile.Visible = False
        Else
            PanelScanner.Visible = False
            PanelFile.Visible = True
        End If
    End Sub

    Private Sub buttonAcquisisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAcquisisci.Click
        Dim ok As Boolean
        Dim returnCode As Integer

        ' An empty scanner list, as LoadScanner leaves it when EZTwain reports no sources, ends in
        ' the message at the bottom.
        If cmbScanner.Items.Count > 0 Then
            ' Se sono già presenti immagini chiede conferma
            ' prima di acquisire una nuova pagina
            ok = True
            ' New pages are added after the existing previews and never replace them, so the user
            ' is asked first.
            If AnteprimaPanel.Controls.Count > 0 Then
                returnCode = MsgBox("Acquisire una nuova pagina per il documento?", _
                                    MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Richiesta Conferma")
                If returnCode = MsgBoxResult.Ok Then
                    ok = True
                Else
                    ok = False
                End If
            End If

            Dim imgPaths As New List(Of String)

            If ok Then
                ' imposta parametri di acquisizione
                EZTwain.SetHideUI(chkNoScannerGUI.Checked)
                EZTwain.SetFileAppendFlag(False)

                ' apre lo scanner selezionato
                If EZTwain.OpenSource(cmbScanner.SelectedItem) Then
                    ' Duplex, a transfer count of -1, auto scan and multiple transfers are set
                    ' together so the loop below can take page after page. The pixel type is set
                    ' only when chkColor is checked; otherwise the source keeps its own setting.
                    EZTwain.EnableDuplex(True)
                    EZTwain.SetXferCount(-1)
                    EZTwain.SetAutoScan(True)
                    EZTwain.SetMultiTransfer(True)
                    EZTwain.SetPaperSize(1)
                    If chkColor.Checked Then
                        EZTwain.SetPixelType(BufferType.COLOR)
                    End If
                    Dim count As Integer = 1
                    ' Each pass acquires one page into a new file. A non-zero return from
                    ' AcquireToFilename stops the loop without keeping that path, and the loop
                    ' also ends once IsDone returns True.
                    Do
                        'creazione directory e file temporaneo
                        Dim dirPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "Tormeza")
                        ' GetTempFileName creates an empty file in the temp folder. Only its name
                        ' is reused, to get a unique name in the Tormeza subfolder that the program
                        ' creates at start.
                        Dim tmp As String = IO.Path.GetTempFileName()
                        ' Example: a temp name such as tmpA1B2.tmp becomes the temp folder, then
                        ' Tormeza, then tmpA1B2.tmp, so the page files keep the .tmp extension.
                        Dim imgPath As String = IO.Path.Combine(dirPath, IO.Path.GetFileName(tmp))
                        If EZTwain.AcquireToFilename(Me.Handle, imgPath) <> 0 Then
                            Exit Do
                        End If
                        imgPaths.Add(imgPath)
                        count += 1
                    Loop While EZTwain.IsDone() = False
                    EZTwain.CloseSource()

                End If

                ' The error is reported once, after the loop, whether it came from opening the
                ' source or from a transfer; pages already taken are still turned into previews
                ' below.
                If EZTwain.LastErrorCode() <> 0 Then
                    EZTwain.ReportLastError("Impossibile effettuare la scansione!")
                End If

                ' Each preview owns one temp file path. Its delete button and its picture click
                ' are wired to the handlers below, which find the preview through the control's
                ' Parent.
                If imgPaths.Count > 0 Then
                    For Each imgPath As String In imgPaths
                        ' crea l'anteprima
                        Dim anteprima As New AnteprimaImmagine()
                        anteprima.ImagePath = imgPath
                        anteprima.Cursor = Cursors.Hand
                        anteprima.ButtonToolTip = "Elimina l'immagine"
                        AddHandler anteprima.Button.Click, AddressOf ButtonElimina_Click
                        AddHandler anteprima.Picture.Click, AddressOf PictureBox_Click
                        AnteprimaPanel.Controls.Add(anteprima)
                    Next
                End If

            End If
        Else
            MsgBox("Nessuno scanner installato!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ' Elimina una immagine dall'area di anteprima
    Private Sub ButtonElimina_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The button must be a direct child of the preview, since Parent is cast straight to
        ' AnteprimaImmagine. Disposing the preview takes it out of AnteprimaPanel.Controls, so it
        ' no longer counts in Fine's page check or among the saved pages.
        Dim anteprima As AnteprimaImmagine = CType(CType(sender, Button).Parent, AnteprimaImmagine)
        Dim imgPath As String = anteprima.ImagePath

        anteprima.ImagePath = Nothing
        anteprima.Dispose()
        System.IO.File.Delete(imgPath)

        AnteprimaPanel.Refresh()
    End Sub

    ' Visualizza l'immagine in dimensioni reali
    Private Sub PictureBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Shows the page's temp file at full size in a modal viewer.
        Dim anteprima As AnteprimaImmagine = CType(CType(sender, PictureBox).Parent, AnteprimaImmagine)
        Dim imgPath As String = anteprima.ImagePath
        Dim visualizzatore As New VisualizzatoreImmaginiForm(imgPath)
        visualizzatore.Icon = Me.Icon
        visualizzatore.ShowDialog()
    End Sub

    Private Sub buttonAvanti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonAvanti.Click
        ' Moves from the document-data step to the acquisition step; Fine can be reached only on
        ' this second step.
        If GroupBoxDatiDocumento.Visible = True Then
            GroupBoxDatiDocumento.Visible = False
            GroupBoxAcquisizioneDocumento.Visible = True
            buttonAvanti.Visible = False
            buttonIndietro.Visible = True
            buttonFine.Visible = True
        End If
    End Sub

    Private Sub buttonIndietro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonIndietro.Click
        ' Going back keeps the scanned previews, since nothing here touches AnteprimaPanel.
        If GroupBoxAcquisizioneDocumento.Visible = True Then
            GroupBoxAcquisizioneDocumento.Visible = False
            GroupBoxDatiDocumento.Visible = True
            buttonAvanti.Visible = True
            buttonIndietro.Visible = False
            buttonFine.Visible = False
        End If
    End Sub

    Private Sub buttonFine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonFine.Click
        ' With Option Strict off, a missing selection also compares equal to the empty string, so
        ' this check stops Fine when no document is selected.
        If cmbDocumenti.SelectedItem = "" Then
            MsgBox("Specificare il documento da acquisire!", MsgBoxStyle.Exclamation)
            Return
        End If

        ' In file mode only the path is checked; in scanner mode at least one preview must remain.
        If PanelFile.Visible Then
            If txtFile.Text.Length = 0 Then
                MsgBox("Specificare il file da acquisire!", MsgBoxStyle.Exclamation)
                Return
            End If
        Else
            If AnteprimaPanel.Controls.Count = 0 Then
                MsgBox("Nessuna immagine acquisita!", MsgBoxStyle.Exclamation)
                Return
            End If
        End If

        ' Recupera il dettaglio del documento per determinare 
        ' se richiedere la scadenza e/o le note
        Dim documento As Documento = Tormeza.Documento.DettaglioDocumento(documentiDescrId(cmbDocumenti.SelectedItem), dbCon)

        ' delete becomes True only when the user keeps the existing attachment and adds pages to
        ' it; it then selects the update path at the end instead of an insert.
        Dim delete As Boolean = False
        ' The attachment the user chooses to replace; it is deleted once every prompt is answered.
        Dim docSostituito As Integer = -1

        Dim tipoAcquisizione As String = ""
        If cmbTipoAcquisizione.SelectedItem = "Scanner" Then
            tipoAcquisizione = "S"
        Else
            tipoAcquisizione = "F"
        End If

        ' Controlla se esiste già un documento dello stesso tipo allegato all'entità
        Dim codDocumento As Integer = documentiDescrId(cmbDocumenti.SelectedItem)
        ' Only documents without multiple versions are checked. With multiple versions, every Fine
        ' adds a new attachment, and delete and docSostituito keep their defaults.
        If Not documento.ConsentiVersioniMultiple Then
            Dim docID As Integer = DocumentoAllegato.EsisteDocumentoAllegato(type, codEnt, codDocumento, dbCon)
            If docID <> -1 Then
                ' Chiede all'utente se elimina il precedente documento oppure
                ' se aggiunge le pagine acquisite a quello esistente
                Dim returnCode As Integer = MsgBox("Il documento risulta già associato. Sostituirlo?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Richiesta Conferma")
                ' Yes marks the old attachment for replacement; No offers appending instead, and a
                ' second No leaves without writing anything.
                If returnCode = MsgBoxResult.Yes Then
                    docSostituito = docID
                Else
                    ' Chiede all'utente se aggiunge le pagine acquisite a quello esistente
                    returnCode = MsgBox("Acquisire una nuova pagina per il documento?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Richiesta Conferma")
                    If returnCode <> MsgBoxResult.Yes Then
                        Return
                    Else
                        delete = True
                    End If
                End If
            End If
        End If

        ' Operator and reason stay empty. The movement is filled from the first-step pickers and
        ' the current selections, and TipoAcquisizione is S for scanner or F for file.
        Dim mov As New MovimentoAcquisizione
        With mov
            .Operatore = ""
            .DataAcquisizione = dtpDataAcquisizioneDoc.Value
            .OraAcquisizione = dtpOrarioDoc.Value
            .TipoAnagrafica = type
            .CodiceAnagrafica = codEnt
            .CodiceGruppoDocumento = gruppiDescrCod(cmbGruppo.SelectedItem)
            .CodiceSottoGruppoDocumento = sottoGruppiDescrCod(cmbSottoGruppo.SelectedItem)
            .CodiceDocumento = codDocumento
            .CodiceCausale = ""
            .DescrizioneCausale = ""
            .TipoAcquisizione = tipoAcquisizione
        End With

        ' Chiede la data di scadenza (solo se richiesta)
        Dim dataScadenza As Date
        ' A Date.MinValue result stops Fine before anything is written, and the form and previews
        ' stay open. When no expiry is required, dataScadenza keeps the Date default, which is
        ' Date.MinValue, and the attachment stores that.
        If documento.Scadenza Then
            Dim selezionaData As New SelezionaDataForm("", "Data di scadenza", opz)
            selezionaData.Icon = Me.Icon
            selezionaData.ShowDialog()
            dataScadenza = selezionaData.DataSelezionata
            If dataScadenza = Date.MinValue Then
                Exit Sub
            End If
        End If

        ' Chide le note (solo se richieste)
        Dim note As String = ""
        ' Notes and location are asked without a cancel check, so whatever the dialog returns is
        ' stored.
        If documento.RichiediNote Then
            Dim testo As New NoteForm(opz)
            testo.Icon = Me.Icon
            testo.ShowDialog()
            note = testo.Note
        End If

        ' Chiede l'ubicazione (solo se richiesta)
        Dim ubicazione As String = ""
        If documento.RichiediUbicazione Then
            Dim ubic As New UbicazioneForm(opz)
            ubic.Icon = Me.Icon
            ubic.ShowDialog()
            ubicazione = ubic.Ubicazione
        End If

        If docSostituito <> -1 Then DocumentoAllegato.EliminaDocumentoAllegato(docSostituito, dbCon)

        ' When this returns -1, no file or attachment is written, but the temporary images are
        ' still deleted and the form is closed.
        Dim movId As Integer = MovimentoAcquisizione.InserisciMovimento(mov, dbCon)

        If movId <> -1 Then
            Dim outputFolder As String = dataPath
            Dim desc As String = EntityDescription.GetDescription(type)
            ' The entity description names a folder level. When it is empty, Fine returns here
            ' after the movement has been inserted and any replaced attachment removed, and the
            ' form stays open.
            If desc.Length = 0 Then
                MsgBox("Impossibile trovare la descrizione dell'entità di riferimento!" & Environment.NewLine & "Contattare l'assistenza", MsgBoxStyle.Exclamation)
                Return
            End If
            ' The trailing backslash is needed because later names are built as outputFolder &
            ' desc2 with no separator. For example, dataPath "D:\Dati", description "Cliente" and
            ' code 42 give "D:\Dati\Cliente\42\". The separators become the system's own, since the
            ' page images and the PDF are written by libraries that take the path as it is.
            outputFolder = (outputFolder & "\" & desc & "\" & mov.CodiceAnagrafica & "\").Replace("\"c, IO.Path.DirectorySeparatorChar)
            ' CreateDirectory also creates any missing parent folders, so the first acquisition
            ' for an entity builds the whole path.
            If Not System.IO.Directory.Exists(outputFolder) Then
                System.IO.Directory.CreateDirectory(outputFolder)
            End If

            Dim file As String = ""

            Dim movDate As Date = dtpDataAcquisizioneDoc.Value
            Dim year As Integer = movDate.Year

            ' In file mode the chosen file goes to AcquiredDocument.CreateFromFile, with a
            ' destination under outputFolder that keeps the file's base name and takes
            ' AcquiredDocument.Extension.
            If PanelFile.Visible Then
                Dim filePath As String = txtFile.Text
                Dim destFileName As String = IO.Path.GetFileName(filePath)
                Dim dest As String = IO.Path.Combine(outputFolder, destFileName)
                dest = System.IO.Path.ChangeExtension(dest, AcquiredDocument.Extension)

                Dim counter As Integer = 1
                ' Finds a free name by numbering. For fattura.pdf the candidates are fattura, then
                ' fattura_1, fattura_2 and so on, each with AcquiredDocument.Extension, until one
                ' does not exist.
                While IO.File.Exists(dest)
                    dest = IO.Path.GetFileNameWithoutExtension(destFileName) & "_" & counter
                    dest = IO.Path.Combine(outputFolder, dest)
                    dest = IO.Path.ChangeExtension(dest, AcquiredDocument.Extension)
                    counter += 1
                End While

                ' crea il documento acquisito e lo salva sul disco
                AcquiredDocument.CreateFromFile(filePath, dest)
                ' Files holds a list of paths, each ended by a semicolon; here it has a single
                ' entry.
                file = dest & ";"
            Else
                ' Raccoglie le immagini (sono già acquisite in precedenza)
                Dim desc2 As String = CType(cmbDocumenti.SelectedItem, String)
                Dim existingPages As New List(Of String)
                Dim includeLastPage As Boolean = False
                Dim existingDest As String = ""
                Dim imageList As New List(Of String)
                ' When appending, the existing pages are the files in the entity folder whose
                ' names contain the description, matched as a substring. includeLastPage records
                ' whether any of them ends in .jpg, compared case-sensitively.
                If delete = True Then
                    Dim allfiles() As String = System.IO.Directory.GetFiles(outputFolder)
                    For c As Integer = 0 To allfiles.Length - 1
                        If System.IO.Path.GetFileName(allfiles(c)).Contains(System.IO.Path.GetFileName(desc2)) Then
                            existingPages.Add(allfiles(c))
                        End If
                    Next
                    If existingPages.Count > 0 Then
                        For Each path As String In existingPages
                            If path.EndsWith(".jpg") Then includeLastPage = True
                        Next
                    End If
                End If
                Dim counter As Integer = 1
                ' Each preview is re-encoded as a JPEG under its final name. Example: description
                ' Contratto, movement 17, multiple versions and two previews give
                ' Contratto-17x_1.jpg and Contratto-17x_2.jpg, while one preview without versions
                ' gives Contratto.jpg. In the appending path multiple versions is always off, so
                ' the movement suffix never appears there.
                For Each anteprima As AnteprimaImmagine In AnteprimaPanel.Controls
                    existingDest = outputFolder & desc2
                    If CBool(documento.ConsentiVersioniMultiple) Then
                        existingDest = existingDest & "-" & CStr(movId)
                    End If
                    If AnteprimaPanel.Controls.Count > 1 Then
                        existingDest = existingDest & "x_" & CStr(counter)
                    End If
                    existingDest = existingDest & ".jpg"
                    ' The Bitmap is disposed right after saving, so it does not keep the temp file
                    ' open for the later delete.
                    Dim bmp As New Bitmap(anteprima.ImagePath)
                    bmp.Save(existingDest, System.Drawing.Imaging.ImageFormat.Jpeg)
                    bmp.Dispose()
                    imageList.Add(existingDest)
                    counter = counter + 1
                Next
                ' There are three outcomes. With no append or no existing pages, a new document is
                ' built from the new JPEGs. With existing pages but no .jpg among them, the first
                ' existing file is the base, and its name with the new extension becomes the
                ' result. With existing .jpg pages, the old and new pages are rebuilt together
                ' into one document at the description's base name.
                If delete = False Or existingPages.Count = 0 Then
                    existingDest = outputFolder & desc2
                    If CBool(documento.ConsentiVersioniMultiple) Then
                        existingDest = existingDest & "-" & CStr(movId)
                    End If
                    Dim existingPdf As String = existingDest & ".pdf"
                    Dim existingDest2 As String = existingDest & AcquiredDocument.Extension
                    ' The .pdf path and the final path share one base, for example Contratto.pdf
                    ' and Contratto with AcquiredDocument.Extension.
                    AcquiredDocument.CreateFromScanner(existingPdf, existingDest2, imageList, False)
                    file += existingDest2 & ";"
                Else
                    If includeLastPage = False Then
                        ' Which existing file comes first follows Directory.GetFiles, whose order
                        ' is not guaranteed.
                        Dim destrename As String = System.IO.Path.ChangeExtension(existingPages(0), AcquiredDocument.Extension)
                        AcquiredDocument.CreateFromScanner(existingPages(0), destrename, imageList, True)
                        file = destrename & ";"
                    Else
                        Dim fileList As New List(Of String)
                        For Each path As String In existingPages
                            fileList.Add(IO.Path.GetFullPath(path))
                        Next
                        For Each path As String In imageList
                            fileList.Add(path)
                        Next

                        existingDest = outputFolder & desc2
                        If CBool(documento.ConsentiVersioniMultiple) Then
                            existingDest = existingDest & "-" & CStr(movId)
                        End If
                        Dim existingPdf As String = existingDest & ".pdf"
                        Dim existingDest2 As String = existingDest & AcquiredDocument.Extension
                        AcquiredDocument.CreateFromScanner(existingPdf, existingDest2, fileList, False)
                        file += existingDest2 & ";"

                    End If
                End If
                ' The JPEGs were intermediates for CreateFromScanner and are removed; existing
                ' pages found on disk are left in place.
                For Each impath As String In imageList
                    System.IO.File.Delete(impath)
                Next
            End If

            ' A new attachment gets a blank protocol type with number -1, the year of the
            ' acquisition date, and Protetto copied from the document definition.
            If delete = False Then
                Dim doc As New DocumentoAllegato
                With doc
                    .Tipo = type
                    .CodiceEntità = codEnt
                    .IdentificativoDocumento = documentiDescrId(cmbDocumenti.SelectedItem)
                    .TipoProtocollo = ""
                    .NumeroProtocollo = -1
                    .Anno = year
                    .DataScadenza = dataScadenza
                    .Files = file
                    .Protetto = documento.Protetto
                    .CodiceMovimento = movId
                    .Ubicazione = ubicazione
                    .Note = note
                End With
                DocumentoAllegato.InserisciDocumentoAllegato(doc, dbCon)

            Else
                ' Appending merges the new entry into the existing Files list. An empty list takes
                ' it, an identical list stays as it is, and otherwise it is added at the end
                ' unless already present. Example: existing a.x; plus new b.x; gives a.x;b.x;.
                Dim doc As DocumentoAllegato = DocumentoAllegato.DettaglioDocumentoAllegato(type, mov.CodiceAnagrafica, codDocumento, dbCon)
                If doc.Files.Length > 0 Then
                    If doc.Files.Equals(file) Then
                        doc.Files = file
                    ElseIf Not doc.Files.Contains(file) Then
                        doc.Files = doc.Files & file
                    End If
                Else
                    doc.Files = file
                End If
                DocumentoAllegato.ModificaDocumentoAllegato(doc, dbCon)
            End If
        End If

        ' Cancella le immagini temporanee create/copiate e chiude la maschera
        CancellaImmaginiTemporanee()
        ' The panel, which a host may have taken through the Panel property, is disposed and the
        ' form closed, so neither can be used after Fine.
        PanelloPrincipale.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancels without writing anything to the database; only the temp page files are removed.
    ''' </summary>
    Private Sub buttonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAnnulla.Click
        ' Cancella le immagini temporanee e chiude la maschera
        CancellaImmaginiTemporanee()
        PanelloPrincipale.Dispose()
        Me.Close()
    End Sub

    Private Sub buttonAddDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddDocumento.Click
        ' The codes are read before the dialog opens. After it closes, the document list is
        ' reloaded for that same pair and the first document is selected again, so a new document
        ' may need to be picked.
        Dim gruppo As String = gruppiDescrCod(cmbGruppo.SelectedItem)
        Dim sottoGruppo As String = sottoGruppiDescrCod(cmbSottoGruppo.SelectedItem)
        Dim dettaglioDocumento As New DocumentiForm(opz, dbCon, Nothing)
        dettaglioDocumento.Icon = Me.Icon
        dettaglioDocumento.ShowDialog()
        LoadDocumenti(gruppo, sottoGruppo)
    End Sub

    Private Sub buttonAddGruppo_Click(sender As System.Object, e As System.EventArgs) Handles buttonAddGruppo.Click
        ' Reloading the groups selects the first group again and cascades down, dropping the
        ' current subgroup and document choice.
        Dim dettaglioGruppo As New GruppiDocumentiForm(opz, dbCon, Nothing)
        dettaglioGruppo.Icon = Me.Icon
        dettaglioGruppo.ShowDialog()
        LoadGruppi()
    End Sub

    Private Sub buttonAddSottoGruppo_Click(sender As System.Object, e As System.EventArgs) Handles buttonAddSottoGruppo.Click
        Dim dettaglioSottoGruppo As New SottoGruppiDocumentiForm(opz, dbCon, Nothing)
        dettaglioSottoGruppo.Icon = Me.Icon
        dettaglioSottoGruppo.ShowDialog()
        ' Only the current group's subgroups are reloaded, which selects the first subgroup and
        ' reloads its documents.
        LoadSottoGruppi(gruppiDescrCod(cmbGruppo.SelectedItem))
    End Sub

    Private Sub AcquisizioneDocumentiForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Also covers closing from the window's close box; after Fine or Annulla, this is the
        ' second pass of the same cleanup.
        CancellaImmaginiTemporanee()
    End Sub

#End Region

End Class

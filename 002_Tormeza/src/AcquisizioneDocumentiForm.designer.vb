<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcquisizioneDocumentiForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcquisizioneDocumentiForm))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.buttonAddGruppo = New System.Windows.Forms.Button
        Me.buttonAddSottoGruppo = New System.Windows.Forms.Button
        Me.buttonAddDocumento = New System.Windows.Forms.Button
        Me.buttonAcquisisci = New System.Windows.Forms.Button
        Me.buttonFine = New System.Windows.Forms.Button
        Me.buttonIndietro = New System.Windows.Forms.Button
        Me.buttonAvanti = New System.Windows.Forms.Button
        Me.buttonAnnulla = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelloPrincipale = New System.Windows.Forms.Panel
        Me.GroupBoxDatiDocumento = New System.Windows.Forms.GroupBox
        Me.GroupBoxDatiDocumentoAgenzia = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.dtpDataAcquisizioneDoc = New System.Windows.Forms.DateTimePicker
        Me.dtpOrarioDoc = New System.Windows.Forms.DateTimePicker
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbGruppo = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbDocumenti = New System.Windows.Forms.ComboBox
        Me.cmbSottoGruppo = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBoxAcquisizioneDocumento = New System.Windows.Forms.GroupBox
        Me.PanelScanner = New System.Windows.Forms.Panel
        Me.chkColor = New System.Windows.Forms.CheckBox
        Me.chkNoScannerGUI = New System.Windows.Forms.CheckBox
        Me.cmbScanner = New System.Windows.Forms.ComboBox
        Me.AnteprimaPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.PanelFile = New System.Windows.Forms.Panel
        Me.buttonSfoglia = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtFile = New TextBoxAlfaNum
        Me.GroupBoxTipoAcquisizione = New System.Windows.Forms.GroupBox
        Me.cmbTipoAcquisizione = New System.Windows.Forms.ComboBox
        Me.PanelloPrincipale.SuspendLayout()
        Me.GroupBoxDatiDocumento.SuspendLayout()
        Me.GroupBoxDatiDocumentoAgenzia.SuspendLayout()
        Me.GroupBoxAcquisizioneDocumento.SuspendLayout()
        Me.PanelScanner.SuspendLayout()
        Me.PanelFile.SuspendLayout()
        Me.GroupBoxTipoAcquisizione.SuspendLayout()
        Me.SuspendLayout()
        '
        'buttonAddGruppo
        '
        Me.buttonAddGruppo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAddGruppo.Image = CType(resources.GetObject("buttonAddGruppo.Image"), System.Drawing.Image)
        Me.buttonAddGruppo.Location = New System.Drawing.Point(712, 34)
        Me.buttonAddGruppo.Name = "buttonAddGruppo"
        Me.buttonAddGruppo.Size = New System.Drawing.Size(25, 25)
        Me.buttonAddGruppo.TabIndex = 21
        Me.ToolTip.SetToolTip(Me.buttonAddGruppo, "Aggiungi Gruppo Documento")
        Me.buttonAddGruppo.UseVisualStyleBackColor = True
        '
        'buttonAddSottoGruppo
        '
        Me.buttonAddSottoGruppo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAddSottoGruppo.Image = CType(resources.GetObject("buttonAddSottoGruppo.Image"), System.Drawing.Image)
        Me.buttonAddSottoGruppo.Location = New System.Drawing.Point(712, 64)
        Me.buttonAddSottoGruppo.Name = "buttonAddSottoGruppo"
        Me.buttonAddSottoGruppo.Size = New System.Drawing.Size(25, 25)
        Me.buttonAddSottoGruppo.TabIndex = 20
        Me.ToolTip.SetToolTip(Me.buttonAddSottoGruppo, "Aggiungi Sottogruppo Documento")
        Me.buttonAddSottoGruppo.UseVisualStyleBackColor = True
        '
        'buttonAddDocumento
        '
        Me.buttonAddDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAddDocumento.Image = CType(resources.GetObject("buttonAddDocumento.Image"), System.Drawing.Image)
        Me.buttonAddDocumento.Location = New System.Drawing.Point(712, 95)
        Me.buttonAddDocumento.Name = "buttonAddDocumento"
        Me.buttonAddDocumento.Size = New System.Drawing.Size(25, 25)
        Me.buttonAddDocumento.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.buttonAddDocumento, "Aggiungi Documento")
        Me.buttonAddDocumento.UseVisualStyleBackColor = True
        '
        'buttonAcquisisci
        '
        Me.buttonAcquisisci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAcquisisci.Image = CType(resources.GetObject("buttonAcquisisci.Image"), System.Drawing.Image)
        Me.buttonAcquisisci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAcquisisci.Location = New System.Drawing.Point(616, 16)
        Me.buttonAcquisisci.Name = "buttonAcquisisci"
        Me.buttonAcquisisci.Size = New System.Drawing.Size(121, 30)
        Me.buttonAcquisisci.TabIndex = 5
        Me.buttonAcquisisci.Text = "&Acquisisci"
        Me.ToolTip.SetToolTip(Me.buttonAcquisisci, "Acquisisci l'immagine")
        Me.buttonAcquisisci.UseVisualStyleBackColor = True
        '
        'buttonFine
        '
        Me.buttonFine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonFine.Image = CType(resources.GetObject("buttonFine.Image"), System.Drawing.Image)
        Me.buttonFine.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonFine.Location = New System.Drawing.Point(669, 419)
        Me.buttonFine.Name = "buttonFine"
        Me.buttonFine.Size = New System.Drawing.Size(103, 30)
        Me.buttonFine.TabIndex = 103
        Me.buttonFine.Text = "&Fine"
        Me.ToolTip.SetToolTip(Me.buttonFine, "Conferma l'operazione")
        Me.buttonFine.UseVisualStyleBackColor = True
        Me.buttonFine.Visible = False
        '
        'buttonIndietro
        '
        Me.buttonIndietro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonIndietro.Image = CType(resources.GetObject("buttonIndietro.Image"), System.Drawing.Image)
        Me.buttonIndietro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonIndietro.Location = New System.Drawing.Point(560, 419)
        Me.buttonIndietro.Name = "buttonIndietro"
        Me.buttonIndietro.Size = New System.Drawing.Size(103, 30)
        Me.buttonIndietro.TabIndex = 101
        Me.buttonIndietro.Text = "&Indietro"
        Me.ToolTip.SetToolTip(Me.buttonIndietro, "Indietro")
        Me.buttonIndietro.UseVisualStyleBackColor = True
        Me.buttonIndietro.Visible = False
        '
        'buttonAvanti
        '
        Me.buttonAvanti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAvanti.Image = CType(resources.GetObject("buttonAvanti.Image"), System.Drawing.Image)
        Me.buttonAvanti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAvanti.Location = New System.Drawing.Point(669, 419)
        Me.buttonAvanti.Name = "buttonAvanti"
        Me.buttonAvanti.Size = New System.Drawing.Size(103, 30)
        Me.buttonAvanti.TabIndex = 102
        Me.buttonAvanti.Text = "A&vanti"
        Me.ToolTip.SetToolTip(Me.buttonAvanti, "Avanti")
        Me.buttonAvanti.UseVisualStyleBackColor = True
        '
        'buttonAnnulla
        '
        Me.buttonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonAnnulla.Image = CType(resources.GetObject("buttonAnnulla.Image"), System.Drawing.Image)
        Me.buttonAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonAnnulla.Location = New System.Drawing.Point(11, 419)
        Me.buttonAnnulla.Name = "buttonAnnulla"
        Me.buttonAnnulla.Size = New System.Drawing.Size(103, 30)
        Me.buttonAnnulla.TabIndex = 100
        Me.buttonAnnulla.Text = "&Annulla"
        Me.ToolTip.SetToolTip(Me.buttonAnnulla, "Annulla l'operazione")
        Me.buttonAnnulla.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(79, 26)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Data:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(79, 26)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Data:"
        '
        'PanelloPrincipale
        '
        Me.PanelloPrincipale.Controls.Add(Me.GroupBoxDatiDocumento)
        Me.PanelloPrincipale.Controls.Add(Me.GroupBoxAcquisizioneDocumento)
        Me.PanelloPrincipale.Controls.Add(Me.buttonFine)
        Me.PanelloPrincipale.Controls.Add(Me.buttonIndietro)
        Me.PanelloPrincipale.Controls.Add(Me.buttonAvanti)
        Me.PanelloPrincipale.Controls.Add(Me.buttonAnnulla)
        Me.PanelloPrincipale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelloPrincipale.Location = New System.Drawing.Point(0, 0)
        Me.PanelloPrincipale.Name = "PanelloPrincipale"
        Me.PanelloPrincipale.Size = New System.Drawing.Size(785, 463)
        Me.PanelloPrincipale.TabIndex = 0
        '
        'GroupBoxDatiDocumento
        '
        Me.GroupBoxDatiDocumento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDatiDocumento.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxDatiDocumento.Controls.Add(Me.buttonAddGruppo)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.buttonAddSottoGruppo)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.GroupBoxDatiDocumentoAgenzia)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.buttonAddDocumento)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.cmbGruppo)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.Label5)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.Label7)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.cmbDocumenti)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.cmbSottoGruppo)
        Me.GroupBoxDatiDocumento.Controls.Add(Me.Label6)
        Me.GroupBoxDatiDocumento.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxDatiDocumento.Name = "GroupBoxDatiDocumento"
        Me.GroupBoxDatiDocumento.Size = New System.Drawing.Size(761, 394)
        Me.GroupBoxDatiDocumento.TabIndex = 14
        Me.GroupBoxDatiDocumento.TabStop = False
        Me.GroupBoxDatiDocumento.Text = "Dati del Documento"
        '
        'GroupBoxDatiDocumentoAgenzia
        '
        Me.GroupBoxDatiDocumentoAgenzia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDatiDocumentoAgenzia.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxDatiDocumentoAgenzia.Controls.Add(Me.Label19)
        Me.GroupBoxDatiDocumentoAgenzia.Controls.Add(Me.dtpDataAcquisizioneDoc)
        Me.GroupBoxDatiDocumentoAgenzia.Controls.Add(Me.dtpOrarioDoc)
        Me.GroupBoxDatiDocumentoAgenzia.Controls.Add(Me.Label23)
        Me.GroupBoxDatiDocumentoAgenzia.Location = New System.Drawing.Point(27, 137)
        Me.GroupBoxDatiDocumentoAgenzia.Name = "GroupBoxDatiDocumentoAgenzia"
        Me.GroupBoxDatiDocumentoAgenzia.Size = New System.Drawing.Size(710, 74)
        Me.GroupBoxDatiDocumentoAgenzia.TabIndex = 19
        Me.GroupBoxDatiDocumentoAgenzia.TabStop = False
        Me.GroupBoxDatiDocumentoAgenzia.Text = "Dati Acquisizione"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(23, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Data Acquisizione:"
        '
        'dtpDataAcquisizioneDoc
        '
        Me.dtpDataAcquisizioneDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataAcquisizioneDoc.Location = New System.Drawing.Point(142, 30)
        Me.dtpDataAcquisizioneDoc.Name = "dtpDataAcquisizioneDoc"
        Me.dtpDataAcquisizioneDoc.Size = New System.Drawing.Size(123, 20)
        Me.dtpDataAcquisizioneDoc.TabIndex = 1
        '
        'dtpOrarioDoc
        '
        Me.dtpOrarioDoc.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpOrarioDoc.Location = New System.Drawing.Point(421, 30)
        Me.dtpOrarioDoc.Name = "dtpOrarioDoc"
        Me.dtpOrarioDoc.ShowUpDown = True
        Me.dtpOrarioDoc.Size = New System.Drawing.Size(74, 20)
        Me.dtpOrarioDoc.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(302, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Orario Acquisizione:"
        '
        'cmbGruppo
        '
        Me.cmbGruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGruppo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbGruppo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGruppo.FormattingEnabled = True
        Me.cmbGruppo.Location = New System.Drawing.Point(122, 37)
        Me.cmbGruppo.Name = "cmbGruppo"
        Me.cmbGruppo.Size = New System.Drawing.Size(571, 21)
        Me.cmbGruppo.Sorted = True
        Me.cmbGruppo.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Gruppo:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Documento:"
        '
        'cmbDocumenti
        '
        Me.cmbDocumenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDocumenti.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDocumenti.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDocumenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDocumenti.FormattingEnabled = True
        Me.cmbDocumenti.Location = New System.Drawing.Point(122, 98)
        Me.cmbDocumenti.Name = "cmbDocumenti"
        Me.cmbDocumenti.Size = New System.Drawing.Size(571, 21)
        Me.cmbDocumenti.Sorted = True
        Me.cmbDocumenti.TabIndex = 5
        '
        'cmbSottoGruppo
        '
        Me.cmbSottoGruppo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSottoGruppo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSottoGruppo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSottoGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSottoGruppo.FormattingEnabled = True
        Me.cmbSottoGruppo.Location = New System.Drawing.Point(122, 67)
        Me.cmbSottoGruppo.Name = "cmbSottoGruppo"
        Me.cmbSottoGruppo.Size = New System.Drawing.Size(571, 21)
        Me.cmbSottoGruppo.Sorted = True
        Me.cmbSottoGruppo.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Sottogruppo:"
        '
        'GroupBoxAcquisizioneDocumento
        '
        Me.GroupBoxAcquisizioneDocumento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAcquisizioneDocumento.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxAcquisizioneDocumento.Controls.Add(Me.PanelScanner)
        Me.GroupBoxAcquisizioneDocumento.Controls.Add(Me.PanelFile)
        Me.GroupBoxAcquisizioneDocumento.Controls.Add(Me.GroupBoxTipoAcquisizione)
        Me.GroupBoxAcquisizioneDocumento.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxAcquisizioneDocumento.Name = "GroupBoxAcquisizioneDocumento"
        Me.GroupBoxAcquisizioneDocumento.Size = New System.Drawing.Size(761, 394)
        Me.GroupBoxAcquisizioneDocumento.TabIndex = 18
        Me.GroupBoxAcquisizioneDocumento.TabStop = False
        Me.GroupBoxAcquisizioneDocumento.Text = "Acquisizione Documento"
        Me.GroupBoxAcquisizioneDocumento.Visible = False
        '
        'PanelScanner
        '
        Me.PanelScanner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelScanner.Controls.Add(Me.chkColor)
        Me.PanelScanner.Controls.Add(Me.chkNoScannerGUI)
        Me.PanelScanner.Controls.Add(Me.cmbScanner)
        Me.PanelScanner.Controls.Add(Me.AnteprimaPanel)
        Me.PanelScanner.Controls.Add(Me.buttonAcquisisci)
        Me.PanelScanner.Location = New System.Drawing.Point(0, 95)
        Me.PanelScanner.Name = "PanelScanner"
        Me.PanelScanner.Size = New System.Drawing.Size(755, 292)
        Me.PanelScanner.TabIndex = 9
        '
        'chkColor
        '
        Me.chkColor.AutoSize = True
        Me.chkColor.BackColor = System.Drawing.Color.Transparent
        Me.chkColor.Location = New System.Drawing.Point(214, 46)
        Me.chkColor.Name = "chkColor"
        Me.chkColor.Size = New System.Drawing.Size(154, 17)
        Me.chkColor.TabIndex = 110
        Me.chkColor.Text = "Acquisici Immagine a Colori"
        Me.chkColor.UseVisualStyleBackColor = False
        '
        'chkNoScannerGUI
        '
        Me.chkNoScannerGUI.AutoSize = True
        Me.chkNoScannerGUI.BackColor = System.Drawing.Color.Transparent
        Me.chkNoScannerGUI.Location = New System.Drawing.Point(16, 46)
        Me.chkNoScannerGUI.Name = "chkNoScannerGUI"
        Me.chkNoScannerGUI.Size = New System.Drawing.Size(192, 17)
        Me.chkNoScannerGUI.TabIndex = 109
        Me.chkNoScannerGUI.Text = "Nascondi Interfaccia dello Scanner"
        Me.chkNoScannerGUI.UseVisualStyleBackColor = False
        '
        'cmbScanner
        '
        Me.cmbScanner.FormattingEnabled = True
        Me.cmbScanner.Location = New System.Drawing.Point(16, 16)
        Me.cmbScanner.Name = "cmbScanner"
        Me.cmbScanner.Size = New System.Drawing.Size(352, 21)
        Me.cmbScanner.TabIndex = 108
        '
        'AnteprimaPanel
        '
        Me.AnteprimaPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnteprimaPanel.AutoScroll = True
        Me.AnteprimaPanel.BackColor = System.Drawing.Color.White
        Me.AnteprimaPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AnteprimaPanel.Location = New System.Drawing.Point(15, 74)
        Me.AnteprimaPanel.Name = "AnteprimaPanel"
        Me.AnteprimaPanel.Size = New System.Drawing.Size(722, 200)
        Me.AnteprimaPanel.TabIndex = 6
        '
        'PanelFile
        '
        Me.PanelFile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelFile.BackColor = System.Drawing.Color.Transparent
        Me.PanelFile.Controls.Add(Me.buttonSfoglia)
        Me.PanelFile.Controls.Add(Me.Label13)
        Me.PanelFile.Controls.Add(Me.txtFile)
        Me.PanelFile.Location = New System.Drawing.Point(0, 95)
        Me.PanelFile.Name = "PanelFile"
        Me.PanelFile.Size = New System.Drawing.Size(755, 119)
        Me.PanelFile.TabIndex = 0
        '
        'buttonSfoglia
        '
        Me.buttonSfoglia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSfoglia.Image = CType(resources.GetObject("buttonSfoglia.Image"), System.Drawing.Image)
        Me.buttonSfoglia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonSfoglia.Location = New System.Drawing.Point(662, 10)
        Me.buttonSfoglia.Name = "buttonSfoglia"
        Me.buttonSfoglia.Size = New System.Drawing.Size(75, 30)
        Me.buttonSfoglia.TabIndex = 6
        Me.buttonSfoglia.Text = "   Sfoglia"
        Me.buttonSfoglia.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "File da Acquisire:"
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.BackColor = System.Drawing.Color.LightBlue
        Me.txtFile.HandleApostrophe = True
        Me.txtFile.Location = New System.Drawing.Point(114, 16)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(525, 20)
        Me.txtFile.TabIndex = 7
        '
        'GroupBoxTipoAcquisizione
        '
        Me.GroupBoxTipoAcquisizione.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxTipoAcquisizione.Controls.Add(Me.cmbTipoAcquisizione)
        Me.GroupBoxTipoAcquisizione.Location = New System.Drawing.Point(15, 29)
        Me.GroupBoxTipoAcquisizione.Name = "GroupBoxTipoAcquisizione"
        Me.GroupBoxTipoAcquisizione.Size = New System.Drawing.Size(245, 63)
        Me.GroupBoxTipoAcquisizione.TabIndex = 18
        Me.GroupBoxTipoAcquisizione.TabStop = False
        Me.GroupBoxTipoAcquisizione.Text = "Tipo di Acquisizione"
        '
        'cmbTipoAcquisizione
        '
        Me.cmbTipoAcquisizione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoAcquisizione.FormattingEnabled = True
        Me.cmbTipoAcquisizione.Items.AddRange(New Object() {"Scanner", "File"})
        Me.cmbTipoAcquisizione.Location = New System.Drawing.Point(21, 27)
        Me.cmbTipoAcquisizione.Name = "cmbTipoAcquisizione"
        Me.cmbTipoAcquisizione.Size = New System.Drawing.Size(200, 21)
        Me.cmbTipoAcquisizione.TabIndex = 8
        '
        'AcquisizioneDocumentiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 463)
        Me.Controls.Add(Me.PanelloPrincipale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcquisizioneDocumentiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acquisizione Documenti"
        Me.PanelloPrincipale.ResumeLayout(False)
        Me.GroupBoxDatiDocumento.ResumeLayout(False)
        Me.GroupBoxDatiDocumento.PerformLayout()
        Me.GroupBoxDatiDocumentoAgenzia.ResumeLayout(False)
        Me.GroupBoxDatiDocumentoAgenzia.PerformLayout()
        Me.GroupBoxAcquisizioneDocumento.ResumeLayout(False)
        Me.PanelScanner.ResumeLayout(False)
        Me.PanelScanner.PerformLayout()
        Me.PanelFile.ResumeLayout(False)
        Me.PanelFile.PerformLayout()
        Me.GroupBoxTipoAcquisizione.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbDocumenti As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSottoGruppo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGruppo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoAcquisizione As System.Windows.Forms.ComboBox
    Friend WithEvents buttonSfoglia As System.Windows.Forms.Button
    Friend WithEvents txtFile As TextBoxAlfaNum
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents AnteprimaPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents buttonAcquisisci As System.Windows.Forms.Button
    Friend WithEvents buttonIndietro As System.Windows.Forms.Button
    Friend WithEvents buttonAvanti As System.Windows.Forms.Button
    Friend WithEvents buttonAnnulla As System.Windows.Forms.Button
    Friend WithEvents buttonFine As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDatiDocumento As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxTipoAcquisizione As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxAcquisizioneDocumento As System.Windows.Forms.GroupBox
    Friend WithEvents PanelFile As System.Windows.Forms.Panel
    Friend WithEvents PanelScanner As System.Windows.Forms.Panel
    Friend WithEvents PanelloPrincipale As System.Windows.Forms.Panel
    Friend WithEvents buttonAddDocumento As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDatiDocumentoAgenzia As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpDataAcquisizioneDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOrarioDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkNoScannerGUI As System.Windows.Forms.CheckBox
    Friend WithEvents cmbScanner As System.Windows.Forms.ComboBox
    Friend WithEvents chkColor As System.Windows.Forms.CheckBox
    Friend WithEvents buttonAddGruppo As System.Windows.Forms.Button
    Friend WithEvents buttonAddSottoGruppo As System.Windows.Forms.Button
End Class

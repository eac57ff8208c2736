Partial Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla usando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonCercaAzienda = New System.Windows.Forms.Button()
        Me.TabControlPrincipale = New Dotnetrix.Controls.TabControlEX()
        Me.TabPageGenerali = New Dotnetrix.Controls.TabPageEX()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ButtonPlanimetriaDel = New System.Windows.Forms.Button()
        Me.ButtonPlanimetriaAdd = New System.Windows.Forms.Button()
        Me.PictureBoxPlanimetria = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtPlanFile = New TextBoxAlfaNum()
        Me.txtAzFax = New TextBoxAlfaNum()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtAzTel = New TextBoxAlfaNum()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAzCF = New TextBoxAlfaNum()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAzPIva = New TextBoxOnlyNumeric()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBoxSedi = New System.Windows.Forms.GroupBox()
        Me.txtSedeCod = New TextBoxAlfaNum()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtSedeFraz = New TextBoxAlfaNum()
        Me.ButtonAddSede = New System.Windows.Forms.Button()
        Me.txtSedeProv = New TextBoxAlfaNum()
        Me.txtSedeCittà = New TextBoxAlfaNum()
        Me.txtSedeCap = New TextBoxOnlyNumeric()
        Me.ButtonSedeCercaCom = New System.Windows.Forms.Button()
        Me.txtSedeCom = New TextBoxAlfaNum()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSedeInd = New TextBoxAlfaNum()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonCercaAteco = New System.Windows.Forms.Button()
        Me.txtAtecoCod = New TextBoxAlfaNum()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtAzFraz = New TextBoxAlfaNum()
        Me.txtRapprLegaleCod = New TextBoxAlfaNum()
        Me.txtAteco = New TextBoxOnlyNumeric()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ButtonRappLegAnag = New System.Windows.Forms.Button()
        Me.txtRapprLegale = New TextBoxAlfaNum()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAzProv = New TextBoxAlfaNum()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAzAttEcon = New TextBoxAlfaNum()
        Me.txtAzCittà = New TextBoxAlfaNum()
        Me.txtAzCap = New TextBoxOnlyNumeric()
        Me.ButtonAzCercaCom = New System.Windows.Forms.Button()
        Me.txtAzCom = New TextBoxAlfaNum()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAzInd = New TextBoxAlfaNum()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAzRagSoc = New TextBoxAlfaNum()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPageAggiuntivi = New Dotnetrix.Controls.TabPageEX()
        Me.ButtonLavoratori = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtDirigente = New TextBoxAlfaNum()
        Me.txtDirigenteCod = New TextBoxAlfaNum()
        Me.ButtonSelezionaPreposti = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ButtonPreposto = New System.Windows.Forms.Button()
        Me.ButtonSelezionaDirigenti = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ButtonDirigente = New System.Windows.Forms.Button()
        Me.txtPrepostiCod = New TextBoxAlfaNum()
        Me.txtPreposti = New TextBoxAlfaNum()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbRSPPEsterno = New ComboBox()
        Me.ButtonSelezionaRSPP = New System.Windows.Forms.Button()
        Me.ButtonSelezionaDatoreLavoro = New System.Windows.Forms.Button()
        Me.ButtonSelezionaRLS = New System.Windows.Forms.Button()
        Me.txtDatore = New TextBoxAlfaNum()
        Me.ButtonSelezionaAntincendio = New System.Windows.Forms.Button()
        Me.ButtonSelezionaProntoSoccorso = New System.Windows.Forms.Button()
        Me.txtRSPP = New TextBoxAlfaNum()
        Me.txtASPP = New TextBoxAlfaNum()
        Me.txtASPPCod = New TextBoxAlfaNum()
        Me.ButtonAntincendio = New System.Windows.Forms.Button()
        Me.txtRSPPCod = New TextBoxAlfaNum()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtDatoreCod = New TextBoxAlfaNum()
        Me.ButtonProntoSoccorso = New System.Windows.Forms.Button()
        Me.ButtonSelezionaASPP = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ButtonDatoreAnag = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ButtonRSPPAnag = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ButtonRLSAnag = New System.Windows.Forms.Button()
        Me.ButtonASPP = New System.Windows.Forms.Button()
        Me.txtProntoSoccorsoCod = New TextBoxAlfaNum()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAntincendioCod = New TextBoxAlfaNum()
        Me.txtMedico = New TextBoxAlfaNum()
        Me.txtAntincendio = New TextBoxAlfaNum()
        Me.ButtonMedicoAnag = New System.Windows.Forms.Button()
        Me.txtProntoSoccorso = New TextBoxAlfaNum()
        Me.txtRLS = New TextBoxAlfaNum()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbRLS = New ComboBox()
        Me.txtMedicoCod = New TextBoxAlfaNum()
        Me.txtRLSCod = New TextBoxAlfaNum()
        Me.TabPageCompilazione = New Dotnetrix.Controls.TabPageEX()
        Me.PanelPericoli = New System.Windows.Forms.Panel()
        Me.chkSelezionaTutti = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cmbPericoliVisualizza = New System.Windows.Forms.ComboBox()
        Me.cmbFasi = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cmbAttività = New System.Windows.Forms.ComboBox()
        Me.ButtonFamiglie = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeViewFamiglie = New System.Windows.Forms.TreeView()
        Me.dgvPericoli = New System.Windows.Forms.DataGridView()
        Me.ColumnValuta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColumnElimina = New System.Windows.Forms.DataGridViewImageColumn()
        Me.FamId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFamiglie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PerFaId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPericoli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PerFaPres = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnRifLeg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PerFaNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRischi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelFasi = New System.Windows.Forms.Panel()
        Me.ButtonFaseCopia = New System.Windows.Forms.Button()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtFaseMansioneCod = New System.Windows.Forms.TextBox()
        Me.txtFaseMateriaPrimaCod = New System.Windows.Forms.TextBox()
        Me.txtFaseAttrezzaturaCod = New System.Windows.Forms.TextBox()
        Me.txtFaseAreaCod = New System.Windows.Forms.TextBox()
        Me.ButtonFaseAddMansione = New System.Windows.Forms.Button()
        Me.ButtonFaseAddMateriaPrima = New System.Windows.Forms.Button()
        Me.ButtonFaseAddAttrezzatura = New System.Windows.Forms.Button()
        Me.ButtonFaseAddArea = New System.Windows.Forms.Button()
        Me.txtFaseMansione = New TextBoxAlfaNum()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtFase = New TextBoxAlfaNum()
        Me.txtFaseMateriaPrima = New TextBoxAlfaNum()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtFaseDescrizione = New TextBoxAlfaNum()
        Me.txtFaseAttrezzatura = New TextBoxAlfaNum()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtFaseArea = New TextBoxAlfaNum()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.txtFaseNote = New TextBoxAlfaNum()
        Me.ButtonFaseElimina = New System.Windows.Forms.Button()
        Me.ButtonFaseAnnulla = New System.Windows.Forms.Button()
        Me.ButtonFaseSalva = New System.Windows.Forms.Button()
        Me.ButtonFaseModifica = New System.Windows.Forms.Button()
        Me.ButtonFaseNuovo = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dgvFasi = New DataGridViewColored()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dgvAttivitàFasi = New DataGridViewColored()
        Me.PanelAttività = New System.Windows.Forms.Panel()
        Me.ButtonAttivitàCopia = New System.Windows.Forms.Button()
        Me.ButtonAttivitàElimina = New System.Windows.Forms.Button()
        Me.ButtonAttivitàAnnulla = New System.Windows.Forms.Button()
        Me.ButtonAttivitàSalva = New System.Windows.Forms.Button()
        Me.ButtonAttivitàModifica = New System.Windows.Forms.Button()
        Me.ButtonAttivitàNuovo = New System.Windows.Forms.Button()
        Me.GroupBoxAree = New System.Windows.Forms.GroupBox()
        Me.txtAttivitàNome = New TextBoxAlfaNum()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtAttivitàDescrizione = New TextBoxAlfaNum()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dgvAttività = New DataGridViewColored()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RadioButtonFasi = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPericoli = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAttività = New System.Windows.Forms.RadioButton()
        Me.TabPageAree = New Dotnetrix.Controls.TabPageEX()
        Me.TabPageAttrezzature = New Dotnetrix.Controls.TabPageEX()
        Me.TabPageMaterie = New Dotnetrix.Controls.TabPageEX()
        Me.TabPageMansioni = New Dotnetrix.Controls.TabPageEX()
        Me.TabPageDipendenti = New Dotnetrix.Controls.TabPageEX()
        Me.LabelNumLavo = New System.Windows.Forms.Label()
        Me.ButtonLavoratoreCopia = New System.Windows.Forms.Button()
        Me.ButtonLavoratoreElimina = New System.Windows.Forms.Button()
        Me.ButtonLavoratoreAnnulla = New System.Windows.Forms.Button()
        Me.ButtonLavoratoreSalva = New System.Windows.Forms.Button()
        Me.ButtonLavoratoreModifica = New System.Windows.Forms.Button()
        Me.ButtonLavoratoreNuovo = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.labelDatore = New System.Windows.Forms.Label()
        Me.txtLavoratoreMansioniCod = New System.Windows.Forms.TextBox()
        Me.txtLavoratoreMansioni = New TextBoxAlfaNum()
        Me.ButtonAggiungiMansioni = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbLavoratoreItalianoParl = New ComboBox()
        Me.cmbLavoratoreItalianoScri = New ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbLavoratoreContratto = New ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbLavoratoreCittadinanza = New ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkLavoratoreGravidanza = New System.Windows.Forms.CheckBox()
        Me.cmbLavoratoreSesso = New ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLavoratoreDataNascita = New TextDate()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtLavoratoreLuogoNascita = New TextBoxAlfaNum()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtLavoratoreAnag = New TextBoxAlfaNum()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelLavoratoreSPP = New System.Windows.Forms.TableLayoutPanel()
        Me.chkLavoratoreProntoSoccorso = New System.Windows.Forms.CheckBox()
        Me.chkLavoratoreAntincendio = New System.Windows.Forms.CheckBox()
        Me.GroupBoxLavoratoreProntoSoccorso = New System.Windows.Forms.GroupBox()
        Me.txtLavoratoreProntoSoccDataFineIncarico = New TextDate()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtLavoratoreProntoSoccDataDesignazione = New TextDate()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtLavoratoreProntoSoccDataScadenza = New TextDate()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtLavoratoreProntoSoccDataEmissione = New TextDate()
        Me.txtLavoratoreProntoSoccEmittente = New TextBoxAlfaNum()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBoxLavoratoreAntincendio = New System.Windows.Forms.GroupBox()
        Me.txtLavoratoreAntincDataFineIncarico = New TextDate()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtLavoratoreAntincDataDesignazione = New TextDate()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtLavoratoreAntincDataScadenza = New TextDate()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtLavoratoreAntincDataEmissione = New TextDate()
        Me.txtLavoratoreAntincEmittente = New TextBoxAlfaNum()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelLavoratoreIncarichi = New System.Windows.Forms.TableLayoutPanel()
        Me.chkLavoratoreDirigente = New System.Windows.Forms.CheckBox()
        Me.GroupBoxDirigente = New System.Windows.Forms.GroupBox()
        Me.txtLavoratoreDirigenteDataFineIncarico = New TextDate()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtLavoratoreDirigenteDataDesignazione = New TextDate()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtLavoratoreDirigenteDataScadenza = New TextDate()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtLavoratoreDirigenteDataEmissione = New TextDate()
        Me.txtLavoratoreDirigenteEmittente = New TextBoxAlfaNum()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.chkLavoratorePreposto = New System.Windows.Forms.CheckBox()
        Me.GroupBoxPreposto = New System.Windows.Forms.GroupBox()
        Me.txtLavoratorePrepostoDataFineIncarico = New TextDate()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtLavoratorePrepostoDataDesignazione = New TextDate()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtLavoratorePrepostoDataScadenza = New TextDate()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtLavoratorePrepostoDataEmissione = New TextDate()
        Me.txtLavoratorePrepostoEmittente = New TextBoxAlfaNum()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonSalvaDoc = New System.Windows.Forms.Button()
        Me.ButtonModDoc = New System.Windows.Forms.Button()
        Me.buttonAcquisisciDoc = New System.Windows.Forms.Button()
        Me.buttonEliminaDoc = New System.Windows.Forms.Button()
        Me.dgvDocumentiLavoratori = New DataGridViewColored()
        Me.DocId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocScad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocUbicaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLavoratori = New DataGridViewColored()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ButtonOpzioni = New System.Windows.Forms.Button()
        Me.ButtonAddRev = New System.Windows.Forms.Button()
        Me.ButtonNuovo = New System.Windows.Forms.Button()
        Me.ButtonModifica = New System.Windows.Forms.Button()
        Me.ButtonSalva = New System.Windows.Forms.Button()
        Me.ButtonAnnulla = New System.Windows.Forms.Button()
        Me.ButtonElimina = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxAlfaNum2 = New TextBoxAlfaNum()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonCompila = New System.Windows.Forms.Button()
        Me.ButtonDocumenti = New System.Windows.Forms.Button()
        Me.ButtonModulistica = New System.Windows.Forms.Button()
        Me.ButtonFormazione = New System.Windows.Forms.Button()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtRevData = New TextBoxAlfaNum()
        Me.txtRevNum = New TextBoxOnlyNumeric()
        Me.txtCodice = New TextBoxOnlyNumeric()
        Me.ComboBox1 = New ComboBox()
        Me.DataGridViewColored2 = New DataGridViewColored()
        Me.TabControlPrincipale.SuspendLayout()
        Me.TabPageGenerali.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBoxPlanimetria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxSedi.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageAggiuntivi.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPageCompilazione.SuspendLayout()
        Me.PanelPericoli.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvPericoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFasi.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvFasi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvAttivitàFasi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAttività.SuspendLayout()
        Me.GroupBoxAree.SuspendLayout()
        CType(Me.dgvAttività, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDipendenti.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanelLavoratoreSPP.SuspendLayout()
        Me.GroupBoxLavoratoreProntoSoccorso.SuspendLayout()
        Me.GroupBoxLavoratoreAntincendio.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TableLayoutPanelLavoratoreIncarichi.SuspendLayout()
        Me.GroupBoxDirigente.SuspendLayout()
        Me.GroupBoxPreposto.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvDocumentiLavoratori, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLavoratori, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridViewColored2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codice Azienda:"
        '
        'ButtonCercaAzienda
        '
        Me.ButtonCercaAzienda.Image = My.Resources.Resources.cerca
        Me.ButtonCercaAzienda.Location = New System.Drawing.Point(193, 12)
        Me.ButtonCercaAzienda.Name = "ButtonCercaAzienda"
        Me.ButtonCercaAzienda.Size = New System.Drawing.Size(22, 25)
        Me.ButtonCercaAzienda.TabIndex = 2
        Me.ButtonCercaAzienda.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonCercaAzienda, "Cerca l'azienda")
        Me.ButtonCercaAzienda.UseVisualStyleBackColor = True
        '
        'TabControlPrincipale
        '
        Me.TabControlPrincipale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlPrincipale.Appearance = Dotnetrix.Controls.TabAppearanceEX.Bevel
        Me.TabControlPrincipale.Controls.Add(Me.TabPageGenerali)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageAggiuntivi)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageCompilazione)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageAree)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageAttrezzature)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageMaterie)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageMansioni)
        Me.TabControlPrincipale.Controls.Add(Me.TabPageDipendenti)
        Me.TabControlPrincipale.FlatBorderColor = System.Drawing.SystemColors.Control
        Me.TabControlPrincipale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlPrincipale.Location = New System.Drawing.Point(18, 48)
        Me.TabControlPrincipale.Name = "TabControlPrincipale"
        Me.TabControlPrincipale.SelectedIndex = 0
        Me.TabControlPrincipale.SelectedTabFontStyle = System.Drawing.FontStyle.Bold
        Me.TabControlPrincipale.Size = New System.Drawing.Size(928, 487)
        Me.TabControlPrincipale.TabIndex = 3
        Me.TabControlPrincipale.TabStop = False
        Me.TabControlPrincipale.UseVisualStyles = False
        '
        'TabPageGenerali
        '
        Me.TabPageGenerali.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageGenerali.Controls.Add(Me.GroupBox8)
        Me.TabPageGenerali.Controls.Add(Me.GroupBox3)
        Me.TabPageGenerali.Controls.Add(Me.GroupBoxSedi)
        Me.TabPageGenerali.Controls.Add(Me.GroupBox1)
        Me.TabPageGenerali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageGenerali.Location = New System.Drawing.Point(4, 25)
        Me.TabPageGenerali.Name = "TabPageGenerali"
        Me.TabPageGenerali.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGenerali.Size = New System.Drawing.Size(920, 458)
        Me.TabPageGenerali.TabIndex = 0
        Me.TabPageGenerali.Text = "Dati Aziendali"
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.ButtonPlanimetriaDel)
        Me.GroupBox8.Controls.Add(Me.ButtonPlanimetriaAdd)
        Me.GroupBox8.Controls.Add(Me.PictureBoxPlanimetria)
        Me.GroupBox8.Location = New System.Drawing.Point(763, 236)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(136, 119)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Planimetria"
        '
        'ButtonPlanimetriaDel
        '
        Me.ButtonPlanimetriaDel.Enabled = False
        Me.ButtonPlanimetriaDel.FlatAppearance.BorderSize = 0
        Me.ButtonPlanimetriaDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPlanimetriaDel.Image = My.Resources.Resources.elimina
        Me.ButtonPlanimetriaDel.Location = New System.Drawing.Point(104, 48)
        Me.ButtonPlanimetriaDel.Name = "ButtonPlanimetriaDel"
        Me.ButtonPlanimetriaDel.Size = New System.Drawing.Size(20, 20)
        Me.ButtonPlanimetriaDel.TabIndex = 23
        Me.ButtonPlanimetriaDel.TabStop = False
        Me.ButtonPlanimetriaDel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonPlanimetriaDel, "Rimuovi immagine planimetria")
        Me.ButtonPlanimetriaDel.UseVisualStyleBackColor = True
        '
        'ButtonPlanimetriaAdd
        '
        Me.ButtonPlanimetriaAdd.Enabled = False
        Me.ButtonPlanimetriaAdd.FlatAppearance.BorderSize = 0
        Me.ButtonPlanimetriaAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPlanimetriaAdd.Image = My.Resources.Resources.apri
        Me.ButtonPlanimetriaAdd.Location = New System.Drawing.Point(104, 19)
        Me.ButtonPlanimetriaAdd.Name = "ButtonPlanimetriaAdd"
        Me.ButtonPlanimetriaAdd.Size = New System.Drawing.Size(20, 20)
        Me.ButtonPlanimetriaAdd.TabIndex = 22
        Me.ButtonPlanimetriaAdd.TabStop = False
        Me.ButtonPlanimetriaAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonPlanimetriaAdd, "Scegli immagine planimetria")
        Me.ButtonPlanimetriaAdd.UseVisualStyleBackColor = True
        '
        'PictureBoxPlanimetria
        '
        Me.PictureBoxPlanimetria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxPlanimetria.BackColor = System.Drawing.Color.White
        Me.PictureBoxPlanimetria.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxPlanimetria.Location = New System.Drawing.Point(18, 22)
        Me.PictureBoxPlanimetria.Name = "PictureBoxPlanimetria"
        Me.PictureBoxPlanimetria.Size = New System.Drawing.Size(80, 80)
        Me.PictureBoxPlanimetria.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxPlanimetria.TabIndex = 0
        Me.PictureBoxPlanimetria.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtPlanFile)
        Me.GroupBox3.Controls.Add(Me.txtAzFax)
        Me.GroupBox3.Controls.Add(Me.Label63)
        Me.GroupBox3.Controls.Add(Me.txtAzTel)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtAzCF)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtAzPIva)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 361)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(883, 88)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'txtPlanFile
        '
        Me.txtPlanFile.HandleApostrophe = True
        Me.txtPlanFile.Location = New System.Drawing.Point(786, 22)
        Me.txtPlanFile.Name = "txtPlanFile"
        Me.txtPlanFile.Size = New System.Drawing.Size(81, 20)
        Me.txtPlanFile.TabIndex = 13
        Me.txtPlanFile.Visible = False
        '
        'txtAzFax
        '
        Me.txtAzFax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAzFax.Enabled = False
        Me.txtAzFax.HandleApostrophe = True
        Me.txtAzFax.Location = New System.Drawing.Point(600, 50)
        Me.txtAzFax.MaxLength = 100
        Me.txtAzFax.Name = "txtAzFax"
        Me.txtAzFax.Size = New System.Drawing.Size(180, 20)
        Me.txtAzFax.TabIndex = 12
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(472, 53)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(27, 13)
        Me.Label63.TabIndex = 11
        Me.Label63.Text = "Fax:"
        '
        'txtAzTel
        '
        Me.txtAzTel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAzTel.Enabled = False
        Me.txtAzTel.HandleApostrophe = True
        Me.txtAzTel.Location = New System.Drawing.Point(155, 50)
        Me.txtAzTel.MaxLength = 100
        Me.txtAzTel.Name = "txtAzTel"
        Me.txtAzTel.Size = New System.Drawing.Size(180, 20)
        Me.txtAzTel.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Telefono:"
        '
        'txtAzCF
        '
        Me.txtAzCF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAzCF.Enabled = False
        Me.txtAzCF.HandleApostrophe = True
        Me.txtAzCF.Location = New System.Drawing.Point(600, 22)
        Me.txtAzCF.MaxLength = 16
        Me.txtAzCF.Name = "txtAzCF"
        Me.txtAzCF.Size = New System.Drawing.Size(180, 20)
        Me.txtAzCF.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(472, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Codice Fiscale:"
        '
        'txtAzPIva
        '
        Me.txtAzPIva.Enabled = False
        Me.txtAzPIva.Location = New System.Drawing.Point(155, 22)
        Me.txtAzPIva.MaxLength = 11
        Me.txtAzPIva.Name = "txtAzPIva"
        Me.txtAzPIva.Size = New System.Drawing.Size(93, 20)
        Me.txtAzPIva.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Partita IVA:"
        '
        'GroupBoxSedi
        '
        Me.GroupBoxSedi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSedi.Controls.Add(Me.txtSedeCod)
        Me.GroupBoxSedi.Controls.Add(Me.Label61)
        Me.GroupBoxSedi.Controls.Add(Me.txtSedeFraz)
        Me.GroupBoxSedi.Controls.Add(Me.ButtonAddSede)
        Me.GroupBoxSedi.Controls.Add(Me.txtSedeProv)
        Me.GroupBoxSedi.Controls.Add(Me.txtSedeCittà)
        Me.GroupBoxSedi.Controls.Add(Me.txtSedeCap)
        Me.GroupBoxSedi.Controls.Add(Me.ButtonSedeCercaCom)
        Me.GroupBoxSedi.Controls.Add(Me.txtSedeCom)
        Me.GroupBoxSedi.Controls.Add(Me.Label5)
        Me.GroupBoxSedi.Controls.Add(Me.txtSedeInd)
        Me.GroupBoxSedi.Controls.Add(Me.Label6)
        Me.GroupBoxSedi.Location = New System.Drawing.Point(16, 236)
        Me.GroupBoxSedi.Name = "GroupBoxSedi"
        Me.GroupBoxSedi.Size = New System.Drawing.Size(733, 121)
        Me.GroupBoxSedi.TabIndex = 1
        Me.GroupBoxSedi.TabStop = False
        Me.GroupBoxSedi.Text = "Sedi Operative"
        '
        'txtSedeCod
        '
        Me.txtSedeCod.HandleApostrophe = True
        Me.txtSedeCod.Location = New System.Drawing.Point(125, 29)
        Me.txtSedeCod.Name = "txtSedeCod"
        Me.txtSedeCod.Size = New System.Drawing.Size(24, 20)
        Me.txtSedeCod.TabIndex = 44
        Me.txtSedeCod.TabStop = False
        Me.txtSedeCod.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(19, 58)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(50, 13)
        Me.Label61.TabIndex = 23
        Me.Label61.Text = "Frazione:"
        '
        'txtSedeFraz
        '
        Me.txtSedeFraz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeFraz.Enabled = False
        Me.txtSedeFraz.HandleApostrophe = True
        Me.txtSedeFraz.Location = New System.Drawing.Point(155, 55)
        Me.txtSedeFraz.MaxLength = 255
        Me.txtSedeFraz.Name = "txtSedeFraz"
        Me.txtSedeFraz.Size = New System.Drawing.Size(562, 20)
        Me.txtSedeFraz.TabIndex = 4
        '
        'ButtonAddSede
        '
        Me.ButtonAddSede.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddSede.Enabled = False
        Me.ButtonAddSede.FlatAppearance.BorderSize = 0
        Me.ButtonAddSede.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddSede.Image = My.Resources.Resources.aggiungi
        Me.ButtonAddSede.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddSede.Location = New System.Drawing.Point(529, 3)
        Me.ButtonAddSede.Name = "ButtonAddSede"
        Me.ButtonAddSede.Size = New System.Drawing.Size(75, 20)
        Me.ButtonAddSede.TabIndex = 21
        Me.ButtonAddSede.TabStop = False
        Me.ButtonAddSede.Text = "Nr. 0"
        Me.ButtonAddSede.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonAddSede, "Aggiungi/Gestisci sedi operative")
        Me.ButtonAddSede.UseVisualStyleBackColor = True
        Me.ButtonAddSede.Visible = False
        '
        'txtSedeProv
        '
        Me.txtSedeProv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeProv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSedeProv.Enabled = False
        Me.txtSedeProv.HandleApostrophe = True
        Me.txtSedeProv.Location = New System.Drawing.Point(685, 82)
        Me.txtSedeProv.MaxLength = 2
        Me.txtSedeProv.Name = "txtSedeProv"
        Me.txtSedeProv.Size = New System.Drawing.Size(32, 20)
        Me.txtSedeProv.TabIndex = 9
        '
        'txtSedeCittà
        '
        Me.txtSedeCittà.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeCittà.Enabled = False
        Me.txtSedeCittà.HandleApostrophe = True
        Me.txtSedeCittà.Location = New System.Drawing.Point(287, 82)
        Me.txtSedeCittà.MaxLength = 255
        Me.txtSedeCittà.Name = "txtSedeCittà"
        Me.txtSedeCittà.Size = New System.Drawing.Size(392, 20)
        Me.txtSedeCittà.TabIndex = 8
        '
        'txtSedeCap
        '
        Me.txtSedeCap.Enabled = False
        Me.txtSedeCap.Location = New System.Drawing.Point(232, 82)
        Me.txtSedeCap.MaxLength = 5
        Me.txtSedeCap.Name = "txtSedeCap"
        Me.txtSedeCap.Size = New System.Drawing.Size(49, 20)
        Me.txtSedeCap.TabIndex = 7
        '
        'ButtonSedeCercaCom
        '
        Me.ButtonSedeCercaCom.Enabled = False
        Me.ButtonSedeCercaCom.Image = My.Resources.Resources.cerca
        Me.ButtonSedeCercaCom.Location = New System.Drawing.Point(204, 79)
        Me.ButtonSedeCercaCom.Name = "ButtonSedeCercaCom"
        Me.ButtonSedeCercaCom.Size = New System.Drawing.Size(22, 25)
        Me.ButtonSedeCercaCom.TabIndex = 6
        Me.ButtonSedeCercaCom.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSedeCercaCom, "Cerca il comune")
        Me.ButtonSedeCercaCom.UseVisualStyleBackColor = True
        '
        'txtSedeCom
        '
        Me.txtSedeCom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSedeCom.Enabled = False
        Me.txtSedeCom.HandleApostrophe = True
        Me.txtSedeCom.Location = New System.Drawing.Point(155, 82)
        Me.txtSedeCom.MaxLength = 4
        Me.txtSedeCom.Name = "txtSedeCom"
        Me.txtSedeCom.Size = New System.Drawing.Size(44, 20)
        Me.txtSedeCom.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Comune-Cap-Città-Prov.:"
        '
        'txtSedeInd
        '
        Me.txtSedeInd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSedeInd.Enabled = False
        Me.txtSedeInd.HandleApostrophe = True
        Me.txtSedeInd.Location = New System.Drawing.Point(155, 29)
        Me.txtSedeInd.MaxLength = 255
        Me.txtSedeInd.Name = "txtSedeInd"
        Me.txtSedeInd.Size = New System.Drawing.Size(562, 20)
        Me.txtSedeInd.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Indirizzo:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ButtonCercaAteco)
        Me.GroupBox1.Controls.Add(Me.txtAtecoCod)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.txtAzFraz)
        Me.GroupBox1.Controls.Add(Me.txtRapprLegaleCod)
        Me.GroupBox1.Controls.Add(Me.txtAteco)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.ButtonRappLegAnag)
        Me.GroupBox1.Controls.Add(Me.txtRapprLegale)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtAzProv)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtAzAttEcon)
        Me.GroupBox1.Controls.Add(Me.txtAzCittà)
        Me.GroupBox1.Controls.Add(Me.txtAzCap)
        Me.GroupBox1.Controls.Add(Me.ButtonAzCercaCom)
        Me.GroupBox1.Controls.Add(Me.txtAzCom)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtAzInd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtAzRagSoc)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(883, 215)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati Legali"
        '
        'ButtonCercaAteco
        '
        Me.ButtonCercaAteco.Enabled = False
        Me.ButtonCercaAteco.Image = My.Resources.Resources.cerca
        Me.ButtonCercaAteco.Location = New System.Drawing.Point(241, 184)
        Me.ButtonCercaAteco.Name = "ButtonCercaAteco"
        Me.ButtonCercaAteco.Size = New System.Drawing.Size(22, 25)
        Me.ButtonCercaAteco.TabIndex = 13
        Me.ButtonCercaAteco.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonCercaAteco, "Cerca il comune")
        Me.ButtonCercaAteco.UseVisualStyleBackColor = True
        '
        'txtAtecoCod
        '
        Me.txtAtecoCod.BackColor = System.Drawing.SystemColors.Window
        Me.txtAtecoCod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAtecoCod.Enabled = False
        Me.txtAtecoCod.HandleApostrophe = True
        Me.txtAtecoCod.Location = New System.Drawing.Point(155, 187)
        Me.txtAtecoCod.MaxLength = 10
        Me.txtAtecoCod.Name = "txtAtecoCod"
        Me.txtAtecoCod.Size = New System.Drawing.Size(81, 20)
        Me.txtAtecoCod.TabIndex = 12
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(19, 78)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(50, 13)
        Me.Label62.TabIndex = 45
        Me.Label62.Text = "Frazione:"
        '
        'txtAzFraz
        '
        Me.txtAzFraz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAzFraz.Enabled = False
        Me.txtAzFraz.HandleApostrophe = True
        Me.txtAzFraz.Location = New System.Drawing.Point(155, 75)
        Me.txtAzFraz.MaxLength = 255
        Me.txtAzFraz.Name = "txtAzFraz"
        Me.txtAzFraz.Size = New System.Drawing.Size(712, 20)
        Me.txtAzFraz.TabIndex = 3
        '
        'txtRapprLegaleCod
        '
        Me.txtRapprLegaleCod.HandleApostrophe = True
        Me.txtRapprLegaleCod.Location = New System.Drawing.Point(125, 133)
        Me.txtRapprLegaleCod.Name = "txtRapprLegaleCod"
        Me.txtRapprLegaleCod.Size = New System.Drawing.Size(24, 20)
        Me.txtRapprLegaleCod.TabIndex = 43
        Me.txtRapprLegaleCod.TabStop = False
        Me.txtRapprLegaleCod.Visible = False
        '
        'txtAteco
        '
        Me.txtAteco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAteco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAteco.Enabled = False
        Me.txtAteco.Location = New System.Drawing.Point(270, 187)
        Me.txtAteco.MaxLength = 255
        Me.txtAteco.Name = "txtAteco"
        Me.txtAteco.Size = New System.Drawing.Size(597, 20)
        Me.txtAteco.TabIndex = 14
        Me.txtAteco.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 190)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Codice ATECO 2007:"
        '
        'ButtonRappLegAnag
        '
        Me.ButtonRappLegAnag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRappLegAnag.Enabled = False
        Me.ButtonRappLegAnag.FlatAppearance.BorderSize = 0
        Me.ButtonRappLegAnag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRappLegAnag.Image = My.Resources.Resources.leftAlign
        Me.ButtonRappLegAnag.Location = New System.Drawing.Point(842, 133)
        Me.ButtonRappLegAnag.Name = "ButtonRappLegAnag"
        Me.ButtonRappLegAnag.Size = New System.Drawing.Size(25, 20)
        Me.ButtonRappLegAnag.TabIndex = 10
        Me.ButtonRappLegAnag.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonRappLegAnag, "Dati anagrafici del rappresentante legale")
        Me.ButtonRappLegAnag.UseVisualStyleBackColor = True
        '
        'txtRapprLegale
        '
        Me.txtRapprLegale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRapprLegale.Enabled = False
        Me.txtRapprLegale.HandleApostrophe = True
        Me.txtRapprLegale.Location = New System.Drawing.Point(155, 133)
        Me.txtRapprLegale.MaxLength = 255
        Me.txtRapprLegale.Name = "txtRapprLegale"
        Me.txtRapprLegale.Size = New System.Drawing.Size(683, 20)
        Me.txtRapprLegale.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Rappresentante Legale:"
        '
        'txtAzProv
        '
        Me.txtAzProv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAzProv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAzProv.Enabled = False
        Me.txtAzProv.HandleApostrophe = True
        Me.txtAzProv.Location = New System.Drawing.Point(835, 104)
        Me.txtAzProv.MaxLength = 2
        Me.txtAzProv.Name = "txtAzProv"
        Me.txtAzProv.Size = New System.Drawing.Size(32, 20)
        Me.txtAzProv.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 164)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Attività economica:"
        '
        'txtAzAttEcon
        '
        Me.txtAzAttEcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAzAttEcon.BackColor = System.Drawing.SystemColors.Window
        Me.txtAzAttEcon.Enabled = False
        Me.txtAzAttEcon.HandleApostrophe = True
        Me.txtAzAttEcon.Location = New System.Drawing.Point(155, 161)
        Me.txtAzAttEcon.MaxLength = 255
        Me.txtAzAttEcon.Name = "txtAzAttEcon"
        Me.txtAzAttEcon.Size = New System.Drawing.Size(712, 20)
        Me.txtAzAttEcon.TabIndex = 11
        '
        'txtAzCittà
        '
        Me.txtAzCittà.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAzCittà.Enabled = False
        Me.txtAzCittà.HandleApostrophe = True
        Me.txtAzCittà.Location = New System.Drawing.Point(287, 104)
        Me.txtAzCittà.MaxLength = 255
        Me.txtAzCittà.Name = "txtAzCittà"
        Me.txtAzCittà.Size = New System.Drawing.Size(542, 20)
        Me.txtAzCittà.TabIndex = 7
        '
        'txtAzCap
        '
        Me.txtAzCap.Enabled = False
        Me.txtAzCap.Location = New System.Drawing.Point(232, 104)
        Me.txtAzCap.MaxLength = 5
        Me.txtAzCap.Name = "txtAzCap"
        Me.txtAzCap.Size = New System.Drawing.Size(49, 20)
        Me.txtAzCap.TabIndex = 6
        '
        'ButtonAzCercaCom
        '
        Me.ButtonAzCercaCom.Enabled = False
        Me.ButtonAzCercaCom.Image = My.Resources.Resources.cerca
        Me.ButtonAzCercaCom.Location = New System.Drawing.Point(204, 101)
        Me.ButtonAzCercaCom.Name = "ButtonAzCercaCom"
        Me.ButtonAzCercaCom.Size = New System.Drawing.Size(22, 25)
        Me.ButtonAzCercaCom.TabIndex = 5
        Me.ButtonAzCercaCom.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonAzCercaCom, "Cerca il comune")
        Me.ButtonAzCercaCom.UseVisualStyleBackColor = True
        '
        'txtAzCom
        '
        Me.txtAzCom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAzCom.Enabled = False
        Me.txtAzCom.HandleApostrophe = True
        Me.txtAzCom.Location = New System.Drawing.Point(155, 104)
        Me.txtAzCom.MaxLength = 4
        Me.txtAzCom.Name = "txtAzCom"
        Me.txtAzCom.Size = New System.Drawing.Size(44, 20)
        Me.txtAzCom.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Comune-Cap-Città-Prov.:"
        '
        'txtAzInd
        '
        Me.txtAzInd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAzInd.Enabled = False
        Me.txtAzInd.HandleApostrophe = True
        Me.txtAzInd.Location = New System.Drawing.Point(155, 49)
        Me.txtAzInd.MaxLength = 255
        Me.txtAzInd.Name = "txtAzInd"
        Me.txtAzInd.Size = New System.Drawing.Size(712, 20)
        Me.txtAzInd.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Indirizzo:"
        '
        'txtAzRagSoc
        '
        Me.txtAzRagSoc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAzRagSoc.Enabled = False
        Me.txtAzRagSoc.HandleApostrophe = True
        Me.txtAzRagSoc.Location = New System.Drawing.Point(155, 21)
        Me.txtAzRagSoc.MaxLength = 255
        Me.txtAzRagSoc.Name = "txtAzRagSoc"
        Me.txtAzRagSoc.Size = New System.Drawing.Size(712, 20)
        Me.txtAzRagSoc.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ragione Sociale:"
        '
        'TabPageAggiuntivi
        '
        Me.TabPageAggiuntivi.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAggiuntivi.Controls.Add(Me.ButtonLavoratori)
        Me.TabPageAggiuntivi.Controls.Add(Me.GroupBox7)
        Me.TabPageAggiuntivi.Controls.Add(Me.GroupBox2)
        Me.TabPageAggiuntivi.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAggiuntivi.Name = "TabPageAggiuntivi"
        Me.TabPageAggiuntivi.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAggiuntivi.Size = New System.Drawing.Size(920, 458)
        Me.TabPageAggiuntivi.TabIndex = 1
        Me.TabPageAggiuntivi.Text = "S. P. P."
        '
        'ButtonLavoratori
        '
        Me.ButtonLavoratori.Location = New System.Drawing.Point(18, 377)
        Me.ButtonLavoratori.Name = "ButtonLavoratori"
        Me.ButtonLavoratori.Size = New System.Drawing.Size(166, 23)
        Me.ButtonLavoratori.TabIndex = 53
        Me.ButtonLavoratori.Text = "Gestione lavoratori"
        Me.ButtonLavoratori.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.txtDirigente)
        Me.GroupBox7.Controls.Add(Me.txtDirigenteCod)
        Me.GroupBox7.Controls.Add(Me.ButtonSelezionaPreposti)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.ButtonPreposto)
        Me.GroupBox7.Controls.Add(Me.ButtonSelezionaDirigenti)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.ButtonDirigente)
        Me.GroupBox7.Controls.Add(Me.txtPrepostiCod)
        Me.GroupBox7.Controls.Add(Me.txtPreposti)
        Me.GroupBox7.Location = New System.Drawing.Point(18, 270)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(880, 91)
        Me.GroupBox7.TabIndex = 52
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Figure esterne al Servizio di Prevenzione e Protezione"
        '
        'txtDirigente
        '
        Me.txtDirigente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDirigente.BackColor = System.Drawing.SystemColors.Window
        Me.txtDirigente.Enabled = False
        Me.txtDirigente.HandleApostrophe = True
        Me.txtDirigente.Location = New System.Drawing.Point(160, 25)
        Me.txtDirigente.Name = "txtDirigente"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class

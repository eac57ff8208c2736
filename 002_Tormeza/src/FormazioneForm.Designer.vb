Partial Class FormazioneForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPageDirigenti = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonGestisciOrgParDir = New System.Windows.Forms.Button
        Me.ButtonCercaOrgParDir = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgAccrRegNoDir = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgAccrRegDir = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgEnteDir = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgConsDir = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgRSPPEstDir = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgIntDir = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkSelTuttiDir = New System.Windows.Forms.CheckBox
        Me.chkListDir = New System.Windows.Forms.CheckedListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.radioCorsoELearnDir = New System.Windows.Forms.RadioButton
        Me.radioCorsoAulaDir = New System.Windows.Forms.RadioButton
        Me.radioCorsoPressoDir = New System.Windows.Forms.RadioButton
        Me.radioCorsoAzDir = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.radioRLSConsNoDir = New System.Windows.Forms.RadioButton
        Me.radioRLSConsDir = New System.Windows.Forms.RadioButton
        Me.TabPagePreposti = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ButtonGestisciOrgParPrep = New System.Windows.Forms.Button
        Me.ButtonCercaOrgParPrep = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgAccrRegNoPrep = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgAccrRegPrep = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgEntePrep = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgConsPrep = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgRSPPEstPrep = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgIntPrep = New System.Windows.Forms.RadioButton
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.chkSelTuttiPrep = New System.Windows.Forms.CheckBox
        Me.chkListPrep = New System.Windows.Forms.CheckedListBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.radioCorsoELearnPrep = New System.Windows.Forms.RadioButton
        Me.radioCorsoAulaPrep = New System.Windows.Forms.RadioButton
        Me.radioCorsoPressoPrep = New System.Windows.Forms.RadioButton
        Me.radioCorsoAzPrep = New System.Windows.Forms.RadioButton
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.radioRLSConsNoPrep = New System.Windows.Forms.RadioButton
        Me.radioRLSConsPrep = New System.Windows.Forms.RadioButton
        Me.TabPageLavoratoriAlto = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.ButtonGestisciOrgParLavA = New System.Windows.Forms.Button
        Me.ButtonCercaOrgParLavA = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgAccrRegNoLavA = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgAccrRegLavA = New System.Windows.Forms.RadioButton
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgEnteLavA = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgConsLavA = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgRSPPEstLavA = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgIntLavA = New System.Windows.Forms.RadioButton
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.chkSelTuttiLavA = New System.Windows.Forms.CheckBox
        Me.chkListLavA = New System.Windows.Forms.CheckedListBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.radioCorsoELearnLavA = New System.Windows.Forms.RadioButton
        Me.radioCorsoAulaLavA = New System.Windows.Forms.RadioButton
        Me.radioCorsoPressoLavA = New System.Windows.Forms.RadioButton
        Me.radioCorsoAzLavA = New System.Windows.Forms.RadioButton
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.radioRLSConsNoLavA = New System.Windows.Forms.RadioButton
        Me.radioRLSConsLavA = New System.Windows.Forms.RadioButton
        Me.TabPageLavoratoriMedio = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.ButtonGestisciOrgParLavM = New System.Windows.Forms.Button
        Me.ButtonCercaOrgParLavM = New System.Windows.Forms.Button
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgAccrRegNoLavM = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgAccrRegLavM = New System.Windows.Forms.RadioButton
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgEnteLavM = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgConsLavM = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgRSPPEstLavM = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgIntLavM = New System.Windows.Forms.RadioButton
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.chkSelTuttiLavM = New System.Windows.Forms.CheckBox
        Me.chkListLavM = New System.Windows.Forms.CheckedListBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.radioCorsoELearnLavM = New System.Windows.Forms.RadioButton
        Me.radioCorsoAulaLavM = New System.Windows.Forms.RadioButton
        Me.radioCorsoPressoLavM = New System.Windows.Forms.RadioButton
        Me.radioCorsoAzLavM = New System.Windows.Forms.RadioButton
        Me.GroupBox40 = New System.Windows.Forms.GroupBox
        Me.radioRLSConsNoLavM = New System.Windows.Forms.RadioButton
        Me.radioRLSConsLavM = New System.Windows.Forms.RadioButton
        Me.TabPageLavoratoriBasso = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox41 = New System.Windows.Forms.GroupBox
        Me.ButtonGestisciOrgParLavB = New System.Windows.Forms.Button
        Me.ButtonCercaOrgParLavB = New System.Windows.Forms.Button
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.GroupBox42 = New System.Windows.Forms.GroupBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.GroupBox43 = New System.Windows.Forms.GroupBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.GroupBox44 = New System.Windows.Forms.GroupBox
        Me.GroupBox45 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgAccrRegNoLavB = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgAccrRegLavB = New System.Windows.Forms.RadioButton
        Me.GroupBox46 = New System.Windows.Forms.GroupBox
        Me.radioSoggOrgEnteLavB = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgConsLavB = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgRSPPEstLavB = New System.Windows.Forms.RadioButton
        Me.radioSoggOrgIntLavB = New System.Windows.Forms.RadioButton
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.GroupBox47 = New System.Windows.Forms.GroupBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.GroupBox48 = New System.Windows.Forms.GroupBox
        Me.chkSelTuttiLavB = New System.Windows.Forms.CheckBox
        Me.chkListLavB = New System.Windows.Forms.CheckedListBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.GroupBox49 = New System.Windows.Forms.GroupBox
        Me.radioCorsoELearnLavB = New System.Windows.Forms.RadioButton
        Me.radioCorsoAulaLavB = New System.Windows.Forms.RadioButton
        Me.radioCorsoPressoLavB = New System.Windows.Forms.RadioButton
        Me.radioCorsoAzLavB = New System.Windows.Forms.RadioButton
        Me.GroupBox50 = New System.Windows.Forms.GroupBox
        Me.radioRLSConsNoLavB = New System.Windows.Forms.RadioButton
        Me.radioRLSConsLavB = New System.Windows.Forms.RadioButton
        Me.TabPageAntincendio = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.GroupBox52 = New System.Windows.Forms.GroupBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.GroupBox53 = New System.Windows.Forms.GroupBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.GroupBox57 = New System.Windows.Forms.GroupBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.GroupBox58 = New System.Windows.Forms.GroupBox
        Me.chkSelTuttiAI = New System.Windows.Forms.CheckBox
        Me.chkListAI = New System.Windows.Forms.CheckedListBox
        Me.GroupBox59 = New System.Windows.Forms.GroupBox
        Me.radioBassoAI = New System.Windows.Forms.RadioButton
        Me.radioMedioAI = New System.Windows.Forms.RadioButton
        Me.radioAltoAI = New System.Windows.Forms.RadioButton
        Me.TabPageProntoSoccorso = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox60 = New System.Windows.Forms.GroupBox
        Me.radioGruCPS = New System.Windows.Forms.RadioButton
        Me.radioGruBPS = New System.Windows.Forms.RadioButton
        Me.radioGruAPS = New System.Windows.Forms.RadioButton
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.GroupBox51 = New System.Windows.Forms.GroupBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.GroupBox54 = New System.Windows.Forms.GroupBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.GroupBox55 = New System.Windows.Forms.GroupBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.GroupBox56 = New System.Windows.Forms.GroupBox
        Me.chkSelTuttiPS = New System.Windows.Forms.CheckBox
        Me.chkListPS = New System.Windows.Forms.CheckedListBox
        Me.ButtonCompila = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.txtOrgParCittaDir = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParIndDir = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParDescrDir = New Tormeza.TextBoxAlfaNum
        Me.txtDirDataFine = New Tormeza.TextDate
        Me.txtDirDataInizio = New Tormeza.TextDate
        Me.txtRespCittaDir = New Tormeza.TextBoxAlfaNum
        Me.txtRespIndDir = New Tormeza.TextBoxAlfaNum
        Me.txtRespDescrDir = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1CittàDir = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1IndDir = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1DescrDir = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgCittaDir = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgIndDir = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgDescrDir = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2CittàDir = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2IndDir = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2DescrDir = New Tormeza.TextBoxAlfaNum
        Me.txtPressoDir = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParCittaPrep = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParIndPrep = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParDescrPrep = New Tormeza.TextBoxAlfaNum
        Me.txtPrepDataFine = New Tormeza.TextDate
        Me.txtPrepDataInizio = New Tormeza.TextDate
        Me.txtRespCittaPrep = New Tormeza.TextBoxAlfaNum
        Me.txtRespIndPrep = New Tormeza.TextBoxAlfaNum
        Me.txtRespDescrPrep = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1CittàPrep = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1IndPrep = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1DescrPrep = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgCittaPrep = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgIndPrep = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgDescrPrep = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2CittàPrep = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2IndPrep = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2DescrPrep = New Tormeza.TextBoxAlfaNum
        Me.txtPressoPrep = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParCittaLavA = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParIndLavA = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParDescrLavA = New Tormeza.TextBoxAlfaNum
        Me.txtLavADataFine = New Tormeza.TextDate
        Me.txtLavADataInizio = New Tormeza.TextDate
        Me.txtRespCittaLavA = New Tormeza.TextBoxAlfaNum
        Me.txtRespIndLavA = New Tormeza.TextBoxAlfaNum
        Me.txtRespDescrLavA = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1CittàLavA = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1IndLavA = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1DescrLavA = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgCittaLavA = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgIndLavA = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgDescrLavA = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2CittàLavA = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2IndLavA = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2DescrLavA = New Tormeza.TextBoxAlfaNum
        Me.txtPressoLavA = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParCittaLavM = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParIndLavM = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParDescrLavM = New Tormeza.TextBoxAlfaNum
        Me.txtLavMDataFine = New Tormeza.TextDate
        Me.txtLavMDataInizio = New Tormeza.TextDate
        Me.txtRespCittaLavM = New Tormeza.TextBoxAlfaNum
        Me.txtRespIndLavM = New Tormeza.TextBoxAlfaNum
        Me.txtRespDescrLavM = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1CittàLavM = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1IndLavM = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1DescrLavM = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgCittaLavM = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgIndLavM = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgDescrLavM = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2CittàLavM = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2IndLavM = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2DescrLavM = New Tormeza.TextBoxAlfaNum
        Me.txtPressoLavM = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParCittaLavB = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParIndLavB = New Tormeza.TextBoxAlfaNum
        Me.txtOrgParDescrLavB = New Tormeza.TextBoxAlfaNum
        Me.txtLavBDataFine = New Tormeza.TextDate
        Me.txtLavBDataInizio = New Tormeza.TextDate
        Me.txtRespCittaLavB = New Tormeza.TextBoxAlfaNum
        Me.txtRespIndLavB = New Tormeza.TextBoxAlfaNum
        Me.txtRespDescrLavB = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1CittàLavB = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1IndLavB = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1DescrLavB = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgCittaLavB = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgIndLavB = New Tormeza.TextBoxAlfaNum
        Me.txtSoggOrgDescrLavB = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2CittàLavB = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2IndLavB = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2DescrLavB = New Tormeza.TextBoxAlfaNum
        Me.txtPressoLavB = New Tormeza.TextBoxAlfaNum
        Me.txtAIDataFine = New Tormeza.TextDate
        Me.txtAIDataInizio = New Tormeza.TextDate
        Me.txtRespCittaAI = New Tormeza.TextBoxAlfaNum
        Me.txtRespIndAI = New Tormeza.TextBoxAlfaNum
        Me.txtRespDescrAI = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1CittàAI = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1IndAI = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1DescrAI = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2CittàAI = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2IndAI = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2DescrAI = New Tormeza.TextBoxAlfaNum
        Me.txtPSDataFine = New Tormeza.TextDate
        Me.txtPSDataInizio = New Tormeza.TextDate
        Me.txtRespCittaPS = New Tormeza.TextBoxAlfaNum
        Me.txtRespIndPS = New Tormeza.TextBoxAlfaNum
        Me.txtRespDescrPS = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1CittàPS = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1IndPS = New Tormeza.TextBoxAlfaNum
        Me.txtDoc1DescrPS = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2CittàPS = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2IndPS = New Tormeza.TextBoxAlfaNum
        Me.txtDoc2DescrPS = New Tormeza.TextBoxAlfaNum
        Me.foldDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl.SuspendLayout()
        Me.TabPageDirigenti.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPagePreposti.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabPageLavoratoriAlto.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.TabPageLavoratoriMedio.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.TabPageLavoratoriBasso.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.TabPageAntincendio.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.GroupBox53.SuspendLayout()
        Me.GroupBox57.SuspendLayout()
        Me.GroupBox58.SuspendLayout()
        Me.GroupBox59.SuspendLayout()
        Me.TabPageProntoSoccorso.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupBox60.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.GroupBox54.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox56.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.TabPageDirigenti)
        Me.TabControl.Controls.Add(Me.TabPagePreposti)
        Me.TabControl.Controls.Add(Me.TabPageLavoratoriAlto)
        Me.TabControl.Controls.Add(Me.TabPageLavoratoriMedio)
        Me.TabControl.Controls.Add(Me.TabPageLavoratoriBasso)
        Me.TabControl.Controls.Add(Me.TabPageAntincendio)
        Me.TabControl.Controls.Add(Me.TabPageProntoSoccorso)
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(928, 560)
        Me.TabControl.TabIndex = 0
        '
        'TabPageDirigenti
        '
        Me.TabPageDirigenti.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDirigenti.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPageDirigenti.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDirigenti.Name = "TabPageDirigenti"
        Me.TabPageDirigenti.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDirigenti.Size = New System.Drawing.Size(920, 534)
        Me.TabPageDirigenti.TabIndex = 0
        Me.TabPageDirigenti.Text = "Dirigenti"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox4, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox5, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox6, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 4)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(900, 516)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonGestisciOrgParDir)
        Me.GroupBox1.Controls.Add(Me.ButtonCercaOrgParDir)
        Me.GroupBox1.Controls.Add(Me.txtOrgParCittaDir)
        Me.GroupBox1.Controls.Add(Me.txtOrgParIndDir)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtOrgParDescrDir)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Organismo Paritetico"
        '
        'ButtonGestisciOrgParDir
        '
        Me.ButtonGestisciOrgParDir.Image = My.Resources.Resources.aggiungi
        Me.ButtonGestisciOrgParDir.Location = New System.Drawing.Point(399, 15)
        Me.ButtonGestisciOrgParDir.Name = "ButtonGestisciOrgParDir"
        Me.ButtonGestisciOrgParDir.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGestisciOrgParDir.TabIndex = 7
        Me.ButtonGestisciOrgParDir.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonGestisciOrgParDir, "Aggiungi/Gestisci Organismi Paritetici")
        Me.ButtonGestisciOrgParDir.UseVisualStyleBackColor = True
        '
        'ButtonCercaOrgParDir
        '
        Me.ButtonCercaOrgParDir.Image = My.Resources.Resources.cerca
        Me.ButtonCercaOrgParDir.Location = New System.Drawing.Point(373, 15)
        Me.ButtonCercaOrgParDir.Name = "ButtonCercaOrgParDir"
        Me.ButtonCercaOrgParDir.Size = New System.Drawing.Size(23, 23)
        Me.ButtonCercaOrgParDir.TabIndex = 4
        Me.ButtonCercaOrgParDir.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonCercaOrgParDir, "Ricerca Organismi Paritetici")
        Me.ButtonCercaOrgParDir.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Città:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Indirizzo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtDirDataFine)
        Me.Panel1.Controls.Add(Me.txtDirDataInizio)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(436, 39)
        Me.Panel1.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(221, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Data Fine:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Data Inizio:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtRespCittaDir)
        Me.GroupBox2.Controls.Add(Me.txtRespIndDir)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtRespDescrDir)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Responsabile progetto formativo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Città:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Indirizzo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Descrizione:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDoc1CittàDir)
        Me.GroupBox3.Controls.Add(Me.txtDoc1IndDir)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtDoc1DescrDir)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 252)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(436, 96)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Docente 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Città:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Indirizzo:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Descrizione:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox8)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.Controls.Add(Me.txtSoggOrgCittaDir)
        Me.GroupBox4.Controls.Add(Me.txtSoggOrgIndDir)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtSoggOrgDescrDir)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(460, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.TableLayoutPanel2.SetRowSpan(Me.GroupBox4, 3)
        Me.GroupBox4.Size = New System.Drawing.Size(437, 243)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Soggetto organizzatore"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.radioSoggOrgAccrRegNoDir)
        Me.GroupBox8.Controls.Add(Me.radioSoggOrgAccrRegDir)
        Me.GroupBox8.Location = New System.Drawing.Point(17, 163)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(407, 67)
        Me.GroupBox8.TabIndex = 14
        Me.GroupBox8.TabStop = False
        '
        'radioSoggOrgAccrRegNoDir
        '
        Me.radioSoggOrgAccrRegNoDir.AutoSize = True
        Me.radioSoggOrgAccrRegNoDir.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgAccrRegNoDir.Name = "radioSoggOrgAccrRegNoDir"
        Me.radioSoggOrgAccrRegNoDir.Size = New System.Drawing.Size(236, 17)
        Me.radioSoggOrgAccrRegNoDir.TabIndex = 1
        Me.radioSoggOrgAccrRegNoDir.Text = "Non in possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegNoDir.UseVisualStyleBackColor = True
        '
        'radioSoggOrgAccrRegDir
        '
        Me.radioSoggOrgAccrRegDir.AutoSize = True
        Me.radioSoggOrgAccrRegDir.Checked = True
        Me.radioSoggOrgAccrRegDir.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgAccrRegDir.Name = "radioSoggOrgAccrRegDir"
        Me.radioSoggOrgAccrRegDir.Size = New System.Drawing.Size(214, 17)
        Me.radioSoggOrgAccrRegDir.TabIndex = 0
        Me.radioSoggOrgAccrRegDir.TabStop = True
        Me.radioSoggOrgAccrRegDir.Text = "In possesso di accreditamento regionale"
        Me.radioSoggOrgAccrRegDir.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.radioSoggOrgEnteDir)
        Me.GroupBox7.Controls.Add(Me.radioSoggOrgConsDir)
        Me.GroupBox7.Controls.Add(Me.radioSoggOrgRSPPEstDir)
        Me.GroupBox7.Controls.Add(Me.radioSoggOrgIntDir)
        Me.GroupBox7.Location = New System.Drawing.Point(17, 93)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(258, 67)
        Me.GroupBox7.TabIndex = 13
        Me.GroupBox7.TabStop = False
        '
        'radioSoggOrgEnteDir
        '
        Me.radioSoggOrgEnteDir.AutoSize = True
        Me.radioSoggOrgEnteDir.Location = New System.Drawing.Point(135, 39)
        Me.radioSoggOrgEnteDir.Name = "radioSoggOrgEnteDir"
        Me.radioSoggOrgEnteDir.Size = New System.Drawing.Size(112, 17)
        Me.radioSoggOrgEnteDir.TabIndex = 3
        Me.radioSoggOrgEnteDir.Text = "Ente di formazione"
        Me.radioSoggOrgEnteDir.UseVisualStyleBackColor = True
        '
        'radioSoggOrgConsDir
        '
        Me.radioSoggOrgConsDir.AutoSize = True
        Me.radioSoggOrgConsDir.Location = New System.Drawing.Point(13, 39)
        Me.radioSoggOrgConsDir.Name = "radioSoggOrgConsDir"
        Me.radioSoggOrgConsDir.Size = New System.Drawing.Size(116, 17)
        Me.radioSoggOrgConsDir.TabIndex = 2
        Me.radioSoggOrgConsDir.Text = "Consulente esterno"
        Me.radioSoggOrgConsDir.UseVisualStyleBackColor = True
        '
        'radioSoggOrgRSPPEstDir
        '
        Me.radioSoggOrgRSPPEstDir.AutoSize = True
        Me.radioSoggOrgRSPPEstDir.Location = New System.Drawing.Point(135, 16)
        Me.radioSoggOrgRSPPEstDir.Name = "radioSoggOrgRSPPEstDir"
        Me.radioSoggOrgRSPPEstDir.Size = New System.Drawing.Size(92, 17)
        Me.radioSoggOrgRSPPEstDir.TabIndex = 1
        Me.radioSoggOrgRSPPEstDir.Text = "RSPP esterno"
        Me.radioSoggOrgRSPPEstDir.UseVisualStyleBackColor = True
        '
        'radioSoggOrgIntDir
        '
        Me.radioSoggOrgIntDir.AutoSize = True
        Me.radioSoggOrgIntDir.Checked = True
        Me.radioSoggOrgIntDir.Location = New System.Drawing.Point(13, 16)
        Me.radioSoggOrgIntDir.Name = "radioSoggOrgIntDir"
        Me.radioSoggOrgIntDir.Size = New System.Drawing.Size(118, 17)
        Me.radioSoggOrgIntDir.TabIndex = 0
        Me.radioSoggOrgIntDir.TabStop = True
        Me.radioSoggOrgIntDir.Text = "Soggetto autonomo"
        Me.radioSoggOrgIntDir.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Città:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Indirizzo:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Descrizione:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtDoc2CittàDir)
        Me.GroupBox5.Controls.Add(Me.txtDoc2IndDir)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtDoc2DescrDir)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(460, 252)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(437, 96)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Docente 2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 70)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Città:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Indirizzo:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Descrizione:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkSelTuttiDir)
        Me.GroupBox6.Controls.Add(Me.chkListDir)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(460, 354)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.GroupBox6.Size = New System.Drawing.Size(437, 159)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Dirigenti"
        '
        'chkSelTuttiDir
        '
        Me.chkSelTuttiDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelTuttiDir.AutoSize = True
        Me.chkSelTuttiDir.Location = New System.Drawing.Point(17, 129)
        Me.chkSelTuttiDir.Name = "chkSelTuttiDir"
        Me.chkSelTuttiDir.Size = New System.Drawing.Size(92, 17)
        Me.chkSelTuttiDir.TabIndex = 1
        Me.chkSelTuttiDir.Text = "Seleziona tutti"
        Me.chkSelTuttiDir.UseVisualStyleBackColor = True
        '
        'chkListDir
        '
        Me.chkListDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkListDir.CheckOnClick = True
        Me.chkListDir.FormattingEnabled = True
        Me.chkListDir.Location = New System.Drawing.Point(17, 21)
        Me.chkListDir.Name = "chkListDir"
        Me.chkListDir.Size = New System.Drawing.Size(404, 94)
        Me.chkListDir.TabIndex = 0
        Me.chkListDir.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.GroupBox9)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 354)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 159)
        Me.Panel2.TabIndex = 13
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.txtPressoDir)
        Me.GroupBox10.Controls.Add(Me.radioCorsoELearnDir)
        Me.GroupBox10.Controls.Add(Me.radioCorsoAulaDir)
        Me.GroupBox10.Controls.Add(Me.radioCorsoPressoDir)
        Me.GroupBox10.Controls.Add(Me.radioCorsoAzDir)
        Me.GroupBox10.Location = New System.Drawing.Point(0, 36)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(436, 110)
        Me.GroupBox10.TabIndex = 8
        Me.GroupBox10.TabStop = False
        '
        'radioCorsoELearnDir
        '
        Me.radioCorsoELearnDir.AutoSize = True
        Me.radioCorsoELearnDir.Location = New System.Drawing.Point(13, 87)
        Me.radioCorsoELearnDir.Name = "radioCorsoELearnDir"
        Me.radioCorsoELearnDir.Size = New System.Drawing.Size(347, 17)
        Me.radioCorsoELearnDir.TabIndex = 4
        Me.radioCorsoELearnDir.Text = "I corsi si svolgeranno per la parte generale con la modalità e-learning"
        Me.radioCorsoELearnDir.UseVisualStyleBackColor = True
        '
        'radioCorsoAulaDir
        '
        Me.radioCorsoAulaDir.AutoSize = True
        Me.radioCorsoAulaDir.Location = New System.Drawing.Point(13, 65)
        Me.radioCorsoAulaDir.Name = "radioCorsoAulaDir"
        Me.radioCorsoAulaDir.Size = New System.Drawing.Size(252, 17)
        Me.radioCorsoAulaDir.TabIndex = 3
        Me.radioCorsoAulaDir.Text = "I corsi si svolgeranno tutti con la modalità di aula"
        Me.radioCorsoAulaDir.UseVisualStyleBackColor = True
        '
        'radioCorsoPressoDir
        '
        Me.radioCorsoPressoDir.AutoSize = True
        Me.radioCorsoPressoDir.Location = New System.Drawing.Point(13, 42)
        Me.radioCorsoPressoDir.Name = "radioCorsoPressoDir"
        Me.radioCorsoPressoDir.Size = New System.Drawing.Size(161, 17)
        Me.radioCorsoPressoDir.TabIndex = 2
        Me.radioCorsoPressoDir.Text = "I corsi si svolgeranno presso "
        Me.radioCorsoPressoDir.UseVisualStyleBackColor = True
        '
        'radioCorsoAzDir
        '
        Me.radioCorsoAzDir.AutoSize = True
        Me.radioCorsoAzDir.Checked = True
        Me.radioCorsoAzDir.Location = New System.Drawing.Point(13, 19)
        Me.radioCorsoAzDir.Name = "radioCorsoAzDir"
        Me.radioCorsoAzDir.Size = New System.Drawing.Size(175, 17)
        Me.radioCorsoAzDir.TabIndex = 1
        Me.radioCorsoAzDir.TabStop = True
        Me.radioCorsoAzDir.Text = "I corsi si svolgeranno in azienda"
        Me.radioCorsoAzDir.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.radioRLSConsNoDir)
        Me.GroupBox9.Controls.Add(Me.radioRLSConsDir)
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(439, 35)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.TabStop = False
        '
        'radioRLSConsNoDir
        '
        Me.radioRLSConsNoDir.AutoSize = True
        Me.radioRLSConsNoDir.Location = New System.Drawing.Point(178, 12)
        Me.radioRLSConsNoDir.Name = "radioRLSConsNoDir"
        Me.radioRLSConsNoDir.Size = New System.Drawing.Size(163, 17)
        Me.radioRLSConsNoDir.TabIndex = 1
        Me.radioRLSConsNoDir.Text = "L’RLS non è stato consultato"
        Me.radioRLSConsNoDir.UseVisualStyleBackColor = True
        '
        'radioRLSConsDir
        '
        Me.radioRLSConsDir.AutoSize = True
        Me.radioRLSConsDir.Checked = True
        Me.radioRLSConsDir.Location = New System.Drawing.Point(13, 12)
        Me.radioRLSConsDir.Name = "radioRLSConsDir"
        Me.radioRLSConsDir.Size = New System.Drawing.Size(142, 17)
        Me.radioRLSConsDir.TabIndex = 0
        Me.radioRLSConsDir.TabStop = True
        Me.radioRLSConsDir.Text = "L’RLS è stato consultato"
        Me.radioRLSConsDir.UseVisualStyleBackColor = True
        '
        'TabPagePreposti
        '
        Me.TabPagePreposti.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePreposti.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPagePreposti.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePreposti.Name = "TabPagePreposti"
        Me.TabPagePreposti.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePreposti.Size = New System.Drawing.Size(920, 534)
        Me.TabPagePreposti.TabIndex = 1
        Me.TabPagePreposti.Text = "Preposti"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox11, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox12, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox13, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox14, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox17, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox18, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
        Call Me.InitializeComponentPart4()
        Call Me.InitializeComponentPart5()
    End Sub

End Class

' Defines fields and the setup of a risk-assessment form that hosts four child forms (areas,
' equipment, raw materials, job roles) inside its tab pages and shares one open OleDb connection
' and one options object with them. The constructor stores the connection, builds the designer
' controls, records grid widths, creates each child form, moves its main panel into the matching
' tab, loads the nation and contract lists and disables the data tabs. ClearAzienda empties every
' company field, points each child form back to company -1 and reloads all lists, so the form
' shows no company.
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.Office.Interop.Word

Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed unchanged to every child form's constructor.
    ''' </summary>
    Private groupBefore As Boolean = True

    ''' <summary>
    ''' The value -1 is used throughout to mean no record; ClearAzienda applies the same convention
    ''' to codSelFa and to each child form's CodiceAzienda.
    ''' </summary>
    Private codModu As Integer = -1
    ''' <summary>
    ''' Still -1 when the child forms are constructed, so each of them starts with no company
    ''' selected.
    ''' </summary>
    Private codAz As Integer = -1
    Private campoMod As String = ""
    Private isNew As Boolean = False
    ''' <summary>
    ''' Filled once in the constructor with the designer widths of the grids.
    ''' </summary>
    Private dgvLavoratoriWith As Integer = 0
    Private dgvAttivitàWidth As Integer = 0
    Private dgvFasiWidth As Integer = 0
    Private dgvPericoliWidth As Integer = 0
    Private dgvDocumentiLavoratoriWidth As Integer = 0
    ' Liste di appoggio alle combobox
    Private nazCodDescr As New Hashtable
    Private nazDescrCod As New Hashtable
    Private contrCodDescr As New Hashtable
    Private contrDescrCod As New Hashtable
    ' gestione lavoratori
    Private codLavo As Integer = -1
    Private isNewLavo As Boolean = False
    ' gestione attività
    Private codAtt As Integer = -1
    Private isNewAtt As Boolean = False
    ' gestione fasi
    Private codFa As Integer = -1
    Private isNewFa As Boolean = False
    ''' <summary>
    ''' Holds phase codes, with codSelFa marking the selected one; ClearAzienda resets codSelFa to
    ''' -1.
    ''' </summary>
    Private listaCodFasi As New List(Of Integer)
    Private codSelFa As Integer = -1
    ' gestione Figure Aziendali
    Private rapp As String = ""
    Private datCod As String = ""
    Private dat As String = ""
    Private rsppCod As String = ""
    Private rspp As String = ""
    Private rsppEst As String = ""
    Private asppCod As String = ""
    Private aspp As String = ""
    Private med As String = ""
    Private rlsCod As String = ""
    Private rls As String = ""
    Private rlsType As String = ""
    Private dirCod As String = ""
    Private dir As String = ""
    Private prepCod As String = ""
    Private prep As String = ""
    Private proSoccCod As String = ""
    Private proSocc As String = ""
    Private antincCod As String = ""
    Private antinc As String = ""

    ''' <summary>
    ''' The connection and options are stored before the child forms are built, because each child
    ''' form receives Me.dbCon and, except AreeForm, Me.opz.
    ''' </summary>
    Public Sub New(ByVal codModu As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDbConnection, ByRef father As MainForm)
        Me.codModu = codModu
        Me.opz = opz
        Me.dbCon = dbCon

        ' Opens the form as an MDI child of the supplied main window.
        MdiParent = father

        ' -- inizializzazione automatica delle label
        InitializeComponent()
        ' These defaults must follow InitializeComponent, which creates the combo boxes and fills
        ' their items; setting index 0 on an empty combo box would throw.
        cmbRLS.SelectedIndex = 0
        cmbRSPPEsterno.SelectedIndex = 0
        cmbLavoratoreSesso.SelectedIndex = 0
        cmbLavoratoreItalianoParl.SelectedIndex = 0
        cmbLavoratoreItalianoScri.SelectedIndex = 0
        cmbPericoliVisualizza.SelectedIndex = 0

        ' -- memorizzazione delle width delle datagriv
        dgvLavoratoriWith = dgvLavoratori.Size.Width
        dgvAttivitàWidth = dgvAttività.Size.Width
        dgvFasiWidth = dgvFasi.Size.Width
        dgvPericoliWidth = dgvPericoli.Size.Width
        dgvDocumentiLavoratoriWidth = dgvDocumentiLavoratori.Size.Width
        ' -- creazione dei vari Form utili per l'inserimento
        Me.areeForm = New AreeForm(groupBefore, codAz, Me.dbCon)
        areeForm.Icon = Me.Icon
        TabPageAree.Controls.Add(areeForm.PannelloPrincipale)
        attrForm = New AttrezzatureForm(groupBefore, codAz, Me.opz, Me.dbCon)
        attrForm.Icon = Me.Icon
        TabPageAttrezzature.Controls.Add(attrForm.PannelloPrincipale)
        matPrimeForm = New MateriePrimeForm(groupBefore, codAz, Me.opz, Me.dbCon)
        matPrimeForm.Icon = Me.Icon
        TabPageMaterie.Controls.Add(matPrimeForm.PannelloPrincipale)
        mansForm = New MansioniForm(groupBefore, codAz, Me.opz, Me.dbCon)
        mansForm.Icon = Me.Icon
        TabPageMansioni.Controls.Add(mansForm.PannelloPrincipale)

        ' -- controllo dei parametri inseriti nel db di tormeza
        ' ----- caricamento delle Nazioni
        LoadNazioni()
        ' ----- Caricamento dei Contratti
        LoadContratti()


        ' The data tabs start disabled.
        TabPageAree.Enabled = False
        TabPageAttrezzature.Enabled = False
        TabPageMaterie.Enabled = False
        TabPageMansioni.Enabled = False
        TabPageDipendenti.Enabled = False
        TabPageCompilazione.Enabled = False

        ' Each of the five action buttons (new, edit, save, cancel, delete) on all four child
        ' forms also raises EnableOtherTab on this form.
        AddHandler areeForm.ButtonAreaNuovo.Click, AddressOf Me.EnableOtherTab
        AddHandler areeForm.ButtonAreaModifica.Click, AddressOf Me.EnableOtherTab
        AddHandler areeForm.ButtonAreaSalva.Click, AddressOf Me.EnableOtherTab
        AddHandler areeForm.ButtonAreaAnnulla.Click, AddressOf Me.EnableOtherTab
        AddHandler areeForm.ButtonAreaElimina.Click, AddressOf Me.EnableOtherTab
        AddHandler attrForm.ButtonAttrNuovo.Click, AddressOf Me.EnableOtherTab
        AddHandler attrForm.ButtonAttrModifica.Click, AddressOf Me.EnableOtherTab
        AddHandler attrForm.ButtonAttrSalva.Click, AddressOf Me.EnableOtherTab
        AddHandler attrForm.ButtonAttrAnnulla.Click, AddressOf Me.EnableOtherTab
        AddHandler attrForm.ButtonAttrElimina.Click, AddressOf Me.EnableOtherTab
        AddHandler matPrimeForm.ButtonMaterieNuovo.Click, AddressOf Me.EnableOtherTab
        AddHandler matPrimeForm.ButtonMaterieModifica.Click, AddressOf Me.EnableOtherTab
        AddHandler matPrimeForm.ButtonMaterieSalva.Click, AddressOf Me.EnableOtherTab
        AddHandler matPrimeForm.ButtonMaterieAnnulla.Click, AddressOf Me.EnableOtherTab
        AddHandler matPrimeForm.ButtonMaterieElimina.Click, AddressOf Me.EnableOtherTab
        AddHandler mansForm.ButtonMansioneNuovo.Click, AddressOf Me.EnableOtherTab
        AddHandler mansForm.ButtonMansioneModifica.Click, AddressOf Me.EnableOtherTab
        AddHandler mansForm.ButtonMansioneSalva.Click, AddressOf Me.EnableOtherTab
        AddHandler mansForm.ButtonMansioneAnnulla.Click, AddressOf Me.EnableOtherTab
        AddHandler mansForm.ButtonMansioneElimina.Click, AddressOf Me.EnableOtherTab

    End Sub

    ''' =====================================================
    ''' <summary>
    ''' Questa funzione serve a cancellare i campi Azienda
    ''' </summary>
    ''' =====================================================
    Private Sub ClearAzienda()
        ' Reset before LoadFasi below so no phase remains selected.
        codSelFa = -1

        txtRevNum.Text = ""
        txtRevData.Text = ""

        txtCodice.Text = ""
        txtAzRagSoc.Text = ""
        txtAzInd.Text = ""
        txtAzFraz.Text = ""
        txtAzCom.Text = ""
        txtAzCap.Text = ""
        txtAzCittà.Text = ""
        txtAzProv.Text = ""
        txtRapprLegaleCod.Text = ""
        txtRapprLegale.Text = ""
        txtAzAttEcon.Text = ""
        txtAtecoCod.Text = ""
        txtAteco.Text = ""
        txtSedeCod.Text = ""
        txtSedeInd.Text = ""
        txtSedeFraz.Text = ""
        txtSedeCom.Text = ""
        txtSedeCap.Text = ""
        txtSedeCittà.Text = ""
        txtSedeProv.Text = ""
        ' The "Nr. 0" captions reset the counters shown on buttons that have multiple entries.
        ButtonAddSede.Text = "Nr. 0"
        txtAzPIva.Text = ""
        txtAzCF.Text = ""
        txtAzTel.Text = ""
        txtAzFax.Text = ""
        txtPlanFile.Text = ""
        PictureBoxPlanimetria.Image = Nothing
        ButtonPlanimetriaAdd.Enabled = False
        ButtonPlanimetriaDel.Enabled = False
        txtDatoreCod.Text = ""
        txtDatore.Text = ""
        txtRSPPCod.Text = ""
        txtRSPP.Text = ""
        ' Restores the same first choice that the constructor sets.
        cmbRSPPEsterno.SelectedIndex = 0
        txtASPPCod.Text = ""
        txtASPP.Text = ""
        ButtonASPP.Text = "Nr. 0"
        txtMedicoCod.Text = ""
        txtMedico.Text = ""
        txtRLSCod.Text = ""
        txtRLS.Text = ""
        ' Chosen by text rather than index; if "RLS" is not among the items, the current selection
        ' stays unchanged.
        cmbRLS.SelectedItem = "RLS"
        txtDirigenteCod.Text = ""
        txtDirigente.Text = ""
        ButtonDirigente.Text = "Nr. 0"
        txtPrepostiCod.Text = ""
        txtPreposti.Text = ""
        ButtonPreposto.Text = "Nr. 0"
        txtProntoSoccorsoCod.Text = ""
        txtProntoSoccorso.Text = ""
        ButtonProntoSoccorso.Text = "Nr. 0"
        txtAntincendioCod.Text = ""
        txtAntincendio.Text = ""
        ButtonAntincendio.Text = "Nr. 0"

        ' Each child form gets company -1 before its load call, so the reload runs with no company
        ' and clears its list; reversing the two steps would load the old company's data.
        areeForm.CodiceAzienda = -1
        areeForm.LoadAree()

        attrForm.CodiceAzienda = -1
        attrForm.LoadAttrezzature()

        matPrimeForm.CodiceAzienda = -1
        matPrimeForm.LoadMateriePrime()

        mansForm.CodiceAzienda = -1
        mansForm.LoadMansioni()

        ' LoadLavoratori, LoadAttività and LoadFasi are called with the company fields already
        ' cleared.
        LoadLavoratori()

        LoadAttività()

        LoadFasi()
        ' The phase combo box is emptied after LoadFasi.
        cmbFasi.Items.Clear()

        ' -- cancellazione dei rischi assegnati
        dgvPericoli.Rows.Clear()
        ' Brings the risk view back to the activity option.
        RadioButtonAttività.Checked = True

    End Sub


End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Chiudi")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Esci da Sicurezza sul Lavoro 360°")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon1")
        Dim RibbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DVR Standard")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Banca Dati Legislativa")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modulistica")
        Dim RibbonTab2 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon2")
        Dim RibbonGroup2 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Pericoli")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DPI")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Attrezzature")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sostanze")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Mansioni")
        Dim RibbonGroup3 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Comuni")
        Dim RibbonTab3 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon6")
        Dim RibbonGroup4 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("GruppiDocumenti")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SottogruppiDocumenti")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Documenti")
        Dim RibbonTab4 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon3")
        Dim RibbonGroup5 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Opzioni")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Copia Azienda")
        Dim RibbonGroup6 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup3")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Percorso Database")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Backup Database")
        Dim RibbonGroup7 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Percorso Cartella Documenti")
        Dim RibbonTab5 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon4")
        Dim RibbonGroup8 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Microsoft Word")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Microsoft Excel")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Microsoft Access")
        Dim RibbonGroup9 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup4")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Blocco Note")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Calcolatrice")
        Dim RibbonTab6 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon5")
        Dim RibbonGroup10 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Informazioni su...")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Web")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Guida")
        Dim RibbonGroup11 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Richiedi chiave di attivazione")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Attiva modulo")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rimuovi Licenze")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Banca Dati Legislativa")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Chiudi")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Opzioni")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Copia Azienda")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Percorso Database")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Backup Database")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AccessNewDoc")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AccessOpenDoc")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Blocco Note")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Calcolatrice")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Informazioni su...")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Web")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Richiedi chiave di attivazione")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Attiva modulo")
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Microsoft Word")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("WordNewDoc")
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("WordOpenDoc")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("WordNewDoc")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("WordOpenDoc")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Microsoft Excel")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExcelNewDoc")
        Dim ButtonTool46 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExcelOpenDoc")
        Dim ButtonTool47 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExcelNewDoc")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool48 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExcelOpenDoc")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Microsoft Access")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool49 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AccessNewDoc")
        Dim ButtonTool50 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AccessOpenDoc")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Esci da Sicurezza sul Lavoro 360°")
        Dim ButtonTool51 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Attrezzature")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool52 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sostanze")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool53 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Comuni")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool54 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Pericoli")
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool55 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DPI")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool56 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("GruppiDocumenti")
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool57 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SottogruppiDocumenti")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool58 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Documenti")
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool59 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Cartella Documenti")
        Dim ButtonTool60 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Percorso Cartella Documenti")
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool61 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DVR Standard")
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool62 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modulistica")
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool63 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Mansioni")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool64 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rimuovi Licenze")
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool65 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Guida")
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabelDB = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabelDoc = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me._MainForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.MainMenù = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._MainForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._MainForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._MainForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStripOffice = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuovoDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApriDocumentoEsistenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuovoFoglioElettronicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApriFoglioElettronicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuovoDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApriDatabaseEsistenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip.SuspendLayout()
        CType(Me.MainMenù, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripOffice.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelDB, Me.ToolStripStatusLabelDoc})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip.TabIndex = 7
        '
        'ToolStripStatusLabelDB
        '
        Me.ToolStripStatusLabelDB.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabelDB.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.ToolStripStatusLabelDB.Name = "ToolStripStatusLabelDB"
        Me.ToolStripStatusLabelDB.Size = New System.Drawing.Size(4, 17)
        '
        'ToolStripStatusLabelDoc
        '
        Me.ToolStripStatusLabelDoc.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabelDoc.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.ToolStripStatusLabelDoc.Name = "ToolStripStatusLabelDoc"
        Me.ToolStripStatusLabelDoc.Size = New System.Drawing.Size(4, 17)
        '
        '_MainForm_Toolbars_Dock_Area_Left
        '
        Me._MainForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._MainForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._MainForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 154)
        Me._MainForm_Toolbars_Dock_Area_Left.Name = "_MainForm_Toolbars_Dock_Area_Left"
        Me._MainForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 277)
        Me._MainForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainMenù
        '
        'MainMenù
        '
        Me.MainMenù.DesignerFlags = 1
        Me.MainMenù.DockWithinContainer = Me
        Me.MainMenù.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.MainMenù.MiniToolbar.ToolRowCount = 1
        Me.MainMenù.Office2007UICompatibility = False
        Me.MainMenù.Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1})
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        Me.MainMenù.Ribbon.ApplicationMenu.ToolAreaLeft.Settings.Appearance = Appearance14
        Me.MainMenù.Ribbon.ApplicationMenu.ToolAreaLeft.Settings.ShowIconArea = Infragistics.Win.DefaultableBoolean.[True]
        LabelTool1.InstanceProps.IsFirstInGroup = True
        Me.MainMenù.Ribbon.ApplicationMenu.ToolAreaRight.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool1})
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        Me.MainMenù.Ribbon.ApplicationMenu.ToolAreaRight.Settings.Appearance = Appearance15
        Me.MainMenù.Ribbon.ApplicationMenu.ToolAreaRight.Settings.ShowIconArea = Infragistics.Win.DefaultableBoolean.[False]
        Me.MainMenù.Ribbon.ApplicationMenuButtonImage = CType(resources.GetObject("MainMenù.Ribbon.ApplicationMenuButtonImage"), System.Drawing.Image)
        RibbonTab1.Caption = "Moduli"
        RibbonGroup1.Caption = "Moduli"
        ButtonTool2.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool3.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool4.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool3, ButtonTool4})
        RibbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup1})
        RibbonTab2.Caption = "Archivi di base"
        RibbonGroup2.Caption = "Fattori di Rischio"
        ButtonTool5.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool6.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool7.InstanceProps.IsFirstInGroup = True
        ButtonTool7.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool8.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool9.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool5, ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool9})
        RibbonGroup3.Caption = ""
        ButtonTool10.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool10})
        RibbonTab2.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup2, RibbonGroup3})
        RibbonTab3.Caption = "Archiviazione Ottica"
        RibbonGroup4.Caption = "Documenti"
        ButtonTool11.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool12.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool13.InstanceProps.IsFirstInGroup = True
        ButtonTool13.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool11, ButtonTool12, ButtonTool13})
        RibbonTab3.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup4})
        RibbonTab4.Caption = "Strumenti e Opzioni"
        RibbonGroup5.Caption = "Strumenti e Opzioni"
        ButtonTool14.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool14.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool15.InstanceProps.IsFirstInGroup = True
        ButtonTool15.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool14, ButtonTool15})
        RibbonGroup6.Caption = "Database"
        ButtonTool16.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool17.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool16, ButtonTool17})
        RibbonGroup7.Caption = "Archiviazione Ottica"
        ButtonTool18.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool18})
        RibbonTab4.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup5, RibbonGroup6, RibbonGroup7})
        RibbonTab5.Caption = "Programmi"
        RibbonGroup8.Caption = "Microsoft Office"
        PopupMenuTool1.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        PopupMenuTool2.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        PopupMenuTool3.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2, PopupMenuTool3})
        RibbonGroup9.Caption = ""
        ButtonTool19.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool20.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool19, ButtonTool20})
        RibbonTab5.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup8, RibbonGroup9})
        RibbonTab6.Caption = "Informazioni"
        RibbonGroup10.Caption = "Info"
        ButtonTool21.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool22.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool23.InstanceProps.IsFirstInGroup = True
        ButtonTool23.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool21, ButtonTool22, ButtonTool23})
        RibbonGroup11.Caption = "Attivazione"
        ButtonTool24.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool25.InstanceProps.IsFirstInGroup = True
        ButtonTool25.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool26.InstanceProps.IsFirstInGroup = True
        ButtonTool26.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup11.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool24, ButtonTool25, ButtonTool26})
        RibbonTab6.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup10, RibbonGroup11})
        Me.MainMenù.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab1, RibbonTab2, RibbonTab3, RibbonTab4, RibbonTab5, RibbonTab6})
        Me.MainMenù.Ribbon.QuickAccessToolbar.Visible = False
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        Me.MainMenù.Ribbon.RibbonAreaAppearance = Appearance16
        Me.MainMenù.Ribbon.Visible = True
        Me.MainMenù.ShowFullMenusDelay = 500
        Appearance1.Image = Global.Tormeza.My.Resources.Resources.legge48
        ButtonTool27.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1
        Appearance2.Image = Global.Tormeza.My.Resources.Resources.legge16
        ButtonTool27.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool27.SharedPropsInternal.Caption = "Banca Dati Legislativa"
        Appearance3.Image = Global.Tormeza.My.Resources.Resources.esci
        ButtonTool28.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool28.SharedPropsInternal.Caption = "Chiudi"
        ButtonTool28.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance4.Image = Global.Tormeza.My.Resources.Resources.opzioni48
        ButtonTool29.SharedPropsInternal.AppearancesLarge.Appearance = Appearance4
        Appearance5.Image = Global.Tormeza.My.Resources.Resources.opzioni16
        ButtonTool29.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool29.SharedPropsInternal.Caption = "Opzioni"
        Appearance6.Image = Global.Tormeza.My.Resources.Resources.azienda48
        ButtonTool30.SharedPropsInternal.AppearancesLarge.Appearance = Appearance6
        Appearance7.Image = Global.Tormeza.My.Resources.Resources.azienda16
        ButtonTool30.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool30.SharedPropsInternal.Caption = "Copia Azienda"
        Appearance8.Image = Global.Tormeza.My.Resources.Resources.dbSearch48
        ButtonTool31.SharedPropsInternal.AppearancesLarge.Appearance = Appearance8
        Appearance9.Image = Global.Tormeza.My.Resources.Resources.dbSearch16
        ButtonTool31.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
        ButtonTool31.SharedPropsInternal.Caption = "Percorso Database"
        Appearance10.Image = Global.Tormeza.My.Resources.Resources.dbCopy48
        ButtonTool32.SharedPropsInternal.AppearancesLarge.Appearance = Appearance10
        Appearance11.Image = Global.Tormeza.My.Resources.Resources.dbCopy16
        ButtonTool32.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        ButtonTool32.SharedPropsInternal.Caption = "Backup Database"
        Appearance12.Image = Global.Tormeza.My.Resources.Resources.nuovo
        ButtonTool33.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool33.SharedPropsInternal.Caption = "Nuovo database"
        Appearance13.Image = Global.Tormeza.My.Resources.Resources.apri
        ButtonTool34.SharedPropsInternal.AppearancesSmall.Appearance = Appearance13
        ButtonTool34.SharedPropsInternal.Caption = "Apri database esistente"
        Appearance17.Image = Global.Tormeza.My.Resources.Resources.notepad48
        ButtonTool35.SharedPropsInternal.AppearancesLarge.Appearance = Appearance17
        Appearance18.Image = Global.Tormeza.My.Resources.Resources.notepad16
        ButtonTool35.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool35.SharedPropsInternal.Caption = "Blocco Note"
        Appearance19.Image = Global.Tormeza.My.Resources.Resources.calc48
        ButtonTool36.SharedPropsInternal.AppearancesLarge.Appearance = Appearance19
        Appearance20.Image = Global.Tormeza.My.Resources.Resources.calc16
        ButtonTool36.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        ButtonTool36.SharedPropsInternal.Caption = "Calcolatrice"
        Appearance21.Image = Global.Tormeza.My.Resources.Resources.info48
        ButtonTool37.SharedPropsInternal.AppearancesLarge.Appearance = Appearance21
        Appearance22.Image = Global.Tormeza.My.Resources.Resources.info16
        ButtonTool37.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        ButtonTool37.SharedPropsInternal.Caption = "Informazioni su..."
        Appearance23.Image = Global.Tormeza.My.Resources.Resources.internet48
        ButtonTool38.SharedPropsInternal.AppearancesLarge.Appearance = Appearance23
        Appearance24.Image = Global.Tormeza.My.Resources.Resources.internet16
        ButtonTool38.SharedPropsInternal.AppearancesSmall.Appearance = Appearance24
        ButtonTool38.SharedPropsInternal.Caption = "BrisaLia sul web"
        Appearance25.Image = Global.Tormeza.My.Resources.Resources.lock48
        ButtonTool39.SharedPropsInternal.AppearancesLarge.Appearance = Appearance25
        Appearance26.Image = Global.Tormeza.My.Resources.Resources.lock16
        ButtonTool39.SharedPropsInternal.AppearancesSmall.Appearance = Appearance26
        ButtonTool39.SharedPropsInternal.Caption = "Richiedi chiave di attivazione"
        Appearance57.Image = CType(resources.GetObject("Appearance57.Image"), Object)
        ButtonTool40.SharedPropsInternal.AppearancesLarge.Appearance = Appearance57
        Appearance58.Image = CType(resources.GetObject("Appearance58.Image"), Object)
        ButtonTool40.SharedPropsInternal.AppearancesSmall.Appearance = Appearance58
        ButtonTool40.SharedPropsInternal.Caption = "Attiva modulo"
        Appearance27.Image = Global.Tormeza.My.Resources.Resources.word48
        PopupMenuTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance27
        Appearance28.Image = Global.Tormeza.My.Resources.Resources.word16
        PopupMenuTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance28
        PopupMenuTool4.SharedPropsInternal.Caption = "Microsoft Word"
        PopupMenuTool4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool41, ButtonTool42})
        Appearance29.Image = Global.Tormeza.My.Resources.Resources.nuovo
        ButtonTool43.SharedPropsInternal.AppearancesSmall.Appearance = Appearance29
        ButtonTool43.SharedPropsInternal.Caption = "Nuovo Documento"
        Appearance30.Image = Global.Tormeza.My.Resources.Resources.apri
        ButtonTool44.SharedPropsInternal.AppearancesSmall.Appearance = Appearance30
        ButtonTool44.SharedPropsInternal.Caption = "Apri documento esistente"
        Appearance31.Image = Global.Tormeza.My.Resources.Resources.excel48
        PopupMenuTool5.SharedPropsInternal.AppearancesLarge.Appearance = Appearance31
        Appearance32.Image = Global.Tormeza.My.Resources.Resources.excel16
        PopupMenuTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance32
        PopupMenuTool5.SharedPropsInternal.Caption = "Microsoft Excel"
        PopupMenuTool5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool45, ButtonTool46})
        Appearance33.Image = Global.Tormeza.My.Resources.Resources.nuovo
        ButtonTool47.SharedPropsInternal.AppearancesSmall.Appearance = Appearance33
        ButtonTool47.SharedPropsInternal.Caption = "Nuovo foglio elettronico"
        Appearance34.Image = Global.Tormeza.My.Resources.Resources.apri
        ButtonTool48.SharedPropsInternal.AppearancesSmall.Appearance = Appearance34
        ButtonTool48.SharedPropsInternal.Caption = "Apri foglio elettronico esistente"
        Appearance35.Image = Global.Tormeza.My.Resources.Resources.access48
        PopupMenuTool6.SharedPropsInternal.AppearancesLarge.Appearance = Appearance35
        Appearance36.Image = Global.Tormeza.My.Resources.Resources.access16
        PopupMenuTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance36
        PopupMenuTool6.SharedPropsInternal.Caption = "Microsoft Access"
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool49, ButtonTool50})
        LabelTool2.SharedPropsInternal.Caption = "Esci da Sicurezza sul Lavoro 360°"
        Appearance37.Image = Global.Tormeza.My.Resources.Resources.attrezzature48
        ButtonTool51.SharedPropsInternal.AppearancesLarge.Appearance = Appearance37
        Appearance38.Image = Global.Tormeza.My.Resources.Resources.attrezzature16
        ButtonTool51.SharedPropsInternal.AppearancesSmall.Appearance = Appearance38
        ButtonTool51.SharedPropsInternal.Caption = "Attrezzature"
        Appearance39.Image = Global.Tormeza.My.Resources.Resources.sostanze48
        ButtonTool52.SharedPropsInternal.AppearancesLarge.Appearance = Appearance39
        Appearance40.Image = Global.Tormeza.My.Resources.Resources.sostanze16
        ButtonTool52.SharedPropsInternal.AppearancesSmall.Appearance = Appearance40
        ButtonTool52.SharedPropsInternal.Caption = "Sostanze"
        Appearance41.Image = Global.Tormeza.My.Resources.Resources.comuni48
        ButtonTool53.SharedPropsInternal.AppearancesLarge.Appearance = Appearance41
        Appearance42.Image = Global.Tormeza.My.Resources.Resources.comuni16
        ButtonTool53.SharedPropsInternal.AppearancesSmall.Appearance = Appearance42
        ButtonTool53.SharedPropsInternal.Caption = "Comuni"
        Appearance44.Image = Global.Tormeza.My.Resources.Resources.warning48
        ButtonTool54.SharedPropsInternal.AppearancesLarge.Appearance = Appearance44
        Appearance45.Image = Global.Tormeza.My.Resources.Resources.warning16
        ButtonTool54.SharedPropsInternal.AppearancesSmall.Appearance = Appearance45
        ButtonTool54.SharedPropsInternal.Caption = "Pericoli"
        Appearance43.Image = CType(resources.GetObject("Appearance43.Image"), Object)
        ButtonTool55.SharedPropsInternal.AppearancesLarge.Appearance = Appearance43
        Appearance46.Image = Global.Tormeza.My.Resources.Resources.dpi16
        ButtonTool55.SharedPropsInternal.AppearancesSmall.Appearance = Appearance46
        ButtonTool55.SharedPropsInternal.Caption = "DPI"
        Appearance47.Image = Global.Tormeza.My.Resources.Resources.folder48
        ButtonTool56.SharedPropsInternal.AppearancesLarge.Appearance = Appearance47
        Appearance48.Image = Global.Tormeza.My.Resources.Resources.folder16
        ButtonTool56.SharedPropsInternal.AppearancesSmall.Appearance = Appearance48
        ButtonTool56.SharedPropsInternal.Caption = "Gruppi Documenti"
        Appearance49.Image = Global.Tormeza.My.Resources.Resources.folder48
        ButtonTool57.SharedPropsInternal.AppearancesLarge.Appearance = Appearance49
        Appearance50.Image = Global.Tormeza.My.Resources.Resources.folder16
        ButtonTool57.SharedPropsInternal.AppearancesSmall.Appearance = Appearance50
        ButtonTool57.SharedPropsInternal.Caption = "Sottogruppi Documenti"
        Appearance51.Image = Global.Tormeza.My.Resources.Resources.documenti48
        ButtonTool58.SharedPropsInternal.AppearancesLarge.Appearance = Appearance51
        Appearance52.Image = Global.Tormeza.My.Resources.Resources.documenti16
        ButtonTool58.SharedPropsInternal.AppearancesSmall.Appearance = Appearance52
        ButtonTool58.SharedPropsInternal.Caption = "Documenti"
        ButtonTool59.SharedPropsInternal.Caption = "Percorso Cartella Documenti"
        Appearance53.Image = Global.Tormeza.My.Resources.Resources.file_explorer48
        ButtonTool60.SharedPropsInternal.AppearancesLarge.Appearance = Appearance53
        Appearance54.Image = Global.Tormeza.My.Resources.Resources.file_explorer16
        ButtonTool60.SharedPropsInternal.AppearancesSmall.Appearance = Appearance54
        ButtonTool60.SharedPropsInternal.Caption = "Percorso Cartella"
        Appearance55.Image = Global.Tormeza.My.Resources.Resources.doc48
        ButtonTool61.SharedPropsInternal.AppearancesLarge.Appearance = Appearance55
        Appearance56.Image = Global.Tormeza.My.Resources.Resources.doc16
        ButtonTool61.SharedPropsInternal.AppearancesSmall.Appearance = Appearance56
        ButtonTool61.SharedPropsInternal.Caption = "DVR Standard"
        Appearance59.Image = Global.Tormeza.My.Resources.Resources.documenti48
        ButtonTool62.SharedPropsInternal.AppearancesLarge.Appearance = Appearance59
        Appearance60.Image = Global.Tormeza.My.Resources.Resources.documenti16
        ButtonTool62.SharedPropsInternal.AppearancesSmall.Appearance = Appearance60
        ButtonTool62.SharedPropsInternal.Caption = "Modulistica"
        Appearance61.Image = Global.Tormeza.My.Resources.Resources.mansione48
        ButtonTool63.SharedPropsInternal.AppearancesLarge.Appearance = Appearance61
        Appearance62.Image = Global.Tormeza.My.Resources.Resources.mansione16
        ButtonTool63.SharedPropsInternal.AppearancesSmall.Appearance = Appearance62
        ButtonTool63.SharedPropsInternal.Caption = "Mansioni"
        Appearance63.Image = Global.Tormeza.My.Resources.Resources.removekey48
        ButtonTool64.SharedPropsInternal.AppearancesLarge.Appearance = Appearance63
        Appearance64.Image = Global.Tormeza.My.Resources.Resources.removekey16
        ButtonTool64.SharedPropsInternal.AppearancesSmall.Appearance = Appearance64
        ButtonTool64.SharedPropsInternal.Caption = "Rimuovi licenze"
        Appearance65.Image = Global.Tormeza.My.Resources.Resources.help48
        ButtonTool65.SharedPropsInternal.AppearancesLarge.Appearance = Appearance65
        Appearance66.Image = Global.Tormeza.My.Resources.Resources.help16
        ButtonTool65.SharedPropsInternal.AppearancesSmall.Appearance = Appearance66
        ButtonTool65.SharedPropsInternal.Caption = "Guida"
        Me.MainMenù.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool27, ButtonTool28, ButtonTool29, ButtonTool30, ButtonTool31, ButtonTool32, ButtonTool33, ButtonTool34, ButtonTool35, ButtonTool36, ButtonTool37, ButtonTool38, ButtonTool39, ButtonTool40, PopupMenuTool4, ButtonTool43, ButtonTool44, PopupMenuTool5, ButtonTool47, ButtonTool48, PopupMenuTool6, LabelTool2, ButtonTool51, ButtonTool52, ButtonTool53, ButtonTool54, ButtonTool55, ButtonTool56, ButtonTool57, ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool61, ButtonTool62, ButtonTool63, ButtonTool64, ButtonTool65})
        '
        '_MainForm_Toolbars_Dock_Area_Right
        '
        Me._MainForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._MainForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._MainForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1016, 154)
        Me._MainForm_Toolbars_Dock_Area_Right.Name = "_MainForm_Toolbars_Dock_Area_Right"
        Me._MainForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 277)
        Me._MainForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainMenù
        '
        '_MainForm_Toolbars_Dock_Area_Top
        '
        Me._MainForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._MainForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._MainForm_Toolbars_Dock_Area_Top.Name = "_MainForm_Toolbars_Dock_Area_Top"
        Me._MainForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1024, 154)
        Me._MainForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainMenù
        '
        '_MainForm_Toolbars_Dock_Area_Bottom
        '
        Me._MainForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._MainForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 431)
        Me._MainForm_Toolbars_Dock_Area_Bottom.Name = "_MainForm_Toolbars_Dock_Area_Bottom"
        Me._MainForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1024, 0)
        Me._MainForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MainMenù
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "blocca.ico")
        '
        'ContextMenuStripOffice
        '
        Me.ContextMenuStripOffice.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoDocumentoToolStripMenuItem, Me.ApriDocumentoEsistenteToolStripMenuItem, Me.NuovoFoglioElettronicoToolStripMenuItem, Me.ApriFoglioElettronicoToolStripMenuItem, Me.NuovoDatabaseToolStripMenuItem, Me.ApriDatabaseEsistenteToolStripMenuItem})
        Me.ContextMenuStripOffice.Name = "ContextMenuStripOffice"
        Me.ContextMenuStripOffice.Size = New System.Drawing.Size(211, 136)
        '
        'NuovoDocumentoToolStripMenuItem
        '
        Me.NuovoDocumentoToolStripMenuItem.Image = CType(resources.GetObject("NuovoDocumentoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NuovoDocumentoToolStripMenuItem.Name = "NuovoDocumentoToolStripMenuItem"
        Me.NuovoDocumentoToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.NuovoDocumentoToolStripMenuItem.Text = "Nuovo Documento"
        '
        'ApriDocumentoEsistenteToolStripMenuItem
        '
        Me.ApriDocumentoEsistenteToolStripMenuItem.Image = CType(resources.GetObject("ApriDocumentoEsistenteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ApriDocumentoEsistenteToolStripMenuItem.Name = "ApriDocumentoEsistenteToolStripMenuItem"
        Me.ApriDocumentoEsistenteToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ApriDocumentoEsistenteToolStripMenuItem.Text = "Apri documento esistente"
        '
        'NuovoFoglioElettronicoToolStripMenuItem
        '
        Me.NuovoFoglioElettronicoToolStripMenuItem.Image = CType(resources.GetObject("NuovoFoglioElettronicoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NuovoFoglioElettronicoToolStripMenuItem.Name = "NuovoFoglioElettronicoToolStripMenuItem"
        Me.NuovoFoglioElettronicoToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.NuovoFoglioElettronicoToolStripMenuItem.Text = "Nuovo foglio elettronico"
        '
        'ApriFoglioElettronicoToolStripMenuItem
        '
        Me.ApriFoglioElettronicoToolStripMenuItem.Image = CType(resources.GetObject("ApriFoglioElettronicoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ApriFoglioElettronicoToolStripMenuItem.Name = "ApriFoglioElettronicoToolStripMenuItem"
        Me.ApriFoglioElettronicoToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ApriFoglioElettronicoToolStripMenuItem.Text = "Apri foglio elettronico"
        '
        'NuovoDatabaseToolStripMenuItem
        '
        Me.NuovoDatabaseToolStripMenuItem.Image = CType(resources.GetObject("NuovoDatabaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NuovoDatabaseToolStripMenuItem.Name = "NuovoDatabaseToolStripMenuItem"
        Me.NuovoDatabaseToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.NuovoDatabaseToolStripMenuItem.Text = "Nuovo database"
        '
        'ApriDatabaseEsistenteToolStripMenuItem
        '
        Me.ApriDatabaseEsistenteToolStripMenuItem.Image = CType(resources.GetObject("ApriDatabaseEsistenteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ApriDatabaseEsistenteToolStripMenuItem.Name = "ApriDatabaseEsistenteToolStripMenuItem"
        Me.ApriDatabaseEsistenteToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ApriDatabaseEsistenteToolStripMenuItem.Text = "Apri database esistente"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 453)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sicurezza sul Lavoro 360° - Procedure Standardizzate"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.MainMenù, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripOffice.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MainMenù As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStripOffice As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NuovoDocumentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriDocumentoEsistenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoFoglioElettronicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriFoglioElettronicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriDatabaseEsistenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabelDB As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelDoc As System.Windows.Forms.ToolStripStatusLabel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatoreLavoroForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBoxSPP = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxProntoSoccorso = New System.Windows.Forms.GroupBox()
        Me.txtProntoSoccDataFineIncarico = New Tormeza.TextDate()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtProntoSoccDataDesignazione = New Tormeza.TextDate()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtProntoSoccDataScadenza = New Tormeza.TextDate()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtProntoSoccDataEmissione = New Tormeza.TextDate()
        Me.txtProntoSoccEmittente = New Tormeza.TextBoxAlfaNum()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBoxAntincendio = New System.Windows.Forms.GroupBox()
        Me.txtAntincendioDataFineIncarico = New Tormeza.TextDate()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtAntincendioDataDesignazione = New Tormeza.TextDate()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtAntincendioDataScadenza = New Tormeza.TextDate()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtAntincendioDataEmissione = New Tormeza.TextDate()
        Me.txtAntincendioEmittente = New Tormeza.TextBoxAlfaNum()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.chkProntoSoccorso = New System.Windows.Forms.CheckBox()
        Me.chkAntincendio = New System.Windows.Forms.CheckBox()
        Me.chkASPP = New System.Windows.Forms.CheckBox()
        Me.chkRSPP = New System.Windows.Forms.CheckBox()
        Me.GroupBoxRASPP = New System.Windows.Forms.GroupBox()
        Me.txtDataScadenza = New Tormeza.TextDate()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDataEmissione = New Tormeza.TextDate()
        Me.txtEmittente = New Tormeza.TextBoxAlfaNum()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDataFineIncaricoARSPP = New Tormeza.TextDate()
        Me.txtDataDesignazioneARSPP = New Tormeza.TextDate()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkSPP = New System.Windows.Forms.CheckBox()
        Me.txtDataNascita = New Tormeza.TextDate()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLuogoNascita = New Tormeza.TextBoxAlfaNum()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAnag = New Tormeza.TextBoxAlfaNum()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonAnnulla = New System.Windows.Forms.Button()
        Me.ButtonConferma = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxDirigente = New System.Windows.Forms.GroupBox()
        Me.TextDate1 = New Tormeza.TextDate()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextDate2 = New Tormeza.TextDate()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextDate3 = New Tormeza.TextDate()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextDate4 = New Tormeza.TextDate()
        Me.TextBoxAlfaNum3 = New Tormeza.TextBoxAlfaNum()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.chkDirigente = New System.Windows.Forms.CheckBox()
        Me.chkPreposto = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxSPP.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBoxProntoSoccorso.SuspendLayout()
        Me.GroupBoxAntincendio.SuspendLayout()
        Me.GroupBoxRASPP.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxDirigente.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(883, 485)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBoxSPP)
        Me.TabPage1.Controls.Add(Me.chkSPP)
        Me.TabPage1.Controls.Add(Me.txtDataNascita)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtLuogoNascita)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtAnag)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(875, 459)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati Anagrafici"
        '
        'GroupBoxSPP
        '
        Me.GroupBoxSPP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSPP.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBoxSPP.Controls.Add(Me.chkASPP)
        Me.GroupBoxSPP.Controls.Add(Me.chkRSPP)
        Me.GroupBoxSPP.Controls.Add(Me.GroupBoxRASPP)
        Me.GroupBoxSPP.Enabled = False
        Me.GroupBoxSPP.Location = New System.Drawing.Point(19, 104)
        Me.GroupBoxSPP.Name = "GroupBoxSPP"
        Me.GroupBoxSPP.Size = New System.Drawing.Size(836, 339)
        Me.GroupBoxSPP.TabIndex = 5
        Me.GroupBoxSPP.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBoxProntoSoccorso, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBoxAntincendio, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkProntoSoccorso, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkAntincendio, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(18, 183)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(818, 146)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'GroupBoxProntoSoccorso
        '
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.txtProntoSoccDataFineIncarico)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.Label42)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.txtProntoSoccDataDesignazione)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.Label41)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.txtProntoSoccDataScadenza)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.Label38)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.Label39)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.txtProntoSoccDataEmissione)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.txtProntoSoccEmittente)
        Me.GroupBoxProntoSoccorso.Controls.Add(Me.Label40)
        Me.GroupBoxProntoSoccorso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxProntoSoccorso.Enabled = False
        Me.GroupBoxProntoSoccorso.Location = New System.Drawing.Point(3, 26)
        Me.GroupBoxProntoSoccorso.Name = "GroupBoxProntoSoccorso"
        Me.GroupBoxProntoSoccorso.Size = New System.Drawing.Size(395, 117)
        Me.GroupBoxProntoSoccorso.TabIndex = 16
        Me.GroupBoxProntoSoccorso.TabStop = False
        Me.GroupBoxProntoSoccorso.Text = "Attestato corso di formazione"
        '
        'txtProntoSoccDataFineIncarico
        '
        Me.txtProntoSoccDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProntoSoccDataFineIncarico.Location = New System.Drawing.Point(292, 73)
        Me.txtProntoSoccDataFineIncarico.Name = "txtProntoSoccDataFineIncarico"
        Me.txtProntoSoccDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtProntoSoccDataFineIncarico.TabIndex = 21
        Me.txtProntoSoccDataFineIncarico.Value = New Date(CType(0, Long))
        '
        'Label42
        '
        Me.Label42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(213, 77)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.TabIndex = 17
        Me.Label42.Text = "Fine incarico:"
        '
        'txtProntoSoccDataDesignazione
        '
        Me.txtProntoSoccDataDesignazione.Location = New System.Drawing.Point(99, 73)
        Me.txtProntoSoccDataDesignazione.Name = "txtProntoSoccDataDesignazione"
        Me.txtProntoSoccDataDesignazione.Size = New System.Drawing.Size(88, 20)
        Me.txtProntoSoccDataDesignazione.TabIndex = 20
        Me.txtProntoSoccDataDesignazione.Value = New Date(CType(0, Long))
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(12, 77)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(74, 13)
        Me.Label41.TabIndex = 15
        Me.Label41.Text = "Designazione:"
        '
        'txtProntoSoccDataScadenza
        '
        Me.txtProntoSoccDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProntoSoccDataScadenza.Location = New System.Drawing.Point(292, 21)
        Me.txtProntoSoccDataScadenza.Name = "txtProntoSoccDataScadenza"
        Me.txtProntoSoccDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtProntoSoccDataScadenza.TabIndex = 18
        Me.txtProntoSoccDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "Emissione:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 50)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(79, 13)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "Ente formatore:"
        '
        'txtProntoSoccDataEmissione
        '
        Me.txtProntoSoccDataEmissione.Location = New System.Drawing.Point(99, 21)
        Me.txtProntoSoccDataEmissione.Name = "txtProntoSoccDataEmissione"
        Me.txtProntoSoccDataEmissione.Size = New System.Drawing.Size(88, 20)
        Me.txtProntoSoccDataEmissione.TabIndex = 17
        Me.txtProntoSoccDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtProntoSoccEmittente
        '
        Me.txtProntoSoccEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProntoSoccEmittente.HandleApostrophe = True
        Me.txtProntoSoccEmittente.Location = New System.Drawing.Point(99, 47)
        Me.txtProntoSoccEmittente.Name = "txtProntoSoccEmittente"
        Me.txtProntoSoccEmittente.Size = New System.Drawing.Size(281, 20)
        Me.txtProntoSoccEmittente.TabIndex = 19
        '
        'Label40
        '
        Me.Label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(213, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 13)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Scadenza:"
        '
        'GroupBoxAntincendio
        '
        Me.GroupBoxAntincendio.Controls.Add(Me.txtAntincendioDataFineIncarico)
        Me.GroupBoxAntincendio.Controls.Add(Me.Label43)
        Me.GroupBoxAntincendio.Controls.Add(Me.txtAntincendioDataDesignazione)
        Me.GroupBoxAntincendio.Controls.Add(Me.Label44)
        Me.GroupBoxAntincendio.Controls.Add(Me.txtAntincendioDataScadenza)
        Me.GroupBoxAntincendio.Controls.Add(Me.Label45)
        Me.GroupBoxAntincendio.Controls.Add(Me.Label46)
        Me.GroupBoxAntincendio.Controls.Add(Me.txtAntincendioDataEmissione)
        Me.GroupBoxAntincendio.Controls.Add(Me.txtAntincendioEmittente)
        Me.GroupBoxAntincendio.Controls.Add(Me.Label47)
        Me.GroupBoxAntincendio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxAntincendio.Enabled = False
        Me.GroupBoxAntincendio.Location = New System.Drawing.Point(419, 26)
        Me.GroupBoxAntincendio.Name = "GroupBoxAntincendio"
        Me.GroupBoxAntincendio.Size = New System.Drawing.Size(396, 117)
        Me.GroupBoxAntincendio.TabIndex = 23
        Me.GroupBoxAntincendio.TabStop = False
        Me.GroupBoxAntincendio.Text = "Attestato corso di formazione"
        '
        'txtAntincendioDataFineIncarico
        '
        Me.txtAntincendioDataFineIncarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAntincendioDataFineIncarico.Location = New System.Drawing.Point(292, 73)
        Me.txtAntincendioDataFineIncarico.Name = "txtAntincendioDataFineIncarico"
        Me.txtAntincendioDataFineIncarico.Size = New System.Drawing.Size(88, 20)
        Me.txtAntincendioDataFineIncarico.TabIndex = 28
        Me.txtAntincendioDataFineIncarico.Value = New Date(CType(0, Long))
        '
        'Label43
        '
        Me.Label43.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(213, 77)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 13)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "Fine incarico:"
        '
        'txtAntincendioDataDesignazione
        '
        Me.txtAntincendioDataDesignazione.Location = New System.Drawing.Point(99, 73)
        Me.txtAntincendioDataDesignazione.Name = "txtAntincendioDataDesignazione"
        Me.txtAntincendioDataDesignazione.Size = New System.Drawing.Size(91, 20)
        Me.txtAntincendioDataDesignazione.TabIndex = 27
        Me.txtAntincendioDataDesignazione.Value = New Date(CType(0, Long))
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 77)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(74, 13)
        Me.Label44.TabIndex = 15
        Me.Label44.Text = "Designazione:"
        '
        'txtAntincendioDataScadenza
        '
        Me.txtAntincendioDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAntincendioDataScadenza.Location = New System.Drawing.Point(292, 21)
        Me.txtAntincendioDataScadenza.Name = "txtAntincendioDataScadenza"
        Me.txtAntincendioDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtAntincendioDataScadenza.TabIndex = 25
        Me.txtAntincendioDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 23)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(57, 13)
        Me.Label45.TabIndex = 11
        Me.Label45.Text = "Emissione:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(12, 50)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(79, 13)
        Me.Label46.TabIndex = 13
        Me.Label46.Text = "Ente formatore:"
        '
        'txtAntincendioDataEmissione
        '
        Me.txtAntincendioDataEmissione.Location = New System.Drawing.Point(99, 21)
        Me.txtAntincendioDataEmissione.Name = "txtAntincendioDataEmissione"
        Me.txtAntincendioDataEmissione.Size = New System.Drawing.Size(91, 20)
        Me.txtAntincendioDataEmissione.TabIndex = 24
        Me.txtAntincendioDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtAntincendioEmittente
        '
        Me.txtAntincendioEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAntincendioEmittente.HandleApostrophe = True
        Me.txtAntincendioEmittente.Location = New System.Drawing.Point(99, 47)
        Me.txtAntincendioEmittente.Name = "txtAntincendioEmittente"
        Me.txtAntincendioEmittente.Size = New System.Drawing.Size(281, 20)
        Me.txtAntincendioEmittente.TabIndex = 26
        '
        'Label47
        '
        Me.Label47.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(213, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 13)
        Me.Label47.TabIndex = 14
        Me.Label47.Text = "Scadenza:"
        '
        'chkProntoSoccorso
        '
        Me.chkProntoSoccorso.AutoSize = True
        Me.chkProntoSoccorso.Location = New System.Drawing.Point(3, 3)
        Me.chkProntoSoccorso.Name = "chkProntoSoccorso"
        Me.chkProntoSoccorso.Size = New System.Drawing.Size(202, 17)
        Me.chkProntoSoccorso.TabIndex = 15
        Me.chkProntoSoccorso.Text = "Addetto al servizio di pronto soccorso"
        Me.chkProntoSoccorso.UseVisualStyleBackColor = True
        '
        'chkAntincendio
        '
        Me.chkAntincendio.AutoSize = True
        Me.chkAntincendio.Location = New System.Drawing.Point(419, 3)
        Me.chkAntincendio.Name = "chkAntincendio"
        Me.chkAntincendio.Size = New System.Drawing.Size(243, 17)
        Me.chkAntincendio.TabIndex = 22
        Me.chkAntincendio.Text = "Addetto al servizio antincendio e evacuazione"
        Me.chkAntincendio.UseVisualStyleBackColor = True
        '
        'chkASPP
        '
        Me.chkASPP.AutoSize = True
        Me.chkASPP.Location = New System.Drawing.Point(156, 20)
        Me.chkASPP.Name = "chkASPP"
        Me.chkASPP.Size = New System.Drawing.Size(87, 17)
        Me.chkASPP.TabIndex = 7
        Me.chkASPP.Text = "Addetto SPP"
        Me.chkASPP.UseVisualStyleBackColor = True
        '
        'chkRSPP
        '
        Me.chkRSPP.AutoSize = True
        Me.chkRSPP.Location = New System.Drawing.Point(22, 20)
        Me.chkRSPP.Name = "chkRSPP"
        Me.chkRSPP.Size = New System.Drawing.Size(114, 17)
        Me.chkRSPP.TabIndex = 6
        Me.chkRSPP.Text = "Responsabile SPP"
        Me.chkRSPP.UseVisualStyleBackColor = True
        '
        'GroupBoxRASPP
        '
        Me.GroupBoxRASPP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxRASPP.Controls.Add(Me.txtDataScadenza)
        Me.GroupBoxRASPP.Controls.Add(Me.Label4)
        Me.GroupBoxRASPP.Controls.Add(Me.Label5)
        Me.GroupBoxRASPP.Controls.Add(Me.txtDataEmissione)
        Me.GroupBoxRASPP.Controls.Add(Me.txtEmittente)
        Me.GroupBoxRASPP.Controls.Add(Me.Label6)
        Me.GroupBoxRASPP.Controls.Add(Me.txtDataFineIncaricoARSPP)
        Me.GroupBoxRASPP.Controls.Add(Me.txtDataDesignazioneARSPP)
        Me.GroupBoxRASPP.Controls.Add(Me.Label7)
        Me.GroupBoxRASPP.Controls.Add(Me.Label8)
        Me.GroupBoxRASPP.Enabled = False
        Me.GroupBoxRASPP.Location = New System.Drawing.Point(18, 49)
        Me.GroupBoxRASPP.Name = "GroupBoxRASPP"
        Me.GroupBoxRASPP.Size = New System.Drawing.Size(800, 114)
        Me.GroupBoxRASPP.TabIndex = 8
        Me.GroupBoxRASPP.TabStop = False
        Me.GroupBoxRASPP.Text = "Attestato corso di formazione"
        '
        'txtDataScadenza
        '
        Me.txtDataScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataScadenza.Location = New System.Drawing.Point(690, 22)
        Me.txtDataScadenza.Name = "txtDataScadenza"
        Me.txtDataScadenza.Size = New System.Drawing.Size(88, 20)
        Me.txtDataScadenza.TabIndex = 10
        Me.txtDataScadenza.Value = New Date(CType(0, Long))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Data emissione:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Ente formatore:"
        '
        'txtDataEmissione
        '
        Me.txtDataEmissione.Location = New System.Drawing.Point(133, 22)
        Me.txtDataEmissione.Name = "txtDataEmissione"
        Me.txtDataEmissione.Size = New System.Drawing.Size(88, 20)
        Me.txtDataEmissione.TabIndex = 9
        Me.txtDataEmissione.Value = New Date(CType(0, Long))
        '
        'txtEmittente
        '
        Me.txtEmittente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmittente.HandleApostrophe = True
        Me.txtEmittente.Location = New System.Drawing.Point(133, 49)
        Me.txtEmittente.Name = "txtEmittente"
        Me.txtEmittente.Size = New System.Drawing.Size(645, 20)
        Me.txtEmittente.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(591, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Data Scadenza:"
        '
        'txtDataFineIncaricoARSPP
        '
        Me.txtDataFineIncaricoARSPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataFineIncaricoARSPP.Location = New System.Drawing.Point(690, 78)
        Me.txtDataFineIncaricoARSPP.Name = "txtDataFineIncaricoARSPP"
        Me.txtDataFineIncaricoARSPP.Size = New System.Drawing.Size(88, 20)
        Me.txtDataFineIncaricoARSPP.TabIndex = 13
        Me.txtDataFineIncaricoARSPP.Value = New Date(CType(0, Long))
        '
        'txtDataDesignazioneARSPP
        '
        Me.txtDataDesignazioneARSPP.Location = New System.Drawing.Point(133, 78)
        Me.txtDataDesignazioneARSPP.Name = "txtDataDesignazioneARSPP"
        Me.txtDataDesignazioneARSPP.Size = New System.Drawing.Size(88, 20)
        Me.txtDataDesignazioneARSPP.TabIndex = 12
        Me.txtDataDesignazioneARSPP.Value = New Date(CType(0, Long))
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Data designazione:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(587, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Data fine incarico:"
        '
        'chkSPP
        '
        Me.chkSPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSPP.AutoSize = True
        Me.chkSPP.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSPP.Location = New System.Drawing.Point(668, 81)
        Me.chkSPP.Name = "chkSPP"
        Me.chkSPP.Size = New System.Drawing.Size(187, 17)
        Me.chkSPP.TabIndex = 4
        Me.chkSPP.Text = "Servizio Prevenzione e Protezione"
        Me.chkSPP.UseVisualStyleBackColor = True
        '
        'txtDataNascita
        '
        Me.txtDataNascita.Location = New System.Drawing.Point(115, 78)
        Me.txtDataNascita.Name = "txtDataNascita"
        Me.txtDataNascita.Size = New System.Drawing.Size(88, 20)
        Me.txtDataNascita.TabIndex = 3
        Me.txtDataNascita.Value = New Date(CType(0, Long))
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Data di nascita:"
        '
        'txtLuogoNascita
        '
        Me.txtLuogoNascita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLuogoNascita.HandleApostrophe = True
        Me.txtLuogoNascita.Location = New System.Drawing.Point(115, 50)
        Me.txtLuogoNascita.Name = "txtLuogoNascita"
        Me.txtLuogoNascita.Size = New System.Drawing.Size(740, 20)
        Me.txtLuogoNascita.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Luogo di nascita:"
        '
        'txtAnag
        '
        Me.txtAnag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnag.HandleApostrophe = True
        Me.txtAnag.Location = New System.Drawing.Point(115, 20)
        Me.txtAnag.Name = "txtAnag"
        Me.txtAnag.Size = New System.Drawing.Size(740, 20)
        Me.txtAnag.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nominativo:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(875, 459)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Documenti"
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(865, 504)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.ButtonAnnulla, "Annulla")
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(829, 504)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ButtonConferma, "Conferma")
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBoxDirigente, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkDirigente, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBoxDirigente
        '
        Me.GroupBoxDirigente.Controls.Add(Me.TextDate1)
        Me.GroupBoxDirigente.Controls.Add(Me.Label49)
        Me.GroupBoxDirigente.Controls.Add(Me.TextDate2)
        Me.GroupBoxDirigente.Controls.Add(Me.Label50)
        Me.GroupBoxDirigente.Controls.Add(Me.TextDate3)
        Me.GroupBoxDirigente.Controls.Add(Me.Label51)
        Me.GroupBoxDirigente.Controls.Add(Me.Label52)
        Me.GroupBoxDirigente.Controls.Add(Me.TextDate4)
        Me.GroupBoxDirigente.Controls.Add(Me.TextBoxAlfaNum3)
        Me.GroupBoxDirigente.Controls.Add(Me.Label53)
        Me.GroupBoxDirigente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxDirigente.Enabled = False
        Me.GroupBoxDirigente.Location = New System.Drawing.Point(3, 23)
        Me.GroupBoxDirigente.Name = "GroupBoxDirigente"
        Me.GroupBoxDirigente.Size = New System.Drawing.Size(86, 74)
        Me.GroupBoxDirigente.TabIndex = 7
        Me.GroupBoxDirigente.TabStop = False
        '
        'TextDate1
        '
        Me.TextDate1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDate1.Location = New System.Drawing.Point(277, 73)
        Me.TextDate1.Name = "TextDate1"
        Me.TextDate1.Size = New System.Drawing.Size(88, 20)
        Me.TextDate1.TabIndex = 18
        Me.TextDate1.Value = New Date(2012, 11, 28, 0, 0, 0, 0)
        '
        'Label49
        '
        Me.Label49.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(198, 77)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(70, 13)
        Me.Label49.TabIndex = 17
        Me.Label49.Text = "Fine incarico:"
        '
        'TextDate2
        '
        Me.TextDate2.Location = New System.Drawing.Point(99, 73)
        Me.TextDate2.Name = "TextDate2"
        Me.TextDate2.Size = New System.Drawing.Size(88, 20)
        Me.TextDate2.TabIndex = 16
        Me.TextDate2.Value = New Date(2012, 11, 28, 0, 0, 0, 0)
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(12, 77)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(74, 13)
        Me.Label50.TabIndex = 15
        Me.Label50.Text = "Designazione:"
        '
        'TextDate3
        '
        Me.TextDate3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDate3.Location = New System.Drawing.Point(277, 21)
        Me.TextDate3.Name = "TextDate3"
        Me.TextDate3.Size = New System.Drawing.Size(88, 20)
        Me.TextDate3.TabIndex = 10
        Me.TextDate3.Value = New Date(2012, 11, 28, 0, 0, 0, 0)
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(12, 23)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(57, 13)
        Me.Label51.TabIndex = 11
        Me.Label51.Text = "Emissione:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(12, 50)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(79, 13)
        Me.Label52.TabIndex = 13
        Me.Label52.Text = "Ente Emittente:"
        '
        'TextDate4
        '
        Me.TextDate4.Location = New System.Drawing.Point(99, 21)
        Me.TextDate4.Name = "TextDate4"
        Me.TextDate4.Size = New System.Drawing.Size(88, 20)
        Me.TextDate4.TabIndex = 9
        Me.TextDate4.Value = New Date(2012, 11, 28, 0, 0, 0, 0)
        '
        'TextBoxAlfaNum3
        '
        Me.TextBoxAlfaNum3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAlfaNum3.HandleApostrophe = True
        Me.TextBoxAlfaNum3.Location = New System.Drawing.Point(99, 47)
        Me.TextBoxAlfaNum3.Name = "TextBoxAlfaNum3"
        Me.TextBoxAlfaNum3.Size = New System.Drawing.Size(266, 20)
        Me.TextBoxAlfaNum3.TabIndex = 12
        '
        'Label53
        '
        Me.Label53.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(198, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(58, 13)
        Me.Label53.TabIndex = 14
        Me.Label53.Text = "Scadenza:"
        '
        'chkDirigente
        '
        Me.chkDirigente.AutoSize = True
        Me.chkDirigente.Location = New System.Drawing.Point(3, 3)
        Me.chkDirigente.Name = "chkDirigente"
        Me.chkDirigente.Size = New System.Drawing.Size(68, 14)
        Me.chkDirigente.TabIndex = 5
        Me.chkDirigente.Text = "Dirigente"
        Me.chkDirigente.UseVisualStyleBackColor = True
        '
        'chkPreposto
        '
        Me.chkPreposto.AutoSize = True
        Me.chkPreposto.Location = New System.Drawing.Point(404, 3)
        Me.chkPreposto.Name = "chkPreposto"
        Me.chkPreposto.Size = New System.Drawing.Size(68, 17)
        Me.chkPreposto.TabIndex = 6
        Me.chkPreposto.Text = "Preposto"
        Me.chkPreposto.UseVisualStyleBackColor = True
        '
        'DatoreLavoroForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 542)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "DatoreLavoroForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datore di Lavoro"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBoxSPP.ResumeLayout(False)
        Me.GroupBoxSPP.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBoxProntoSoccorso.ResumeLayout(False)
        Me.GroupBoxProntoSoccorso.PerformLayout()
        Me.GroupBoxAntincendio.ResumeLayout(False)
        Me.GroupBoxAntincendio.PerformLayout()
        Me.GroupBoxRASPP.ResumeLayout(False)
        Me.GroupBoxRASPP.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBoxDirigente.ResumeLayout(False)
        Me.GroupBoxDirigente.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtAnag As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtDataNascita As Tormeza.TextDate
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLuogoNascita As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSPP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxSPP As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxRASPP As System.Windows.Forms.GroupBox
    Friend WithEvents txtDataScadenza As Tormeza.TextDate
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDataEmissione As Tormeza.TextDate
    Friend WithEvents txtEmittente As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDataFineIncaricoARSPP As Tormeza.TextDate
    Friend WithEvents txtDataDesignazioneARSPP As Tormeza.TextDate
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkAntincendio As System.Windows.Forms.CheckBox
    Friend WithEvents chkASPP As System.Windows.Forms.CheckBox
    Friend WithEvents chkRSPP As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBoxProntoSoccorso As System.Windows.Forms.GroupBox
    Friend WithEvents txtProntoSoccDataFineIncarico As Tormeza.TextDate
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtProntoSoccDataDesignazione As Tormeza.TextDate
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtProntoSoccDataScadenza As Tormeza.TextDate
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtProntoSoccDataEmissione As Tormeza.TextDate
    Friend WithEvents txtProntoSoccEmittente As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAntincendio As System.Windows.Forms.GroupBox
    Friend WithEvents txtAntincendioDataFineIncarico As Tormeza.TextDate
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtAntincendioDataDesignazione As Tormeza.TextDate
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtAntincendioDataScadenza As Tormeza.TextDate
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtAntincendioDataEmissione As Tormeza.TextDate
    Friend WithEvents txtAntincendioEmittente As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents chkProntoSoccorso As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBoxDirigente As System.Windows.Forms.GroupBox
    Friend WithEvents TextDate1 As Tormeza.TextDate
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TextDate2 As Tormeza.TextDate
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TextDate3 As Tormeza.TextDate
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TextDate4 As Tormeza.TextDate
    Friend WithEvents TextBoxAlfaNum3 As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents chkDirigente As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreposto As System.Windows.Forms.CheckBox
End Class

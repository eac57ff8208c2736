<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpzioniForm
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.chkRicAut = New System.Windows.Forms.CheckBox
        Me.PanelDVR = New System.Windows.Forms.Panel
        Me.chkDVRStPerNoPres = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonConferma = New System.Windows.Forms.Button
        Me.ButtonAnnulla = New System.Windows.Forms.Button
        Me.TabControlGenerale = New System.Windows.Forms.TabControl
        Me.TabPageGenerale = New System.Windows.Forms.TabPage
        Me.TabPageAcquisizione = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbScanner = New System.Windows.Forms.ComboBox
        Me.RadioButtonScannerAsk = New System.Windows.Forms.RadioButton
        Me.RadioButtonScannerSetPref = New System.Windows.Forms.RadioButton
        Me.chkAcqColori = New System.Windows.Forms.CheckBox
        Me.chkHideScannerGUI = New System.Windows.Forms.CheckBox
        Me.dgvAllegati = New System.Windows.Forms.DataGridView
        Me.PanelDVR.SuspendLayout()
        Me.TabControlGenerale.SuspendLayout()
        Me.TabPageGenerale.SuspendLayout()
        Me.TabPageAcquisizione.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvAllegati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkRicAut
        '
        Me.chkRicAut.AutoSize = True
        Me.chkRicAut.Location = New System.Drawing.Point(17, 15)
        Me.chkRicAut.Name = "chkRicAut"
        Me.chkRicAut.Size = New System.Drawing.Size(118, 17)
        Me.chkRicAut.TabIndex = 2
        Me.chkRicAut.Text = "Ricerca automatica"
        Me.ToolTip1.SetToolTip(Me.chkRicAut, "Se abilitata la ricerca avviene alla pressione di ogni tasto")
        Me.chkRicAut.UseVisualStyleBackColor = True
        '
        'PanelDVR
        '
        Me.PanelDVR.Controls.Add(Me.dgvAllegati)
        Me.PanelDVR.Controls.Add(Me.chkDVRStPerNoPres)
        Me.PanelDVR.Location = New System.Drawing.Point(0, 0)
        Me.PanelDVR.Name = "PanelDVR"
        Me.PanelDVR.Size = New System.Drawing.Size(397, 387)
        Me.PanelDVR.TabIndex = 1
        '
        'chkDVRStPerNoPres
        '
        Me.chkDVRStPerNoPres.AutoSize = True
        Me.chkDVRStPerNoPres.Location = New System.Drawing.Point(11, 12)
        Me.chkDVRStPerNoPres.Name = "chkDVRStPerNoPres"
        Me.chkDVRStPerNoPres.Size = New System.Drawing.Size(159, 17)
        Me.chkDVRStPerNoPres.TabIndex = 3
        Me.chkDVRStPerNoPres.Text = "Stampa pericoli non presenti"
        Me.chkDVRStPerNoPres.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(360, 256)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 2
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(399, 256)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 3
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'TabControlGenerale
        '
        Me.TabControlGenerale.Controls.Add(Me.TabPageGenerale)
        Me.TabControlGenerale.Controls.Add(Me.TabPageAcquisizione)
        Me.TabControlGenerale.Location = New System.Drawing.Point(12, 12)
        Me.TabControlGenerale.Name = "TabControlGenerale"
        Me.TabControlGenerale.SelectedIndex = 0
        Me.TabControlGenerale.Size = New System.Drawing.Size(417, 238)
        Me.TabControlGenerale.TabIndex = 4
        '
        'TabPageGenerale
        '
        Me.TabPageGenerale.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageGenerale.Controls.Add(Me.chkRicAut)
        Me.TabPageGenerale.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGenerale.Name = "TabPageGenerale"
        Me.TabPageGenerale.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGenerale.Size = New System.Drawing.Size(409, 212)
        Me.TabPageGenerale.TabIndex = 0
        Me.TabPageGenerale.Text = "Generale"
        '
        'TabPageAcquisizione
        '
        Me.TabPageAcquisizione.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAcquisizione.Controls.Add(Me.GroupBox2)
        Me.TabPageAcquisizione.Controls.Add(Me.chkAcqColori)
        Me.TabPageAcquisizione.Controls.Add(Me.chkHideScannerGUI)
        Me.TabPageAcquisizione.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAcquisizione.Name = "TabPageAcquisizione"
        Me.TabPageAcquisizione.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAcquisizione.Size = New System.Drawing.Size(409, 212)
        Me.TabPageAcquisizione.TabIndex = 1
        Me.TabPageAcquisizione.Text = "Acquisizione"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbScanner)
        Me.GroupBox2.Controls.Add(Me.RadioButtonScannerAsk)
        Me.GroupBox2.Controls.Add(Me.RadioButtonScannerSetPref)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 73)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(370, 108)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Scanner"
        '
        'cmbScanner
        '
        Me.cmbScanner.Enabled = False
        Me.cmbScanner.FormattingEnabled = True
        Me.cmbScanner.Location = New System.Drawing.Point(26, 61)
        Me.cmbScanner.Name = "cmbScanner"
        Me.cmbScanner.Size = New System.Drawing.Size(321, 21)
        Me.cmbScanner.TabIndex = 9
        '
        'RadioButtonScannerAsk
        '
        Me.RadioButtonScannerAsk.AutoSize = True
        Me.RadioButtonScannerAsk.Checked = True
        Me.RadioButtonScannerAsk.Location = New System.Drawing.Point(181, 29)
        Me.RadioButtonScannerAsk.Name = "RadioButtonScannerAsk"
        Me.RadioButtonScannerAsk.Size = New System.Drawing.Size(93, 17)
        Me.RadioButtonScannerAsk.TabIndex = 1
        Me.RadioButtonScannerAsk.TabStop = True
        Me.RadioButtonScannerAsk.Text = "Chiedi Sempre" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.RadioButtonScannerAsk.UseVisualStyleBackColor = True
        '
        'RadioButtonScannerSetPref
        '
        Me.RadioButtonScannerSetPref.AutoSize = True
        Me.RadioButtonScannerSetPref.Location = New System.Drawing.Point(26, 29)
        Me.RadioButtonScannerSetPref.Name = "RadioButtonScannerSetPref"
        Me.RadioButtonScannerSetPref.Size = New System.Drawing.Size(112, 17)
        Me.RadioButtonScannerSetPref.TabIndex = 0
        Me.RadioButtonScannerSetPref.Text = "Utilizza il seguente"
        Me.RadioButtonScannerSetPref.UseVisualStyleBackColor = True
        '
        'chkAcqColori
        '
        Me.chkAcqColori.AutoSize = True
        Me.chkAcqColori.Location = New System.Drawing.Point(19, 41)
        Me.chkAcqColori.Name = "chkAcqColori"
        Me.chkAcqColori.Size = New System.Drawing.Size(159, 17)
        Me.chkAcqColori.TabIndex = 11
        Me.chkAcqColori.Text = "Acquisisci Immagine a Colori"
        Me.chkAcqColori.UseVisualStyleBackColor = True
        '
        'chkHideScannerGUI
        '
        Me.chkHideScannerGUI.AutoSize = True
        Me.chkHideScannerGUI.Location = New System.Drawing.Point(19, 18)
        Me.chkHideScannerGUI.Name = "chkHideScannerGUI"
        Me.chkHideScannerGUI.Size = New System.Drawing.Size(192, 17)
        Me.chkHideScannerGUI.TabIndex = 10
        Me.chkHideScannerGUI.Text = "Nascondi Interfaccia dello Scanner"
        Me.chkHideScannerGUI.UseVisualStyleBackColor = True
        '
        'dgvAllegati
        '
        Me.dgvAllegati.AllowUserToAddRows = False
        Me.dgvAllegati.AllowUserToDeleteRows = False
        Me.dgvAllegati.AllowUserToResizeColumns = False
        Me.dgvAllegati.AllowUserToResizeRows = False
        Me.dgvAllegati.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvAllegati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAllegati.Location = New System.Drawing.Point(12, 40)
        Me.dgvAllegati.Name = "dgvAllegati"
        Me.dgvAllegati.RowHeadersVisible = False
        Me.dgvAllegati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAllegati.Size = New System.Drawing.Size(367, 331)
        Me.dgvAllegati.TabIndex = 0
        '
        'OpzioniForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 296)
        Me.Controls.Add(Me.TabControlGenerale)
        Me.Controls.Add(Me.PanelDVR)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OpzioniForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni"
        Me.PanelDVR.ResumeLayout(False)
        Me.PanelDVR.PerformLayout()
        Me.TabControlGenerale.ResumeLayout(False)
        Me.TabPageGenerale.ResumeLayout(False)
        Me.TabPageGenerale.PerformLayout()
        Me.TabPageAcquisizione.ResumeLayout(False)
        Me.TabPageAcquisizione.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvAllegati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkRicAut As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelDVR As System.Windows.Forms.Panel
    Friend WithEvents chkDVRStPerNoPres As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents TabControlGenerale As TabControl
    Friend WithEvents TabPageGenerale As TabPage
    Friend WithEvents TabPageAcquisizione As TabPage
    Friend WithEvents chkAcqColori As CheckBox
    Friend WithEvents chkHideScannerGUI As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cmbScanner As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonScannerAsk As RadioButton
    Friend WithEvents RadioButtonScannerSetPref As RadioButton
    Friend WithEvents dgvAllegati As DataGridView
End Class

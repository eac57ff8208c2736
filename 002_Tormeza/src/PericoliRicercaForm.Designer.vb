<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PericoliRicercaForm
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
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PericoliRicercaForm))
        Me.TreeViewFamiglie = New System.Windows.Forms.TreeView()
        Me.ButtonAnnulla = New System.Windows.Forms.Button()
        Me.ButtonConferma = New System.Windows.Forms.Button()
        Me.buttonCerca = New System.Windows.Forms.Button()
        Me.txtValore = New TextBoxAlfaNum()
        Me.cmbCriteri = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TreeViewFamiglie
        '
        Me.TreeViewFamiglie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewFamiglie.Location = New System.Drawing.Point(12, 88)
        Me.TreeViewFamiglie.Name = "TreeViewFamiglie"
        TreeNode32.Name = "Root"
        TreeNode32.Text = "Tutti"
        Me.TreeViewFamiglie.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode32})
        Me.TreeViewFamiglie.Size = New System.Drawing.Size(645, 448)
        Me.TreeViewFamiglie.TabIndex = 3
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(627, 551)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 32
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(591, 551)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 31
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'buttonCerca
        '
        Me.buttonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonCerca.Image = CType(resources.GetObject("buttonCerca.Image"), System.Drawing.Image)
        Me.buttonCerca.Location = New System.Drawing.Point(627, 43)
        Me.buttonCerca.Name = "buttonCerca"
        Me.buttonCerca.Size = New System.Drawing.Size(30, 30)
        Me.buttonCerca.TabIndex = 1
        Me.buttonCerca.UseVisualStyleBackColor = True
        '
        'txtValore
        '
        Me.txtValore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValore.HandleApostrophe = True
        Me.txtValore.Location = New System.Drawing.Point(12, 49)
        Me.txtValore.Name = "txtValore"
        Me.txtValore.Size = New System.Drawing.Size(609, 20)
        Me.txtValore.TabIndex = 0
        '
        'cmbCriteri
        '
        Me.cmbCriteri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCriteri.FormattingEnabled = True
        Me.cmbCriteri.Items.AddRange(New Object() {"Inizia con", "Contiene", "Finisce con", "Uguale a", "Maggiore di", "Maggiore uguale di", "Minore uguale di", "Minore di", "Diverso da"})
        Me.cmbCriteri.Location = New System.Drawing.Point(68, 16)
        Me.cmbCriteri.Name = "cmbCriteri"
        Me.cmbCriteri.Size = New System.Drawing.Size(164, 21)
        Me.cmbCriteri.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Criteri:"
        '
        'PericoliRicercaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 593)
        Me.Controls.Add(Me.buttonCerca)
        Me.Controls.Add(Me.txtValore)
        Me.Controls.Add(Me.cmbCriteri)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.Controls.Add(Me.TreeViewFamiglie)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PericoliRicercaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ricerca Pericoli"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeViewFamiglie As System.Windows.Forms.TreeView
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
    Friend WithEvents buttonCerca As System.Windows.Forms.Button
    Friend WithEvents txtValore As Tormeza.TextBoxAlfaNum
    Friend WithEvents cmbCriteri As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class

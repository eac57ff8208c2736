<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DPIRicercaForm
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DPI")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DPIRicercaForm))
        Me.TreeViewDPI = New System.Windows.Forms.TreeView()
        Me.cmbCriteri = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.buttonCerca = New System.Windows.Forms.Button()
        Me.txtValore = New Tormeza.TextBoxAlfaNum()
        Me.SuspendLayout()
        '
        'TreeViewDPI
        '
        Me.TreeViewDPI.Location = New System.Drawing.Point(18, 77)
        Me.TreeViewDPI.Name = "TreeViewDPI"
        TreeNode1.Name = "DPI"
        TreeNode1.Text = "DPI"
        Me.TreeViewDPI.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeViewDPI.Size = New System.Drawing.Size(354, 477)
        Me.TreeViewDPI.TabIndex = 3
        '
        'cmbCriteri
        '
        Me.cmbCriteri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCriteri.FormattingEnabled = True
        Me.cmbCriteri.Items.AddRange(New Object() {"Inizia con", "Contiene", "Finisce con", "Uguale a", "Maggiore di", "Maggiore uguale di", "Minore uguale di", "Minore di", "Diverso da"})
        Me.cmbCriteri.Location = New System.Drawing.Point(71, 12)
        Me.cmbCriteri.Name = "cmbCriteri"
        Me.cmbCriteri.Size = New System.Drawing.Size(164, 21)
        Me.cmbCriteri.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Criteri:"
        '
        'buttonCerca
        '
        Me.buttonCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonCerca.Image = CType(resources.GetObject("buttonCerca.Image"), System.Drawing.Image)
        Me.buttonCerca.Location = New System.Drawing.Point(342, 39)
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
        Me.txtValore.Location = New System.Drawing.Point(18, 45)
        Me.txtValore.Name = "txtValore"
        Me.txtValore.Size = New System.Drawing.Size(318, 20)
        Me.txtValore.TabIndex = 0
        '
        'SceltaDPIForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 570)
        Me.Controls.Add(Me.buttonCerca)
        Me.Controls.Add(Me.txtValore)
        Me.Controls.Add(Me.cmbCriteri)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TreeViewDPI)
        Me.Name = "SceltaDPIForm"
        Me.Padding = New System.Windows.Forms.Padding(15)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ricerca DPI"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeViewDPI As System.Windows.Forms.TreeView
    Friend WithEvents cmbCriteri As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtValore As Tormeza.TextBoxAlfaNum
    Friend WithEvents buttonCerca As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IncaricatiForm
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tutti")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IncaricatiForm))
        Me.TreeViewFamiglie = New System.Windows.Forms.TreeView()
        Me.ButtonAnnulla = New System.Windows.Forms.Button()
        Me.ButtonConferma = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TreeViewFamiglie
        '
        Me.TreeViewFamiglie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TreeViewFamiglie.CheckBoxes = True
        Me.TreeViewFamiglie.Location = New System.Drawing.Point(12, 12)
        Me.TreeViewFamiglie.Name = "TreeViewFamiglie"
        TreeNode1.Name = "Root"
        TreeNode1.Text = "Tutti"
        Me.TreeViewFamiglie.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeViewFamiglie.Size = New System.Drawing.Size(645, 448)
        Me.TreeViewFamiglie.TabIndex = 1
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAnnulla.Image = My.Resources.Resources.annulla
        Me.ButtonAnnulla.Location = New System.Drawing.Point(627, 470)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(30, 30)
        Me.ButtonAnnulla.TabIndex = 32
        Me.ButtonAnnulla.UseVisualStyleBackColor = True
        '
        'ButtonConferma
        '
        Me.ButtonConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConferma.Image = My.Resources.Resources.ok
        Me.ButtonConferma.Location = New System.Drawing.Point(591, 470)
        Me.ButtonConferma.Name = "ButtonConferma"
        Me.ButtonConferma.Size = New System.Drawing.Size(30, 30)
        Me.ButtonConferma.TabIndex = 31
        Me.ButtonConferma.UseVisualStyleBackColor = True
        '
        'IncaricatiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 512)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.Controls.Add(Me.ButtonConferma)
        Me.Controls.Add(Me.TreeViewFamiglie)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "IncaricatiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Incaricati"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeViewFamiglie As System.Windows.Forms.TreeView
    Friend WithEvents ButtonAnnulla As System.Windows.Forms.Button
    Friend WithEvents ButtonConferma As System.Windows.Forms.Button
End Class

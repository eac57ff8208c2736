Partial Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodice As TextBoxOnlyNumeric
    Friend WithEvents ButtonCercaAzienda As System.Windows.Forms.Button
    Friend WithEvents TabControlPrincipale As Dotnetrix.Controls.TabControlEX
    Friend WithEvents TabPageGenerali As Dotnetrix.Controls.TabPageEX
    Friend WithEvents TabPageAggiuntivi As Dotnetrix.Controls.TabPageEX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAzCap As TextBoxOnlyNumeric
    Friend WithEvents ButtonAzCercaCom As System.Windows.Forms.Button
    Friend WithEvents txtAzCom As TextBoxAlfaNum
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAzInd As TextBoxAlfaNum
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAzRagSoc As TextBoxAlfaNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAzProv As TextBoxAlfaNum
    Friend WithEvents txtAzCittà As TextBoxAlfaNum
    Friend WithEvents GroupBoxSedi As System.Windows.Forms.GroupBox
    Friend WithEvents txtSedeProv As TextBoxAlfaNum
    Friend WithEvents txtSedeCittà As TextBoxAlfaNum
    Friend WithEvents txtSedeCap As TextBoxOnlyNumeric
    Friend WithEvents ButtonSedeCercaCom As System.Windows.Forms.Button
    Friend WithEvents txtSedeCom As TextBoxAlfaNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSedeInd As TextBoxAlfaNum
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAteco As TextBoxOnlyNumeric
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAzTel As TextBoxAlfaNum
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAzCF As TextBoxAlfaNum
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAzPIva As TextBoxOnlyNumeric
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDatore As TextBoxAlfaNum
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAzAttEcon As TextBoxAlfaNum
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ButtonDatoreAnag As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtRSPP As TextBoxAlfaNum
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ButtonRSPPAnag As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtASPP As TextBoxAlfaNum
    Friend WithEvents ButtonRappLegAnag As System.Windows.Forms.Button
    Friend WithEvents txtRapprLegale As TextBoxAlfaNum
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonMedicoAnag As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label

End Class

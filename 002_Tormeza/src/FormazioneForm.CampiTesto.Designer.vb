Imports System.Data.OleDb
Imports Tormeza.StringUtility
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FormazioneForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponentPart5()


        Me.txtPressoLavA.Location = New System.Drawing.Point(199, 41)
        Me.txtPressoLavA.MaxLength = 255
        Me.txtPressoLavA.Name = "txtPressoLavA"
        Me.txtPressoLavA.Size = New System.Drawing.Size(223, 20)
        Me.txtPressoLavA.TabIndex = 6
        Me.txtOrgParCittaLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParCittaLavM.HandleApostrophe = True
        Me.txtOrgParCittaLavM.Location = New System.Drawing.Point(95, 67)
        Me.txtOrgParCittaLavM.MaxLength = 255
        Me.txtOrgParCittaLavM.Name = "txtOrgParCittaLavM"
        Me.txtOrgParCittaLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParCittaLavM.TabIndex = 5
        Me.txtOrgParIndLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParIndLavM.HandleApostrophe = True
        Me.txtOrgParIndLavM.Location = New System.Drawing.Point(95, 42)
        Me.txtOrgParIndLavM.MaxLength = 255
        Me.txtOrgParIndLavM.Name = "txtOrgParIndLavM"
        Me.txtOrgParIndLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParIndLavM.TabIndex = 4
        Me.txtOrgParDescrLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParDescrLavM.HandleApostrophe = True
        Me.txtOrgParDescrLavM.Location = New System.Drawing.Point(95, 18)
        Me.txtOrgParDescrLavM.MaxLength = 255
        Me.txtOrgParDescrLavM.Name = "txtOrgParDescrLavM"
        Me.txtOrgParDescrLavM.Size = New System.Drawing.Size(270, 20)
        Me.txtOrgParDescrLavM.TabIndex = 1
        Me.txtLavMDataFine.Location = New System.Drawing.Point(302, 9)
        Me.txtLavMDataFine.Name = "txtLavMDataFine"
        Me.txtLavMDataFine.Size = New System.Drawing.Size(88, 20)
        Me.txtLavMDataFine.TabIndex = 6
        Me.txtLavMDataFine.Value = New Date(CType(0, Long))
        Me.txtLavMDataInizio.Location = New System.Drawing.Point(95, 9)
        Me.txtLavMDataInizio.Name = "txtLavMDataInizio"
        Me.txtLavMDataInizio.Size = New System.Drawing.Size(88, 20)
        Me.txtLavMDataInizio.TabIndex = 5
        Me.txtLavMDataInizio.Value = New Date(CType(0, Long))
        Me.txtRespCittaLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespCittaLavM.HandleApostrophe = True
        Me.txtRespCittaLavM.Location = New System.Drawing.Point(95, 67)
        Me.txtRespCittaLavM.MaxLength = 255
        Me.txtRespCittaLavM.Name = "txtRespCittaLavM"
        Me.txtRespCittaLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtRespCittaLavM.TabIndex = 5
        Me.txtRespIndLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespIndLavM.HandleApostrophe = True
        Me.txtRespIndLavM.Location = New System.Drawing.Point(95, 42)
        Me.txtRespIndLavM.MaxLength = 255
        Me.txtRespIndLavM.Name = "txtRespIndLavM"
        Me.txtRespIndLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtRespIndLavM.TabIndex = 4
        Me.txtRespDescrLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespDescrLavM.HandleApostrophe = True
        Me.txtRespDescrLavM.Location = New System.Drawing.Point(95, 18)
        Me.txtRespDescrLavM.MaxLength = 255
        Me.txtRespDescrLavM.Name = "txtRespDescrLavM"
        Me.txtRespDescrLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtRespDescrLavM.TabIndex = 1
        Me.txtDoc1CittàLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1CittàLavM.HandleApostrophe = True
        Me.txtDoc1CittàLavM.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc1CittàLavM.MaxLength = 255
        Me.txtDoc1CittàLavM.Name = "txtDoc1CittàLavM"
        Me.txtDoc1CittàLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1CittàLavM.TabIndex = 5
        Me.txtDoc1IndLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1IndLavM.HandleApostrophe = True
        Me.txtDoc1IndLavM.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc1IndLavM.MaxLength = 255
        Me.txtDoc1IndLavM.Name = "txtDoc1IndLavM"
        Me.txtDoc1IndLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1IndLavM.TabIndex = 4
        Me.txtDoc1DescrLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1DescrLavM.HandleApostrophe = True
        Me.txtDoc1DescrLavM.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc1DescrLavM.MaxLength = 255
        Me.txtDoc1DescrLavM.Name = "txtDoc1DescrLavM"
        Me.txtDoc1DescrLavM.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1DescrLavM.TabIndex = 1
        Me.txtSoggOrgCittaLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgCittaLavM.HandleApostrophe = True
        Me.txtSoggOrgCittaLavM.Location = New System.Drawing.Point(95, 67)
        Me.txtSoggOrgCittaLavM.MaxLength = 255
        Me.txtSoggOrgCittaLavM.Name = "txtSoggOrgCittaLavM"
        Me.txtSoggOrgCittaLavM.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgCittaLavM.TabIndex = 5
        Me.txtSoggOrgIndLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgIndLavM.HandleApostrophe = True
        Me.txtSoggOrgIndLavM.Location = New System.Drawing.Point(95, 42)
        Me.txtSoggOrgIndLavM.MaxLength = 255
        Me.txtSoggOrgIndLavM.Name = "txtSoggOrgIndLavM"
        Me.txtSoggOrgIndLavM.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgIndLavM.TabIndex = 4
        Me.txtSoggOrgDescrLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgDescrLavM.HandleApostrophe = True
        Me.txtSoggOrgDescrLavM.Location = New System.Drawing.Point(95, 18)
        Me.txtSoggOrgDescrLavM.MaxLength = 255
        Me.txtSoggOrgDescrLavM.Name = "txtSoggOrgDescrLavM"
        Me.txtSoggOrgDescrLavM.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgDescrLavM.TabIndex = 1
        Me.txtDoc2CittàLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2CittàLavM.HandleApostrophe = True
        Me.txtDoc2CittàLavM.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc2CittàLavM.MaxLength = 255
        Me.txtDoc2CittàLavM.Name = "txtDoc2CittàLavM"
        Me.txtDoc2CittàLavM.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2CittàLavM.TabIndex = 5
        Me.txtDoc2IndLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2IndLavM.HandleApostrophe = True
        Me.txtDoc2IndLavM.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc2IndLavM.MaxLength = 255
        Me.txtDoc2IndLavM.Name = "txtDoc2IndLavM"
        Me.txtDoc2IndLavM.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2IndLavM.TabIndex = 4
        Me.txtDoc2DescrLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2DescrLavM.HandleApostrophe = True
        Me.txtDoc2DescrLavM.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc2DescrLavM.MaxLength = 255
        Me.txtDoc2DescrLavM.Name = "txtDoc2DescrLavM"
        Me.txtDoc2DescrLavM.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2DescrLavM.TabIndex = 1
        Me.txtPressoLavM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPressoLavM.HandleApostrophe = True
        Me.txtPressoLavM.Location = New System.Drawing.Point(199, 41)
        Me.txtPressoLavM.MaxLength = 255
        Me.txtPressoLavM.Name = "txtPressoLavM"
        Me.txtPressoLavM.Size = New System.Drawing.Size(223, 20)
        Me.txtPressoLavM.TabIndex = 6
        Me.txtOrgParCittaLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParCittaLavB.HandleApostrophe = True
        Me.txtOrgParCittaLavB.Location = New System.Drawing.Point(95, 67)
        Me.txtOrgParCittaLavB.MaxLength = 255
        Me.txtOrgParCittaLavB.Name = "txtOrgParCittaLavB"
        Me.txtOrgParCittaLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParCittaLavB.TabIndex = 5
        Me.txtOrgParIndLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParIndLavB.HandleApostrophe = True
        Me.txtOrgParIndLavB.Location = New System.Drawing.Point(95, 42)
        Me.txtOrgParIndLavB.MaxLength = 255
        Me.txtOrgParIndLavB.Name = "txtOrgParIndLavB"
        Me.txtOrgParIndLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtOrgParIndLavB.TabIndex = 4
        Me.txtOrgParDescrLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgParDescrLavB.HandleApostrophe = True
        Me.txtOrgParDescrLavB.Location = New System.Drawing.Point(95, 18)
        Me.txtOrgParDescrLavB.MaxLength = 255
        Me.txtOrgParDescrLavB.Name = "txtOrgParDescrLavB"
        Me.txtOrgParDescrLavB.Size = New System.Drawing.Size(270, 20)
        Me.txtOrgParDescrLavB.TabIndex = 1
        Me.txtLavBDataFine.Location = New System.Drawing.Point(302, 9)
        Me.txtLavBDataFine.Name = "txtLavBDataFine"
        Me.txtLavBDataFine.Size = New System.Drawing.Size(88, 20)
        Me.txtLavBDataFine.TabIndex = 6
        Me.txtLavBDataFine.Value = New Date(CType(0, Long))
        Me.txtLavBDataInizio.Location = New System.Drawing.Point(95, 9)
        Me.txtLavBDataInizio.Name = "txtLavBDataInizio"
        Me.txtLavBDataInizio.Size = New System.Drawing.Size(88, 20)
        Me.txtLavBDataInizio.TabIndex = 5
        Me.txtLavBDataInizio.Value = New Date(CType(0, Long))
        Me.txtRespCittaLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespCittaLavB.HandleApostrophe = True
        Me.txtRespCittaLavB.Location = New System.Drawing.Point(95, 67)
        Me.txtRespCittaLavB.MaxLength = 255
        Me.txtRespCittaLavB.Name = "txtRespCittaLavB"
        Me.txtRespCittaLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtRespCittaLavB.TabIndex = 5
        Me.txtRespIndLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespIndLavB.HandleApostrophe = True
        Me.txtRespIndLavB.Location = New System.Drawing.Point(95, 42)
        Me.txtRespIndLavB.MaxLength = 255
        Me.txtRespIndLavB.Name = "txtRespIndLavB"
        Me.txtRespIndLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtRespIndLavB.TabIndex = 4
        Me.txtRespDescrLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespDescrLavB.HandleApostrophe = True
        Me.txtRespDescrLavB.Location = New System.Drawing.Point(95, 18)
        Me.txtRespDescrLavB.MaxLength = 255
        Me.txtRespDescrLavB.Name = "txtRespDescrLavB"
        Me.txtRespDescrLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtRespDescrLavB.TabIndex = 1
        Me.txtDoc1CittàLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1CittàLavB.HandleApostrophe = True
        Me.txtDoc1CittàLavB.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc1CittàLavB.MaxLength = 255
        Me.txtDoc1CittàLavB.Name = "txtDoc1CittàLavB"
        Me.txtDoc1CittàLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1CittàLavB.TabIndex = 5
        Me.txtDoc1IndLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1IndLavB.HandleApostrophe = True
        Me.txtDoc1IndLavB.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc1IndLavB.MaxLength = 255
        Me.txtDoc1IndLavB.Name = "txtDoc1IndLavB"
        Me.txtDoc1IndLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1IndLavB.TabIndex = 4
        Me.txtDoc1DescrLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1DescrLavB.HandleApostrophe = True
        Me.txtDoc1DescrLavB.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc1DescrLavB.MaxLength = 255
        Me.txtDoc1DescrLavB.Name = "txtDoc1DescrLavB"
        Me.txtDoc1DescrLavB.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1DescrLavB.TabIndex = 1
        Me.txtSoggOrgCittaLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgCittaLavB.HandleApostrophe = True
        Me.txtSoggOrgCittaLavB.Location = New System.Drawing.Point(95, 67)
        Me.txtSoggOrgCittaLavB.MaxLength = 255
        Me.txtSoggOrgCittaLavB.Name = "txtSoggOrgCittaLavB"
        Me.txtSoggOrgCittaLavB.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgCittaLavB.TabIndex = 5
        Me.txtSoggOrgIndLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgIndLavB.HandleApostrophe = True
        Me.txtSoggOrgIndLavB.Location = New System.Drawing.Point(95, 42)
        Me.txtSoggOrgIndLavB.MaxLength = 255
        Me.txtSoggOrgIndLavB.Name = "txtSoggOrgIndLavB"
        Me.txtSoggOrgIndLavB.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgIndLavB.TabIndex = 4
        Me.txtSoggOrgDescrLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoggOrgDescrLavB.HandleApostrophe = True
        Me.txtSoggOrgDescrLavB.Location = New System.Drawing.Point(95, 18)
        Me.txtSoggOrgDescrLavB.MaxLength = 255
        Me.txtSoggOrgDescrLavB.Name = "txtSoggOrgDescrLavB"
        Me.txtSoggOrgDescrLavB.Size = New System.Drawing.Size(329, 20)
        Me.txtSoggOrgDescrLavB.TabIndex = 1
        Me.txtDoc2CittàLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2CittàLavB.HandleApostrophe = True
        Me.txtDoc2CittàLavB.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc2CittàLavB.MaxLength = 255
        Me.txtDoc2CittàLavB.Name = "txtDoc2CittàLavB"
        Me.txtDoc2CittàLavB.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2CittàLavB.TabIndex = 5
        Me.txtDoc2IndLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2IndLavB.HandleApostrophe = True
        Me.txtDoc2IndLavB.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc2IndLavB.MaxLength = 255
        Me.txtDoc2IndLavB.Name = "txtDoc2IndLavB"
        Me.txtDoc2IndLavB.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2IndLavB.TabIndex = 4
        Me.txtDoc2DescrLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2DescrLavB.HandleApostrophe = True
        Me.txtDoc2DescrLavB.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc2DescrLavB.MaxLength = 255
        Me.txtDoc2DescrLavB.Name = "txtDoc2DescrLavB"
        Me.txtDoc2DescrLavB.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2DescrLavB.TabIndex = 1
        Me.txtPressoLavB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPressoLavB.HandleApostrophe = True
        Me.txtPressoLavB.Location = New System.Drawing.Point(199, 41)
        Me.txtPressoLavB.MaxLength = 255
        Me.txtPressoLavB.Name = "txtPressoLavB"
        Me.txtPressoLavB.Size = New System.Drawing.Size(223, 20)
        Me.txtPressoLavB.TabIndex = 6
        Me.txtAIDataFine.Location = New System.Drawing.Point(302, 9)
        Me.txtAIDataFine.Name = "txtAIDataFine"
        Me.txtAIDataFine.Size = New System.Drawing.Size(88, 20)
        Me.txtAIDataFine.TabIndex = 2
        Me.txtAIDataFine.Value = New Date(CType(0, Long))
        Me.txtAIDataInizio.Location = New System.Drawing.Point(95, 9)
        Me.txtAIDataInizio.Name = "txtAIDataInizio"
        Me.txtAIDataInizio.Size = New System.Drawing.Size(88, 20)
        Me.txtAIDataInizio.TabIndex = 1
        Me.txtAIDataInizio.Value = New Date(CType(0, Long))
        Me.txtRespCittaAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespCittaAI.HandleApostrophe = True
        Me.txtRespCittaAI.Location = New System.Drawing.Point(95, 67)
        Me.txtRespCittaAI.MaxLength = 255
        Me.txtRespCittaAI.Name = "txtRespCittaAI"
        Me.txtRespCittaAI.Size = New System.Drawing.Size(328, 20)
        Me.txtRespCittaAI.TabIndex = 9
        Me.txtRespIndAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespIndAI.HandleApostrophe = True
        Me.txtRespIndAI.Location = New System.Drawing.Point(95, 42)
        Me.txtRespIndAI.MaxLength = 255
        Me.txtRespIndAI.Name = "txtRespIndAI"
        Me.txtRespIndAI.Size = New System.Drawing.Size(328, 20)
        Me.txtRespIndAI.TabIndex = 8
        Me.txtRespDescrAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespDescrAI.HandleApostrophe = True
        Me.txtRespDescrAI.Location = New System.Drawing.Point(95, 18)
        Me.txtRespDescrAI.MaxLength = 255
        Me.txtRespDescrAI.Name = "txtRespDescrAI"
        Me.txtRespDescrAI.Size = New System.Drawing.Size(328, 20)
        Me.txtRespDescrAI.TabIndex = 7
        Me.txtDoc1CittàAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1CittàAI.HandleApostrophe = True
        Me.txtDoc1CittàAI.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc1CittàAI.MaxLength = 255
        Me.txtDoc1CittàAI.Name = "txtDoc1CittàAI"
        Me.txtDoc1CittàAI.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1CittàAI.TabIndex = 17
        Me.txtDoc1IndAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1IndAI.HandleApostrophe = True
        Me.txtDoc1IndAI.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc1IndAI.MaxLength = 255
        Me.txtDoc1IndAI.Name = "txtDoc1IndAI"
        Me.txtDoc1IndAI.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1IndAI.TabIndex = 16
        Me.txtDoc1DescrAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1DescrAI.HandleApostrophe = True
        Me.txtDoc1DescrAI.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc1DescrAI.MaxLength = 255
        Me.txtDoc1DescrAI.Name = "txtDoc1DescrAI"
        Me.txtDoc1DescrAI.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1DescrAI.TabIndex = 15
        Me.txtDoc2CittàAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2CittàAI.HandleApostrophe = True
        Me.txtDoc2CittàAI.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc2CittàAI.MaxLength = 255
        Me.txtDoc2CittàAI.Name = "txtDoc2CittàAI"
        Me.txtDoc2CittàAI.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2CittàAI.TabIndex = 20
        Me.txtDoc2IndAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2IndAI.HandleApostrophe = True
        Me.txtDoc2IndAI.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc2IndAI.MaxLength = 255
        Me.txtDoc2IndAI.Name = "txtDoc2IndAI"
        Me.txtDoc2IndAI.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2IndAI.TabIndex = 19
        Me.txtDoc2DescrAI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2DescrAI.HandleApostrophe = True
        Me.txtDoc2DescrAI.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc2DescrAI.MaxLength = 255
        Me.txtDoc2DescrAI.Name = "txtDoc2DescrAI"
        Me.txtDoc2DescrAI.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2DescrAI.TabIndex = 18
        Me.txtPSDataFine.Location = New System.Drawing.Point(302, 9)
        Me.txtPSDataFine.Name = "txtPSDataFine"
        Me.txtPSDataFine.Size = New System.Drawing.Size(88, 20)
        Me.txtPSDataFine.TabIndex = 2
        Me.txtPSDataFine.Value = New Date(CType(0, Long))
        Me.txtPSDataInizio.Location = New System.Drawing.Point(95, 9)
        Me.txtPSDataInizio.Name = "txtPSDataInizio"
        Me.txtPSDataInizio.Size = New System.Drawing.Size(88, 20)
        Me.txtPSDataInizio.TabIndex = 1
        Me.txtPSDataInizio.Value = New Date(CType(0, Long))
        Me.txtRespCittaPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespCittaPS.HandleApostrophe = True
        Me.txtRespCittaPS.Location = New System.Drawing.Point(95, 67)
        Me.txtRespCittaPS.MaxLength = 255
        Me.txtRespCittaPS.Name = "txtRespCittaPS"
        Me.txtRespCittaPS.Size = New System.Drawing.Size(328, 20)
        Me.txtRespCittaPS.TabIndex = 9
        Me.txtRespIndPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespIndPS.HandleApostrophe = True
        Me.txtRespIndPS.Location = New System.Drawing.Point(95, 42)
        Me.txtRespIndPS.MaxLength = 255
        Me.txtRespIndPS.Name = "txtRespIndPS"
        Me.txtRespIndPS.Size = New System.Drawing.Size(328, 20)
        Me.txtRespIndPS.TabIndex = 8
        Me.txtRespDescrPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRespDescrPS.HandleApostrophe = True
        Me.txtRespDescrPS.Location = New System.Drawing.Point(95, 18)
        Me.txtRespDescrPS.MaxLength = 255
        Me.txtRespDescrPS.Name = "txtRespDescrPS"
        Me.txtRespDescrPS.Size = New System.Drawing.Size(328, 20)
        Me.txtRespDescrPS.TabIndex = 7
        Me.txtDoc1CittàPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1CittàPS.HandleApostrophe = True
        Me.txtDoc1CittàPS.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc1CittàPS.MaxLength = 255
        Me.txtDoc1CittàPS.Name = "txtDoc1CittàPS"
        Me.txtDoc1CittàPS.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1CittàPS.TabIndex = 17
        Me.txtDoc1IndPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1IndPS.HandleApostrophe = True
        Me.txtDoc1IndPS.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc1IndPS.MaxLength = 255
        Me.txtDoc1IndPS.Name = "txtDoc1IndPS"
        Me.txtDoc1IndPS.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1IndPS.TabIndex = 16
        Me.txtDoc1DescrPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc1DescrPS.HandleApostrophe = True
        Me.txtDoc1DescrPS.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc1DescrPS.MaxLength = 255
        Me.txtDoc1DescrPS.Name = "txtDoc1DescrPS"
        Me.txtDoc1DescrPS.Size = New System.Drawing.Size(328, 20)
        Me.txtDoc1DescrPS.TabIndex = 15
        Me.txtDoc2CittàPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2CittàPS.HandleApostrophe = True
        Me.txtDoc2CittàPS.Location = New System.Drawing.Point(95, 67)
        Me.txtDoc2CittàPS.MaxLength = 255
        Me.txtDoc2CittàPS.Name = "txtDoc2CittàPS"
        Me.txtDoc2CittàPS.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2CittàPS.TabIndex = 20
        Me.txtDoc2IndPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2IndPS.HandleApostrophe = True
        Me.txtDoc2IndPS.Location = New System.Drawing.Point(95, 42)
        Me.txtDoc2IndPS.MaxLength = 255
        Me.txtDoc2IndPS.Name = "txtDoc2IndPS"
        Me.txtDoc2IndPS.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2IndPS.TabIndex = 19
        Me.txtDoc2DescrPS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoc2DescrPS.HandleApostrophe = True
        Me.txtDoc2DescrPS.Location = New System.Drawing.Point(95, 18)
        Me.txtDoc2DescrPS.MaxLength = 255
        Me.txtDoc2DescrPS.Name = "txtDoc2DescrPS"
        Me.txtDoc2DescrPS.Size = New System.Drawing.Size(329, 20)
        Me.txtDoc2DescrPS.TabIndex = 18
        Me.foldDialog.Description = "Seleziona la cartella in cui salvare i documenti"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 623)
        Me.Controls.Add(Me.ButtonCompila)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FormazioneForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comunicazioni formazione CSR"
        Me.TabControl.ResumeLayout(False)
        Me.TabPageDirigenti.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPagePreposti.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabPageLavoratoriAlto.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.TabPageLavoratoriMedio.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.TabPageLavoratoriBasso.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox48.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.TabPageAntincendio.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox53.PerformLayout()
        Me.GroupBox57.ResumeLayout(False)
        Me.GroupBox57.PerformLayout()
        Me.GroupBox58.ResumeLayout(False)
        Me.GroupBox58.PerformLayout()
        Me.GroupBox59.ResumeLayout(False)
        Me.GroupBox59.PerformLayout()
        Me.TabPageProntoSoccorso.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GroupBox60.ResumeLayout(False)
        Me.GroupBox60.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox55.PerformLayout()
        Me.GroupBox56.ResumeLayout(False)
        Me.GroupBox56.PerformLayout()
        Me.ResumeLayout(False)


    End Sub
End Class

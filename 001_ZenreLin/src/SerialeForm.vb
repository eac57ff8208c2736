''' <summary>
''' Lets an operator drive Serial by hand: one button hashes the start text into the serial, another
''' derives an activation code from that serial and the index, and a third checks all three
''' together, with CInt raising an error when the index is not numeric.
''' </summary>
Public Class SerialeForm

    Private Sub ButtonGeneraSeriale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGeneraSeriale.Click
        txtSeriale.Text = Serial.GenerateSerial(txtPartenza.Text)

    End Sub


    Private Sub ButtonGeneraCodControllo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGeneraCodControllo.Click
        txtCodiceControllo.Text = Serial.GenerateActivationCode(txtSeriale.Text, CInt(txtIndice.Text))

    End Sub

    Private Sub ButtonControlla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonControlla.Click

        If ZenreLin.Serial.Validate(txtSeriale.Text, CInt(txtIndice.Text), txtCodiceControllo.Text) Then
            MsgBox("Licenza Valida!")
        Else
            MsgBox("Licenza non Valida!")
        End If

    End Sub
End Class

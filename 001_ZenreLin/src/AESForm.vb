''' <summary>
''' Form handlers that encrypt txtPartenza into txtSeriale and decrypt txtSeriale into txtPartenza2,
''' each with a new AES instance.
''' </summary>
Public Class AESForm

    Private Sub buttonGeneraSeriale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGeneraSeriale.Click
        Dim aes As New AES
        txtSeriale.Text = aes.Cripta(txtPartenza.Text)
    End Sub

    Private Sub ButtonGeneraPartenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGeneraPartenza.Click
        Dim aes As New AES
        txtPartenza2.Text = aes.Decripta(txtSeriale.Text)
    End Sub
End Class

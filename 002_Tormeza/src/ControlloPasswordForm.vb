Public Class ControlloPasswordForm
    ''' <summary>
    ''' Stays empty unless Conferma is clicked, so cancelling returns an empty password.
    ''' </summary>
    Private pwd As String = ""

    Public ReadOnly Property Password() As String
        Get
            Return pwd
        End Get
    End Property
    Public Sub New(ByRef opz As Opzioni)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    'pulsante annulla
    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Dispose()
    End Sub

    'pulsante conferma
    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        ' Read the text before Dispose, which also disposes the text box.
        pwd = Me.txtPassword.Text
        Me.Dispose()
    End Sub

End Class

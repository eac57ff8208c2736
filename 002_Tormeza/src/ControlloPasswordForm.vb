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
        Me.Close()
    End Sub

    'pulsante conferma
    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        ' Password stays readable after the form closes.
        pwd = Me.txtPassword.Text
        Me.Close()
    End Sub

End Class

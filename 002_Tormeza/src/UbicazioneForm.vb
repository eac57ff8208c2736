''' <summary>
''' Dialog that asks for a location: confirming stores the text box contents, which callers read
''' through Ubicazione; cancelling closes without changing the stored value, which starts empty.
''' </summary>
Public Class UbicazioneForm
    Private ubic As String = ""

    Public ReadOnly Property Ubicazione() As String
        Get
            Return ubic
        End Get
    End Property

    Public Sub New(ByRef opz As Tormeza.Opzioni)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()

    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        ' Copied before closing, so the value stays readable after the dialog is gone.
        ubic = txtUbicaz.Text
        Me.Close()
    End Sub
End Class

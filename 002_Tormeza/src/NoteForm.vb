''' <summary>
''' Collects a note from the user: confirming copies the text box into a field that Note returns,
''' while cancelling closes without assigning it, so Note keeps its previous value.
''' </summary>
Public Class NoteForm
    Dim nota As String = ""

    Public ReadOnly Property Note() As String
        Get
            Return nota
        End Get
    End Property

    Public Sub New(ByRef opz As Opzioni)
        InitializeComponent()
    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        ' Note stays readable after the form closes.
        nota = txtNote.Text
        Me.Close()
    End Sub


End Class

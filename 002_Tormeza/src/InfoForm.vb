''' <summary>
''' Finestra di informazioni sul programma: nome e versione come li mostra la schermata iniziale.
''' </summary>
Public Class InfoForm

    Private Sub InfoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Informazioni su " & My.Application.Info.Title
        Me.LabelTitolo.Text = My.Application.Info.Title
        ' Stesso formato della schermata iniziale
        Me.LabelVersione.Text = System.String.Format(Me.LabelVersione.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

End Class

''' <summary>
''' Shows the names from the given worker list as an unticked checklist, and on confirm copies the
''' ticked workers into ListaLavoratoriScelti. Items are added in list order, so checklist positions
''' index straight into listaLavo. Cancel closes without adding anything.
''' </summary>
Public Class SelezionaLavoratoriModulisticaForm

    Private listaLavo As List(Of Lavoratore)
    Private listaLavoScelti As New List(Of Lavoratore)

    Public ReadOnly Property ListaLavoratoriScelti As List(Of Lavoratore)
        Get
            Return listaLavoScelti
        End Get
    End Property

    Public Sub New(ByVal listaLavo As List(Of Lavoratore))

        Me.listaLavo = listaLavo
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        For Each lavo As Lavoratore In listaLavo
            chkListBoxLavo.Items.Add(lavo.Nominativo, False)
        Next
    End Sub

    Private Sub chkSelezionaTutti_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSelezionaTutti.CheckedChanged
        ' Clearing and re-adding the items discards individual ticks: toggling the box either way
        ' resets every item to the box's state.
        chkListBoxLavo.Items.Clear()
        For Each lavo As Lavoratore In listaLavo
            chkListBoxLavo.Items.Add(lavo.Nominativo, chkSelezionaTutti.Checked)
        Next
    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        ' Ticking the second and fourth names, for example, gives CheckedIndices 1 and 3, which
        ' add listaLavo(1) and listaLavo(3).
        For i As Integer = 0 To chkListBoxLavo.CheckedIndices.Count - 1
            listaLavoScelti.Add(listaLavo(chkListBoxLavo.CheckedIndices(i)))
        Next

        Me.Close()

    End Sub

End Class

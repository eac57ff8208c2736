Partial Public Class FormazioneForm

    ''' <summary>
    ''' Produce i documenti PDF del corso per il tipo indicato e ne restituisce i percorsi. Per ora
    ''' è solo dichiarata: il contenuto arriva in seguito, e fino ad allora la lista è vuota.
    ''' </summary>
    Private Function CompilaFormazione(ByVal f As Formazione, ByVal tipo As String, ByVal az As Azienda, ByVal descrAteco As String, ByVal datore As Lavoratore) As List(Of String)
        Return New List(Of String)
    End Function

End Class

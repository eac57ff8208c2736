Partial Public Class CompilaDocumentoForm

    ''' <summary>
    ''' Compila il DVR dell'azienda codAz e imposta resultDoc. Per ora è solo dichiarata: il
    ''' contenuto arriva in seguito, e fino ad allora resultDoc resta vuoto.
    ''' </summary>
    Private Sub ThreadTaskAzienda()
    End Sub

End Class

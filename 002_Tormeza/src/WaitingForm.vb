''' <summary>
''' Has no control box, so whoever shows it must close it.
''' </summary>
Public Class WaitingForm

    Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().

    End Sub

End Class

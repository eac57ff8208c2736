''' <summary>
''' Stato della protezione del programma, impostato da MainForm all'avvio: Attiva richiede la
''' chiavetta e le licenze dei moduli, Demo blocca la generazione dei documenti.
''' </summary>
Public Class Protezione

    ''' <summary>
    ''' Indica se la protezione con chiavetta e licenze è attiva
    ''' </summary>
    Public Shared Attiva As Boolean = False

    ''' <summary>
    ''' Indica se il programma gira in versione demo
    ''' </summary>
    Public Shared Demo As Boolean = False

End Class

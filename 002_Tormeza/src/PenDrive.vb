''' <summary>
''' Controllo della chiavetta USB che porta la licenza. Con la protezione attiva e nessuna
''' chiavetta collegata ChechkPenDrive avvisa e chiude il programma; ChechkPenDriveNoExit
''' restituisce False e lascia il messaggio in Messaggio.
''' </summary>
Public Class PenDrive

    ''' <summary>
    ''' Messaggio dell'ultimo controllo non riuscito
    ''' </summary>
    Public Shared Messaggio As String = ""

    Private Const MessaggioNessunaChiave As String = "Chiavetta di protezione non trovata! Collegare la chiavetta e riprovare."

    ''' <summary>
    ''' Con la protezione attiva chiude il programma se la chiavetta non è collegata
    ''' </summary>
    Public Shared Sub ChechkPenDrive()
        If Not Protezione.Attiva Then Exit Sub

        If Not ChechkPenDriveNoExit() Then
            MsgBox(Messaggio, MsgBoxStyle.Critical)
            End
        End If
    End Sub

    ''' <summary>
    ''' Indica se la chiavetta è collegata; in caso contrario imposta Messaggio
    ''' </summary>
    Public Shared Function ChechkPenDriveNoExit() As Boolean
        If UsbKey.ChiaveUsb.Presente() Then
            Messaggio = ""
            Return True
        End If
        Messaggio = MessaggioNessunaChiave
        Return False
    End Function

    ''' <summary>
    ''' ID della chiavetta collegata, "" se non ce n'è
    ''' </summary>
    Public Shared Function GetPenDriveID() As String
        Return UsbKey.ChiaveUsb.ID()
    End Function

End Class

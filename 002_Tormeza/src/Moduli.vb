''' <summary>
''' Codici e descrizioni dei moduli del programma, elenco dei moduli attivi e verifica delle
''' licenze. Le due liste restano nello stesso ordine: l'indice di una descrizione è l'indice del
''' suo codice. Le descrizioni non contengono ';' né '-', che separano i moduli nella richiesta.
''' </summary>
Public Class Moduli

#Region "Codici e descrizioni"

    Public Const DVR_Standard As Integer = 1
    Public Const Modulistica As Integer = 2
    Public Const BancaDati As Integer = 3

    Public Const DVR_Standard_Descrizione As String = "DVR Standard"
    Public Const Modulistica_Descrizione As String = "Modulistica"
    Public Const BancaDati_Descrizione As String = "Banca Dati Legislativa"

    ''' <summary>
    ''' Prefisso da cui, con l'ID della chiavetta, si ricava il seriale della richiesta
    ''' </summary>
    Private Const PrefissoSeriale As String = "TORMEZA_MODULI_"

#End Region

    ''' <summary>
    ''' Moduli utilizzabili, ricalcolati da MainForm.CheckLicenze
    ''' </summary>
    Public Shared ModuliAttivi As New List(Of Integer)

    ''' <summary>
    ''' Codici di tutti i moduli, nello stesso ordine di ListaModuliDescrizioni
    ''' </summary>
    Public Shared Function ListaModuliCodici() As List(Of Integer)
        Return New List(Of Integer)(New Integer() {DVR_Standard, Modulistica, BancaDati})
    End Function

    ''' <summary>
    ''' Descrizioni di tutti i moduli, nello stesso ordine di ListaModuliCodici
    ''' </summary>
    Public Shared Function ListaModuliDescrizioni() As List(Of String)
        Return New List(Of String)(New String() {DVR_Standard_Descrizione, Modulistica_Descrizione, BancaDati_Descrizione})
    End Function

    ''' <summary>
    ''' Seriale della richiesta di attivazione, ricavato dall'ID della chiavetta
    ''' </summary>
    ''' <param name="penDriveId">ID della chiavetta collegata</param>
    Public Shared Function GeneraSeriale(ByVal penDriveId As String) As String
        Return ZenreLin.Serial.GenerateSerial(PrefissoSeriale & penDriveId)
    End Function

    ''' <summary>
    ''' Indica se la licenza vale per il modulo e per la chiavetta indicati. Senza chiavetta o
    ''' senza licenza la risposta è sempre False.
    ''' </summary>
    ''' <param name="modulo">Codice del modulo</param>
    ''' <param name="licenza">Codice di attivazione del modulo</param>
    ''' <param name="penDriveId">ID della chiavetta collegata</param>
    Public Shared Function ValidaLicenza(ByVal modulo As Integer, ByVal licenza As String, ByVal penDriveId As String) As Boolean
        If String.IsNullOrEmpty(penDriveId) OrElse String.IsNullOrEmpty(licenza) Then
            Return False
        End If
        Return ZenreLin.Serial.Validate(GeneraSeriale(penDriveId), modulo, licenza)
    End Function

End Class

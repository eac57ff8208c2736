Public Class SelezionaDataForm
    Dim opz As Tormeza.Opzioni
    Dim dataString As String = ""
    Dim data As Date
    ''' <summary>
    ''' Restituisce il pannello principale 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Panel() As Panel
        Get
            Return Me.PanelloPrincipale
        End Get
    End Property
    ''' <summary>
    ''' risutituisce la data selezionata come stringa 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property StringaDataSelezionata() As String
        Get
            Return dataString
        End Get
    End Property
    ''' <summary>
    ''' restituisce la data selezionata come datetime 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DataSelezionata() As Date
        Get
            Return data
        End Get
    End Property

    Public Sub New(ByVal data As String, ByRef opz As Tormeza.Opzioni)
        Me.opz = opz
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' data must not be Nothing. Empty text leaves the picker at its default value.
        If data.Length > 0 Then
            Try
                Me.dtpData.Value = CDate(data)
            Catch ex As Exception
                Me.dtpData.Value = Date.Today
            End Try
        End If
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub
    Public Sub New(ByVal data As String, ByVal title As String, ByRef opz As Tormeza.Opzioni)
        Me.opz = opz
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        If data.Length > 0 Then
            ' Unlike the other constructor, text that CDate cannot parse throws out of this
            ' constructor.
            Me.dtpData.Value = CDate(data)
        End If
        If title.Length > 0 Then
            Me.Text = title
        End If
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    Private Sub buttonDelData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDelData.Click
        dataString = ""
        ' Date is a value type, so Nothing sets the default 01/01/0001 rather than an empty value.
        ' Callers can tell a cleared date only by an empty StringaDataSelezionata.
        data = Nothing
        Me.Close()
    End Sub

    Private Sub buttonAddData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddData.Click
        ' The string keeps only the date, in the current culture's short format. The Date value
        ' also keeps the picker's time of day.
        dataString = Me.dtpData.Value.ToShortDateString
        data = Me.dtpData.Value
        Me.Close()
    End Sub
End Class

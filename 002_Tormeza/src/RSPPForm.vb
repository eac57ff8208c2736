' Dialog for creating or editing one worker record flagged as RSPP for a company, along with that
' worker's "RP" certificate. The constructor stores the worker code, company code and connection,
' then loads the stored data when the code is positive. Confirm inserts a new worker when the code
' is -1; otherwise it copies the edited fields onto the stored record and updates it. It then
' inserts, updates or deletes the certificate to match the form. After the dialog closes, callers
' read Codice and Nominativo.
Imports System.Data.OleDb

Public Class RSPPForm

    Private dbConn As OleDbConnection

    ''' <summary>
    ''' -1 marks a new worker. Confirm relies on that value to choose insert over update.
    ''' </summary>
    Private codAz As Integer = -1
    Private codLavo As Integer = -1
    ''' <summary>
    ''' Set only after a load or a confirm, so it stays empty when a new entry is cancelled.
    ''' </summary>
    Private nome As String = ""

    Public ReadOnly Property Codice() As Integer
        Get
            Return codLavo
        End Get
    End Property

    Public ReadOnly Property Nominativo() As String
        Get
            Return nome
        End Get
    End Property

    Public Sub New(ByVal codLavo As Integer, ByVal codAz As Integer, ByRef dbcon As OleDbConnection)

        Me.codLavo = codLavo
        Me.codAz = codAz

        Me.dbConn = dbcon

        InitializeComponent()

        ' A -1 code skips loading and leaves every field blank for a new entry.
        If Me.codLavo > 0 Then

            LoadRSPP()

            Dim listCapo As List(Of Lavoratore) = Lavoratore.ListaLavoratori("DL", Me.codAz, dbConn)
            ' If this worker is the first one listed under "DL" for the company, the external
            ' checkbox is hidden.
            If listCapo.Count > 0 AndAlso listCapo(0).Codice = Me.codLavo Then
                chkEsterno.Visible = False
            End If

        End If

    End Sub

    Private Sub LoadRSPP()

        Dim lavoro As Lavoratore = Lavoratore.DettaglioLavoratore(codLavo, dbConn)

        With lavoro
            txtAnag.Text = .Nominativo
            txtLuogoNascita.Text = .LuogoNascita
            txtDataNascita.Value = .DataNascita
            txtDataDesignazione.Value = .DataInizioRASPP
            txtDataFineIncarico.Value = .DataFineRASPP
            chkEsterno.Checked = .RSPPEsterno
        End With

        Dim attestato As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "RP", dbConn)
        ' The certificate is optional. Without one, its three fields keep their default values.
        If Not attestato Is Nothing Then
            With attestato
                txtDataEmissione.Value = .DataEmissione
                txtEmittente.Text = .EnteEmittente
                txtDataScadenza.Value = .DataScadenza
            End With
        End If

        nome = lavoro.Nominativo

    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click

        Me.Close()

    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click

        If txtAnag.Text.Length = 0 Then
            MsgBox("Inserisci il nominativo dell'RSPP!", MsgBoxStyle.Exclamation)
            txtAnag.Focus()
            Exit Sub
        End If

        Dim lavoro As New Lavoratore
        Dim lavoro1 As Lavoratore
        Dim attestato As AttestatoLavoratore = Nothing
        Dim attestato1 As AttestatoLavoratore

        With lavoro
            .CodiceAzienda = codAz
            .Nominativo = txtAnag.Text
            .LuogoNascita = txtLuogoNascita.Text
            .DataNascita = txtDataNascita.Value
            .DataInizioRASPP = txtDataDesignazione.Value
            .DataFineRASPP = txtDataFineIncarico.Value
            .RSPPEsterno = chkEsterno.Checked
            .RSPP = True
        End With

        ' A certificate object is built only if at least one of its three fields was filled in.
        ' Otherwise it stays Nothing, which the update branch treats as a request to delete.
        If txtDataEmissione.Value <> Nothing Or txtDataScadenza.Value <> Nothing _
            Or txtEmittente.Text.Length <> 0 Then

            attestato = New AttestatoLavoratore
            With attestato
                .DataEmissione = txtDataEmissione.Value
                .DataScadenza = txtDataScadenza.Value
                .EnteEmittente = txtEmittente.Text
                .Tipologia = "RP"
            End With

        End If

        If codLavo = -1 Then

            ' Stores the returned code so Codice reports the newly inserted worker.
            codLavo = Lavoratore.InserisciLavoratore(lavoro, dbConn)

            If Not attestato Is Nothing Then
                attestato.CodiceLavoratore = codLavo
                AttestatoLavoratore.InserisciAttestatoLavoratore(attestato, dbConn)
            End If

        Else

            lavoro.Codice = codLavo

            ' Reloads the stored record and copies only the form's fields onto it. Company and the
            ' RSPP flag are therefore saved as already stored.
            lavoro1 = Lavoratore.DettaglioLavoratore(codLavo, dbConn)

            With lavoro1
                .Nominativo = lavoro.Nominativo
                .LuogoNascita = lavoro.LuogoNascita
                .DataNascita = lavoro.DataNascita
                .DataInizioRASPP = lavoro.DataInizioRASPP
                .DataFineRASPP = lavoro.DataFineRASPP
                .RSPPEsterno = lavoro.RSPPEsterno
            End With

            Lavoratore.ModificaLavoratore(lavoro1, dbConn)

            ' An empty certificate section deletes any stored RP certificate for this worker.
            If attestato Is Nothing Then
                attestato = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "RP", dbConn)
                If Not attestato Is Nothing Then
                    AttestatoLavoratore.EliminaAttestatoLavoratore(attestato.Codice, dbConn)
                End If
            Else
                attestato1 = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "RP", dbConn)
                If attestato1 Is Nothing Then
                    attestato.CodiceLavoratore = codLavo
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attestato, dbConn)
                Else
                    ' Reuses the stored certificate's code so the update overwrites that record
                    ' instead of adding a second one.
                    attestato.Codice = attestato1.Codice
                    attestato.CodiceLavoratore = codLavo
                    AttestatoLavoratore.ModificaAttestatoLavoratore(attestato, dbConn)
                End If
            End If

        End If

        nome = lavoro.Nominativo

        Me.Close()

    End Sub

    Private Sub txtDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataEmissione.LostFocus

        Dim data As Date = txtDataEmissione.Value

        If data <> Nothing Then
            ' Expiry is set to the same day five years after issue, overwriting any typed value
            ' each time the field loses focus. CStr formats the date using the current culture.
            txtDataScadenza.Text = CStr(data.AddYears(5))
        End If

    End Sub

End Class

' Edits an employer record, which is a Lavoratore saved with Datore set to True, together with up
' to four safety-role certificates tagged RP, AP, PS or AI. The constructor stores the worker
' code, the company code and the shared OleDb connection; for a positive worker code, LoadDatore
' copies the stored record and its certificates into the controls. Check-box handlers enable the
' matching group boxes and keep RSPP and ASPP mutually exclusive. LostFocus handlers propose an
' expiry date. ButtonConferma_Click rebuilds the record from the controls, inserts or updates it
' and its certificates, and publishes the name, code and RSPP flag through the read-only
' properties before closing.
Imports System.Data.OleDb
Public Class DatoreLavoroForm
    'connessione al db
    Private dbConn As OleDbConnection
    'indica se è una modifica o un inserimento
    'codice del lavoratore da modificare: se parametro <0 allora inserisco un nuovo lavoratore
    Private codAz As Integer = -1
    ''' <summary>
    ''' After a successful insert this field is overwritten with the key returned by
    ''' InserisciLavoratore, so Codice reports the new record; it stays -1 if the form is cancelled
    ''' during an insert.
    ''' </summary>
    Private codLavo As Integer = -1
    ''' <summary>
    ''' Filled by LoadDatore when editing and again on confirm, so after a cancelled edit Nominativo
    ''' still returns the stored name.
    ''' </summary>
    Private nome As String = ""
    ''' <summary>
    ''' Set only on confirm, so after a cancel RSPP reads False whatever the stored record holds.
    ''' </summary>
    Private rs As Boolean = False

    ''' <summary>
    ''' Read by the caller after the form closes to learn which record was edited or created.
    ''' </summary>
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

    ''' <summary>
    ''' Mirrors the RSPP flag of the record as last saved by ButtonConferma_Click.
    ''' </summary>
    Public ReadOnly Property RSPP() As Boolean
        Get
            Return rs
        End Get
    End Property

    ''' <summary>
    ''' The connection is only stored and passed to the Lavoratore and AttestatoLavoratore calls;
    ''' this form never opens or closes it.
    ''' </summary>
    Public Sub New(ByVal codLavo As Integer, ByVal codAz As Integer, ByRef dbcon As OleDbConnection)

        Me.codLavo = codLavo
        Me.codAz = codAz
        Me.dbConn = dbcon

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Loading must follow InitializeComponent because it writes into the controls. Only a
        ' positive code loads data, so the default -1 leaves the form blank for a new record.
        If Me.codLavo > 0 Then
            LoadDatore()
        End If
    End Sub

    ''' <summary>
    ''' Copies the worker and the certificates for its active roles into the controls. Setting each
    ''' Checked property raises the CheckedChanged handlers, which enable the matching group boxes
    ''' as a side effect.
    ''' </summary>
    Private Sub LoadDatore()
        Dim datore As Lavoratore = Lavoratore.DettaglioLavoratore(Me.codLavo, dbConn)
        Dim attestatoRSPP As AttestatoLavoratore = Nothing

        With datore

            txtAnag.Text = .Nominativo
            txtLuogoNascita.Text = .LuogoNascita
            txtDataNascita.Value = .DataNascita
            ' The outer SPP box is ticked when any of the four roles is set, so that its group box
            ' is enabled.
            If .RSPP Or .ASPP Or .ProntoSoccorso Or .Antincendio Then
                chkSPP.Checked = True
            End If

            ' RSPP and ASPP share the same designation and certificate controls. When both flags
            ' are stored, only RSPP is shown and only the RP certificate is loaded.
            If .RSPP Or .ASPP Then
                txtDataDesignazioneARSPP.Value = .DataInizioRASPP
                txtDataFineIncaricoARSPP.Value = .DataFineRASPP

                If .RSPP Then
                    chkRSPP.Checked = True

                    attestatoRSPP = AttestatoLavoratore.DettaglioAttestatoLavoratore(Me.codLavo, "RP", dbConn)
                    If attestatoRSPP IsNot Nothing Then
                        With attestatoRSPP
                            txtDataEmissione.Value = .DataEmissione
                            txtEmittente.Text = .EnteEmittente
                            txtDataScadenza.Value = .DataScadenza
                        End With
                    End If
                Else
                    chkASPP.Checked = True

                    attestatoRSPP = AttestatoLavoratore.DettaglioAttestatoLavoratore(Me.codLavo, "AP", dbConn)
                    If attestatoRSPP IsNot Nothing Then
                        With attestatoRSPP
                            txtDataEmissione.Value = .DataEmissione
                            txtEmittente.Text = .EnteEmittente
                            txtDataScadenza.Value = .DataScadenza
                        End With
                    End If
                End If
            End If

            ' First aid and fire roles each have their own controls and are loaded independently
            ' of the RSPP/ASPP branch.
            If .ProntoSoccorso Then
                chkProntoSoccorso.Checked = True

                txtProntoSoccDataDesignazione.Value = .DataInizioProntoSoccorso
                txtProntoSoccDataFineIncarico.Value = .DataFineProntoSoccorso

                attestatoRSPP = AttestatoLavoratore.DettaglioAttestatoLavoratore(Me.codLavo, "PS", dbConn)
                If attestatoRSPP IsNot Nothing Then
                    With attestatoRSPP
                        txtProntoSoccDataEmissione.Value = .DataEmissione
                        txtProntoSoccEmittente.Text = .EnteEmittente
                        txtProntoSoccDataScadenza.Value = .DataScadenza
                    End With
                End If
            End If

            If .Antincendio Then
                chkAntincendio.Checked = True

                txtAntincendioDataDesignazione.Value = .DataInizioAntincendio
                txtAntincendioDataFineIncarico.Value = .DataFineAntincendio

                attestatoRSPP = AttestatoLavoratore.DettaglioAttestatoLavoratore(Me.codLavo, "AI", dbConn)
                If attestatoRSPP IsNot Nothing Then
                    With attestatoRSPP
                        txtAntincendioDataEmissione.Value = .DataEmissione
                        txtAntincendioEmittente.Text = .EnteEmittente
                        txtAntincendioDataScadenza.Value = .DataScadenza
                    End With
                End If
            End If

        End With

        ' Set after the controls are filled so Nominativo reflects the stored name even if the
        ' user cancels.
        nome = datore.Nominativo
    End Sub

    Private Sub chkSPP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSPP.CheckedChanged
        GroupBoxSPP.Enabled = chkSPP.Checked
    End Sub

    Private Sub chkProntoSoccorso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProntoSoccorso.CheckedChanged
        GroupBoxProntoSoccorso.Enabled = chkProntoSoccorso.Checked
    End Sub

    Private Sub chkAntincendio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAntincendio.CheckedChanged
        GroupBoxAntincendio.Enabled = chkAntincendio.Checked
    End Sub

    ''' <summary>
    ''' Keeps RSPP and ASPP mutually exclusive. Unticking the other box raises this handler again
    ''' for that box, and that call does nothing because the box is now unchecked. The shared group
    ''' box stays enabled while either box is ticked.
    ''' </summary>
    Private Sub SPP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRSPP.CheckedChanged, chkASPP.CheckedChanged
        If sender Is chkRSPP Then
            If chkRSPP.Checked Then chkASPP.Checked = False
        Else
            If chkASPP.Checked Then chkRSPP.Checked = False
        End If
        If chkRSPP.Checked Or chkASPP.Checked Then
            GroupBoxRASPP.Enabled = True
        Else
            GroupBoxRASPP.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving; nome and rs keep whatever values they had.
    ''' </summary>
    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        ' The name is the only required field; every other control is saved as it stands.
        If txtAnag.Text.Length = 0 Then
            MsgBox("Inserisci il nominativo del Datore di Lavoro", MsgBoxStyle.Exclamation)
            txtAnag.Focus()
            Return
        End If

        ' For an edit, the stored record is reloaded so that properties this form never sets keep
        ' their loaded values when it is passed to ModificaLavoratore.
        Dim datore As Lavoratore = If(codLavo = -1, New Lavoratore, Lavoratore.DettaglioLavoratore(codLavo, dbConn))

        With datore
            .CodiceAzienda = codAz
            .Nominativo = txtAnag.Text
            .LuogoNascita = txtLuogoNascita.Text
            .DataNascita = txtDataNascita.Value
            .Datore = True

            ' All four role flags are cleared first and set again only under a ticked SPP box.
            ' Unticking chkSPP therefore clears every role even if the inner boxes stay ticked.
            .RSPP = False : .ASPP = False : .ProntoSoccorso = False : .Antincendio = False
            If chkSPP.Checked Then
                If chkRSPP.Checked Then
                    .RSPP = True
                End If
                If chkASPP.Checked Then
                    .ASPP = True
                End If
                If chkProntoSoccorso.Checked Then
                    .ProntoSoccorso = True
                End If
                If chkAntincendio.Checked Then
                    .Antincendio = True
                End If
            End If
        End With

        Dim attestatoRSPP As AttestatoLavoratore = Nothing
        Dim attestatoASPP As AttestatoLavoratore = Nothing
        Dim puntoSoccorso As AttestatoLavoratore = Nothing
        Dim antincendio As AttestatoLavoratore = Nothing

        ' A certificate object is built only when its role is ticked and at least one of its three
        ' fields differs from the default Date or the empty text. An untouched section produces
        ' Nothing, which the update path below treats as a request to delete.
        If chkSPP.Checked Then
            If chkRSPP.Checked AndAlso (txtDataEmissione.Value <> New Date Or txtDataScadenza.Value <> New Date Or txtEmittente.Text.Length <> 0) Then
                attestatoRSPP = New AttestatoLavoratore
                With attestatoRSPP
                    .DataEmissione = txtDataEmissione.Value
                    .DataScadenza = txtDataScadenza.Value
                    .EnteEmittente = txtEmittente.Text
                    .Tipologia = "RP"
                End With
            End If
            ' Uses the same controls as the RSPP certificate. Because the exclusivity handler
            ' keeps only one of the two boxes ticked, at most one of these two objects is built.
            If chkASPP.Checked AndAlso (txtDataEmissione.Value <> New Date Or txtDataScadenza.Value <> New Date Or txtEmittente.Text.Length <> 0) Then
                attestatoASPP = New AttestatoLavoratore
                With attestatoASPP
                    .DataEmissione = txtDataEmissione.Value
                    .DataScadenza = txtDataScadenza.Value
                    .EnteEmittente = txtEmittente.Text
                    .Tipologia = "AP"
                End With
            End If

            If chkProntoSoccorso.Checked AndAlso (txtProntoSoccDataEmissione.Value <> New Date Or txtProntoSoccDataScadenza.Value <> New Date Or txtProntoSoccEmittente.Text.Length <> 0) Then
                puntoSoccorso = New AttestatoLavoratore
                With puntoSoccorso
                    .DataEmissione = txtProntoSoccDataEmissione.Value
                    .DataScadenza = txtProntoSoccDataScadenza.Value
                    .EnteEmittente = txtProntoSoccEmittente.Text
                    .Tipologia = "PS"
                End With
            End If

            If chkAntincendio.Checked AndAlso (txtAntincendioDataEmissione.Value <> New Date Or txtAntincendioDataScadenza.Value <> New Date Or txtAntincendioEmittente.Text.Length <> 0) Then
                antincendio = New AttestatoLavoratore
                With antincendio
                    .DataEmissione = txtAntincendioDataEmissione.Value
                    .DataScadenza = txtAntincendioDataScadenza.Value
                    .EnteEmittente = txtAntincendioEmittente.Text
                    .Tipologia = "AI"
                End With
            End If
        End If

        ' For a new worker, InserisciLavoratore runs first because its returned key becomes the
        ' CodiceLavoratore of every certificate inserted after it.
        If codLavo = -1 Then
            codLavo = Lavoratore.InserisciLavoratore(datore, dbConn)
            If attestatoRSPP IsNot Nothing Then
                attestatoRSPP.CodiceLavoratore = codLavo
                AttestatoLavoratore.InserisciAttestatoLavoratore(attestatoRSPP, dbConn)
            End If
            If attestatoASPP IsNot Nothing Then
                attestatoASPP.CodiceLavoratore = codLavo
                AttestatoLavoratore.InserisciAttestatoLavoratore(attestatoASPP, dbConn)
            End If
            If puntoSoccorso IsNot Nothing Then
                puntoSoccorso.CodiceLavoratore = codLavo
                AttestatoLavoratore.InserisciAttestatoLavoratore(puntoSoccorso, dbConn)
            End If
            If antincendio IsNot Nothing Then
                antincendio.CodiceLavoratore = codLavo
                AttestatoLavoratore.InserisciAttestatoLavoratore(antincendio, dbConn)
            End If
        Else
            ' In the update path, each of the four types is reconciled against the stored
            ' certificate of the same type. Nothing built deletes any stored one; otherwise the
            ' stored one is modified in place, reusing its Codice, or a new one is inserted. For
            ' example, switching a worker from RSPP to ASPP deletes the RP certificate and inserts
            ' an AP one.
            datore.Codice = codLavo
            Lavoratore.ModificaLavoratore(datore, dbConn)

            Dim attestatoRSPPTemp As AttestatoLavoratore = Nothing
            Dim attestatoASPPTemp As AttestatoLavoratore = Nothing
            Dim puntoSoccorsoTemp As AttestatoLavoratore = Nothing
            Dim antincendioTemp As AttestatoLavoratore = Nothing

            'responsabile
            If attestatoRSPP Is Nothing Then
                attestatoRSPP = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "RP", dbConn)
                If attestatoRSPP IsNot Nothing Then
                    AttestatoLavoratore.EliminaAttestatoLavoratore(attestatoRSPP.Codice, dbConn)
                End If
            Else
                ' The lookup supplies the key of an existing RP certificate so that
                ' ModificaAttestatoLavoratore targets that row instead of adding a second one.
                attestatoRSPPTemp = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "RP", dbConn)
                If attestatoRSPPTemp Is Nothing Then
                    attestatoRSPP.CodiceLavoratore = codLavo
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attestatoRSPP, dbConn)
                Else
                    attestatoRSPP.Codice = attestatoRSPPTemp.Codice
                    attestatoRSPP.CodiceLavoratore = codLavo
                    AttestatoLavoratore.ModificaAttestatoLavoratore(attestatoRSPP, dbConn)
                End If
            End If

            'addetto
            If attestatoASPP Is Nothing Then
                attestatoASPP = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "AP", dbConn)
                If attestatoASPP IsNot Nothing Then
                    AttestatoLavoratore.EliminaAttestatoLavoratore(attestatoASPP.Codice, dbConn)
                End If
            Else
                attestatoASPPTemp = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "AP", dbConn)
                If attestatoASPPTemp Is Nothing Then
                    attestatoASPP.CodiceLavoratore = codLavo
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attestatoASPP, dbConn)
                Else
                    attestatoASPP.Codice = attestatoASPPTemp.Codice
                    attestatoASPP.CodiceLavoratore = codLavo
                    AttestatoLavoratore.ModificaAttestatoLavoratore(attestatoASPP, dbConn)
                End If
            End If

            'pronto soccorso
            If puntoSoccorso Is Nothing Then
                puntoSoccorso = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PS", dbConn)
                If puntoSoccorso IsNot Nothing Then
                    AttestatoLavoratore.EliminaAttestatoLavoratore(puntoSoccorso.Codice, dbConn)
                End If
            Else
                puntoSoccorsoTemp = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "PS", dbConn)
                If puntoSoccorsoTemp Is Nothing Then
                    puntoSoccorso.CodiceLavoratore = codLavo
                    AttestatoLavoratore.InserisciAttestatoLavoratore(puntoSoccorso, dbConn)
                Else
                    puntoSoccorso.Codice = puntoSoccorsoTemp.Codice
                    puntoSoccorso.CodiceLavoratore = codLavo
                    AttestatoLavoratore.ModificaAttestatoLavoratore(puntoSoccorso, dbConn)
                End If
            End If

            'antincendio
            If antincendio Is Nothing Then
                antincendio = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "AI", dbConn)
                If antincendio IsNot Nothing Then
                    AttestatoLavoratore.EliminaAttestatoLavoratore(antincendio.Codice, dbConn)
                End If
            Else
                antincendioTemp = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, "AI", dbConn)
                If antincendioTemp Is Nothing Then
                    antincendio.CodiceLavoratore = codLavo
                    AttestatoLavoratore.InserisciAttestatoLavoratore(antincendio, dbConn)
                Else
                    antincendio.Codice = antincendioTemp.Codice
                    antincendio.CodiceLavoratore = codLavo
                    AttestatoLavoratore.ModificaAttestatoLavoratore(antincendio, dbConn)
                End If
            End If
        End If

        ' Published only after all writes are done, so the caller reads the values as saved; rs is
        ' assigned only here.
        nome = datore.Nominativo
        rs = datore.RSPP

        Me.Close()
    End Sub

    ''' <summary>
    ''' Proposes an expiry five years after the issue date; for example, an issue date in year N
    ''' gives the same day in year N+5. A default date leaves the expiry untouched, and the user can
    ''' still overwrite the proposal.
    ''' </summary>
    Private Sub txtDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataEmissione.LostFocus
        Dim data As Date = txtDataEmissione.Value
        If data <> New Date Then
            txtDataScadenza.Text = data.AddYears(5)
        End If
    End Sub

    ''' <summary>
    ''' First aid certificates get a three-year proposed expiry, computed the same way as the
    ''' RSPP/ASPP one.
    ''' </summary>
    Private Sub txtProntoSoccDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProntoSoccDataEmissione.LostFocus
        Dim data As Date = txtProntoSoccDataEmissione.Value
        If data <> New Date Then
            txtProntoSoccDataScadenza.Text = data.AddYears(3)
        End If
    End Sub

    ''' <summary>
    ''' Fire certificates also get three years; the rule is only a suggestion written into the
    ''' expiry control.
    ''' </summary>
    Private Sub txtAntincendioDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAntincendioDataEmissione.LostFocus
        Dim data As Date = txtAntincendioDataEmissione.Value
        If data <> New Date Then
            txtAntincendioDataScadenza.Text = data.AddYears(3)
        End If
    End Sub

End Class

' Edits one company worker as an RLS or RLST, with an optional "RS" certificate, reading and
' writing both through the shared OleDb connection. The constructor fills the controls when it is
' given a positive code. The confirm handler checks the name and builds a Lavoratore from the
' controls. It then inserts or updates the worker, and inserts, updates or deletes the certificate
' to match the form. The read-only properties let the caller read the resulting code, name and
' flag after the form closes.
Imports System.Data.OleDb

Public Class RLSForm

    Private dbConn As OleDbConnection
    Private codAz As Integer = -1
    ''' <summary>
    ''' -1 marks a new record: confirming then inserts, and this field takes the code the insert
    ''' returns.
    ''' </summary>
    Private codRls As Integer = -1
    Private nome As String = ""
    Private èRlst As Boolean = False

    ReadOnly Property Codice() As Integer
        Get
            Return codRls
        End Get
    End Property

    ReadOnly Property Nominativo() As String
        Get
            Return nome
        End Get
    End Property

    ReadOnly Property IsRlst() As Boolean
        Get
            Return èRlst

        End Get
    End Property

    Public Sub New(ByVal codRls As Integer, ByVal codAz As Integer, ByRef dbcon As OleDbConnection)
        Me.codRls = codRls
        Me.codAz = codAz
        Me.dbConn = dbcon
        InitializeComponent()
        ' A code of zero or less skips loading, so the form opens blank.
        If Me.codRls > 0 Then
            LoadRLST()
        End If
    End Sub

    Private Sub LoadRLST()
        Dim rls As Lavoratore = Lavoratore.DettaglioLavoratore(codRls, dbConn)
        With rls
            Me.txtAnag.Text = .Nominativo
            Me.txtLuogoNascita.Text = .LuogoNascita
            Me.txtDataNascita.Value = .DataNascita

            Me.txtDataDesignazione.Value = .DataInizioRLST
            Me.txtDataFineIncarico.Value = .DataFineRLST
            Me.txtDataINPS.Value = .DataComunicazioneInpsRLST

            If .IsRLST Then
                radioRLST.Checked = True
            Else
                radioRLS.Checked = True
            End If
        End With
        'carico l'attestato
        LoadAttestato(codRls)

        nome = rls.Nominativo
        èRlst = rls.IsRLST
    End Sub

    ''' <summary>
    ''' The lookup goes by worker code plus type "RS", not by a certificate code, which is why the
    ''' worker code is passed in. With no match the certificate fields keep their defaults.
    ''' </summary>
    Private Sub LoadAttestato(ByVal codAtt As Integer)
        If codAtt > 0 Then
            Dim att As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codAtt, "RS", dbConn)
            If Not att Is Nothing Then
                With att
                    Me.txtDataEmissione.Value = .DataEmissione
                    Me.txtEmittente.Text = .EnteEmittente
                    Me.txtDataScadenza.Value = .DataScadenza
                End With
            End If
        End If
    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        'controlli
        If Me.txtAnag.Text.Length = 0 Then
            MsgBox("Inserisci il nominativo dell'RLS/RLST!", MsgBoxStyle.Exclamation)
            txtAnag.Focus()
            Return
        End If

        ' An existing worker is reloaded first, so any stored fields this form does not show keep
        ' their values through the update.
        Dim rls As Lavoratore = If(codRls = -1, New Lavoratore, Lavoratore.DettaglioLavoratore(codRls, dbConn))
        With rls
            .CodiceAzienda = codAz
            .Nominativo = txtAnag.Text
            .LuogoNascita = txtLuogoNascita.Text
            .DataNascita = txtDataNascita.Value

            .DataInizioRLST = txtDataDesignazione.Value
            .DataFineRLST = txtDataFineIncarico.Value
            .DataComunicazioneInpsRLST = txtDataINPS.Value
            ' RLST is always set; IsRLST then records which of the two radio buttons was chosen.
            .RLST = True
            If radioRLS.Checked Then
                .IsRLST = False
            Else
                .IsRLST = True
            End If
        End With

        'attestato 
        Dim attestato As AttestatoLavoratore = Nothing
        ' A certificate counts as present if any one of the three fields is filled. A MinValue
        ' date or an empty issuer counts as blank.
        If txtDataEmissione.Value <> Date.MinValue Or txtEmittente.Text.Length > 0 Or _
           txtDataScadenza.Value <> Date.MinValue Then
            attestato = New AttestatoLavoratore
            With attestato
                .DataEmissione = txtDataEmissione.Value
                .EnteEmittente = txtEmittente.Text
                .DataScadenza = txtDataScadenza.Value
                .Tipologia = "RS"
            End With
        End If

        ' Only the exact value -1 takes the insert path; any other code is treated as an existing
        ' worker.
        If codRls = -1 Then
            'inserimento
            codRls = Lavoratore.InserisciLavoratore(rls, dbConn)
            'inserisco l'attestato
            If Not attestato Is Nothing Then
                attestato.CodiceLavoratore = codRls
                AttestatoLavoratore.InserisciAttestatoLavoratore(attestato, dbConn)
            End If
        Else
            rls.Codice = codRls
            Lavoratore.ModificaLavoratore(rls, dbConn)

            'attestato
            If attestato Is Nothing Then
                'eliminazione attestato
                attestato = AttestatoLavoratore.DettaglioAttestatoLavoratore(codRls, "RS", dbConn)
                ' Clearing all three certificate fields on an existing worker deletes its stored
                ' "RS" certificate, if there is one.
                If Not attestato Is Nothing Then
                    AttestatoLavoratore.EliminaAttestatoLavoratore(attestato.Codice, dbConn)
                End If
            Else
                ' The existing certificate is fetched only for its Codice, so the update hits that
                ' row rather than adding a second one.
                Dim att2 As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codRls, "RS", dbConn)
                If att2 Is Nothing Then
                    'inserimento
                    attestato.CodiceLavoratore = codRls
                    AttestatoLavoratore.InserisciAttestatoLavoratore(attestato, dbConn)
                Else
                    'modifica
                    attestato.Codice = att2.Codice
                    attestato.CodiceLavoratore = codRls
                    AttestatoLavoratore.ModificaAttestatoLavoratore(attestato, dbConn)
                End If
            End If
        End If

        ' Refreshed only on confirm; if the form is cancelled, the properties keep the values
        ' loaded at start.
        nome = rls.Nominativo
        èRlst = rls.IsRLST
        Me.Close()
    End Sub

    Private Sub txtDataEmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataEmissione.LostFocus
        Dim d As Date = txtDataEmissione.Value
        ' A blank date is skipped. Otherwise expiry defaults to one year on, e.g. an issue date of
        ' 15/03/2020 fills in 15/03/2021.
        If d <> Date.MinValue Then
            txtDataScadenza.Text = CStr(d.AddYears(1))
        End If
    End Sub
End Class

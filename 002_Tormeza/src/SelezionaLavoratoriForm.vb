' Lets the user choose which workers of one company hold one safety role, and saves that choice.
' The role is picked by a two-letter type code passed to the constructor. The constructor sets the
' title and the single-holder rule, then fills the grid with a tick taken from each worker's
' stored role flag. Confirm writes the ticks back worker by worker and sets confermato. The
' closing handler then fills InsiemeLavoratori from the grid, first reloading stored values if the
' form was closed without confirming.
Imports System.Data.OleDb

Public Class SelezionaLavoratoriForm

    ''' <summary>
    ''' Role code that chooses which Lavoratore flag is shown and which one is written; a code not
    ''' listed in the Select Case blocks gives the default title, no ticks and no flag change.
    ''' </summary>
    Private type As String
    Private codAz As Integer
    Private dbCon As OleDbConnection

    ' intero che mantiene la larghezza della griglia all'inizio
    Dim dgvLavoratoriWidth As Integer
    ''' <summary>
    ''' Keyed by worker code, with the name as value; filled only in FormClosing, so it stays empty
    ''' until the form closes.
    ''' </summary>
    Private insLavo As New Hashtable
    ''' <summary>
    ''' True for DL, RP, RS and RT, where the confirm handler refuses more than one ticked row.
    ''' </summary>
    Private onlyOne As Boolean = False
    ''' <summary>
    ''' Set only by a completed confirm; read in FormClosing to decide whether the grid is reloaded.
    ''' </summary>
    Private confermato As Boolean

    Public ReadOnly Property InsiemeLavoratori As Hashtable
        Get
            Return insLavo
        End Get
    End Property


    Public Sub New(ByVal type As String, ByVal codAz As Integer, ByRef dbCon As OleDbConnection)
        Me.type = type
        Me.codAz = codAz
        Me.dbCon = dbCon
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Read after InitializeComponent, once the grid exists, so the designer width becomes the
        ' fixed reference passed to GridViewResizer on every resize.
        Me.dgvLavoratoriWidth = dgvLavoratori.Size.Width
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Select Case type
            Case "DL"
                Me.Text = "Seleziona il datore di lavoro"
                onlyOne = True
            Case "RP"
                Me.Text = "Seleziona il responsabile al servizio di prevenzione e protezione"
                onlyOne = True
            Case "AP"
                Me.Text = "Seleziona gli addetti al servizio di prevenzione e protezione"
            Case "DI"
                Me.Text = "Seleziona i dirigenti"
            Case "PR"
                Me.Text = "Seleziona i preposti"
            Case "PS"
                Me.Text = "Seleziona gli addetti al servizio di primo soccorso"
            Case "AI"
                Me.Text = "Seleziona gli addetti al servizio antincendio e di evacuazione"
            Case "RS", "RT"
                Me.Text = "Seleziona l'RLS/RLST"
                onlyOne = True
        End Select

        Call LoadLavoratori()

    End Sub

    Private Sub LoadLavoratori()
        ' Rows.Add fills cells by column position, so the designer columns must run Seleziona,
        ' LavoId, LavoNome for the named cell lookups elsewhere to match.
        Dim listaLavo As List(Of Lavoratore) = Lavoratore.ListaLavoratori("", codAz, dbCon)
        For Each dett As Lavoratore In listaLavo
            Dim lavoratoreOk As Boolean = True
            Dim mansione As Boolean = False
            Select Case type
                Case "DL"
                    If dett.Datore Then
                        mansione = True
                    End If
                Case "RP"
                    If dett.RSPP Then
                        mansione = True
                    End If
                Case "AP"
                    ' In AP mode, workers who are already RSPP are left out of the grid, so they
                    ' can neither be ticked as ASPP nor be touched by the confirm loop.
                    If dett.RSPP Then
                        lavoratoreOk = False
                    End If
                    If dett.ASPP Then
                        mansione = True
                    End If
                Case "DI"
                    If dett.Dirigente Then
                        mansione = True
                    End If
                Case "PR"
                    If dett.Preposto Then
                        mansione = True
                    End If
                Case "PS"
                    If dett.ProntoSoccorso Then
                        mansione = True
                    End If
                Case "AI"
                    If dett.Antincendio Then
                        mansione = True
                    End If
                Case "RS", "RT"
                    If dett.RLST Then
                        mansione = True
                    End If
            End Select
            If lavoratoreOk Then
                dgvLavoratori.Rows.Add(mansione, dett.Codice, dett.Nominativo)
            End If
        Next

    End Sub

    Private Sub SelezionaLavoratoriForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' On cancel the saved ticks are reloaded, so InsiemeLavoratori holds the saved selection.
        If Not confermato Then dgvLavoratori.Rows.Clear() : LoadLavoratori()
        For Each dgvr As DataGridViewRow In dgvLavoratori.Rows
            If dgvr.Cells("Seleziona").Value = True Then
                ' Hashtable.Add throws on a repeated key, so this relies on each worker code
                ' appearing in only one row; the grid is cleared before any reload.
                insLavo.Add(dgvr.Cells("LavoId").Value, dgvr.Cells("LavoNome").Value)
            End If
        Next

    End Sub

    Private Sub SelezionaLavoratoriForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        GridViewResizer.Resize(dgvLavoratori, dgvLavoratoriWidth)

    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click

        ' Closes without setting confermato, so FormClosing discards the on-screen ticks; the
        ' window's close box takes the same path.
        Me.Close()

    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        ' Ticked rows are counted before anything is written, so a single-holder role can be
        ' rejected. For example, two ticked rows in DL mode give n = 2, which shows the message
        ' and leaves the form open with its ticks. Zero ticks pass.
        Dim n As Integer = 0
        For Each dgvr As DataGridViewRow In dgvLavoratori.Rows
            If dgvr.Cells("Seleziona").Value = True Then
                n = n + 1
            End If
        Next
        If onlyOne And n > 1 Then
            Dim msg As String = ""
            Select Case type
                Case "DL"
                    msg = "E' possibile selezionare un solo datore di lavoro!"
                Case "RP"
                    msg = "E' possibile selezionare un solo RSPP!"
                Case "RS", "RT"
                    msg = "E' possibile selezionare un solo RLS/RLST!"
            End Select
            MsgBox(msg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        For Each dgvr As DataGridViewRow In dgvLavoratori.Rows

            ' Every row is saved, ticked or not, so unticking clears the stored flag just as
            ' ticking sets it.
            Dim selezionato As Boolean = dgvr.Cells("Seleziona").Value
            Dim codLavo As Integer = dgvr.Cells("LavoId").Value
            ' modifico nella tabella corso
            Dim lavo As Lavoratore = Lavoratore.DettaglioLavoratore(codLavo, dbCon)
            Select Case type
                Case "DL"
                    lavo.Datore = selezionato
                Case "RP"
                    lavo.RSPP = selezionato
                Case "AP"
                    lavo.ASPP = selezionato
                Case "DI"
                    lavo.Dirigente = selezionato
                Case "PR"
                    lavo.Preposto = selezionato
                Case "PS"
                    lavo.ProntoSoccorso = selezionato
                Case "AI"
                    lavo.Antincendio = selezionato
                Case "RS", "RT"
                    lavo.RLST = selezionato
                    ' RT also sets IsRLST to True on every row, ticked or not, while RS leaves
                    ' IsRLST as stored.
                    If type.Equals("RT") Then
                        lavo.IsRLST = True
                    End If
            End Select

            Lavoratore.ModificaLavoratore(lavo, dbCon)
            ' An unticked worker loses the certificate stored for this role, looked up by worker
            ' code and type code; a worker without one is skipped.
            If Not selezionato Then
                Dim attest As AttestatoLavoratore = AttestatoLavoratore.DettaglioAttestatoLavoratore(codLavo, type, dbCon)
                If attest IsNot Nothing Then
                    AttestatoLavoratore.EliminaAttestatoLavoratore(attest.Codice, dbCon)
                End If
            End If
        Next
        ' Set before Close so FormClosing keeps the just-saved ticks instead of reloading them.
        confermato = True
        Me.Close()

    End Sub
End Class

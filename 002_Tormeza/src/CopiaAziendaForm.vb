Imports System.Data.OleDb

''' <summary>
''' A dialog that takes the code of an existing company and, when confirmed, creates a new company
''' from it together with copies of its related records. The code can be typed in or picked from a
''' search form.
''' </summary>
Public Class CopiaAziendaForm
    ''' <summary>
    ''' The connection and options come from the caller and are passed on to every data call and to
    ''' the search form. This class never opens or closes the connection.
    ''' </summary>
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)
        Me.opz = opz
        Me.dbCon = dbCon
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Keeps the name box in step with the code box when focus leaves it. A numeric code found in
    ''' the database shows that company's name. Empty text, non-numeric text or an unknown code
    ''' clears the name.
    ''' </summary>
    Private Sub txtCodice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice.LostFocus
        Dim codice As Integer
        If txtCodice.Text.Length > 0 AndAlso Integer.TryParse(txtCodice.Text, codice) Then
            If Azienda.EsisteAzienda(codice, dbCon) Then
                txtAzRagSoc.Text = Azienda.DettaglioAzienda(codice, dbCon).RagioneSociale
            Else
                txtAzRagSoc.Text = ""
            End If
        Else
            txtAzRagSoc.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The search dialog is modal, so its selected code is read only after it closes. A value of -1
    ''' or lower counts as no selection and leaves both boxes as they were.
    ''' </summary>
    Private Sub ButtonCercaAzienda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCercaAzienda.Click
        Dim aziende As New AziendeRicercaForm(opz, dbCon)
        aziende.Icon = Me.Icon
        aziende.ShowDialog()
        Dim CodAzienda As Integer = aziende.CodiceAziendaSelezionata
        aziende.Dispose()
        If CodAzienda > -1 Then
            txtCodice.Text = CStr(CodAzienda)
            txtAzRagSoc.Text = Azienda.DettaglioAzienda(CodAzienda, dbCon).RagioneSociale
        End If
    End Sub
    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks run in order: empty text first, then non-numeric text or a code with no matching
    ''' company. OrElse keeps CInt and EsisteAzienda from running on text that failed TryParse. For
    ''' example, "12a" fails TryParse and gets the second message.
    ''' </summary>
    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click
        If txtCodice.Text.Length = 0 Then
            MsgBox("Seleziona l'azienda da copiare!", MsgBoxStyle.Exclamation)
            txtCodice.Focus()
        ElseIf Not Integer.TryParse(txtCodice.Text, Nothing) OrElse Not Azienda.EsisteAzienda(CInt(txtCodice.Text), dbCon) Then
            MsgBox("Il codice inserito non è associato a nessun'azienda!", MsgBoxStyle.Exclamation)
            txtCodice.Focus()
        Else
            ' The wait cursor is reset to default at the end of this branch, whether or not the
            ' insert succeeds.
            Me.Cursor = Cursors.WaitCursor
            Dim CodiceAziendaDaCopiare As Integer = CInt(txtCodice.Text)
            Dim AziendaDaCopiare As Azienda = Azienda.DettaglioAzienda(CodiceAziendaDaCopiare, dbCon)
            ' The loaded record is reused as the new one. Its code is replaced with the value from
            ' Azienda.GetCode, and its name gets a prefix, so "Rossi" becomes "Copia di Rossi".
            With AziendaDaCopiare
                .Codice = Azienda.GetCode(dbCon)
                .RagioneSociale = "Copia di " & .RagioneSociale
            End With
            ' Related records are copied only when the insert returns True. Otherwise nothing more
            ' is written and no message is shown.
            If Azienda.InserisciAzienda(AziendaDaCopiare, dbCon) Then
                Dim CodiceNuovaAzienda As Integer = AziendaDaCopiare.Codice
                'Copio le sedi
                Dim sedeCorrente As Sede
                ' A value of -1 means no branch has been inserted yet. The code returned for the
                ' first inserted branch is kept as the operational branch. If the source company
                ' has no branches, it stays -1 and is stored as "-1".
                Dim CodiceSedeOperativa As Integer = -1
                For Each sedeCorrente In Sede.ListaSedi(CodiceAziendaDaCopiare, dbCon)
                    With sedeCorrente
                        .CodiceAzienda = CodiceNuovaAzienda
                    End With
                    Dim CodiceNuovaSede As Integer = Sede.InserisciSede(sedeCorrente, dbCon)
                    If CodiceSedeOperativa = -1 Then
                        'Mantengo la prima che ho inserito
                        CodiceSedeOperativa = CodiceNuovaSede
                    End If
                Next
                ' The company row was written before its branches existed. It is therefore updated
                ' afterwards with the new branch code, which is stored as a string.
                AziendaDaCopiare.CodiceSedeOperativa = CStr(CodiceSedeOperativa)
                'Modifico la sede operativa dell'azienda
                Azienda.ModificaAzienda(AziendaDaCopiare, dbCon)

                'Copio il Rappresentante Legale
                Dim rl As RappresentanteLegale = RappresentanteLegale.DettaglioRappresentanteLegaleAzienda(CodiceAziendaDaCopiare, dbCon)
                ' The lookup may return Nothing, in which case the legal representative is simply
                ' not copied. The doctor below is handled the same way.
                If rl IsNot Nothing Then
                With rl
                    .CodiceAzienda = CodiceNuovaAzienda
                End With
                RappresentanteLegale.InserisciRappresentanteLegale(rl, dbCon)
                End If

                'Copio il Medico Competente
                Dim m As Medico = Medico.DettaglioMedicoAzienda(CodiceAziendaDaCopiare, dbCon)
                If m IsNot Nothing Then
                With m
                    .CodiceAzienda = CodiceNuovaAzienda
                End With
                Medico.InserisciMedico(m, dbCon)
                End If

                'Copio i lavoratori
                Dim lavoratoreCorrente As Lavoratore
                ' Workers, areas, equipment, raw materials and roles each follow one pattern:
                ' every record read for the source company is re-pointed at the new company code
                ' and inserted as is. An empty string is passed as the first filter argument.
                For Each lavoratoreCorrente In Lavoratore.ListaLavoratori("", CodiceAziendaDaCopiare, dbCon)
                    With lavoratoreCorrente
                        .CodiceAzienda = CodiceNuovaAzienda
                    End With
                    Lavoratore.InserisciLavoratore(lavoratoreCorrente, dbCon)
                Next

                'Copio le Aree
                Dim areaCorrente As Area
                For Each areaCorrente In Area.ListaAree(CodiceAziendaDaCopiare, dbCon)
                    With areaCorrente
                        .CodiceAzienda = CodiceNuovaAzienda
                    End With
                    Area.InserisciArea(areaCorrente, dbCon)
                Next

                'Copio le Attrezzature
                Dim attrezzaturaCorrente As Attrezzatura
                For Each attrezzaturaCorrente In Attrezzatura.ListaAttrezzature(CodiceAziendaDaCopiare, dbCon)
                    With attrezzaturaCorrente
                        .CodiceAzienda = CodiceNuovaAzienda
                    End With
                    Attrezzatura.InserisciAttrezzatura(attrezzaturaCorrente, dbCon)
                Next

                'Copio le Materie Prime
                Dim materiaPrimaCorrente As MateriaPrima
                For Each materiaPrimaCorrente In MateriaPrima.ListaMateriePrime(CodiceAziendaDaCopiare, dbCon)
                    With materiaPrimaCorrente
                        .CodiceAzienda = CodiceNuovaAzienda

                    End With
                    MateriaPrima.InserisciMateriaPrima(materiaPrimaCorrente, dbCon)
                Next

                'Copio le Mansioni
                Dim mansioneCorrente As Mansione
                For Each mansioneCorrente In Mansione.ListaMansioni(CodiceAziendaDaCopiare, dbCon)
                    With mansioneCorrente
                        .CodiceAzienda = CodiceNuovaAzienda
                    End With
                    Mansione.InserisciMansione(mansioneCorrente, dbCon)
                Next

                'Copio le Attività
                Dim attivita As Attività
                ' Activities are not re-pointed here. Duplica gets each source activity's code and
                ' the new company code.
                For Each attivita In Attività.ListaAttività(CodiceAziendaDaCopiare, dbCon)
                    Attività.Duplica(attivita.Codice, CodiceNuovaAzienda, dbCon)
                Next

                ' The message reports the code assigned to the new company, for example "[57]"
                ' when GetCode returned 57.
                MsgBox("Elaborazione terminata correttamente." & Environment.NewLine & _
                    "La nuova azienda è stata creata con il codice [" & CodiceNuovaAzienda & "]", MsgBoxStyle.Information)
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class

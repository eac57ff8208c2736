''' <summary>
''' Form that edits the expiry date, location and notes of a DocumentoAllegato. The constructor
''' loads the object's values into the controls. Confirming writes them back to that same object and
''' saves it through ModificaDocumentoAllegato on the given connection. OperazioneConfermata then
''' tells the caller whether the save ran.
''' </summary>
Public Class DatiDocumentoAllegatoForm

    ''' <summary>
    ''' Stays False when the form is closed by Annulla or the window itself, so callers can skip
    ''' refreshing.
    ''' </summary>
    Private confermato As Boolean = False
    Private docAll As DocumentoAllegato = Nothing
    Private dbCon As System.Data.OleDb.OleDbConnection

    Public ReadOnly Property OperazioneConfermata() As Boolean
        Get
            Return confermato
        End Get
    End Property

    Public Sub New(ByRef docAll As DocumentoAllegato, ByRef opz As Opzioni, _
                   ByRef dbCon As System.Data.OleDb.OleDbConnection)

        InitializeComponent()

        Me.docAll = docAll

        Me.dbCon = dbCon

        With docAll

            ' An empty expiry date leaves the picker unchecked rather than showing a meaningless
            ' value.
            If .DataScadenza <> Nothing Then
                dtpScad.Checked = True
                dtpScad.Value = .DataScadenza
            Else
                dtpScad.Checked = False
            End If

            txtUbicaz.Text = .Ubicazione
            txtNote.Text = .Note

        End With

    End Sub

    Private Sub ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulla.Click
        Me.Close()
    End Sub

    Private Sub ButtonConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConferma.Click

        With docAll

            If dtpScad.Checked Then
                .DataScadenza = dtpScad.Value
            Else
                .DataScadenza = Nothing
            End If

            .Ubicazione = txtUbicaz.Text
            .Note = txtNote.Text

        End With

        ' Runs before the flag is set, so if saving throws, OperazioneConfermata stays False and
        ' the form stays open.
        Call DocumentoAllegato.ModificaDocumentoAllegato(docAll, dbCon)

        confermato = True

        Me.Close()

    End Sub

End Class

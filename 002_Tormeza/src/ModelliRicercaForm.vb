Option Explicit On

Imports System.Data.Common
Imports System.Data.OleDb

Public Class ModelliRicercaForm

    Private dbCon As OleDbConnection
    Private opz As Opzioni
    Private codMod As Integer = -1
    Private ricercaAutomatica As Boolean = True ' flag ricerca automatica
    Private tipoCampo As String = "testo"
    Private numMod As Integer ' numero totale di modulistica

    Dim dataTable As DataTable
    Private dgvLegislazioneWidth As Integer = -1

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    ''' <param name="opz">oggetto contenente la configurazione dell'applicazione</param>
    ''' <param name="dbCon">connessione al db</param>
    ''' <remarks></remarks>
    Public Sub New(ByRef opz As Opzioni, ByRef dbCon As OleDbConnection)

        Me.opz = opz
        Me.dbCon = dbCon
        ' The automatic search setting is read once here. Changing the options later has no effect
        ' on an open form.
        ricercaAutomatica = Me.opz.RicercaAutomatica

        ' This call is required by the designer.
        InitializeComponent()

        ' carichiamo le dimensioni standard della griglia
        dgvLegislazioneWidth = dgvLegislazione.Size.Width

        ' impostiamo la selezione del campo e del criterio di ricerca di default
        cmbCampo.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so no search runs
        ' while the form is being built.
        cmbCriteri.SelectedIndex = 0

        ' recuperiamo il numero totale di modulistica
        Dim sql As String = "SELECT COUNT(ModCod) FROM Modelli"
        ' ExecuteReader needs dbCon to be already open. This constructor never opens or closes it.
        Dim dbcmd As New OleDbCommand(sql, dbCon)
        Dim reader As OleDbDataReader = dbcmd.ExecuteReader()
        While reader.Read()
            ' COUNT returns a single row. If the value is NULL, numMod stays at 0.
            If Not reader.IsDBNull(0) Then
                numMod = reader.GetInt32(0)
            End If
        End While
        reader.Close()
        dbcmd.Dispose()

        ' carichiamo la griglia con le modulistiche
        sql = "SELECT ModCod, ModDescr FROM Modelli"
        Dim dbSet As New DataSet
        Dim sqlDataAdapter As New OleDb.OleDbDataAdapter(sql, Me.dbCon)
        sqlDataAdapter.Fill(dbSet)
        dataTable = dbSet.Tables(0)
        dbSet.Dispose()
        sqlDataAdapter.Dispose()
        LoadModulistica(dataTable)

    End Sub

    ''' <summary>
    ''' Carica i dati sulla Grid che gli viene passata
    ''' </summary>
    ''' <param name="dt">tabella con i dati da visualizzare</param>
    ''' <remarks></remarks>
    Private Sub LoadModulistica(ByVal dt As DataTable)

        ' settiamo il datasource
        dgvLegislazione.DataSource = dt

        ' inizializziamo la struttura della grid
        dgvLegislazione.Columns("ModCod").Visible = False
        dgvLegislazione.Columns("ModDescr").Width = 448
        dgvLegislazione.Columns("ModDescr").HeaderText = "Descrizione"

        ' impostiamo il totale della griglia
        labelTotale.Text = dgvLegislazione.RowCount & " di " & numMod

        ' resize della griglia in base ai dati
        Call GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)

    End Sub

    ''' <summary>
    ''' Propriertà pubblica per ottenere il codice della modulistica selezionata
    ''' </summary>
    ''' <value></value>
    ''' <returns>il codice della modulistica selezionata</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CodiceModulisticaSelezionata() As String
        Get
            ' codMod is set only by a double-click, so closing the form without choosing returns
            ' "-1".
            Return CStr(codMod)
        End Get
    End Property

    ''' <summary>
    ''' Metodo di ricerca effettiva della modulistica
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Cerca()

        Dim valRicerca As String = Me.txtValore.Text.Replace("'", "''") ' messaggio di ricerca
        Dim filtroRicerca As String = "" ' Filtro di ricerca

        ' andiamo a costruire il filtro di ricerca
        If valRicerca.Length > 0 Then
            filtroRicerca = "ModDescr "
            ' These labels must match the cmbCriteri items exactly, both in the designer and in
            ' cmbCampo_SelectionChangeCommitted. Any other text, "Diverso da" included, falls
            ' through to Case Else and builds a "<>" filter.
            Select Case cmbCriteri.SelectedItem
                Case "Contiene"
                    filtroRicerca &= " LIKE '%" & EscapeLike(valRicerca) & "%'"
                Case "Inizia con"
                    filtroRicerca &= " LIKE '" & EscapeLike(valRicerca) & "%'"
                Case "Finisce con"
                    filtroRicerca &= " LIKE '%" & EscapeLike(valRicerca) & "'"
                Case "Uguale a"
                    Select Case Me.tipoCampo
                        Case "testo"
                            filtroRicerca &= " = '" & valRicerca & "'"
                        Case "data"
                            filtroRicerca &= " = # " & valRicerca & "#"
                        Case Else
                            filtroRicerca &= " = " & valRicerca
                    End Select
                Case "Maggiore di"
                    Select Case Me.tipoCampo
                        Case "testo"
                            filtroRicerca &= " > '" & valRicerca & "'"
                        Case "data"
                            filtroRicerca &= " > # " & valRicerca & "#"
                        Case Else
                            filtroRicerca &= " > " & valRicerca
                    End Select
                Case "Maggiore uguale di"
                    Select Case Me.tipoCampo
                        Case "testo"
                            filtroRicerca &= " >= '" & valRicerca & "'"
                        Case "data"
                            filtroRicerca &= " >= # " & valRicerca & "#"
                        Case Else
                            filtroRicerca &= " >= " & valRicerca
                    End Select
                Case "Minore uguale di"
                    Select Case Me.tipoCampo
                        Case "testo"
                            filtroRicerca &= " <= '" & valRicerca & "'"
                        Case "data"
                            filtroRicerca &= " <= # " & valRicerca & "#"
                        Case Else
                            filtroRicerca &= " <= " & valRicerca
                    End Select
                Case "Minore di"
                    Select Case Me.tipoCampo
                        Case "testo"
                            filtroRicerca &= " < '" & valRicerca & "'"
                        Case "data"
                            filtroRicerca &= " < # " & valRicerca & "#"
                        Case Else
                            filtroRicerca &= " < " & valRicerca
                    End Select
                Case Else
                    Select Case Me.tipoCampo
                        Case "testo"
                            filtroRicerca &= " <> '" & valRicerca & "'"
                        Case "data"
                            filtroRicerca &= " <> # " & valRicerca & "#"
                        Case Else
                            filtroRicerca &= " <> " & valRicerca
                    End Select
            End Select
        End If

        ' creiamo una nuova datatable e la riempiamo usando il filtro applicato sulla precedente
        Dim dtNew As DataTable = dataTable.Clone
        Dim dr As DataRow
        ' Select takes a DataTable expression run on the rows in memory, not a query to the
        ' database. An empty filter returns every row, so an empty search box shows the whole
        ' list.
        For Each dr In dataTable.Select(filtroRicerca)
            dtNew.ImportRow(dr)
        Next

        ' carichiamo nella griglia la nuova datatable
        LoadModulistica(dtNew)

    End Sub

    ''' <summary>
    ''' Evento che scatta sull'azione sulla tastiera dell'utente sul campo valore
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtValore_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValore.KeyUp

        ' verifichiamo se è attivata la ricerca automatica
        If ricercaAutomatica Then
            ' cambiamo il cursore e andiamo a fare la ricerca vera e propria
            CType(sender, TextBox).Cursor = Cursors.WaitCursor
            ' KeyUp fires for every key, arrows included, so with automatic search on, the filter
            ' is rebuilt on each key release.
            Cerca()
            ' reimpostiamo il cursore degli eventi
            CType(sender, TextBox).Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Doppio click su una riga della lista della modulistica
    ''' </summary>
    ''' <param name="sender">oggetto che invoca il metodo</param>
    ''' <param name="e">evento scatenante</param>
    ''' <remarks></remarks>
    Private Sub dgvLegislazione_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLegislazione.CellMouseDoubleClick, dgvLegislazione.RowHeaderMouseDoubleClick

        ' A RowIndex of -1 means the click was on the column header, which has no template.
        If e.RowIndex >= 0 Then
            Dim dttW As DataGridViewRow = dgvLegislazione.Rows(e.RowIndex)
            ' Cell 0 holds ModCod because the query selects it first and the columns are generated
            ' in that order. Hiding the column does not clear its value.
            Dim prvId As Integer = CInt(dttW.Cells(0).Value)
            ' The code is stored before the form closes, so the caller can read
            ' CodiceModulisticaSelezionata afterwards.
            codMod = prvId
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' evento di click buttonCerca
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buttonCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCerca.Click

        ' effettuiamo la ricerca
        ' cambiamo il cursore e andiamo a fare la ricerca vera e propria
        CType(sender, Button).Cursor = Cursors.WaitCursor
        Cerca()
        ' reimpostiamo il cursore degli eventi
        CType(sender, Button).Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Evento che scatta sulla selezione del campo da ricercare
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbCampo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectionChangeCommitted

        Me.Cursor = Cursors.WaitCursor

        ' resettiamo i campi dei criteri e del valore
        txtValore.Text = ""
        txtValore.Visible = True
        ' The criteria list is rebuilt with the same items as the designer, and tipoCampo is reset
        ' to "testo", before searching again.
        cmbCriteri.Items.Clear()

        ' riempiamo il combo con i dati aggiornati
        Dim elencoCriteri() As String = New String() {"Inizia con", "Contiene", "Finisce con", "Uguale a", "Maggiore di", "Maggiore uguale di", "Minore uguale di", "Minore di", "Diverso da"}
        cmbCriteri.Items.AddRange(elencoCriteri)

        ' settiamo il tipo di campo
        tipoCampo = "testo"

        ' settiamo la selezione di default dei criteri
        cmbCriteri.SelectedIndex = 0

        ' cambio il focus al text box
        txtValore.Focus()

        ' eseguiamo la ricerca
        Cerca()

        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Evento che scatta sulla selezione dei criteri da ricercare
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbCriteri_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCriteri.SelectionChangeCommitted

        Me.Cursor = Cursors.WaitCursor

        ' eseguiamo la ricerca
        Cerca()

        ' cambio il focus al text box
        txtValore.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub dgvLegislazione_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvLegislazione.Resize

        Call GridViewResizer.Resize(dgvLegislazione, dgvLegislazioneWidth)

    End Sub

End Class

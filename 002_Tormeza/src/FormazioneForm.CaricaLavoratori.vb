' Fills the training form's checked lists with the company's workers and keeps a List(Of
' Lavoratore) beside each checked list, adding a worker and its label in the same step so that
' item index i in a checked list is the worker at index i in its backing list. The constructor
' stores the company code, options and connection, builds the controls, then runs the loaders,
' which query through that connection. LoadLavoratori puts each eligible worker into every list,
' pre-checking items from the worker's role flags or, for the three risk lists, from the company's
' ATECO risk level. The public string fields give one relative resource path per course and
' document kind.
Partial Public Class FormazioneForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Company key passed to every query in this class; it stays -1 until the constructor assigns
    ''' it.
    ''' </summary>
    Private codAz As Integer = -1

    Private codFormPrep As Integer = -1
    Private codFormDir As Integer = -1
    Private codFormLavA As Integer = -1
    Private codFormLavM As Integer = -1
    Private codFormLavB As Integer = -1
    Private codFormAI As Integer = -1
    Private codFormPS As Integer = -1

    ''' <summary>
    ''' Backing lists matched by index to chkListDir, chkListPrep, the three risk lists, chkListAI
    ''' and chkListPS; listaLav alone backs chkListLavA, chkListLavM and chkListLavB.
    ''' </summary>
    Private listaDiri As New List(Of Lavoratore)
    Private listaPrep As New List(Of Lavoratore)
    Private listaLav As New List(Of Lavoratore)
    Private listaAI As New List(Of Lavoratore)
    Private listaPS As New List(Of Lavoratore)

    ''' <summary>
    ''' Each path starts with a backslash; each of the five worker groups has communication,
    ''' programme, register, certificate and test files.
    ''' </summary>
    Public docComDir As String = "\res\1\DIRIGENTI_COMUNICAZIONE.dat"
    Public docProgDir As String = "\res\1\DIRIGENTI_PROGRAMMA.dat"
    Public docRegDir As String = "\res\1\DIRIGENTI_REGISTRO.dat"
    Public docAttDir As String = "\res\1\DIRIGENTI_ATTESTATO.dat"
    Public docTestDir As String = "\res\1\DIRIGENTI_TEST.dat"

    Public docComPrep As String = "\res\1\PREPOSTI_COMUNICAZIONE.dat"
    Public docProgPrep As String = "\res\1\PREPOSTI_PROGRAMMA.dat"
    Public docRegPrep As String = "\res\1\PREPOSTI_REGISTRO.dat"
    Public docAttPrep As String = "\res\1\PREPOSTI_ATTESTATO.dat"
    Public docTestPrep As String = "\res\1\PREPOSTI_TEST.dat"

    Public docComLavA As String = "\res\1\ALTO_COMUNICAZIONE.dat"
    Public docProgLavA As String = "\res\1\ALTO_PROGRAMMA.dat"
    Public docRegLavA As String = "\res\1\ALTO_REGISTRO.dat"
    Public docAttLavA As String = "\res\1\ALTO_ATTESTATO.dat"
    Public docTestLavA As String = "\res\1\ALTO_TEST.dat"

    Public docComLavM As String = "\res\1\MEDIO_COMUNICAZIONE.dat"
    Public docProgLavM As String = "\res\1\MEDIO_PROGRAMMA.dat"
    Public docRegLavM As String = "\res\1\MEDIO_REGISTRO.dat"
    Public docAttLavM As String = "\res\1\MEDIO_ATTESTATO.dat"
    Public docTestLavM As String = "\res\1\MEDIO_TEST.dat"

    Public docComLavB As String = "\res\1\BASSO_COMUNICAZIONE.dat"
    Public docProgLavB As String = "\res\1\BASSO_PROGRAMMA.dat"
    Public docRegLavB As String = "\res\1\BASSO_REGISTRO.dat"
    Public docAttLavB As String = "\res\1\BASSO_ATTESTATO.dat"
    Public docTestLavB As String = "\res\1\BASSO_TEST.dat"

    ''' <summary>
    ''' The INC groups have three levels but only register, certificate and test files, with no
    ''' communication or programme file.
    ''' </summary>
    Public docRegAIA As String = "\res\1\INCALTO_REGISTRO.dat"
    Public docAttAIA As String = "\res\1\INCALTO_ATTESTATO.dat"
    Public docTestAIA As String = "\res\1\INCALTO_TEST.dat"
    Public docRegAIM As String = "\res\1\INCMEDIO_REGISTRO.dat"
    Public docAttAIM As String = "\res\1\INCMEDIO_ATTESTATO.dat"
    Public docTestAIM As String = "\res\1\INCMEDIO_TEST.dat"
    Public docRegAIB As String = "\res\1\INCBASSO_REGISTRO.dat"
    Public docAttAIB As String = "\res\1\INCBASSO_ATTESTATO.dat"
    Public docTestAIB As String = "\res\1\INCBASSO_TEST.dat"

    ''' <summary>
    ''' The PS groups come in an A and a B variant, again with only register, certificate and test
    ''' files.
    ''' </summary>
    Public docRegPSA As String = "\res\1\PSA_REGISTRO.dat"
    Public docAttPSA As String = "\res\1\PSA_ATTESTATO.dat"
    Public docTestPSA As String = "\res\1\PSA_TEST.dat"
    Public docRegPSB As String = "\res\1\PSB_REGISTRO.dat"
    Public docAttPSB As String = "\res\1\PSB_ATTESTATO.dat"
    Public docTestPSB As String = "\res\1\PSB_TEST.dat"

#Region "Funzioni aggiuntive"


    ''' <summary>
    ''' The fields must be set before the loaders run because they read codAz and dbCon; the ByRef
    ''' arguments are only copied into fields, so later reassigning those fields leaves the caller's
    ''' variables unchanged.
    ''' </summary>
    Public Sub New(ByVal codAz As Integer, ByRef opz As Opzioni, ByRef dbCon As OleDb.OleDbConnection)
        Me.codAz = codAz
        Me.opz = opz
        Me.dbCon = dbCon
        Me.InitializeComponent()
        LoadFormazioni()
        LoadLavoratori()

    End Sub

    ''' <summary>
    ''' Queries category "DI", skips employers and external RSPP, and adds each remaining worker as
    ''' a checked item; calling it after LoadLavoratori appends to the same parallel lists, so
    ''' indexes still match.
    ''' </summary>
    Private Sub LoadDirigenti()
        Dim listaLav As List(Of Lavoratore) = Lavoratore.ListaLavoratori("DI", codAz, dbCon)
        For Each l As Lavoratore In listaLav
            If Not l.Datore And Not l.RSPPEsterno Then
                Me.chkListDir.Items.Add(l.Nominativo, True)
                listaDiri.Add(l)
            End If
        Next
        ' The count includes workers added by any earlier loader, not only this call.
        If Me.listaDiri.Count > 0 Then
            Me.chkSelTuttiDir.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as LoadDirigenti, with category "PR" and the preposti lists.
    ''' </summary>
    Private Sub LoadPreposti()
        Dim listaLav As List(Of Lavoratore) = Lavoratore.ListaLavoratori("PR", codAz, dbCon)
        For Each l As Lavoratore In listaLav
            If Not l.Datore And Not l.RSPPEsterno Then
                Me.chkListPrep.Items.Add(l.Nominativo, True)
                listaPrep.Add(l)
            End If
        Next
        If Me.listaPrep.Count > 0 Then
            Me.chkSelTuttiPrep.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with category "AI" and the INC lists.
    ''' </summary>
    Private Sub LoadAnticendio()
        Dim listaLav As List(Of Lavoratore) = Lavoratore.ListaLavoratori("AI", codAz, dbCon)
        For Each l As Lavoratore In listaLav
            If Not l.Datore And Not l.RSPPEsterno Then
                Me.chkListAI.Items.Add(l.Nominativo, True)
                listaAI.Add(l)
            End If
        Next
        If Me.listaAI.Count > 0 Then
            Me.chkSelTuttiAI.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with category "PS" and the PS lists.
    ''' </summary>
    Private Sub LoadPrimoSoccorso()
        Dim listaLav As List(Of Lavoratore) = Lavoratore.ListaLavoratori("PS", codAz, dbCon)
        For Each l As Lavoratore In listaLav
            If Not l.Datore And Not l.RSPPEsterno Then
                Me.chkListPS.Items.Add(l.Nominativo, True)
                listaPS.Add(l)
            End If
        Next
        If Me.listaPS.Count > 0 Then
            Me.chkSelTuttiPS.Checked = True
        End If
    End Sub


    Private Sub LoadLavoratori()
        Dim rischioName As String = ""
        Dim CodiceAteco As String = Azienda.DettaglioAzienda(codAz, dbCon).CodiceATECO
        ' With no ATECO code, rischioName stays empty and matches none of the three levels, so no
        ' risk list gets checked items or a select-all.
        If CodiceAteco.Length > 0 Then rischioName = Ateco.DettaglioAteco(CodiceAteco, dbCon).Livello

        Dim lav As List(Of Lavoratore) = Lavoratore.ListaLavoratori("", codAz, dbCon)
        For Each l As Lavoratore In lav
            ' Unlike the category loaders, RLST workers are also excluded here.
            If Not l.Datore And Not l.RSPPEsterno And Not l.IsRLST Then
                Dim mans As String = ""
                If l.Mansioni.Length > 0 Then
                    ' Mansioni holds numeric task ids separated by semicolons; empty pieces such
                    ' as one after a trailing ";" are skipped, and a non-numeric piece makes CInt
                    ' throw.
                    Dim lstMans As String() = l.Mansioni.Split(";")
                    For Each sMans As String In lstMans
                        If sMans.Length > 0 Then
                            mans += Mansione.DettaglioMansione(CInt(sMans), dbCon).Nome + ","
                        End If
                    Next
                    ' Drops the trailing comma, so ids "3;7;" yield "NameOf3,NameOf7".
                    If mans.Length > 0 Then mans = mans.Substring(0, mans.Length - 1)
                End If
                Dim labels As String = l.Nominativo
                ' A label reads like "Nominativo (Task1,Task2)", or just the name when no task
                ' resolves.
                If mans.Length > 0 Then labels += " (" + mans + ")"
                'dirigenti
                listaDiri.Add(l)
                ' Every eligible worker is added to every list, and only the checkmark varies,
                ' which keeps indexes aligned across all seven lists.
                If l.Dirigente Then
                    Me.chkListDir.Items.Add(labels, True)
                Else
                    Me.chkListDir.Items.Add(labels, False)
                End If
                'Preposti
                listaPrep.Add(l)
                If l.Preposto Then
                    Me.chkListPrep.Items.Add(labels, True)
                Else
                    Me.chkListPrep.Items.Add(labels, False)
                End If
                'Lavoratori
                listaLav.Add(l)
                'aggiungi liv rischio
                If rischioName.Equals("alto") Then
                    ' The comparison is case-sensitive: with Livello "medio" only chkListLavM
                    ' items are checked, while "Medio" would check none.
                    Me.chkListLavA.Items.Add(labels, True)
                Else
                    Me.chkListLavA.Items.Add(labels, False)
                End If
                If rischioName.Equals("medio") Then
                    Me.chkListLavM.Items.Add(labels, True)
                Else
                    Me.chkListLavM.Items.Add(labels, False)
                End If
                If rischioName.Equals("basso") Then
                    Me.chkListLavB.Items.Add(labels, True)
                Else
                    Me.chkListLavB.Items.Add(labels, False)
                End If
                'AI
                listaAI.Add(l)
                If l.Antincendio Then
                    Me.chkListAI.Items.Add(labels, True)
                Else
                    Me.chkListAI.Items.Add(labels, False)
                End If
                'PS
                listaPS.Add(l)
                If l.ProntoSoccorso Then
                    Me.chkListPS.Items.Add(labels, True)
                Else
                    Me.chkListPS.Items.Add(labels, False)
                End If
            End If
        Next
        ' Only the select-all box of the matching risk level is ticked, and only when at least one
        ' worker was added; the other select-all boxes are left as they are.
        If Me.listaLav.Count > 0 Then
            Select Case rischioName
                Case "alto"
                    Me.chkSelTuttiLavA.Checked = True
                Case "medio"
                    Me.chkSelTuttiLavM.Checked = True
                Case "basso"
                    Me.chkSelTuttiLavB.Checked = True
            End Select
        End If
    End Sub


#End Region

End Class

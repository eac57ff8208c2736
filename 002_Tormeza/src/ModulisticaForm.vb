' Fills Word templates for one company with the people who hold safety roles there, then lets the
' user save each filled copy to a path they choose. The constructor loads the role holders into
' fields and lists the available modules in the grid. A click on the Genera column first checks
' that the people the module needs exist. GeneraModulistica then picks the recipients, CompilaDoc
' replaces the <vv_...> placeholders in a working copy, and SalvaDoc copies that copy out. The
' role fields are read only at construction and shared by every later generation, and objWordApp
' exists only for the length of one GeneraModulistica call.
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' Classe che consente di generare documenti da modulistica
''' </summary>
''' <remarks></remarks>
Public Class ModulisticaForm

    ''' <summary>
    ''' Connection supplied by the caller and reused for every lookup in this form; nothing here
    ''' opens or closes it.
    ''' </summary>
    Private dbCon As OleDb.OleDbConnection
    Private codAz As Integer
    ''' <summary>
    ''' Template folder, passed to IO.Path.Combine together with Application.StartupPath and the
    ''' module's file name when a generation starts.
    ''' </summary>
    Private dirMod As String = "\res\modulistica\"
    ''' <summary>
    ''' Word instance for the current generation: created at the start of GeneraModulistica, quit at
    ''' its end, and used by CompilaDoc to open each working copy.
    ''' </summary>
    Private objWordApp As Word.Application
    ''' <summary>
    ''' Single-holder roles hold the first worker returned for their role code, or Nothing when the
    ''' list is empty. CompilaDoc then writes empty text for their placeholders.
    ''' </summary>
    Private datLav As Lavoratore = Nothing
    Private rspp As Lavoratore = Nothing
    Private med As Medico = Nothing
    ''' <summary>
    ''' Role lists may include the employer. Every place that turns them into recipients or name
    ''' lists skips entries whose Datore flag is set.
    ''' </summary>
    Private aspp As List(Of Lavoratore) = Nothing
    Private proSoc As List(Of Lavoratore) = Nothing
    Private antinc As List(Of Lavoratore) = Nothing
    Private rls As Lavoratore = Nothing
    Private diri As List(Of Lavoratore) = Nothing
    Private prep As List(Of Lavoratore) = Nothing
    ''' <summary>
    ''' All workers of the company with no role filter; the recipient source for modules 5, 7 and
    ''' 11.
    ''' </summary>
    Private lavoratori As List(Of Lavoratore) = Nothing

    ''' <summary>
    ''' Funzione di caricamento della modulistica
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal codAz As Integer, ByRef dbCon As OleDb.OleDbConnection)

        ' The fields are set first because every role query below reads Me.codAz and Me.dbCon.
        Me.codAz = codAz
        Me.dbCon = dbCon

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Recupero dei lavoratori
        Dim listaLav As List(Of Lavoratore) = Nothing
        ' For a single-holder role only element 0 is kept, and any further workers returned with
        ' the same code are ignored. listaLav is reused for each of these queries.
        listaLav = Lavoratore.ListaLavoratori("DL", Me.codAz, Me.dbCon)
        If listaLav.Count > 0 Then
            datLav = listaLav(0)
        End If

        listaLav = Lavoratore.ListaLavoratori("RP", Me.codAz, Me.dbCon)
        If listaLav.Count > 0 Then
            rspp = listaLav(0)
        End If

        ' The physician comes from a separate lookup. When it yields Nothing, the click handler
        ' refuses modules 2, 6 and 7.
        med = Medico.DettaglioMedicoAzienda(Me.codAz, Me.dbCon)
        aspp = Lavoratore.ListaLavoratori("AP", Me.codAz, Me.dbCon)
        proSoc = Lavoratore.ListaLavoratori("PS", Me.codAz, Me.dbCon)
        antinc = Lavoratore.ListaLavoratori("AI", Me.codAz, Me.dbCon)

        listaLav = Lavoratore.ListaLavoratori("RS", Me.codAz, Me.dbCon)
        If listaLav.Count > 0 Then
            rls = listaLav(0)
        End If

        diri = Lavoratore.ListaLavoratori("DI", Me.codAz, Me.dbCon)
        prep = Lavoratore.ListaLavoratori("PR", Me.codAz, Me.dbCon)
        ' The overload without a role code fills the unfiltered worker list.
        lavoratori = Lavoratore.ListaLavoratori(Me.codAz, Me.dbCon)

        ' Carica la lista di documenti
        Dim index As Integer = 0
        ' One grid row per module. ModuCod and ModuDoc are the cells the click handler later reads
        ' back to choose checks and template. index follows the row just added, which holds as
        ' long as the grid starts with no rows.
        Dim listaModu As List(Of Modulistica) = Modulistica.ListaModulistica(Me.dbCon)
        For Each modu As Modulistica In listaModu
            dgvModulistica.Rows.Add()
            dgvModulistica.Rows(index).Cells("ModuCod").Value = modu.Codice
            dgvModulistica.Rows(index).Cells("ModuDescr").Value = modu.Descrizione
            dgvModulistica.Rows(index).Cells("ModuDoc").Value = modu.File
            dgvModulistica.Rows(index).Cells("ModuLav").Value = modu.Lavoratore
            index += 1
        Next modu
        dgvModulistica.Refresh()


    End Sub

    ''' <summary>
    ''' Funzione che genera i documenti selezionati in base al tipo e al lavoratore
    ''' </summary>
    ''' <param name="codModu">Codice del modulo selezionato</param>
    ''' <param name="file">File da editare del modulo selezionato</param>
    ''' <remarks></remarks>
    Private Sub GeneraModulistica(ByVal codModu As Integer, ByVal [file] As String)

        ' Apertura di Word
        Try
            ' A new Word instance is made for every generation. If creating it fails, the method
            ' stops before any working copy is made.
            objWordApp = New Word.ApplicationClass
        Catch ex As Exception
            MsgBox("Microsoft Word non risulta installato!", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' Recupera i lavoratori
        Dim multiLav As Boolean = False
        Dim listaLav As New List(Of Lavoratore)
        ' Builds the candidate recipients from the module code. Role lists drop the employer, and
        ' codes 1, 8 and 15 to 18 add one holder. Codes 9, 12 and 19, and any code not listed
        ' here, leave the list empty.
        Select Case codModu
            Case 1
                ' RSPP
                listaLav.Add(rspp)
            Case 2, 6
                ' Medico
                multiLav = True
            Case 3
                ' Addetti al servizio di primo soccorso
                For Each lav As Lavoratore In proSoc
                    If Not lav.Datore Then
                        listaLav.Add(lav)
                    End If
                Next lav
            Case 4
                ' Addetti alla gestione delle emergenze
                For Each lav As Lavoratore In antinc
                    If Not lav.Datore Then
                        listaLav.Add(lav)
                    End If
                Next lav
            Case 5, 7, 11
                ' Lavoratori
                For Each lav As Lavoratore In lavoratori
                    If Not lav.Datore Then
                        listaLav.Add(lav)
                    End If
                Next lav
            Case 8
                ' RLS
                listaLav.Add(rls)
            Case 10
                ' Dirigenti
                For Each lav As Lavoratore In diri
                    If Not lav.Datore Then
                        listaLav.Add(lav)
                    End If
                Next lav
            Case 13
                ' Preposti
                For Each lav As Lavoratore In prep
                    If Not lav.Datore Then
                        listaLav.Add(lav)
                    End If
                Next lav
            Case 14
                ' ASPP
                For Each lav As Lavoratore In aspp
                    If Not lav.Datore Then
                        listaLav.Add(lav)
                    End If
                Next lav
            Case 15, 16, 17, 18
                ' After the click handler's checks, datLav is set for 15 to 18: module 15 needs it
                ' directly, and 16 to 18 can only find a match when it is present.
                listaLav.Add(datLav)
        End Select

        Dim listaLavSel As List(Of Lavoratore) = Nothing
        ' With more than one candidate a picker opens, and exactly one candidate is used as is.
        ' With none, listaLavSel stays Nothing. Example: antinc holding the employer plus one
        ' other worker gives one candidate here, so no picker appears.
        If listaLav.Count > 1 Then

            ' Seleziona i lavoratori
            Dim selLav As New SelezionaLavoratoriModulisticaForm(listaLav)
            selLav.Icon = Me.Icon
            selLav.ShowDialog()
            ' The picker's chosen list becomes the selection. If it is Nothing, the check below
            ' treats it as no selection.
            listaLavSel = selLav.ListaLavoratoriScelti
        ElseIf listaLav.Count = 1 Then
            listaLavSel = New List(Of Lavoratore)
            listaLavSel.Add(listaLav(0))
        End If

        ' Work goes ahead when workers were chosen, for the physician modules, or for codes 9, 12
        ' and 19, which need no worker. In every other case Word is only opened and quit.
        If listaLavSel IsNot Nothing Or multiLav Or codModu = 9 Or codModu = 12 Or codModu = 19 Then

            ' The template path is built once and shared by every copy made in this call.
            Dim fileMod As String = IO.Path.Combine(Application.StartupPath, dirMod)
            fileMod = IO.Path.Combine(fileMod, [file])

            ' Branches are tried in order: chosen workers, then the physician, then a single
            ' company-level document. A call therefore produces documents from only one branch.
            If listaLavSel IsNot Nothing Then

                ' Genera il documento per ogni lavoratore
                Dim docName As String
                For Each lav As Lavoratore In listaLavSel
                    ' Copia gets the template path and the worker code and returns the path of the
                    ' working copy that CompilaDoc edits and SalvaDoc copies out.
                    docName = InizializzaDocumento.Copia(fileMod, lav.Codice)
                    ' Only a copy that was filled successfully is offered for saving; a failed one
                    ' is skipped after its error is shown.
                    If CompilaDoc(docName, lav, codModu) Then
                        SalvaDoc(docName)
                    End If
                Next lav
            ElseIf multiLav Then

                ' Genera il documento del Medico
                Dim docName As String = InizializzaDocumento.Copia(fileMod, med.Codice)
                ' No worker is passed, so every worker-level placeholder becomes empty text in the
                ' physician's document.
                If CompilaDoc(docName, Nothing, codModu) Then
                    SalvaDoc(docName)
                End If
            Else

                ' Genera il documento del Datore di Lavoro
                Dim docName As String
                ' The overload without a code serves modules 9, 12 and 19. lavo is Nothing, so
                ' module 12 builds its name lists from the role fields instead.
                docName = InizializzaDocumento.Copia(fileMod)
                If CompilaDoc(docName, Nothing, codModu) Then
                    SalvaDoc(docName)
                End If
            End If
        End If

        ' Chiusura di Word
        Try
            ' Reached on every path after Word was created, including when nothing was generated.
            ' Quit(False) discards unsaved changes in anything still open.
            objWordApp.Quit(False)
            objWordApp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Funzione che compila il documento
    ''' </summary>
    ''' <param name="workDoc">Documento di lavoro</param>
    ''' <param name="lavo">Lavoratore</param>
    ''' <param name="codMod">Codice del modulo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CompilaDoc(ByVal workDoc As String, ByVal lavo As Lavoratore, ByVal codMod As Integer) As Boolean

        ' The wait cursor is reset at the end whether filling succeeds or not, because the Catch
        ' swallows the error.
        Me.Cursor = Cursors.WaitCursor

        ' Compila il documento Word
        Dim result As Boolean = True
        Try

            ' Apertura del documento
            objWordApp.Visible = False
            Dim oDoc As Word.Document
            ' oDoc ends up as Word's active document. The header step below goes through that
            ' document's ActiveWindow.
            oDoc = objWordApp.Documents.Open(workDoc)
            oDoc = objWordApp.ActiveDocument

            ' Recupera le informazioni sull'azienda
            Dim az As Azienda = Azienda.DettaglioAzienda(codAz, dbCon)

            ' Con "With" permette di richiamare le variabili senza digitare l'intero
            ' percorso.
            With az
                ' Sostituisce la Ragione Sociale
                oDoc.Content.Find.Execute(FindText:="<vv_NomeAzienda>", ReplaceWith:=.RagioneSociale, Replace:=Word.WdReplace.wdReplaceAll)

                ' Sostituisce la Ragione Sociale per le intestazioni
                oDoc.ActiveWindow.ActivePane.View.SeekView = Word.WdSeekView.wdSeekCurrentPageHeader
                ' Content covers the main text only. The view is switched to the header of the
                ' current page, the name is replaced through the Selection, and the view is set
                ' back to the main document before the remaining Content replacements.
                oDoc.ActiveWindow.Selection.Find.Execute(FindText:="<vv_NomeAzienda>", ReplaceWith:=.RagioneSociale, Replace:=Word.WdReplace.wdReplaceAll)
                oDoc.ActiveWindow.ActivePane.View.SeekView = Word.WdSeekView.wdSeekMainDocument

                ' Sostituisce l'attività economica
                oDoc.Content.Find.Execute(FindText:="<vv_Attivita>", ReplaceWith:=.AttivitàEconomica, Replace:=Word.WdReplace.wdReplaceAll)

                ' Sostituisce l'indirizzo della sede legale
                oDoc.Content.Find.Execute(FindText:="<vv_IndirizzoSedeLeg>", ReplaceWith:=.Indirizzo, Replace:=Word.WdReplace.wdReplaceAll)

                ' Sostituisce la città della sede legale senza CAP (vecchia versione)
                oDoc.Content.Find.Execute(FindText:="<vv_CittaSedeLeg_NoCAP>", ReplaceWith:=.Comune & " (" & .Provincia & ")", Replace:=Word.WdReplace.wdReplaceAll)

                ' Sostituisce la città della sede legale senza CAP
                oDoc.Content.Find.Execute(FindText:="<vv_CittaSedeLegNoCAP>", ReplaceWith:=.Comune & " (" & .Provincia & ")", Replace:=Word.WdReplace.wdReplaceAll)

                ' Sostituisce la città della sede legale (vecchia versione)
                oDoc.Content.Find.Execute(FindText:="<vv_CittaSedeLeg>", ReplaceWith:=.CAP & " " & .Comune & " (" & .Provincia & ")", Replace:=Word.WdReplace.wdReplaceAll)

                ' Sostituisce l'indirizzo della sede operativa
                ' (campo è una stringa)
                If .CodiceSedeOperativa > 0 Then
                    ' A positive CodiceSedeOperativa selects an operating site. Its city line is
                    ' built like the legal one: CAP 00100, Città Roma, Provincia RM gives "00100
                    ' Roma (RM)". Zero or less blanks both site tags.
                    Dim sedeOpe As Sede = Sede.DettaglioSede(CInt(.CodiceSedeOperativa), dbCon)
                    With sedeOpe
                        oDoc.Content.Find.Execute(FindText:="<vv_IndirizzoSedeOpe>", ReplaceWith:=.Indirizzo, Replace:=Word.WdReplace.wdReplaceAll)

                        ' Sostituisce la città della sede operativa
                        oDoc.Content.Find.Execute(FindText:="<vv_CittaSedeOpe>", ReplaceWith:=.CAP & " " & .Città & " (" & .Provincia & ")", Replace:=Word.WdReplace.wdReplaceAll)
                    End With
                Else
                    ' Blank replacements stop unused placeholders from showing as raw <vv_...>
                    ' text in the saved document.
                    oDoc.Content.Find.Execute(FindText:="<vv_IndirizzoSedeOpe>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)

                    ' Sostituisce la città della sede operativa
                    oDoc.Content.Find.Execute(FindText:="<vv_CittaSedeOpe>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If


                ' The legal representative is looked up per document, and the tag becomes empty
                ' text when none is found.
                Dim rapprLeg As RappresentanteLegale = RappresentanteLegale.DettaglioRappresentanteLegaleAzienda(codAz, dbCon)
                If rapprLeg IsNot Nothing Then

                    ' Sostituisce il Rappresentante legale
                    oDoc.Content.Find.Execute(FindText:="<vv_RapprLeg>", ReplaceWith:=rapprLeg.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
                Else

                    ' Sostituisce il Rappresentante legale
                    oDoc.Content.Find.Execute(FindText:="<vv_RapprLeg>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            End With

            ' Sostituisce il Datore di Lavoro
            If datLav IsNot Nothing Then
                ' Company-wide roles (employer, RSPP, physician, RLS) come from the fields loaded
                ' at construction, so they are the same in every worker's copy.
                oDoc.Content.Find.Execute(FindText:="<vv_DatLav>", ReplaceWith:=datLav.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
            Else
                oDoc.Content.Find.Execute(FindText:="<vv_DatLav>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
            End If


            If rspp IsNot Nothing Then

                ' Sostituisce il nominativo dell'RSPP
                oDoc.Content.Find.Execute(FindText:="<vv_RSPP>", ReplaceWith:=rspp.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
                ' RSPPEsterno picks the literal word "esterno" or "interno" for the RSPP type tag.
                If rspp.RSPPEsterno Then

                    ' Sostituisce il tipo di RSPP
                    oDoc.Content.Find.Execute(FindText:="<vv_RSPP_Esterno>", ReplaceWith:="esterno", Replace:=Word.WdReplace.wdReplaceAll)
                Else

                    ' Sostituisce il tipo di RSPP
                    oDoc.Content.Find.Execute(FindText:="<vv_RSPP_Esterno>", ReplaceWith:="interno", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            Else

                ' Sostituisce il nominativo dell'RSPP
                oDoc.Content.Find.Execute(FindText:="<vv_RSPP>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)

                ' Sostituisce il tipo di RSPP
                oDoc.Content.Find.Execute(FindText:="<vv_RSPP_Esterno>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
            End If

            ' Sostituisce il medico competente
            If med IsNot Nothing Then
                oDoc.Content.Find.Execute(FindText:="<vv_MedComp>", ReplaceWith:=med.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
            Else
                oDoc.Content.Find.Execute(FindText:="<vv_MedComp>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
            End If


            If rls IsNot Nothing Then
                ' Sostituisce il RLS
                oDoc.Content.Find.Execute(FindText:="<vv_RLS>", ReplaceWith:=rls.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
            Else
                ' With no RLS, module 19 gets a line of underscores to be filled in by hand, and
                ' every other module gets empty text.
                If codMod <> 19 Then
                    ' Sostituisce l'RLS
                    oDoc.Content.Find.Execute(FindText:="<vv_RLS>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                Else
                    ' Sostituisce l'RLS
                    oDoc.Content.Find.Execute(FindText:="<vv_RLS>", ReplaceWith:="____________________", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            End If

            ' Module 12 lists every non-employer ASPP, manager and supervisor. Other modules put
            ' the current worker's name in these tags, so a worker's copy shows that same name
            ' under every role tag it contains.
            If codMod <> 12 Then
                ' Sostituisce il nominativo dell'ASPP se qui deve
                ' comparire un solo nominativo
                If lavo IsNot Nothing Then
                    oDoc.Content.Find.Execute(FindText:="<vv_ASPP>", ReplaceWith:=lavo.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
                Else
                    oDoc.Content.Find.Execute(FindText:="<vv_ASPP>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            Else
                ' Example: aspp holding the employer, X and Y builds "X, Y, ", and cutting the
                ' last two characters gives "X, Y". When all entries are employers, nom stays
                ' empty and the tag becomes empty text.
                If aspp.Count > 0 Then

                    ' Lista degli ASPP
                    Dim nom As String = ""
                    For Each asp As Lavoratore In aspp
                        If Not asp.Datore Then
                            nom = nom & asp.Nominativo & ", "
                        End If
                    Next asp
                    If nom.Length > 0 Then
                        nom = nom.Substring(0, nom.Length - 2)
                    End If
                    oDoc.Content.Find.Execute(FindText:="<vv_ASPP>", ReplaceWith:=nom, Replace:=Word.WdReplace.wdReplaceAll)
                Else
                    oDoc.Content.Find.Execute(FindText:="<vv_ASPP>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            End If

            ' Sostituisce il nominativo dell'addetto al servizio di primo soccorso
            If lavo IsNot Nothing Then
                ' The first-aid, fire-safety and worker tags always take lavo's name, whatever the
                ' module, or empty text when there is no worker.
                oDoc.Content.Find.Execute(FindText:="<vv_ProSoc>", ReplaceWith:=lavo.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
            Else
                oDoc.Content.Find.Execute(FindText:="<vv_ProSoc>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
            End If

            ' Sostituisce il nominativo dell'addetto al servizio antincendio ed evacuazione
            If lavo IsNot Nothing Then
                oDoc.Content.Find.Execute(FindText:="<vv_Antince>", ReplaceWith:=lavo.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
            Else
                oDoc.Content.Find.Execute(FindText:="<vv_Antince>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
            End If

            If codMod <> 12 Then
                If lavo IsNot Nothing Then

                    ' Sostituisce il nominativo dei dirigenti 
                    oDoc.Content.Find.Execute(FindText:="<vv_Dir>", ReplaceWith:=lavo.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
                Else
                    oDoc.Content.Find.Execute(FindText:="<vv_Dir>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            Else
                ' Same comma join as for the ASPP list, built from diri.
                If diri.Count > 0 Then

                    ' Lista dei dirigenti
                    Dim nom As String = ""
                    For Each dirig As Lavoratore In diri
                        If Not dirig.Datore Then
                            nom = nom & dirig.Nominativo & ", "
                        End If
                    Next dirig
                    If nom.Length > 0 Then
                        nom = nom.Substring(0, nom.Length - 2)
                    End If
                    oDoc.Content.Find.Execute(FindText:="<vv_Dir>", ReplaceWith:=nom, Replace:=Word.WdReplace.wdReplaceAll)
                Else
                    oDoc.Content.Find.Execute(FindText:="<vv_Dir>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            End If

            If codMod <> 12 Then
                If lavo IsNot Nothing Then

                    ' Sostituisce il nominativo dei preposti 
                    oDoc.Content.Find.Execute(FindText:="<vv_Prep>", ReplaceWith:=lavo.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
                Else
                    oDoc.Content.Find.Execute(FindText:="<vv_Prep>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            Else
                ' Same comma join again, built from prep.
                If prep.Count > 0 Then

                    ' Lista dei preposti
                    Dim nom As String = ""
                    For Each prp As Lavoratore In prep
                        If Not prp.Datore Then
                            nom = nom & prp.Nominativo & ", "
                        End If
                    Next prp
                    If nom.Length > 0 Then
                        nom = nom.Substring(0, nom.Length - 2)
                    End If
                    oDoc.Content.Find.Execute(FindText:="<vv_Prep>", ReplaceWith:=nom, Replace:=Word.WdReplace.wdReplaceAll)
                Else
                    oDoc.Content.Find.Execute(FindText:="<vv_Prep>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
                End If
            End If

            ' Sostituisce il lavoratore
            If lavo IsNot Nothing Then
                oDoc.Content.Find.Execute(FindText:="<vv_Lavo>", ReplaceWith:=lavo.Nominativo, Replace:=Word.WdReplace.wdReplaceAll)
            Else
                oDoc.Content.Find.Execute(FindText:="<vv_Lavo>", ReplaceWith:="", Replace:=Word.WdReplace.wdReplaceAll)
            End If

            ' Module 5 only reaches here with a worker, because GeneraModulistica fills it only
            ' from chosen workers. Its template's first table must have a header row plus at least
            ' one row to write into.
            If codMod = 5 Then

                ' Sostituisce le mansioni
                Dim arrMans As New HashSet(Of Integer)
                ' Mansioni is a semicolon-separated list of task codes. Blank or non-numeric parts
                ' are dropped and the HashSet drops repeats: "3;;x;3;7" yields the codes 3 and 7.
                Dim mansioni As String = lavo.Mansioni
                If mansioni.Length > 0 Then
                    Dim arrayMans As String() = mansioni.Split(";"c)
                    For i As Integer = 0 To arrayMans.Length - 1
                        If arrayMans(i).Length > 0 Then
                            Try
                                ' Parse only tests the text. A failure jumps to the empty Catch
                                ' and skips that part, and on success CInt converts the same text.
                                Integer.Parse(arrayMans(i))
                                arrMans.Add(CInt(arrayMans(i)))
                            Catch ex As Exception

                            End Try
                        End If
                    Next i
                End If

                If arrMans.Count > 0 Then
                    ' Row 1 is left as is and writing starts at row 2. One row is written per
                    ' device of each task, and a new row is appended after each one so the next
                    ' write has space.
                    Dim tbl As Word.Table = oDoc.Tables(1)
                    Dim iRig As Integer = 2
                    For Each codMans As Integer In arrMans

                        ' Mansione
                        Dim mans As Mansione = Mansione.DettaglioMansione(codMans, dbCon)

                        ' Dispositivi
                        Dim listaDPI As List(Of DPI) = DPI.ListaDPIMansione(codMans, codAz, dbCon)

                        ' Example: two tasks with 2 and 1 devices write rows 2, 3 and 4 and append
                        ' rows up to 5. The final delete removes row 5. A task with no devices
                        ' adds nothing.
                        For Each disp As DPI In listaDPI

                            ' Mansione
                            tbl.Cell(iRig, 1).Range.Text = mans.Nome

                            ' Dispositivo
                            Dim nomeDPI As String = disp.Nome
                            ' A positive CodiceGruppo appends the group description after " - ",
                            ' for example "Guanti - Protezione mani".
                            If disp.CodiceGruppo > 0 Then
                                nomeDPI = nomeDPI & " - " & GruppoDPI.DettaglioGruppoDPI(disp.CodiceGruppo, dbCon).Descrizione
                            End If
                            tbl.Cell(iRig, 2).Range.Text = nomeDPI

                            ' Attività
                            tbl.Cell(iRig, 3).Range.Text = disp.Descrizione

                            ' Requisito
                            tbl.Cell(iRig, 4).Range.Text = disp.Requisiti

                            ' Durata
                            Dim durata As String = ""
                            ' Durata of zero or less leaves the cell empty. Otherwise 6 with unit
                            ' "mesi" gives "6 mesi", and 6 with no unit gives "6".
                            If disp.Durata > 0 Then
                                durata = CStr(disp.Durata)
                                If disp.UnitàMisura.Length > 0 Then
                                    durata = durata & " " & disp.UnitàMisura
                                End If
                            End If
                            tbl.Cell(iRig, 5).Range.Text = durata

                            ' The row appended after the last device stays empty and is deleted
                            ' once the loops finish. With no devices at all, that delete removes
                            ' the template's second row.
                            iRig += 1

                            ' Crea una nuova riga
                            tbl.Rows.Add()
                        Next disp
                    Next codMans

                    ' Cancella la riga di troppo
                    tbl.Rows(tbl.Rows.Count).Delete()


                End If

            End If

            ' Module 12 writes one text of several lines into cell (1, 3) of the first table. The
            ' lines come in the order RSPP, ASPP, physician, RLS, managers, supervisors.
            If codMod = 12 Then
                ' Dati del RSPP e la funzione aziendale

                Dim tbl As Word.Table = oDoc.Tables(1)
                Dim resp As String = ""
                ' The RSPP line is left out when the employer holds that role. With no employer
                ' recorded, the line is kept.
                If rspp IsNot Nothing AndAlso (datLav Is Nothing OrElse rspp.Codice <> datLav.Codice) Then
                    resp = rspp.Nominativo & ", in qualità di RSPP" & Environment.NewLine
                End If
                ' A role line is added only when at least one non-employer name remains after
                ' filtering.
                If aspp.Count > 0 Then

                    ' Lista degli ASPP
                    Dim nomASPP As String = ""
                    For Each asp As Lavoratore In aspp
                        If Not asp.Datore Then
                            nomASPP = nomASPP & asp.Nominativo & ", "
                        End If
                    Next asp
                    If nomASPP.Length > 0 Then
                        nomASPP = nomASPP.Substring(0, nomASPP.Length - 2)
                        resp = resp & nomASPP & ", in qualità di ASPP" & Environment.NewLine
                    End If
                End If
                If med IsNot Nothing Then
                    resp = resp & med.Nominativo & ", in qualità di Medico Competente" & Environment.NewLine
                End If
                If rls IsNot Nothing Then
                    resp = resp & rls.Nominativo & ", in qualità di "
                    ' IsRLST chooses the label "RLST" or "RLS".
                    If rls.IsRLST Then
                        resp = resp & "RLST"
                    Else
                        resp = resp & "RLS"
                    End If
                    resp = resp & Environment.NewLine
                End If
                If diri.Count > 0 Then
                    Dim nom As String = ""
                    For Each dir As Lavoratore In diri
                        If Not dir.Datore Then
                            nom = nom & dir.Nominativo & ", "
                        End If
                    Next dir
                    If nom.Length > 0 Then
                        nom = nom.Substring(0, nom.Length - 2)
                        resp = resp & nom & ", in qualità di Dirigente" & Environment.NewLine
                    End If
                End If
                If prep.Count > 0 Then
                    Dim nom As String = ""
                    For Each prp As Lavoratore In prep
                        If Not prp.Datore Then
                            nom = nom & prp.Nominativo & ", "
                        End If
                    Next prp
                    If nom.Length > 0 Then
                        nom = nom.Substring(0, nom.Length - 2)
                        resp = resp & nom & ", in qualità di Preposto" & Environment.NewLine
                    End If
                End If
                If resp.Length > 0 Then
                    ' Every line ends with Environment.NewLine, and only the last one is cut.
                    ' Example: RSPP R and physician M give "R, in qualità di RSPP" and "M, in
                    ' qualità di Medico Competente" on two lines. With no lines, the cell is
                    ' cleared.
                    resp = resp.Substring(0, resp.Length - Environment.NewLine.Length)
                End If
                tbl.Cell(1, 3).Range.Text = resp
            End If

            ' Salvataggio e chiusura
            oDoc.Save()
            ' The working copy is saved in place and closed before returning, so the file SalvaDoc
            ' copies already holds every replacement.
            oDoc.Close()


        Catch ex As Exception
            ' Any failure ends here, including a missing table or a role that is Nothing. The
            ' error message is shown and the caller then skips the save dialog. An exception before Close
            ' leaves the document open until Word is quit without saving.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            result = False
        End Try

        Me.Cursor = Cursors.Default


        ' True only when every step, including Save and Close, finished without an exception.
        Return result

    End Function

    ''' <summary>
    ''' Funzione che salva il documento compilato in lavoro
    ''' </summary>
    ''' <param name="tempDoc">File temporaneo contenente il documento
    ''' compilato</param>
    ''' <remarks></remarks>
    Private Sub SalvaDoc(ByVal tempDoc As String)

        ' The dialog filter follows the working copy's extension: exactly ".doc" gets the Word
        ' filter, and any other extension gets the OpenOffice one.
        Dim estensione As String = IO.Path.GetExtension(tempDoc)
        Dim saveDocDialog As New SaveFileDialog
        If estensione.Equals(".doc") Then
            saveDocDialog.Filter = "Documento di Microsoft Word (*.doc)|*.doc*"
        Else
            saveDocDialog.Filter = "Documento di OpenOffice (*.odt)|*.odt*"
        End If
        Dim file As String = IO.Path.GetFileName(tempDoc)
        ' The suggested name is the working copy's file name.
        saveDocDialog.FileName = file
        If saveDocDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim sFile As String = saveDocDialog.FileName
            ' The working copy's extension is added when the chosen name does not end with it, so
            ' "verbale" becomes "verbale.doc".
            If Not sFile.EndsWith(estensione) Then
                sFile += estensione
            End If
            Try
                ' Copy overwrites an existing target. Errors are shown and not passed on, and
                ' nothing happens if the dialog is cancelled.
                IO.File.Copy(tempDoc, sFile, True)

                MsgBox("Modulistica generata correttamente!", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Procedura che genera il documento selezionato
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvModulistica_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvModulistica.CellMouseClick

        ' Genera la modulistica
        If dgvModulistica.RowCount > 0 AndAlso e.RowIndex >= 0 AndAlso _
           e.ColumnIndex = dgvModulistica.Columns("Genera").Index Then

            ' The handler runs only for data rows in the Genera column. Demo mode stops there,
            ' before any check or generation.
            If Protezione.Demo Then
                MsgBox("La compilazione del documento non è disponibile nella versione demo!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            PenDrive.ChechkPenDrive()

            Dim procede As Boolean = True

            ' Modulo sarà un documento di lavoro temporaneo associato al 
            ' lavoratore selezionato
            Dim codModu As Integer = CInt(dgvModulistica.Rows(e.RowIndex).Cells("ModuCod").Value)
            Dim [file] As String = CStr(dgvModulistica.Rows(e.RowIndex).Cells("ModuDoc").Value)
            ' Per-module checks make sure the people GeneraModulistica and CompilaDoc will use are
            ' present. Codes without a case, such as 5, 9, 11, 12 and 19, pass straight through.
            Select Case codModu
                Case 1
                    ' Compares the codes of datLav and rspp when both have been loaded. The
                    ' employer acting as RSPP blocks module 1 and is required by module 15.
                    If rspp Is Nothing Then
                        MsgBox("Non è stato individuato il RSPP." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    ElseIf datLav IsNot Nothing AndAlso datLav.Codice = rspp.Codice Then
                        MsgBox("Il datore di lavoro ha assunto in prima persona l'incarico di RSPP." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 2, 6
                    If med Is Nothing Then
                        MsgBox("Non è stato indivduato il medico competente." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 3
                    ' A single first-aider is refused only when it is the employer, because
                    ' GeneraModulistica filters employers out of the recipients.
                    If proSoc.Count = 0 Then
                        MsgBox("Non sono stati individuati addetti al servizio di primo soccorso." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    ElseIf proSoc.Count = 1 Then
                        If proSoc(0).Datore Then
                            MsgBox("Non sono stati designati altri addetti al servizio di primo soccorso oltre al datore di lavoro." & Environment.NewLine & _
                             "Impossibile generare il documento.", MsgBoxStyle.Information)
                            procede = False
                        End If
                    End If
                Case 4
                    If antinc.Count = 0 Then
                        MsgBox("Non sono stati individuati addetti al servizio antincendio ed evacuazione." & Environment.NewLine & _
                             "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    ElseIf antinc.Count = 1 Then
                        If antinc(0).Datore Then
                            MsgBox("Non sono stati designati altri addetti al servizio antincendio ed evacuazione oltre al datore di lavoro." & Environment.NewLine & _
                             "Impossibile generare il documento.", MsgBoxStyle.Information)
                            procede = False
                        End If
                    End If
                Case 7
                    If med Is Nothing Then
                        MsgBox("Non è stato indivduato il medico competente." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    ElseIf lavoratori.Count = 0 Then
                        MsgBox("Non è stato indivduato nessun lavoratore." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 8
                    If rls Is Nothing Then
                        MsgBox("Non è stato indivduato il RLS/RLST." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 10
                    If diri.Count = 0 Then
                        MsgBox("Non sono stati individuati dirigenti." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 13
                    If prep.Count = 0 Then
                        MsgBox("Non sono stati individuati preposti." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 14
                    If aspp.Count = 0 Then
                        MsgBox("Non sono stati individuati ASPP." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    ElseIf aspp.Count = 1 Then
                        If aspp(0).Datore Then
                            MsgBox("Non sono stati designati altri ASPP oltre al datore di lavoro." & Environment.NewLine & _
                              "Impossibile generare il documento.", MsgBoxStyle.Information)
                            procede = False
                        End If
                    End If
                Case 15
                    ' Module 15 is refused when either side is missing, as well as when the codes
                    ' differ.
                    If datLav Is Nothing OrElse rspp Is Nothing OrElse datLav.Codice <> rspp.Codice Then
                        MsgBox("Il datore di lavoro non ha assunto in prima persona l'incarico di RSPP." & Environment.NewLine & _
                               "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 16
                    ' Modules 16, 17 and 18 need the employer among the first-aid, fire-safety or
                    ' ASPP holders respectively, matched by Codice. With datLav Nothing no match
                    ' is possible.
                    Dim proSocDat As Boolean = False
                    For Each asp As Lavoratore In proSoc
                        If datLav IsNot Nothing AndAlso asp.Codice = datLav.Codice Then
                            proSocDat = True
                        End If
                    Next asp
                    If Not proSocDat Then
                        MsgBox("Il datore di lavoro non ha assunto in prima persona l'incarico di addetto al servizio di primo soccorso." & Environment.NewLine & _
                                   "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 17
                    Dim antincDat As Boolean = False
                    For Each asp As Lavoratore In antinc
                        If datLav IsNot Nothing AndAlso asp.Codice = datLav.Codice Then
                            antincDat = True
                        End If
                    Next asp
                    If Not antincDat Then
                        MsgBox("Il datore di lavoro non ha assunto in prima persona l'incarico di addetto al servizio antincendio ed evacuazione." & Environment.NewLine & _
                                   "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
                Case 18
                    Dim rspDat As Boolean = False
                    For Each asp As Lavoratore In aspp
                        If datLav IsNot Nothing AndAlso asp.Codice = datLav.Codice Then
                            rspDat = True
                        End If
                    Next asp
                    If Not rspDat Then
                        MsgBox("Il datore di lavoro non ha assunto in prima persona l'incarico di ASPP." & Environment.NewLine & _
                                    "Impossibile generare il documento.", MsgBoxStyle.Information)
                        procede = False
                    End If
            End Select

            ' The cursor is set back to default after generation, whatever the outcome.
            If procede Then
                Me.Cursor = Cursors.WaitCursor
                GeneraModulistica(codModu, [file])
                Me.Cursor = Cursors.Default
            End If
        End If

    End Sub

    ''' <summary>
    ''' Procedura che mostra il cursore a mano in corrispondenza con
    ''' la colonna "Genera"
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvModulistica_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvModulistica.CellMouseMove

        ' Over Genera cells in data rows the cursor becomes a hand to show they can be clicked.
        ' RowIndex -1 is the column header.
        If e.RowIndex >= 0 And e.ColumnIndex = dgvModulistica.Columns("Genera").Index Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub

End Class

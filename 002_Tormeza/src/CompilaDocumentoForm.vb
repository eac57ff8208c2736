' Builds a standard DVR document for one company on a background thread, reports progress in a
' list box and lets the user save the finished file. The form gets its module code, options and
' OleDb connection from the constructor, and the company code through CodiceAzienda. When the form
' is shown, it empties the temporary folder and starts ThreadTaskAzienda, but only for the
' DVR_Standard module with a positive company code. That thread reports through ScriviStato, and
' resultDoc holds the built file. FileOrganigramma picks the organisation-chart template from
' which roles are filled, and Salva copies resultDoc to a path the user chooses.
Imports Type = Tormeza.Costanti.Documento.TipoDocumento
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Partial Public Class CompilaDocumentoForm
    ''' <summary>
    ''' Declared without a type and replaced in the constructor by the negation of
    ''' StampaPericoliNonPresenti, so True means hazards not present are left out of the print.
    ''' </summary>
    Private soloPericoliPresenti = True
    Private dbCon As OleDbConnection
    Private opz As Opzioni
    ''' <summary>
    ''' The -1 defaults are sentinels: the constructor sets modulo, and unless CodiceAzienda is set
    ''' to a value above zero, Shown starts no build.
    ''' </summary>
    Private modulo As Integer = -1
    Private codAz As Integer = -1
    Public Property CodiceAzienda() As Integer
        Get
            Return codAz
        End Get
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing unless Shown starts the build, which InterrompiCompilazione has to allow for.
    ''' </summary>
    Private trd As Threading.Thread
    Private objWordApp As Word.Application
    ''' <summary>
    ''' Path of the built document. While it is empty, the Salva button does nothing.
    ''' </summary>
    Private resultDoc As String = ""


    ''' <summary>
    ''' Template paths under \res\1, each starting with a backslash so it can be appended to a base
    ''' folder.
    ''' </summary>
    Private doc As String = "\res\1\DVR Master.dat"
    Private docAtt As String = "\res\1\Attività.dat"
    Private docFase As String = "\res\1\Fase.dat"
    Private docGravidanza As String = "\res\1\stato di gravidanza.dat"
    Private docMinorenne As String = "\res\1\lavoratori minori.dat"
    Private docStraniero As String = "\res\1\lingua straniera.dat"
    ''' <summary>
    ''' Prefix of the default save name, which Salva completes with the five-digit company code and
    ''' the extension.
    ''' </summary>
    Private docName As String = "DVR_Standard_"

    ''' <summary>
    ''' The arguments are stored before InitializeComponent, and opz must not be Nothing because its
    ''' DVR options are read here.
    ''' </summary>
    Public Sub New( _
                   ByVal modu As Integer, _
                   ByRef opz As Opzioni, _
                   ByRef dbCon As OleDbConnection _
                 )

        ' Chiamata richiesta da Progettazione Windows Form.
        modulo = modu
        Me.opz = opz
        Me.dbCon = dbCon
        ' Inverted: printing hazards not present means not restricting the document to the present
        ' ones.
        soloPericoliPresenti = Not Me.opz.OpzioniDelDVR.StampaPericoliNonPresenti
        InitializeComponent()

    End Sub

    Private Sub ScriviStato(ByVal text As String)
        ' From the build thread the line goes through the form's thread: under Mono, drawing from
        ' two threads at once corrupts the heap.
        If Me.InvokeRequired Then Me.Invoke(New Action(Of String)(AddressOf ScriviStato), text) : Exit Sub
        ListBoxProgressi.Items.Add(text)
        ' Selecting the last index scrolls the list so the newest status line stays visible.
        ListBoxProgressi.SelectedIndex = ListBoxProgressi.Items.Count - 1
    End Sub
    ''' <summary>
    ''' The form is closed first so the user sees the stop at once. The Abort call is wrapped
    ''' because trd is Nothing when no build was started, and any failure to abort is silently
    ''' ignored.
    ''' </summary>
    Private Sub InterrompiCompilazione()
        Me.Close()
        Try
            trd.Abort()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Picks one of 64 organisation-chart templates from four yes/no questions and one three-way
    ''' question: is the rls list non-empty, is med set, does rspp's Codice differ from dato's, and
    ''' which of aspp, diri and prep are non-empty. Example: rls has one entry, med is set, rspp
    ''' differs from dato, aspp is empty, diri has 2 entries and prep has 1, which gives "\res\1\ORG
    ''' 02.dat".
    ''' </summary>
    Private Function FileOrganigramma( _
                                      ByRef dato As Lavoratore, _
                                      ByRef rspp As Lavoratore, _
                                      ByRef aspp As List(Of Lavoratore), _
                                      ByRef med As Medico, _
                                      ByRef diri As List(Of Lavoratore), _
                                      ByRef prep As List(Of Lavoratore), _
                                      ByRef rls As List(Of Lavoratore) _
                                      ) As String

        Dim fOrga As String = ""

        'RLS---------------------------------------------------------------------
        'Medico
        'Aspp
        'RsPreventione
        'Preposti
        'Dirigenti
        If rls.Count > 0 Then
            ' Within the non-empty rls branch, templates 01 to 16 cover a set med and 17 to 32
            ' cover med Nothing.
            If med IsNot Nothing Then
                ' rspp and dato must not be Nothing. Equal codes send the choice to the second
                ' block of eight in each group.
                If rspp.Codice <> dato.Codice Then
                    ' The plain And evaluates every count, so all three lists must be non-null.
                    ' The eight branches cover every empty or non-empty combination, so fOrga is
                    ' always set and never comes back empty.
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 01.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 02.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 03.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 04.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 05.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 06.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 07.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 08.dat"
                    End If
                Else
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 09.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 10.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 11.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 12.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 13.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 14.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 15.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 16.dat"
                    End If
                End If
            Else
                ' Same eight-way choice as above, shifted to 17 to 24 when rspp differs and 25 to
                ' 32 when it matches.
                If rspp.Codice <> dato.Codice Then
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 17.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 18.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 19.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 20.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 21.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 22.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 23.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 24.dat"
                    End If
                Else
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 25.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 26.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 27.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 28.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 29.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 30.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 31.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 32.dat"
                    End If
                End If
            End If

            'RLS TERRITORIALE---------------------------------------------------------------------
            'Medico
            'Aspp
            'RsPreventione
            'Preposti
            'Dirigenti
        Else
            ' With an empty rls list the numbering restarts at 41, so templates 33 to 40 are never
            ' returned. This mirrors the layout above: 41 to 56 with med set, 57 to 72 without.
            If med IsNot Nothing Then
                If rspp.Codice <> dato.Codice Then
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 41.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 42.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 43.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 44.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 45.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 46.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 47.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 48.dat"
                    End If
                Else
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 49.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 50.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 51.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 52.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 53.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 54.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 55.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 56.dat"
                    End If
                End If
            Else
                ' med is Nothing here: 57 to 64 when rspp differs from dato, 65 to 72 when it
                ' matches.
                If rspp.Codice <> dato.Codice Then
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 57.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 58.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 59.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 60.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 61.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 62.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 63.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 64.dat"
                    End If
                Else
                    If aspp.Count > 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 65.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 66.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 67.dat"
                    ElseIf aspp.Count > 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 68.dat"
                    ElseIf aspp.Count > 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 69.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count > 0 Then
                        fOrga = "\res\1\ORG 70.dat"
                    ElseIf aspp.Count = 0 And diri.Count = 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 71.dat"
                    ElseIf aspp.Count = 0 And diri.Count > 0 And prep.Count = 0 Then
                        fOrga = "\res\1\ORG 72.dat"
                    End If
                End If
            End If

        End If

        ' The result is a relative path that begins with a backslash, in the same form as the doc
        ' fields above.
        Return fOrga

    End Function

    Private Sub CompilaDocumentoForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' This is a static switch, so it turns off the cross-thread check for every control in the
        ' process, not only this form. ScriviStato still marshals its updates on its own.
        Control.CheckForIllegalCrossThreadCalls = False
        'Questa funzione svuota la cartella temporanea e i documenti wml generati
        InizializzaDocumento.SvuotaTemporanea()

        ' Both conditions must hold. Any other module, or a company code still at -1, leaves the
        ' form idle with no thread started.
        If modulo = Moduli.DVR_Standard AndAlso codAz > 0 Then
            trd = New Threading.Thread(New Threading.ThreadStart(AddressOf Me.ThreadTaskAzienda))
            ' As a background thread, it does not keep the process alive once the foreground
            ' threads end.
            trd.IsBackground = True
            trd.Start()
        End If
    End Sub

    Private Sub ButtonInterrompi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterrompi.Click
        InterrompiCompilazione()
    End Sub

    Private Sub ButtonSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalva.Click
        ' Nothing can be saved until the build has set resultDoc.
        If resultDoc.Length > 0 Then
            Dim ext As String = System.IO.Path.GetExtension(resultDoc), filtro As String
            Dim saveFileDialog As New SaveFileDialog
            ' The comparison is case-sensitive, so any extension other than exactly ".doc" gets
            ' the OpenOffice filter.
            If ext.Equals(".doc") Then
                ' The trailing * in the pattern also lists files such as .docx.
                saveFileDialog.Filter = "Documento di Microsoft Word (*.doc)|*.doc*"
            Else
                saveFileDialog.Filter = "Documento di OpenOffice (*.odt)|*.odt*"
            End If
            filtro = docName
            ' Example: codAz 42 with ".doc" gives "DVR_Standard_00042.doc". With no company code,
            ' the suggested name is just the prefix, without an extension.
            If codAz > 0 Then
                filtro &= Format(codAz, "00000") & ext
            End If

            saveFileDialog.FileName = filtro
            If saveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Dim nomeFile = saveFileDialog.FileName
                ' The extension is added when the user typed a name without it. The check is
                ' case-sensitive, so "x.DOC" becomes "x.DOC.doc".
                If Not nomeFile.EndsWith(ext) Then nomeFile &= ext
                Try
                    ' Overwrites an existing file at the target, then opens the copy with whatever
                    ' program the system associates with its extension.
                    IO.File.Copy(resultDoc, nomeFile, True)
                    Diagnostics.Process.Start(nomeFile)
                Catch ex As Exception
                    ' A failure in either the copy or the launch is only shown to the user, and
                    ' the form stays open.
                    MsgBox(ex.Message)
                End Try
            End If
        End If

    End Sub
End Class

' Stand-in for Microsoft Word interop (a host program that can't be had here).
' A document is a UTF-8 text file. Find.Execute replaces text in it; a table is a run of
' consecutive lines that begin with "|", one line per row, cells between "|" (in a cell "\|" is a
' "|", "\n" a line break and "\\" a backslash). The file has no separate header: the header view
' and the Selection search the same text. Save writes the text back, Close and Quit discard it.
' ExportAsFixedFormat writes the text as a PDF through iTextSharp, one paragraph a line.
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Word

    Public Enum WdReplace
        wdReplaceNone = 0
        wdReplaceOne = 1
        wdReplaceAll = 2
    End Enum

    Public Enum WdSeekView
        wdSeekMainDocument = 0
        wdSeekPrimaryHeader = 1
        wdSeekPrimaryFooter = 4
        wdSeekCurrentPageHeader = 9
        wdSeekCurrentPageFooter = 10
    End Enum

    Public Enum WdExportFormat
        wdExportFormatPDF = 17
    End Enum

    ''' <summary>The host program: its open documents.</summary>
    Public Class Application

        Private ReadOnly documenti As New Documents(Me)

        Public Property Visible As Boolean

        Public ReadOnly Property Documents As Documents
            Get
                Return Me.documenti
            End Get
        End Property

        ''' <summary>The document opened last and not yet closed.</summary>
        Public ReadOnly Property ActiveDocument As Document
            Get
                ' With no document open this stub returns Nothing, whereas Word raises an error
                ' when ActiveDocument is read with no document open.
                If Me.documenti.Aperti.Count = 0 Then Return Nothing
                Return Me.documenti.Aperti(Me.documenti.Aperti.Count - 1)
            End Get
        End Property

        ''' <summary>Closes every open document; with SaveChanges True they are saved first.</summary>
        Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
            For Each d As Document In Me.documenti.Aperti.ToArray()
                ' If SaveChanges is omitted, this stub closes without saving, while Word asks the
                ' user about unsaved changes. Any non-zero value saves here, including Word's
                ' prompt value, so the prompt option also saves.
                If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then d.Save()
                d.Close()
            Next
        End Sub

    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Documents

        Private ReadOnly app As Application
        Friend ReadOnly Aperti As New List(Of Document)

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        ''' <summary>Reads the file as UTF-8 text; the document becomes the active one.</summary>
        Public Function Open(ByVal FileName As Object) As Document
            Dim d As New Document(Me, CStr(FileName))
            Me.Aperti.Add(d)
            Return d
        End Function

    End Class

    Public Class Document

        Private ReadOnly documenti As Documents
        Private ReadOnly percorso As String
        Private ReadOnly finestra As Window
        Friend Testo As String

        Friend Sub New(ByVal documenti As Documents, ByVal percorso As String)
            Me.documenti = documenti
            Me.percorso = percorso
            Me.Testo = File.ReadAllText(percorso, Encoding.UTF8)
            Me.finestra = New Window(Me)
        End Sub

        Public ReadOnly Property FullName As String
            Get
                Return Me.percorso
            End Get
        End Property

        ''' <summary>The whole text of the document.</summary>
        Public ReadOnly Property Content As Range
            Get
                Return New Range(Function() Me.Testo, Sub(v) Me.Testo = v)
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return Me.finestra
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Me)
            End Get
        End Property

        Public Sub Save()
            File.WriteAllText(Me.percorso, Me.Testo, New UTF8Encoding(False))
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            ' The same as Quit: an omitted SaveChanges discards the text without asking, unlike
            ' Word. Any non-zero option, including the prompt option, saves first.
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Me.Save()
            Me.documenti.Aperti.Remove(Me)
        End Sub

        ''' <summary>Writes the text as a PDF at OutputFileName, a paragraph a line (only PDF is served).</summary>
        Public Sub ExportAsFixedFormat(ByVal OutputFileName As String, ByVal ExportFormat As WdExportFormat)
            If ExportFormat <> WdExportFormat.wdExportFormatPDF Then Throw New NotSupportedException("ExportFormat")
            Using fs As New FileStream(OutputFileName, FileMode.Create)
                Dim pdf As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
                iTextSharp.text.pdf.PdfWriter.GetInstance(pdf, fs)
                pdf.Open()
                For Each riga As String In Me.Righe()
                    pdf.Add(New iTextSharp.text.Paragraph(If(riga.Length = 0, " ", riga)))
                Next
                pdf.Close()
            End Using
        End Sub

        ''' <summary>Start and end line of every table, in order.</summary>
        Friend Function BlocchiTabelle() As List(Of Integer())
            Dim righe As String() = Me.Righe()
            Dim blocchi As New List(Of Integer())
            Dim i As Integer = 0
            While i < righe.Length
                If righe(i).StartsWith("|") Then
                    Dim inizio As Integer = i
                    While i < righe.Length AndAlso righe(i).StartsWith("|")
                        i += 1
                    End While
                    blocchi.Add(New Integer() {inizio, i - 1})
                Else
                    i += 1
                End If
            End While
            Return blocchi
        End Function

        Friend Function Righe() As String()
            Return Me.Testo.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
        End Function

        Friend Sub ImpostaRighe(ByVal righe As IEnumerable(Of String))
            Me.Testo = String.Join(Environment.NewLine, righe)
        End Sub

    End Class

    ''' <summary>A piece of text that can be read, written and searched.</summary>
    Public Class Range

        Private ReadOnly leggi As Func(Of String)
        Private ReadOnly scrivi As Action(Of String)

        Friend Sub New(ByVal leggi As Func(Of String), ByVal scrivi As Action(Of String))
            Me.leggi = leggi
            Me.scrivi = scrivi
        End Sub

        Public Property Text As String
            Get
                Return Me.leggi()
            End Get
            Set(ByVal value As String)
                Me.scrivi(If(value, ""))
            End Set
        End Property

        Public ReadOnly Property Find As Find
            Get
                Return New Find(Me)
            End Get
        End Property

        ''' <summary>Appends Text at the end of the range (of the Content: of the document).</summary>
        Public Sub InsertAfter(ByVal Text As String)
            Me.Text = Me.leggi() & Text
        End Sub

    End Class

    Public Class Find

        Private ReadOnly area As Range

        Friend Sub New(ByVal area As Range)
            Me.area = area
        End Sub

        ''' <summary>
        ''' Looks for FindText; with Replace set to wdReplaceAll every occurrence becomes
        ''' ReplaceWith, with any other true value the first one. Returns whether it was found.
        ''' </summary>
        Public Function Execute(Optional ByVal FindText As Object = Nothing, Optional ByVal ReplaceWith As Object = Nothing,
                                Optional ByVal Replace As Object = Nothing) As Boolean
            Dim cerca As String = If(FindText Is Nothing, "", CStr(FindText))
            If cerca.Length = 0 Then Return False
            Dim testo As String = Me.area.Text
            Dim pos As Integer = testo.IndexOf(cerca, StringComparison.Ordinal)
            If pos < 0 Then Return False

            Dim modo As Integer = If(Replace Is Nothing, 0, CInt(Replace))
            Dim nuovo As String = If(ReplaceWith Is Nothing, "", CStr(ReplaceWith))
            If modo = WdReplace.wdReplaceAll Then
                Me.area.Text = testo.Replace(cerca, nuovo)
            ElseIf modo <> WdReplace.wdReplaceNone Then
                Me.area.Text = testo.Substring(0, pos) & nuovo & testo.Substring(pos + cerca.Length)
            End If
            Return True
        End Function

    End Class

    Public Class Window

        Private ReadOnly doc As Document
        Private ReadOnly pannello As New Pane()

        Friend Sub New(ByVal doc As Document)
            Me.doc = doc
        End Sub

        Public ReadOnly Property ActivePane As Pane
            Get
                Return Me.pannello
            End Get
        End Property

        ''' <summary>The whole text: the file has no separate header to select.</summary>
        Public ReadOnly Property Selection As Selection
            Get
                Return New Selection(Me.doc.Content)
            End Get
        End Property

    End Class

    Public Class Pane

        Private ReadOnly vista As New View()

        Public ReadOnly Property View As View
            Get
                Return Me.vista
            End Get
        End Property

    End Class

    Public Class View
        Public Property SeekView As WdSeekView = WdSeekView.wdSeekMainDocument
    End Class

    Public Class Selection

        Private ReadOnly area As Range

        Friend Sub New(ByVal area As Range)
            Me.area = area
        End Sub

        Public ReadOnly Property Find As Find
            Get
                Return Me.area.Find
            End Get
        End Property

    End Class

    Public Class Tables

        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document)
            Me.doc = doc
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Me.doc.BlocchiTabelle().Count
            End Get
        End Property

        ''' <summary>The table by position, from 1.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Table
            Get
                If Index < 1 OrElse Index > Me.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return New Table(Me.doc, Index)
            End Get
        End Property

    End Class

    Public Class Table

        Private ReadOnly doc As Document
        Private ReadOnly indice As Integer

        Friend Sub New(ByVal doc As Document, ByVal indice As Integer)
            Me.doc = doc
            Me.indice = indice
        End Sub

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Me)
            End Get
        End Property

        ''' <summary>The cell at row and column, from 1.</summary>
        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
            Return New Cell(Me, Row, Column)
        End Function

        ''' <summary>The rows of the table, each a list of cell texts.</summary>
        Friend Function Leggi() As List(Of List(Of String))
            Dim b As Integer() = Me.doc.BlocchiTabelle()(Me.indice - 1)
            Dim righe As String() = Me.doc.Righe()
            Dim tabella As New List(Of List(Of String))
            For i As Integer = b(0) To b(1)
                tabella.Add(LeggiRiga(righe(i)))
            Next
            Return tabella
        End Function

        Friend Sub Scrivi(ByVal tabella As List(Of List(Of String)))
            Dim b As Integer() = Me.doc.BlocchiTabelle()(Me.indice - 1)
            Dim righe As New List(Of String)(Me.doc.Righe())
            righe.RemoveRange(b(0), b(1) - b(0) + 1)
            righe.InsertRange(b(0), tabella.ConvertAll(Function(r) ScriviRiga(r)))
            Me.doc.ImpostaRighe(righe)
        End Sub

        Private Shared Function LeggiRiga(ByVal riga As String) As List(Of String)
            Dim celle As New List(Of String)
            Dim sb As New StringBuilder()
            Dim i As Integer = 1
            While i < riga.Length
                Dim c As Char = riga(i)
                If c = "\"c AndAlso i + 1 < riga.Length Then
                    i += 1
                    sb.Append(If(riga(i) = "n"c, vbCrLf, CStr(riga(i))))
                ElseIf c = "|"c Then
                    celle.Add(sb.ToString().Trim())
                    sb.Clear()
                Else
                    sb.Append(c)
                End If
                i += 1
            End While
            If sb.ToString().Trim().Length > 0 Then celle.Add(sb.ToString().Trim())
            Return celle
        End Function

        Private Shared Function ScriviRiga(ByVal celle As List(Of String)) As String
            Dim sb As New StringBuilder("|")
            For Each c As String In celle
                Dim t As String = c.Replace("\", "\\").Replace("|", "\|").Replace(vbCrLf, "\n").Replace(vbLf, "\n").Replace(vbCr, "\n")
                sb.Append(" ").Append(t).Append(" |")
            Next
            Return sb.ToString()
        End Function

    End Class

    Public Class Cell

        Private ReadOnly tabella As Table
        Private ReadOnly riga As Integer
        Private ReadOnly colonna As Integer

        Friend Sub New(ByVal tabella As Table, ByVal riga As Integer, ByVal colonna As Integer)
            Me.tabella = tabella
            Me.riga = riga
            Me.colonna = colonna
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(AddressOf Me.Leggi, AddressOf Me.Scrivi)
            End Get
        End Property

        ''' <summary>
        ''' In Word a cell's Range.Text ends with the end-of-cell marker (a carriage return and
        ''' Chr(7)). Here it is only the trimmed cell text, and a cell past the last row or column
        ''' reads as empty instead of raising an error as Word does.
        ''' </summary>
        Private Function Leggi() As String
            Dim t = Me.tabella.Leggi()
            If Me.riga > t.Count OrElse Me.colonna > t(Me.riga - 1).Count Then Return ""
            Return t(Me.riga - 1)(Me.colonna - 1)
        End Function

        Private Sub Scrivi(ByVal valore As String)
            Dim t = Me.tabella.Leggi()
            ' Writing to a column past the end of the row pads that row with empty cells, so the
            ' row can end up wider than the others. Word raises an error for a cell that does not
            ' exist.
            If Me.riga < 1 OrElse Me.riga > t.Count OrElse Me.colonna < 1 Then Throw New ArgumentOutOfRangeException("Cell")
            Dim r As List(Of String) = t(Me.riga - 1)
            While r.Count < Me.colonna
                r.Add("")
            End While
            r(Me.colonna - 1) = valore
            Me.tabella.Scrivi(t)
        End Sub

    End Class

    Public Class Rows

        Private ReadOnly tabella As Table

        Friend Sub New(ByVal tabella As Table)
            Me.tabella = tabella
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Me.tabella.Leggi().Count
            End Get
        End Property

        ''' <summary>The row by position, from 1.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Row
            Get
                If Index < 1 OrElse Index > Me.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return New Row(Me.tabella, Index)
            End Get
        End Property

        ''' <summary>Appends an empty row with as many cells as the last one.</summary>
        Public Function Add() As Row
            Dim t = Me.tabella.Leggi()
            Dim celle As New List(Of String)
            For i As Integer = 1 To t(t.Count - 1).Count
                celle.Add("")
            Next
            t.Add(celle)
            Me.tabella.Scrivi(t)
            Return New Row(Me.tabella, t.Count)
        End Function

    End Class

    Public Class Row

        Private ReadOnly tabella As Table
        Private ReadOnly indice As Integer

        Friend Sub New(ByVal tabella As Table, ByVal indice As Integer)
            Me.tabella = tabella
            Me.indice = indice
        End Sub

        Public Sub Delete()
            Dim t = Me.tabella.Leggi()
            t.RemoveAt(Me.indice - 1)
            Me.tabella.Scrivi(t)
        End Sub

    End Class

End Namespace

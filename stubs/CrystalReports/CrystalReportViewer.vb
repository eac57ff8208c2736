' Stand-in for Crystal Reports (a renderer that can't be had here): the viewer control. It shows
' the report's text objects, formulas and data rows as plain text in a read-only box.
Imports System.Data
Imports System.Linq
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly txtReport As New TextBox With {.Multiline = True, .ReadOnly = True,
            .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill,
            .Font = New Font(FontFamily.GenericMonospace, 10)}

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property ReportSource As Object

        Public Sub New()
            Me.Controls.Add(Me.txtReport)
        End Sub

        Public Overrides Sub Refresh()
            Dim sb As New StringBuilder
            Dim rpt As ReportDocument = TryCast(Me.ReportSource, ReportDocument)
            If rpt IsNot Nothing Then
                For Each sez As Section In rpt.ReportDefinition.Sections
                    For Each obj As ReportObject In sez.ReportObjects
                        If TypeOf obj Is TextObject Then sb.AppendLine(obj.Name & ": " & CType(obj, TextObject).Text)
                    Next
                Next
                For Each f As FormulaFieldDefinition In rpt.DataDefinition.FormulaFields
                    sb.AppendLine(f.Text)
                Next
                If rpt.DataSource IsNot Nothing Then
                    sb.AppendLine(String.Join(" | ", rpt.DataSource.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                    For Each row As DataRow In rpt.DataSource.Rows
                        sb.AppendLine(String.Join(" | ", row.ItemArray))
                    Next
                End If
            End If
            Me.txtReport.Text = sb.ToString()
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' Every value is treated as a percentage of size 10, so Zoom(100) keeps the font; the real
        ''' viewer reads 1 and 2 as page-width and whole-page fits.
        ''' </summary>
        Public Sub Zoom(ByVal percent As Integer)
            Me.txtReport.Font = New Font(FontFamily.GenericMonospace, 10.0F * percent / 100)
        End Sub
    End Class

End Namespace

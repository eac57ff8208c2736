' Shows a Crystal Reports document in a viewer form, first binding it to a caller-supplied
' DataTable when one is given.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class AnteprimaStampaForm
    Private dbCon As OleDbConnection
    Private dbCmd As OleDbCommand
    Private dbAdp As OleDbDataAdapter
    Private data As New DataSet
    Private report As ReportDocument
    Private table As DataTable


    Public Sub New(ByRef connessione As OleDbConnection, ByRef report As ReportDocument, ByRef table As DataTable)
        dbCon = connessione
        Me.report = report
        Me.table = table
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Without a table, the load handler skips SetDataSource, so the report keeps whatever data
    ''' source it already had.
    ''' </summary>
    Public Sub New(ByRef connessione As OleDbConnection, ByRef report As ReportDocument)
        dbCon = connessione
        Me.report = report
        InitializeComponent()

    End Sub

    Private Sub AnteprimaStampa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ** SE LA TABELLA AVEVA DEI FILTRI SI DEVONO APPLICARE ALLA STAMPA PER AVERE I DATI CORRETTI CHE SI STANNO GUARDANDO
        If table IsNot Nothing Then
            ' Runs before the viewer receives the report, so the first render already uses the
            ' table's rows.
            report.SetDataSource(table)
        End If

        ' The wait cursor covers binding and refresh; the viewer then opens at 75 percent zoom.
        Me.Cursor = Cursors.WaitCursor
        CrystalReportViewer1.ReportSource = report
        CrystalReportViewer1.Refresh()
        CrystalReportViewer1.Zoom(75)
        Me.Cursor = Cursors.Default

    End Sub

End Class

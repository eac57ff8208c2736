' Stand-in for Crystal Reports (a renderer that can't be had here): the report engine types.
' A report keeps what the code hands it (its data table, text objects by name, formula texts)
' so that CrystalReportViewer can show it plainly. No .rpt file is read or written.
Imports System.ComponentModel
Imports System.Data

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        ' La tabella passata a SetDataSource
        Public ReadOnly Property DataSource As DataTable

        Public Sub SetDataSource(ByVal table As DataTable)
            Me._DataSource = table
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class ReportDefinition
        ' Cinque sezioni, come nei report del progetto
        Public ReadOnly Property Sections As New List(Of Section) From {
            New Section("Section1"), New Section("Section2"), New Section("Section3"),
            New Section("Section4"), New Section("Section5")}
    End Class

    Public Class Section
        Public ReadOnly Property Name As String
        Public ReadOnly Property ReportObjects As New ReportObjects

        Public Sub New(ByVal name As String)
            Me._Name = name
        End Sub
    End Class

    Public Class ReportObjects
        Inherits List(Of ReportObject)

        ' Un oggetto di testo nasce al primo accesso per nome
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                Dim obj As ReportObject = Me.Find(Function(o) o.Name = name)
                If obj Is Nothing Then
                    obj = New TextObject With {.Name = name}
                    Me.Add(obj)
                End If
                Return obj
            End Get
        End Property
    End Class

    Public Class ReportObject
        Public Property Name As String
    End Class

    Public Class TextObject
        Inherits ReportObject

        Public Property Text As String = ""
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions
    End Class

    Public Class FormulaFieldDefinitions
        Inherits List(Of FormulaFieldDefinition)

        ' Una formula nasce al primo accesso per posizione
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As FormulaFieldDefinition
            Get
                While Me.Count <= index
                    Me.Add(New FormulaFieldDefinition)
                End While
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

    Public Class FormulaFieldDefinition
        Public Property Text As String = ""
    End Class

End Namespace

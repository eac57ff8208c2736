' Defines a typed Crystal Reports document tied to an embedded report layout, plus a component
' that hands out fresh copies of it through the ICachedReport interface. RichAttReport derives
' from ReportClass and returns fixed resource names for the layout it loads; its Section
' properties expose the definition's first five sections by position. CachedRichAttReport's
' CreateReport builds a new RichAttReport each time it is called and gives it this component's
' Site. Every setter in both classes discards its value, so these settings cannot be changed at
' runtime.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Drawing

Public Class RichAttReport
	Inherits ReportClass

	Public Sub New()
	End Sub

	Public Overrides Property ResourceName() As String
		Get
			' Only the file name; FullResourceName below adds the namespace prefix.
			Return "RichAttReport.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	Public Overrides Property NewGenerator() As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
			' Do nothing
		End Set
	End Property

	Public Overrides Property FullResourceName() As String
		Get
			Return "Tormeza.RichAttReport.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As Section
		Get
			' Zero-based positions; these properties assume the layout holds at least five
			' sections in this order.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section2() As Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section3() As Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section4() As Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property


End Class


<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedRichAttReport
	Inherits Component
	Implements ICachedReport

	Public Sub New()
	End Sub

	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			' Always reports the report as cacheable, whatever is assigned.
			Return True
		End Get
		Set(ByVal Value As Boolean)

		End Set
	End Property

	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			' False, so database logon details are not shared across cached copies.
			Return False
		End Get
		Set(ByVal Value As Boolean)

		End Set
	End Property

	Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			' Uses the library's default timeout; assigned values are ignored.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set(ByVal Value As System.TimeSpan)

		End Set
	End Property

	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim rpt As RichAttReport = New RichAttReport
		' The new report takes on this component's Site, so both sit in the same container.
		rpt.Site = Site
		Return rpt
	End Function

	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		' Nothing is returned for every request, so no custom cache key is supplied.
		Dim key As String = Nothing
		Return key
	End Function 'GetCustomizedCacheKey

End Class

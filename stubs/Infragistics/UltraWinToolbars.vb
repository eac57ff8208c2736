' Stand-in for the Infragistics ribbon (Infragistics.Win.UltraWinToolbars, a commercial control that
' can't be had here): the tools, tabs, groups and the manager that MainForm's Designer builds. A tool
' placed in a group or menu is an instance; its caption and images come from the root tool with the
' same key in the manager's Tools, which it shares once the ribbon is built (UltraToolbarsDockArea.vb
' draws it). ToolClick is raised with the clicked tool.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum RibbonToolSize
        [Default]
        Normal
        Large
    End Enum

    Public Enum ToolDisplayStyle
        [Default]
        ImageAndText
        TextOnlyAlways
    End Enum

    Public Enum DockedPosition
        Top
        Bottom
        Left
        Right
    End Enum

    Public Class ToolClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Tool As ToolBase

        Friend Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub

    End Class

    Public Class BeforeToolbarListDropdownEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class RibbonItemCollection(Of T)

        Friend ReadOnly Items As New List(Of T)

        Public Sub AddRange(values As T())
            Me.Items.AddRange(values)
        End Sub

    End Class

    Public Class ToolsCollection
        Inherits RibbonItemCollection(Of ToolBase)

        Default Public ReadOnly Property Item(key As String) As ToolBase
            Get
                Return Me.Items.Find(Function(t) t.Key = key)
            End Get
        End Property

    End Class

    Public Class ToolInstanceProps
        Public Property IsFirstInGroup As Boolean
        Public Property MinimumSizeOnRibbon As RibbonToolSize
        Public Property PreferredSizeOnRibbon As RibbonToolSize
    End Class

    ''' <summary>AppearancesSmall / AppearancesLarge: the appearance whose image a button shows.</summary>
    Public Class ToolAppearances

        Private app As Global.Infragistics.Win.Appearance

        Friend Event Changed As EventHandler

        Public Property Appearance As Global.Infragistics.Win.Appearance
            Get
                If Me.app Is Nothing Then Me.Appearance = New Global.Infragistics.Win.Appearance
                Return Me.app
            End Get
            Set(value As Global.Infragistics.Win.Appearance)
                If Me.app IsNot Nothing Then RemoveHandler Me.app.Changed, AddressOf Me.OnChanged
                Me.app = value
                If value IsNot Nothing Then AddHandler value.Changed, AddressOf Me.OnChanged
                Me.OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend ReadOnly Property Picture As Image
            Get
                ' Only an Image object gives a picture in this stub. An index or key into an image
                ' list, which Infragistics resolves through the control's image list, gives
                ' Nothing here, so the button shows no image.
                Return If(Me.app Is Nothing, Nothing, TryCast(Me.app.Image, Image))
            End Get
        End Property

        Private Sub OnChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, e)
        End Sub

    End Class

    ''' <summary>The properties shared by every tool with the same key.</summary>
    Public Class ToolSharedProps

        Private text As String = ""

        Friend Event Changed As EventHandler

        Public ReadOnly Property AppearancesLarge As New ToolAppearances
        Public ReadOnly Property AppearancesSmall As New ToolAppearances
        Public Property DisplayStyle As ToolDisplayStyle

        Public Sub New()
            AddHandler Me.AppearancesLarge.Changed, AddressOf Me.OnChanged
            AddHandler Me.AppearancesSmall.Changed, AddressOf Me.OnChanged
        End Sub

        Public Property Caption As String
            Get
                Return Me.text
            End Get
            Set(value As String)
                Me.text = value
                Me.OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub OnChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, e)
        End Sub

    End Class

    Public MustInherit Class ToolBase

        Friend props As New ToolSharedProps

        Public ReadOnly Property Key As String
        Public ReadOnly Property InstanceProps As New ToolInstanceProps

        Protected Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property SharedProps As ToolSharedProps
            Get
                Return Me.props
            End Get
        End Property

        Public ReadOnly Property SharedPropsInternal As ToolSharedProps
            Get
                Return Me.props
            End Get
        End Property

    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

    End Class

    Public Class LabelTool
        Inherits ToolBase

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

    End Class

    Public Class PopupMenuTool
        Inherits ToolBase

        Public ReadOnly Property Tools As New ToolsCollection

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

    End Class

    Public Class RibbonGroup

        Public ReadOnly Property Key As String
        Public Property Caption As String = ""
        Public ReadOnly Property Tools As New ToolsCollection

        Public Sub New(key As String)
            Me.Key = key
        End Sub

    End Class

    Public Class RibbonTab

        Public ReadOnly Property Key As String
        Public Property Caption As String = ""
        Public ReadOnly Property Groups As New RibbonItemCollection(Of RibbonGroup)

        Public Sub New(key As String)
            Me.Key = key
        End Sub

    End Class

    Public Class ApplicationMenuAreaSettings
        Public Property Appearance As Global.Infragistics.Win.Appearance
        Public Property ShowIconArea As DefaultableBoolean
    End Class

    Public Class ApplicationMenuArea
        Public ReadOnly Property NonInheritedTools As New ToolsCollection
        Public ReadOnly Property Settings As New ApplicationMenuAreaSettings
    End Class

    Public Class ApplicationMenu
        Public ReadOnly Property ToolAreaLeft As New ApplicationMenuArea
        Public ReadOnly Property ToolAreaRight As New ApplicationMenuArea
    End Class

    Public Class QuickAccessToolbar
        Public Property Visible As Boolean = True
    End Class

    Public Class MiniToolbar
        Public Property ToolRowCount As Integer
    End Class

    Public Class Ribbon

        Private ReadOnly manager As UltraToolbarsManager
        Private minimized As Boolean
        Private shown As Boolean = True

        Public ReadOnly Property ApplicationMenu As New ApplicationMenu
        Public Property ApplicationMenuButtonImage As Image
        Public ReadOnly Property NonInheritedRibbonTabs As New RibbonItemCollection(Of RibbonTab)
        Public ReadOnly Property QuickAccessToolbar As New QuickAccessToolbar
        Public Property RibbonAreaAppearance As Global.Infragistics.Win.Appearance

        Friend Sub New(manager As UltraToolbarsManager)
            Me.manager = manager
        End Sub

        Public Property Visible As Boolean
            Get
                Return Me.shown
            End Get
            Set(value As Boolean)
                Me.shown = value
                Me.manager.UpdateAreas()
            End Set
        End Property

        ''' <summary>True leaves only the tab headers; clicking one drops its groups down once.</summary>
        Public Property IsMinimized As Boolean
            Get
                Return Me.minimized
            End Get
            Set(value As Boolean)
                Me.minimized = value
                Me.manager.UpdateAreas()
            End Set
        End Property

    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Private initializing As Boolean
        Private ReadOnly areas As New List(Of UltraToolbarsDockArea)

        Public Event ToolClick(sender As Object, e As ToolClickEventArgs)
        Public Event BeforeToolbarListDropdown(sender As Object, e As BeforeToolbarListDropdownEventArgs)

        Public Property DesignerFlags As Integer
        Public Property DockWithinContainer As Control
        Public Property DockWithinContainerBaseType As Type
        Public ReadOnly Property MiniToolbar As New MiniToolbar
        Public Property Office2007UICompatibility As Boolean
        Public Property ShowFullMenusDelay As Integer
        Public ReadOnly Property Tools As New ToolsCollection
        Public ReadOnly Property Ribbon As Ribbon

        Public Sub New(container As IContainer)
            Me.Ribbon = New Ribbon(Me)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Me.initializing = True
        End Sub

        ''' <summary>The Designer adds the root tools last, so the ribbon is built here.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.initializing = False
            For Each a In Me.areas
                a.BuildRibbon()
            Next
        End Sub

        Friend Sub Register(area As UltraToolbarsDockArea)
            Me.areas.Add(area)
            If Not Me.initializing Then area.BuildRibbon()
        End Sub

        Friend Sub UpdateAreas()
            For Each a In Me.areas
                a.UpdateHeight()
            Next
        End Sub

        ''' <summary>The root tool with the key of t (t itself when there is none); t shares its props.</summary>
        Friend Function Root(t As ToolBase) As ToolBase
            Dim r = Me.Tools(t.Key)
            If r Is Nothing Then Return t
            t.props = r.props
            Return r
        End Function

        Friend Sub OnToolClick(t As ToolBase)
            RaiseEvent ToolClick(Me, New ToolClickEventArgs(t))
        End Sub

        Friend Function OnBeforeToolbarListDropdown() As Boolean
            Dim e As New BeforeToolbarListDropdownEventArgs
            RaiseEvent BeforeToolbarListDropdown(Me, e)
            Return Not e.Cancel
        End Function

    End Class

End Namespace

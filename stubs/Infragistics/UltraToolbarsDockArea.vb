' Stand-in for the Infragistics toolbar dock area (Infragistics.Win.UltraWinToolbars, a commercial
' control that can't be had here). The Top area draws the manager's ribbon with plain Windows Forms
' controls: the application menu button and the tab headers in a strip, and for the selected tab its
' groups with their tools as buttons (caption and large or small image from the root tool). A popup
' tool and the application menu drop down a menu; a right click offers the toolbar list after
' BeforeToolbarListDropdown. The other areas are plain docked strips.
Namespace Infragistics.Win.UltraWinToolbars

    Public Class UltraToolbarsDockArea
        Inherits Control

        Private Const HeaderHeight As Integer = 26

        Private manager As UltraToolbarsManager
        Private position As DockedPosition
        Private fullHeight As Integer
        Private selected As Integer
        Private dropped As Boolean
        Private ReadOnly header As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = HeaderHeight, .WrapContents = False}
        Private ReadOnly body As New Panel With {.Dock = DockStyle.Fill, .BackgroundImageLayout = ImageLayout.Stretch}
        Private ReadOnly pages As New List(Of Panel)
        Private ReadOnly buttons As New List(Of Button)
        Private ReadOnly watched As New HashSet(Of ToolSharedProps)

        Public Property InitialResizeAreaExtent As Integer

        Public Property DockedPosition As DockedPosition
            Get
                Return Me.position
            End Get
            Set(value As DockedPosition)
                Me.position = value
                Me.Dock = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}(value)
            End Set
        End Property

        Public Property ToolbarsManager As UltraToolbarsManager
            Get
                Return Me.manager
            End Get
            Set(value As UltraToolbarsManager)
                Me.manager = value
                If value IsNot Nothing Then value.Register(Me)
            End Set
        End Property

        Friend Sub BuildRibbon()
            If Me.manager Is Nothing OrElse Me.position <> DockedPosition.Top Then Return
            Dim r = Me.manager.Ribbon
            Me.Controls.Clear()
            Me.header.Controls.Clear()
            Me.body.Controls.Clear()
            Me.pages.Clear()
            Me.buttons.Clear()
            Me.fullHeight = Math.Max(Me.Height, 120)
            ' An Image that is not a System.Drawing.Image, such as an index or key into an image
            ' list, leaves the ribbon body without a background here, whereas an Infragistics
            ' appearance also resolves such an index or key through its image list.
            If r.RibbonAreaAppearance IsNot Nothing Then Me.body.BackgroundImage = TryCast(r.RibbonAreaAppearance.Image, Image)

            Dim menuButton = Me.NewHeaderButton("File")
            menuButton.TextImageRelation = TextImageRelation.ImageBeforeText
            If r.ApplicationMenuButtonImage IsNot Nothing Then menuButton.Image = New Bitmap(r.ApplicationMenuButtonImage, 20, 20)
            menuButton.ContextMenuStrip = New ContextMenuStrip
            AddHandler menuButton.Click, Sub() Me.ShowApplicationMenu(menuButton)

            For i = 0 To r.NonInheritedRibbonTabs.Items.Count - 1
                Dim index = i
                Dim tab = r.NonInheritedRibbonTabs.Items(i)
                AddHandler Me.NewHeaderButton(tab.Caption).Click, Sub() Me.SelectTab(index, True)
                Dim page As New Panel With {.Dock = DockStyle.Fill, .Visible = False, .BackColor = Color.Transparent}
                AddHandler page.MouseUp, AddressOf Me.RibbonMouseUp
                Dim x = 4
                For Each g In tab.Groups.Items
                    Dim gp = Me.NewGroup(g)
                    gp.Location = New Point(x, 3)
                    page.Controls.Add(gp)
                    x += gp.Width + 4
                Next
                Me.pages.Add(page)
                Me.body.Controls.Add(page)
            Next
            AddHandler Me.header.MouseUp, AddressOf Me.RibbonMouseUp
            AddHandler Me.body.MouseUp, AddressOf Me.RibbonMouseUp
            Me.Controls.Add(Me.body)
            Me.Controls.Add(Me.header)
            Me.SelectTab(0, False)
        End Sub

        Private Function NewHeaderButton(text As String) As Button
            Dim b As New Button With {.Text = text, .AutoSize = True, .Height = HeaderHeight - 4, .FlatStyle = FlatStyle.Flat, .Margin = New Padding(2, 2, 0, 0)}
            b.FlatAppearance.BorderSize = 0
            Me.header.Controls.Add(b)
            Return b
        End Function

        ''' <summary>A group: its tools in columns (a large tool takes a column, small ones stack), caption below.</summary>
        Private Function NewGroup(g As RibbonGroup) As Panel
            ' Each group gets its full width once, when the ribbon is built, and keeps it. Groups
            ' are never shrunk or collapsed when the area is too narrow, as groups of the
            ' Infragistics ribbon are.
            Dim gp As New Panel With {.Height = Me.fullHeight - HeaderHeight - 8, .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.Transparent}
            Dim toolsHeight = gp.Height - 20
            Dim gx = 3, y = 3, colW = 0
            For Each t In g.Tools.Items
                Dim large = IsLarge(t)
                Dim b = Me.NewToolButton(t, toolsHeight)
                If y > 3 AndAlso (large OrElse t.InstanceProps.IsFirstInGroup OrElse y + b.Height > toolsHeight) Then gx += colW + 2 : y = 3 : colW = 0
                If t.InstanceProps.IsFirstInGroup AndAlso gx > 3 Then gx += 6
                b.Location = New Point(gx, y)
                gp.Controls.Add(b)
                If large Then gx += b.Width + 2 Else y += b.Height + 1 : colW = Math.Max(colW, b.Width)
            Next
            Dim caption As New Label With {.Text = g.Caption, .Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter}
            gp.Width = Math.Max(gx + colW + 3, TextRenderer.MeasureText(g.Caption, caption.Font).Width + 12)
            gp.Controls.Add(caption)
            AddHandler gp.MouseUp, AddressOf Me.RibbonMouseUp
            AddHandler caption.MouseUp, AddressOf Me.RibbonMouseUp
            Return gp
        End Function

        Private Shared Function IsLarge(t As ToolBase) As Boolean
            Return t.InstanceProps.PreferredSizeOnRibbon = RibbonToolSize.Large OrElse t.InstanceProps.MinimumSizeOnRibbon = RibbonToolSize.Large
        End Function

        Private Function NewToolButton(t As ToolBase, height As Integer) As Button
            Dim b As New Button With {.Tag = t, .FlatStyle = FlatStyle.Flat, .BackColor = Color.Transparent, .Height = If(IsLarge(t), height, 22)}
            b.FlatAppearance.BorderSize = 0
            If TypeOf Me.manager.Root(t) Is PopupMenuTool Then b.ContextMenuStrip = New ContextMenuStrip
            AddHandler b.Click, Sub() Me.ToolButtonClick(b)
            Me.buttons.Add(b)
            Me.ApplyLook(b)
            Return b
        End Function

        ''' <summary>Caption and image are read from the root tool each time, so later changes show.</summary>
        Private Sub ApplyLook(b As Button)
            Dim t = CType(b.Tag, ToolBase)
            Dim r = Me.manager.Root(t)
            Dim p = r.props
            If Me.watched.Add(p) Then AddHandler p.Changed, AddressOf Me.PropsChanged
            Dim large = IsLarge(t)
            b.Text = p.Caption & If(TypeOf r Is PopupMenuTool, " ▾", "")
            b.Image = If(p.DisplayStyle = ToolDisplayStyle.TextOnlyAlways, Nothing, If(large, If(p.AppearancesLarge.Picture, p.AppearancesSmall.Picture), p.AppearancesSmall.Picture))
            b.TextImageRelation = If(large, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            Dim w = TextRenderer.MeasureText(b.Text, b.Font).Width
            If large Then b.Width = Math.Max(56, If(w > 80, w \ 2 + 24, w + 12)) Else b.Width = w + 30
            If b.ContextMenuStrip IsNot Nothing AndAlso TypeOf r Is PopupMenuTool Then
                b.ContextMenuStrip.Items.Clear()
                Me.FillMenu(b.ContextMenuStrip, CType(r, PopupMenuTool).Tools)
            End If
        End Sub

        Private Sub PropsChanged(sender As Object, e As EventArgs)
            For Each b In Me.buttons
                Me.ApplyLook(b)
            Next
        End Sub

        Private Sub FillMenu(menu As ContextMenuStrip, tools As ToolsCollection)
            For Each t In tools.Items
                Dim p = Me.manager.Root(t).props
                If TypeOf t Is LabelTool Then
                    menu.Items.Add(New ToolStripLabel(p.Caption))
                Else
                    Dim child = t
                    Dim img = If(p.DisplayStyle = ToolDisplayStyle.TextOnlyAlways, Nothing, p.AppearancesSmall.Picture)
                    menu.Items.Add(p.Caption, img, Sub() Me.RaiseToolClick(child))
                End If
            Next
        End Sub

        Private Sub ShowApplicationMenu(b As Button)
            Dim m = Me.manager.Ribbon.ApplicationMenu
            b.ContextMenuStrip.Items.Clear()
            Me.FillMenu(b.ContextMenuStrip, m.ToolAreaLeft.NonInheritedTools)
            If m.ToolAreaRight.NonInheritedTools.Items.Count > 0 Then b.ContextMenuStrip.Items.Add(New ToolStripSeparator)
            Me.FillMenu(b.ContextMenuStrip, m.ToolAreaRight.NonInheritedTools)
            b.ContextMenuStrip.Show(b, New Point(0, b.Height))
        End Sub

        Private Sub ToolButtonClick(b As Button)
            If b.ContextMenuStrip IsNot Nothing Then
                Me.ApplyLook(b)
                b.ContextMenuStrip.Show(b, New Point(0, b.Height))
            Else
                Me.RaiseToolClick(CType(b.Tag, ToolBase))
            End If
        End Sub

        Private Sub RaiseToolClick(t As ToolBase)
            If Me.dropped Then
                Me.dropped = False
                Me.UpdateHeight()
            End If
            Me.manager.OnToolClick(t)
        End Sub

        ''' <summary>On a minimized ribbon a click on a tab header drops its groups down until the next click.</summary>
        Private Sub SelectTab(index As Integer, clicked As Boolean)
            If clicked AndAlso Me.manager.Ribbon.IsMinimized Then Me.dropped = Not (Me.dropped AndAlso index = Me.selected)
            Me.selected = index
            For k = 0 To Me.pages.Count - 1
                Me.pages(k).Visible = (k = index)
                Me.header.Controls(k + 1).BackColor = If(k = index, Color.White, Color.Transparent)
            Next
            Me.UpdateHeight()
        End Sub

        Friend Sub UpdateHeight()
            If Me.fullHeight = 0 Then Return
            Dim r = Me.manager.Ribbon
            If Not r.IsMinimized Then Me.dropped = False
            Dim open = Not r.IsMinimized OrElse Me.dropped
            Me.body.Visible = open
            Me.Height = If(Not r.Visible, 0, If(open, Me.fullHeight, HeaderHeight + 2))
        End Sub

        Private Sub RibbonMouseUp(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Right OrElse Not Me.manager.OnBeforeToolbarListDropdown() Then Return
            Dim r = Me.manager.Ribbon
            Dim list As New ContextMenuStrip
            ' This list holds only the minimize toggle, while the Infragistics ribbon's
            ' right-click list also offers Quick Access Toolbar entries.
            CType(list.Items.Add("Riduci a icona la barra multifunzione", Nothing, Sub() r.IsMinimized = Not r.IsMinimized), ToolStripMenuItem).Checked = r.IsMinimized
            list.Show(CType(sender, Control), e.Location)
        End Sub

    End Class

End Namespace

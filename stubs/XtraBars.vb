' Stand-in for DevExpress XtraBars (commercial, not served by NuGet): the BarManager puts its bars
' on its form in the dock controls as a menu strip, a tool strip and a status strip.
Imports System.ComponentModel

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
    End Enum
    Public Enum BarCanDockStyle
        All
        Bottom
    End Enum
    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum
    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionGlyph
    End Enum
    Public Enum BarItemVisibility
        Always
        Never
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
    End Class
    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
        Public Sub New(ByVal item As BarItem, Optional ByVal beginGroup As Boolean = False)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
    End Class

    ''' <summary>An item of the bars; every strip item that shows it follows its caption, glyph and state.</summary>
    Public Class BarItem
        Inherits Component
        Protected ReadOnly Links As New List(Of ToolStripItem)
        Private CaptionText As String = ""
        Private GlyphImage As Image
        Private IsEnabled As Boolean = True
        Private ItemVisibility As BarItemVisibility
        Public Property Id As Integer
        Public Property Name As String
        Public Property PaintStyle As BarItemPaintStyle
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ItemShortcut As BarShortcut
        Public Property Alignment As BarItemLinkAlignment
        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return CaptionText
            End Get
            Set(ByVal value As String)
                CaptionText = value
                UpdateLinks()
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return GlyphImage
            End Get
            Set(ByVal value As Image)
                GlyphImage = value
                UpdateLinks()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return IsEnabled
            End Get
            Set(ByVal value As Boolean)
                IsEnabled = value
                UpdateLinks()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return ItemVisibility
            End Get
            Set(ByVal value As BarItemVisibility)
                ItemVisibility = value
                UpdateLinks()
            End Set
        End Property

        Public Overridable Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Protected Overridable Sub UpdateLink(ByVal link As ToolStripItem)
            link.Text = CaptionText
            link.Image = GlyphImage
            link.Enabled = IsEnabled
            link.Visible = (ItemVisibility <> BarItemVisibility.Never)
        End Sub

        Protected Sub UpdateLinks()
            For Each link In Links
                UpdateLink(link)
            Next
        End Sub

        ''' <summary>Makes the strip item that shows this item in a menu (inMenu) or on a bar.</summary>
        Friend Overridable Function CreateLink(ByVal inMenu As Boolean, ByVal isMenuBar As Boolean) As ToolStripItem
            Dim link As ToolStripItem = NewLink(inMenu, isMenuBar)
            If SuperTip IsNot Nothing Then link.ToolTipText = SuperTip.ToString
            If Alignment = BarItemLinkAlignment.Right Then link.Alignment = ToolStripItemAlignment.Right
            AddHandler link.Click, Sub(s, e) PerformClick()
            Links.Add(link)
            UpdateLink(link)
            Return link
        End Function

        Protected Overridable Function NewLink(ByVal inMenu As Boolean, ByVal isMenuBar As Boolean) As ToolStripItem
            If Not (inMenu OrElse isMenuBar) Then Return New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
            Dim menuItem As New ToolStripMenuItem
            If inMenu AndAlso ItemShortcut IsNot Nothing Then menuItem.ShortcutKeys = ItemShortcut.Key
            Return menuItem
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarCheckItem
        Inherits BarItem
        Private IsChecked As Boolean
        Public Property CloseSubMenuOnClick As Boolean = True
        ''' <summary>Raised whenever Checked changes, from a click or from code.</summary>
        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return IsChecked
            End Get
            Set(ByVal value As Boolean)
                If value = IsChecked Then Return
                IsChecked = value
                UpdateLinks()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me))
            End Set
        End Property

        Public Overrides Sub PerformClick()
            Checked = Not Checked
            MyBase.PerformClick()
        End Sub

        Protected Overrides Sub UpdateLink(ByVal link As ToolStripItem)
            MyBase.UpdateLink(link)
            If TypeOf link Is ToolStripMenuItem Then CType(link, ToolStripMenuItem).Checked = IsChecked
            If TypeOf link Is ToolStripButton Then CType(link, ToolStripButton).Checked = IsChecked
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property Border As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property TextAlignment As StringAlignment

        Protected Overrides Function NewLink(ByVal inMenu As Boolean, ByVal isMenuBar As Boolean) As ToolStripItem
            Return New ToolStripStatusLabel
        End Function
    End Class

    ''' <summary>A menu whose links drop down.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property LinksPersistInfo As New LinksInfo

        Friend Overrides Function CreateLink(ByVal inMenu As Boolean, ByVal isMenuBar As Boolean) As ToolStripItem
            Dim link As ToolStripMenuItem = MyBase.CreateLink(True, isMenuBar)
            BarManager.AddLinks(link.DropDownItems, LinksPersistInfo, True, False)
            Return link
        End Function
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
        Public Shadows Sub AddRange(ByVal links As LinkPersistInfo())
            MyBase.AddRange(links)
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property DrawSizeGrip As Boolean
    End Class

    Public Class Bar
        Private IsVisible As Boolean = True
        Friend Strip As ToolStrip
        Public Property BarName As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property CanDockStyle As BarCanDockStyle
        Public Property Text As String
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property LinksPersistInfo As New LinksInfo

        Public Property Visible As Boolean
            Get
                Return IsVisible
            End Get
            Set(ByVal value As Boolean)
                IsVisible = value
                If Strip IsNot Nothing Then
                    Strip.Visible = value
                    CType(Strip.Parent, BarDockControl).FitBars()
                End If
            End Set
        End Property
    End Class

    ''' <summary>One of the four panels at the form's edges that hold the bars.</summary>
    Public Class BarDockControl
        Inherits Panel
        Friend Sub FitBars()
            Dim size As Integer = 0
            For Each c As Control In Controls
                If CType(c.Tag, Bar).Visible Then size += c.Height
            Next
            If Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom Then Height = size Else Width = size
        End Sub
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property Form As Control
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Friend Shared Sub AddLinks(ByVal target As ToolStripItemCollection, ByVal links As LinksInfo, ByVal inMenu As Boolean, ByVal isMenuBar As Boolean)
            For Each info In links
                If info.BeginGroup AndAlso target.Count > 0 Then
                    Dim separator As New ToolStripSeparator
                    If info.Item.Alignment = BarItemLinkAlignment.Right Then separator.Alignment = ToolStripItemAlignment.Right
                    target.Add(separator)
                End If
                target.Add(info.Item.CreateLink(inMenu, isMenuBar))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Builds a strip for every bar and docks it in its dock control.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim docks() As DockStyle = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
            For i As Integer = 0 To DockControls.Count - 1
                DockControls(i).Dock = docks(i)
                DockControls(i).Height = 0
            Next
            ' Bars are added from the last row to the first, since a docked control added later stands
            ' nearer the edge.
            For Each bar In Bars.OrderByDescending(Function(b) b.DockRow)
                Dim strip As ToolStrip
                If bar Is MainMenu Then
                    strip = New MenuStrip
                ElseIf bar Is StatusBar Then
                    strip = New StatusStrip With {.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow, .SizingGrip = bar.OptionsBar.DrawSizeGrip}
                Else
                    strip = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
                End If
                strip.Text = bar.Text
                ' DevExpress bars draw in the form's font.
                strip.Font = Form.Font
                strip.Tag = bar
                AddLinks(strip.Items, bar.LinksPersistInfo, False, bar Is MainMenu)
                strip.Dock = If(bar.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, DockStyle.Top)
                Dim dockControl = DockControls(If(bar.DockStyle = BarDockStyle.Bottom, 1, 0))
                dockControl.Controls.Add(strip)
                bar.Strip = strip
                strip.Visible = bar.Visible
                If bar Is MainMenu AndAlso TypeOf Form Is Form Then CType(Form, Form).MainMenuStrip = strip
            Next
            For Each dockControl In DockControls
                dockControl.FitBars()
            Next
        End Sub
    End Class
End Namespace

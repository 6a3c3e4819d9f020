' Stand-in for DevExpress XtraNavBar (commercial, not served by NuGet): the groups stand one under
' the other, each a caption and then its item links or its control container.
Imports System.ComponentModel

Namespace DevExpress.XtraNavBar
    Public Enum NavBarGroupStyle
        [Default]
        SmallIconsText
        ControlContainer
    End Enum
    Public Enum SkinExplorerBarViewScrollStyle
        [Default]
        ScrollBar
    End Enum

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public ReadOnly Property Link As NavBarItemLink
        Public Sub New(ByVal link As NavBarItemLink)
            Me.Link = link
        End Sub
    End Class
    Public Delegate Sub NavBarLinkEventHandler(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)

    Public Class NavBarItem
        Inherits Component
        Friend ReadOnly Labels As New List(Of Label)
        Friend Owner As NavBarControl
        Private CaptionText As String = ""
        Private Image As Image
        Private IsVisible As Boolean = True
        Public Property Name As String
        Public Event LinkClicked As NavBarLinkEventHandler

        Public Property Caption As String
            Get
                Return CaptionText
            End Get
            Set(ByVal value As String)
                CaptionText = value
                For Each label In Labels
                    label.Text = value
                Next
            End Set
        End Property
        Public Property SmallImage As Image
            Get
                Return Image
            End Get
            Set(ByVal value As Image)
                Image = value
                For Each label In Labels
                    label.Image = value
                Next
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return IsVisible
            End Get
            Set(ByVal value As Boolean)
                IsVisible = value
                If Owner IsNot Nothing Then Owner.LayoutGroups()
            End Set
        End Property

        Public Sub PerformClick(ByVal link As NavBarItemLink)
            RaiseEvent LinkClicked(Me, New NavBarLinkEventArgs(link))
        End Sub
    End Class

    Public Class NavBarItemLink
        Public ReadOnly Property Item As NavBarItem
        Public Sub New(ByVal item As NavBarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class NavBarItemLinkCollection
        Inherits List(Of NavBarItemLink)
        Public Shadows Sub AddRange(ByVal links As NavBarItemLink())
            MyBase.AddRange(links)
        End Sub
    End Class

    Public Class NavBarGroup
        Inherits Component
        Public Property Caption As String
        Public Property Expanded As Boolean
        Public Property GroupClientHeight As Integer
        Public Property GroupStyle As NavBarGroupStyle
        Public Property Name As String
        Public Property ControlContainer As NavBarGroupControlContainer
        Public ReadOnly Property ItemLinks As New NavBarItemLinkCollection
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    Public Class NavPaneOptions
        Public Property ExpandedWidth As Integer
    End Class

    Namespace ViewInfo
        Public Class SkinExplorerBarViewInfoRegistrator
        End Class
    End Namespace

    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly Shown As New List(Of KeyValuePair(Of Control, Object))
        Public ReadOnly Property Groups As New List(Of NavBarGroup)
        Public ReadOnly Property Items As New List(Of NavBarItem)
        Public ReadOnly Property OptionsNavPane As New NavPaneOptions
        Public Property ActiveGroup As NavBarGroup
        Public Property ContentButtonHint As String
        Public Property LinkInterval As Integer
        Public Property SkinExplorerBarViewScrollStyle As SkinExplorerBarViewScrollStyle
        Public Property View As Object
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles

        Public Sub New()
            AutoScroll = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Makes a caption for each group and a link label for each item link.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each group In Groups
                Dim header As New Label With {.Text = group.Caption, .Font = New Font(Font, FontStyle.Bold), .Height = 22,
                    .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ControlDark, .ForeColor = Color.White}
                Controls.Add(header)
                Shown.Add(New KeyValuePair(Of Control, Object)(header, Nothing))
                If group.GroupStyle = NavBarGroupStyle.ControlContainer Then
                    group.ControlContainer.Height = group.GroupClientHeight
                    Shown.Add(New KeyValuePair(Of Control, Object)(group.ControlContainer, Nothing))
                    Continue For
                End If
                For Each link In group.ItemLinks
                    Dim item = link.Item, itemLink = link
                    item.Owner = Me
                    Dim label As New Label With {.Text = item.Caption, .Image = item.SmallImage, .ImageAlign = ContentAlignment.MiddleLeft,
                        .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(20, 0, 0, 0), .Height = 20 + LinkInterval,
                        .Cursor = Cursors.Hand, .ForeColor = Color.Navy}
                    AddHandler label.Click, Sub(s, e) item.PerformClick(itemLink)
                    item.Labels.Add(label)
                    Controls.Add(label)
                    Shown.Add(New KeyValuePair(Of Control, Object)(label, item))
                Next
            Next
            LayoutGroups()
        End Sub

        Friend Sub LayoutGroups()
            Dim y As Integer = 0
            For Each entry In Shown
                Dim item As NavBarItem = entry.Value
                Dim isVisible As Boolean = item Is Nothing OrElse item.Visible
                entry.Key.Visible = isVisible
                If Not isVisible Then Continue For
                entry.Key.SetBounds(0, y, ClientSize.Width, entry.Key.Height)
                entry.Key.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                y += entry.Key.Height
            Next
        End Sub
    End Class
End Namespace

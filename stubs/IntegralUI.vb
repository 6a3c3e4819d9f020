' Stand-in for the LidorSystems IntegralUI ListView (commercial, not served by NuGet): a details
' list view with check boxes whose items carry the IntegralUI item model. A subitem's Content (HTML)
' is not rendered; its Text shows. The style classes keep what the designer sets.
Imports System.ComponentModel

Namespace LidorSystems.IntegralUI
    Public Class ObjectEventArgs
        Inherits EventArgs
        Public ReadOnly Property [Object] As Object
        Public Sub New(ByVal obj As Object)
            [Object] = obj
        End Sub
    End Class
    Public Delegate Sub ObjectEventHandler(ByVal sender As Object, ByVal e As ObjectEventArgs)
End Namespace

Namespace LidorSystems.IntegralUI.Style
    Public Enum CornerShape
        Rounded
        Squared
    End Enum
    Public Class BorderCornerShape
        Public Property BottomLeft As CornerShape
        Public Property BottomRight As CornerShape
        Public Property TopLeft As CornerShape
        Public Property TopRight As CornerShape
    End Class
    Public Class ControlFormatStyle
        Public Property BorderCornerShape As BorderCornerShape
    End Class
End Namespace

Namespace LidorSystems.IntegralUI.Lists.Style
    Public Class ListColumnFormatStyle
        Public Property BorderCornerRadius As Integer
        Public Property BorderCornerShape As LidorSystems.IntegralUI.Style.BorderCornerShape
        Public Property HeaderBorderCornerShape As LidorSystems.IntegralUI.Style.BorderCornerShape
    End Class
    Public Class ListViewGroupFormatStyle
        Public Property BorderCornerRadius As Integer
        Public Property BorderCornerShape As LidorSystems.IntegralUI.Style.BorderCornerShape
    End Class
    Public Class ListItemFormatStyle
        Public Property ImageSize As Size
        Public Property TextRendering As System.Drawing.Text.TextRenderingHint
    End Class
End Namespace

Namespace LidorSystems.IntegralUI.Lists
    Public Enum ColumnContentType
        Text
        ProgressBar
    End Enum
    Public Enum ContentControlVisibility
        [Default]
        Always
    End Enum

    Public Class ListViewSubItem
        Public Property Text As String = ""
        Public Property Content As String
    End Class

    Public Class ListViewItem
        Friend Native As System.Windows.Forms.ListViewItem
        Friend Owner As ListView
        Private IsChecked As Boolean
        Private IsSelected As Boolean
        Public ReadOnly Property SubItems As New List(Of ListViewSubItem)
        Public Property Tag As Object
        Public Property ImageIndex As Integer = -1
        Public Property SelectedImageIndex As Integer = -1

        Public ReadOnly Property Text As String
            Get
                Return If(SubItems.Count > 0, SubItems(0).Text, "")
            End Get
        End Property

        ''' <summary>Changing it on an item in a list raises the list's AfterCheck.</summary>
        Public Property Checked As Boolean
            Get
                Return IsChecked
            End Get
            Set(ByVal value As Boolean)
                If value = IsChecked Then Return
                IsChecked = value
                If Native IsNot Nothing Then
                    Native.Checked = value
                    Owner.RaiseAfterCheck(Me)
                End If
            End Set
        End Property

        Public ReadOnly Property CheckState As CheckState
            Get
                Return If(IsChecked, CheckState.Checked, CheckState.Unchecked)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return If(Native IsNot Nothing, Native.Selected, IsSelected)
            End Get
            Set(ByVal value As Boolean)
                IsSelected = value
                If Native IsNot Nothing Then Native.Selected = value
            End Set
        End Property

        Friend Sub SetCheckedFromList(ByVal value As Boolean)
            If value = IsChecked Then Return
            IsChecked = value
            Owner.RaiseAfterCheck(Me)
        End Sub
    End Class

    Public Class ListViewColumn
        Friend Native As New ColumnHeader
        Private ColumnWidth As Integer = 60
        Private IsVisible As Boolean = True
        Public Property FooterText As String
        Public Property ContentType As ColumnContentType
        Public Property ContentControlVisibility As ContentControlVisibility

        Public Property HeaderText As String
            Get
                Return Native.Text
            End Get
            Set(ByVal value As String)
                Native.Text = value
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return ColumnWidth
            End Get
            Set(ByVal value As Integer)
                ColumnWidth = value
                If IsVisible Then Native.Width = value
            End Set
        End Property
        ''' <summary>A hidden column keeps its width and shows none.</summary>
        Public Property Visible As Boolean
            Get
                Return IsVisible
            End Get
            Set(ByVal value As Boolean)
                IsVisible = value
                Native.Width = If(value, ColumnWidth, 0)
            End Set
        End Property
    End Class

    Public Class ListViewColumnCollection
        Inherits List(Of ListViewColumn)
        Private ReadOnly Owner As ListView
        Public Sub New(ByVal owner As ListView)
            Me.Owner = owner
        End Sub
        Public Shadows Sub AddRange(ByVal columns As Object())
            For Each column As ListViewColumn In columns
                Add(column)
                Owner.NativeColumns.Add(column.Native)
            Next
        End Sub
    End Class

    Public Class ListViewItemCollection
        Inherits List(Of ListViewItem)
        Private ReadOnly Owner As ListView
        Public Sub New(ByVal owner As ListView)
            Me.Owner = owner
        End Sub
        Public Shadows Sub Add(ByVal item As ListViewItem)
            MyBase.Add(item)
            Owner.AddNative(item)
        End Sub
        Public Shadows Sub Clear()
            For Each entry In Me
                entry.Native = Nothing
            Next
            MyBase.Clear()
            Owner.NativeItems.Clear()
        End Sub
    End Class

    ''' <summary>A Windows Forms list view in details view inside, which shows the items.</summary>
    Public Class ListView
        Inherits UserControl
        Implements ISupportInitialize
        Private ReadOnly Inner As New System.Windows.Forms.ListView With {.View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False, .Dock = DockStyle.Fill}
        Private Adding As Boolean
        Public ReadOnly Property Columns As ListViewColumnCollection
        Public ReadOnly Property Items As ListViewItemCollection
        Public ReadOnly Property ContentPanel As New Panel
        Public Property ColumnFormatStyle As Style.ListColumnFormatStyle
        Public Property GroupFormatStyle As Style.ListViewGroupFormatStyle
        Public Property SubItemFormatStyle As Style.ListItemFormatStyle
        Public Property FormatStyle As LidorSystems.IntegralUI.Style.ControlFormatStyle
        Public Property ColumnSpacing As Integer
        Public Property Footer As Boolean
        Public Event AfterSelect As ObjectEventHandler
        Public Event AfterCheck As ObjectEventHandler

        Public Sub New()
            Columns = New ListViewColumnCollection(Me)
            Items = New ListViewItemCollection(Me)
            Controls.Add(Inner)
            AddHandler Inner.ItemChecked, AddressOf InnerItemChecked
            AddHandler Inner.SelectedIndexChanged, Sub(s, e) If FocusedItem IsNot Nothing Then RaiseEvent AfterSelect(Me, New ObjectEventArgs(FocusedItem))
            AddHandler Inner.Click, Sub(s, e) OnClick(e)
            AddHandler Inner.MouseMove, Sub(s, e) OnMouseMove(e)
            AddHandler Inner.MouseLeave, Sub(s, e) OnMouseLeave(e)
        End Sub

        Friend ReadOnly Property NativeColumns As System.Windows.Forms.ListView.ColumnHeaderCollection
            Get
                Return Inner.Columns
            End Get
        End Property
        Friend ReadOnly Property NativeItems As System.Windows.Forms.ListView.ListViewItemCollection
            Get
                Return Inner.Items
            End Get
        End Property

        Public Property CheckBoxes As Boolean
            Get
                Return Inner.CheckBoxes
            End Get
            Set(ByVal value As Boolean)
                Inner.CheckBoxes = value
            End Set
        End Property
        Public Property ImageList As ImageList
            Get
                Return Inner.SmallImageList
            End Get
            Set(ByVal value As ImageList)
                Inner.SmallImageList = value
            End Set
        End Property
        Public Property LargeImageList As ImageList
            Get
                Return Inner.LargeImageList
            End Get
            Set(ByVal value As ImageList)
                Inner.LargeImageList = value
            End Set
        End Property

        Protected Overrides Sub OnContextMenuStripChanged(ByVal e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            Inner.ContextMenuStrip = ContextMenuStrip
        End Sub

        Friend Sub AddNative(ByVal item As ListViewItem)
            Dim native As New System.Windows.Forms.ListViewItem(item.Text) With {.Tag = item, .ImageIndex = item.ImageIndex}
            For i As Integer = 1 To item.SubItems.Count - 1
                native.SubItems.Add(item.SubItems(i).Text)
            Next
            native.Checked = item.Checked
            item.Owner = Me
            item.Native = native
            Adding = True
            Inner.Items.Add(native)
            Adding = False
            native.Selected = item.Selected
        End Sub

        Friend Sub RaiseAfterCheck(ByVal item As ListViewItem)
            RaiseEvent AfterCheck(Me, New ObjectEventArgs(item))
        End Sub

        Private Sub InnerItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs)
            Dim item As ListViewItem = TryCast(e.Item.Tag, ListViewItem)
            If Not Adding AndAlso item IsNot Nothing AndAlso item.Native Is e.Item Then item.SetCheckedFromList(e.Item.Checked)
        End Sub

        ''' <summary>The selected item.</summary>
        Public ReadOnly Property FocusedItem As ListViewItem
            Get
                Return If(Inner.SelectedItems.Count > 0, TryCast(Inner.SelectedItems(0).Tag, ListViewItem), Nothing)
            End Get
        End Property

        Public ReadOnly Property SelectedItems As List(Of ListViewItem)
            Get
                Return Inner.SelectedItems.Cast(Of System.Windows.Forms.ListViewItem).Select(Function(n) CType(n.Tag, ListViewItem)).ToList
            End Get
        End Property

        Public Function GetItemAt(ByVal x As Integer, ByVal y As Integer) As ListViewItem
            Dim native = Inner.GetItemAt(x, y)
            Return If(native Is Nothing, Nothing, TryCast(native.Tag, ListViewItem))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

' Stand-in for the DevExpress editors, utilities, look-and-feel, skins and tab control (commercial,
' not served by NuGet): plain Windows Forms controls with the members the program's forms use.
' Skins change nothing you see; a skin renderer is not rebuilt.
Imports System.ComponentModel

Namespace DevExpress.Skins
    Public NotInheritable Class SkinManager
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Sub SetSkinStyle(ByVal skin As String)
            SkinName = skin
        End Sub
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum
    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum
    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum
    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
    End Enum

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
    End Class
    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class
    Public Class ToolTipSeparatorItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
        Public Overrides Function ToString() As String
            Return String.Join(vbCrLf, Items.Select(Function(i) i.Text).Where(Function(t) t <> ""))
        End Function
    End Class

    ''' <summary>Shows super tips on its client controls and a hint window at a screen point.</summary>
    Public Class ToolTipController
        Inherits Component
        Private ReadOnly Tips As New ToolTip
        Private HintForm As Form
        Public Property AutoPopDelay As Integer
        Public Property InitialDelay As Integer
        Public Property ReshowDelay As Integer
        Public Property ToolTipType As ToolTipType

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetSuperTip(ByVal control As Object, ByVal tip As SuperToolTip)
            If tip IsNot Nothing AndAlso TypeOf control Is Control Then Tips.SetToolTip(control, tip.ToString)
        End Sub

        Public Sub AddClientControl(ByVal control As Control)
            Tips.SetToolTip(control, "")
        End Sub

        Public Sub ShowHint(ByVal text As String, ByVal title As String, ByVal location As Point)
            If HintForm Is Nothing OrElse HintForm.IsDisposed Then
                HintForm = New HintWindow With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .TopMost = True,
                    .StartPosition = FormStartPosition.Manual, .BackColor = SystemColors.Info}
                HintForm.Controls.Add(New Label With {.Location = New Point(4, 4), .UseMnemonic = False})
            End If
            Dim label = HintForm.Controls(0)
            HintForm.Text = title
            label.Text = title & vbCrLf & vbCrLf & text
            label.Size = label.GetPreferredSize(New Size(360, 0))
            HintForm.ClientSize = label.Size + New Size(8, 8)
            HintForm.Location = location + New Size(12, 16)
            If Not HintForm.Visible Then
                ' Mono hands the keyboard to a window it shows: it goes back to the control that had it.
                Dim focused = Form.ActiveForm?.ActiveControl
                HintForm.Show()
                focused?.Focus()
            End If
        End Sub

        Public Sub HideHint()
            If HintForm IsNot Nothing Then HintForm.Hide()
        End Sub

        ''' <summary>A pop-up window, which no window manager gives the keyboard.</summary>
        Private Class HintWindow
            Inherits Form
            Private Const WS_POPUP As Integer = &H80000000
            Protected Overrides ReadOnly Property CreateParams As CreateParams
                Get
                    Dim params = MyBase.CreateParams
                    params.Style = params.Style Or WS_POPUP
                    Return params
                End Get
            End Property
        End Class
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    ''' <summary>Font and colours of a control: set here, they are set on the control.</summary>
    Public Class AppearanceObject
        Private ReadOnly Owner As Control
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Sub New(ByVal owner As Control)
            Me.Owner = owner
        End Sub
        Public Property Font As Font
            Get
                Return Owner.Font
            End Get
            Set(ByVal value As Font)
                Owner.Font = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return Owner.ForeColor
            End Get
            Set(ByVal value As Color)
                Owner.ForeColor = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return Owner.BackColor
            End Get
            Set(ByVal value As Color)
                Owner.BackColor = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
    End Enum
    Public Enum ButtonPredefines
        Ellipsis
        Glyph
    End Enum

    Public Class EditorButton
        Public ReadOnly Property Caption As String
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal alignment As DevExpress.Utils.HorzAlignment, ByVal image As Image)
            Me.Caption = caption
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Public Property Description As String
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum
    Public Enum LineLocation
        [Default]
        Top
        Bottom
        Left
        Right
        Center
    End Enum

    Public Class XtraForm
        Inherits Form
    End Class

    ''' <summary>Editor settings shared by the editors below; EndInit of ISupportInitialize does nothing.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public ReadOnly Property Buttons As New List(Of DevExpress.XtraEditors.Controls.EditorButton)
        Public Sub New(ByVal owner As Control)
            Appearance = New DevExpress.Utils.AppearanceObject(owner)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, DevExpress.XtraEditors.Controls.BorderStyles.Default)
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property LineColor As Color
        Public Property LineLocation As LineLocation
        Public Property LineVisible As Boolean
        Private SizeMode As LabelAutoSizeMode
        Public Sub New()
            Appearance = New DevExpress.Utils.AppearanceObject(Me)
            AutoSize = True
        End Sub
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return SizeMode
            End Get
            Set(ByVal value As LabelAutoSizeMode)
                SizeMode = value
                AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Public ReadOnly Property Properties As CheckEditProperties
        Public Sub New()
            Properties = New CheckEditProperties(Me)
        End Sub
    End Class

    Public Class CheckEditProperties
        Inherits RepositoryItem
        Private ReadOnly Owner As Control
        Public Sub New(ByVal owner As Control)
            MyBase.New(owner)
            Me.Owner = owner
        End Sub
        Public Property Caption As String
            Get
                Return Owner.Text
            End Get
            Set(ByVal value As String)
                Owner.Text = value
            End Set
        End Property
    End Class

    ''' <summary>An editable text with a button on its right.</summary>
    Public Class ButtonEdit
        Inherits UserControl
        Private ReadOnly Box As New TextBox With {.Dock = DockStyle.Fill}
        Private ReadOnly Btn As New Button With {.Dock = DockStyle.Right, .Width = 26, .Text = "..."}
        Public ReadOnly Property Properties As RepositoryItem
        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItem(Me)
            Controls.Add(Box)
            Controls.Add(Btn)
            Height = 20
            AddHandler Box.TextChanged, Sub(s, e) RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            AddHandler Btn.Click, Sub(s, e) PerformButtonClick()
        End Sub

        Public Sub PerformButtonClick()
            RaiseEvent ButtonClick(Me, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(Properties.Buttons.FirstOrDefault))
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(ByVal value As String)
                Box.Text = value
            End Set
        End Property
    End Class

    ''' <summary>The items of Properties.Items as radio buttons, one under the other.</summary>
    Public Class RadioGroup
        Inherits Panel
        Public ReadOnly Property Properties As RadioGroupProperties
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            Properties = New RadioGroupProperties(Me)
        End Sub

        Friend Sub AddButton(ByVal item As DevExpress.XtraEditors.Controls.RadioGroupItem)
            Dim rb As New RadioButton With {.Text = item.Description, .AutoSize = True, .Left = 4, .Top = 4 + Controls.Count * 24}
            AddHandler rb.CheckedChanged, Sub(s, e) If rb.Checked Then RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            Controls.Add(rb)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                For i As Integer = 0 To Controls.Count - 1
                    If CType(Controls(i), RadioButton).Checked Then Return i
                Next
                Return -1
            End Get
            Set(ByVal value As Integer)
                For i As Integer = 0 To Controls.Count - 1
                    CType(Controls(i), RadioButton).Checked = (i = value)
                Next
            End Set
        End Property
    End Class

    Public Class RadioGroupProperties
        Inherits RepositoryItem
        Public ReadOnly Property Items As RadioGroupItemCollection
        Public Sub New(ByVal owner As RadioGroup)
            MyBase.New(owner)
            Items = New RadioGroupItemCollection(owner)
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits List(Of DevExpress.XtraEditors.Controls.RadioGroupItem)
        Private ReadOnly Owner As RadioGroup
        Public Sub New(ByVal owner As RadioGroup)
            Me.Owner = owner
        End Sub
        Public Shadows Sub AddRange(ByVal items As DevExpress.XtraEditors.Controls.RadioGroupItem())
            For Each entry In items
                Add(entry)
                Owner.AddButton(entry)
            Next
        End Sub
    End Class

    ''' <summary>A drop-down list of ImageComboBoxItem drawn with their images from LargeImages.</summary>
    Public Class ImageComboBoxEdit
        Inherits ComboBox
        Public ReadOnly Property Properties As ImageComboBoxProperties
        Public Sub New()
            Properties = New ImageComboBoxProperties(Me)
            DropDownStyle = ComboBoxStyle.DropDownList
            DrawMode = DrawMode.OwnerDrawFixed
            ItemHeight = 34
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                Dim item As DevExpress.XtraEditors.Controls.ImageComboBoxItem = Items(e.Index)
                Dim images As ImageList = Properties.LargeImages
                Dim x As Integer = e.Bounds.Left + 2
                If images IsNot Nothing AndAlso item.ImageIndex >= 0 AndAlso item.ImageIndex < images.Images.Count Then
                    e.Graphics.DrawImage(images.Images(item.ImageIndex), x, e.Bounds.Top + 1)
                    x += images.ImageSize.Width + 4
                End If
                TextRenderer.DrawText(e.Graphics, item.Description, e.Font, New Point(x, e.Bounds.Top + 9), e.ForeColor)
            End If
            e.DrawFocusRectangle()
        End Sub
    End Class

    Public Class ImageComboBoxProperties
        Inherits RepositoryItem
        Public ReadOnly Property Items As ImageComboBoxItemCollection
        Public Property LargeImages As ImageList
        Public Sub New(ByVal owner As ComboBox)
            MyBase.New(owner)
            Items = New ImageComboBoxItemCollection(owner)
        End Sub
    End Class

    Public Class ImageComboBoxItemCollection
        Private ReadOnly Owner As ComboBox
        Public Sub New(ByVal owner As ComboBox)
            Me.Owner = owner
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Items.Count
            End Get
        End Property
        Public Sub Add(ByVal item As DevExpress.XtraEditors.Controls.ImageComboBoxItem)
            Owner.Items.Add(item)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class XtraTabPage
        Inherits TabPage
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return SelectedTab
            End Get
            Set(ByVal value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

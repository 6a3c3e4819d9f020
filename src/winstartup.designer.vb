Partial Class winstartup
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(winstartup))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ListViewColumnFormatStyle1 As LidorSystems.IntegralUI.Lists.Style.ListColumnFormatStyle = New LidorSystems.IntegralUI.Lists.Style.ListColumnFormatStyle
        Dim BorderCornerShape4 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim BorderCornerShape2 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim ListViewColumn1 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn2 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn3 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn4 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn5 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ControlFormatStyle1 As LidorSystems.IntegralUI.Style.ControlFormatStyle = New LidorSystems.IntegralUI.Style.ControlFormatStyle
        Dim BorderCornerShape3 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim ListViewGroupFormatStyle1 As LidorSystems.IntegralUI.Lists.Style.ListViewGroupFormatStyle = New LidorSystems.IntegralUI.Lists.Style.ListViewGroupFormatStyle
        Dim BorderCornerShape1 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim ListItemFormatStyle1 As LidorSystems.IntegralUI.Lists.Style.ListItemFormatStyle = New LidorSystems.IntegralUI.Lists.Style.ListItemFormatStyle
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem
        Me.BarCheckItem11 = New DevExpress.XtraBars.BarCheckItem
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem28 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem6 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem21 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem22 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem24 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem27 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem25 = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem
        Me.BarCheckItem1 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem2 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem3 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem12 = New DevExpress.XtraBars.BarCheckItem
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem
        Me.BarCheckItem8 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem5 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem6 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem7 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem9 = New DevExpress.XtraBars.BarCheckItem
        Me.BarCheckItem10 = New DevExpress.XtraBars.BarCheckItem
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem5 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem
        Me.ToolBtn_EnterReg = New DevExpress.XtraBars.BarButtonItem
        Me.ToolBtn_PlaceOrder = New DevExpress.XtraBars.BarButtonItem
        Me.ToolBtn_RecoverReg = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem7 = New DevExpress.XtraBars.BarSubItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Listview1_IL = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarItem1 = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItem2 = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItem3 = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItem4 = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.NavBarGroup2 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarItem5 = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItem6 = New DevExpress.XtraNavBar.NavBarItem
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.RichListView1 = New LidorSystems.IntegralUI.Lists.ListView
        Me.Dataview_IL = New System.Windows.Forms.ImageList(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControl1.SuspendLayout()
        Me.NavBarGroupControlContainer2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.RichListView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarSubItem1, Me.BarSubItem2, Me.BarSubItem3, Me.BarSubItem5, Me.BarButtonItem1, Me.BarStaticItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem6, Me.BarSubItem6, Me.BarButtonItem7, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarButtonItem14, Me.BarCheckItem1, Me.BarButtonItem15, Me.BarCheckItem2, Me.BarCheckItem3, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarButtonItem18, Me.BarButtonItem19, Me.BarButtonItem8, Me.BarStaticItem2, Me.BarSubItem4, Me.BarCheckItem5, Me.BarCheckItem6, Me.BarSubItem7, Me.BarCheckItem7, Me.BarCheckItem8, Me.BarCheckItem9, Me.BarButtonItem5, Me.BarCheckItem10, Me.BarCheckItem11, Me.BarCheckItem12, Me.BarButtonItem20, Me.BarButtonItem21, Me.BarButtonItem22, Me.BarButtonItem23, Me.BarButtonItem24, Me.BarButtonItem25, Me.BarButtonItem27, Me.BarButtonItem28, Me.ToolBtn_EnterReg, Me.ToolBtn_RecoverReg, Me.ToolBtn_PlaceOrder})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 65
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 1
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem8, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem6, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem11, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        Me.Bar1.Visible = False
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "New Startup Entry"
        Me.BarButtonItem2.Glyph = My.Resources.Resources.res_16x16_submit
        Me.BarButtonItem2.Id = 9
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem2.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Create New Startup Entry"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "If you want a program or document or anything to start when Windows turns on, cli" & _
            "ck here and walk through the wizard to complete the process."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = resources.GetString("ToolTipTitleItem72.Text")
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BarButtonItem2.SuperTip = SuperToolTip1
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Refresh"
        Me.BarButtonItem8.Id = 35
        Me.BarButtonItem8.Name = "BarButtonItem8"
        Me.BarButtonItem8.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem3.Text = "Refresh List"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "This will refresh the list of programs that start each time your computer turns o" & _
            "n."
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.BarButtonItem8.SuperTip = SuperToolTip2
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Disable"
        Me.BarButtonItem3.Glyph = My.Resources.Resources.res_16x16_disable
        Me.BarButtonItem3.Id = 10
        Me.BarButtonItem3.Name = "BarButtonItem3"
        Me.BarButtonItem3.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem4.Text = "Disable Startup Program"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = resources.GetString("ToolTipItem62.Text")
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.BarButtonItem3.SuperTip = SuperToolTip3
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Delete"
        Me.BarButtonItem4.Id = 11
        Me.BarButtonItem4.Name = "BarButtonItem4"
        Me.BarButtonItem4.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem5.Text = "Delete a Startup Entry"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = resources.GetString("ToolTipItem63.Text")
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.BarButtonItem4.SuperTip = SuperToolTip4
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Edit Details"
        Me.BarButtonItem6.Glyph = My.Resources.Resources.res_16x16_edit
        Me.BarButtonItem6.Id = 13
        Me.BarButtonItem6.Name = "BarButtonItem6"
        Me.BarButtonItem6.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem6.Text = "Edit Startup Entry Details"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = resources.GetString("ToolTipItem64.Text")
        SuperToolTip5.Items.Add(ToolTipTitleItem6)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarButtonItem6.SuperTip = SuperToolTip5
        '
        'BarCheckItem11
        '
        Me.BarCheckItem11.Caption = "Only Show Active Entries"
        Me.BarCheckItem11.Id = 49
        Me.BarCheckItem11.Name = "BarCheckItem11"
        Me.BarCheckItem11.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem7.Text = "Show Active Startup Entries Only"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "If you only want the list below to show the programs that are set to run at Wind" & _
            "ows startup, check this button."
        SuperToolTip6.Items.Add(ToolTipTitleItem7)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.BarCheckItem11.SuperTip = SuperToolTip6
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem6, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem3, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "&File"
        Me.BarSubItem1.Id = 0
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem28, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem9, True)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "&New Startup Entry"
        Me.BarButtonItem7.Glyph = My.Resources.Resources.res_16x16_submit
        Me.BarButtonItem7.Id = 17
        Me.BarButtonItem7.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A)
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem28
        '
        Me.BarButtonItem28.Caption = "&Check for Database Updates"
        Me.BarButtonItem28.Id = 61
        Me.BarButtonItem28.Name = "BarButtonItem28"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "&Exit Startup Manager"
        Me.BarButtonItem9.Id = 19
        Me.BarButtonItem9.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X)
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "&Edit"
        Me.BarSubItem2.Id = 1
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem20), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem17, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem18), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem19, True)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "Disable &Program"
        Me.BarButtonItem20.Glyph = My.Resources.Resources.res_16x16_disable
        Me.BarButtonItem20.Id = 53
        Me.BarButtonItem20.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P)
        Me.BarButtonItem20.Name = "BarButtonItem20"
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "&Delete Entry"
        Me.BarButtonItem17.Id = 31
        Me.BarButtonItem17.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D)
        Me.BarButtonItem17.Name = "BarButtonItem17"
        '
        'BarButtonItem18
        '
        Me.BarButtonItem18.Caption = "&Edit Details"
        Me.BarButtonItem18.Glyph = My.Resources.Resources.res_16x16_edit
        Me.BarButtonItem18.Id = 32
        Me.BarButtonItem18.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E)
        Me.BarButtonItem18.Name = "BarButtonItem18"
        '
        'BarButtonItem19
        '
        Me.BarButtonItem19.Caption = "&Launch Program Now"
        Me.BarButtonItem19.Glyph = My.Resources.Resources.res_16x16_run
        Me.BarButtonItem19.Id = 33
        Me.BarButtonItem19.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L)
        Me.BarButtonItem19.Name = "BarButtonItem19"
        '
        'BarSubItem6
        '
        Me.BarSubItem6.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.BarSubItem6.Caption = "&Advanced Utilities"
        Me.BarSubItem6.Id = 16
        Me.BarSubItem6.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem22, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem25), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem24), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem23), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem27, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem21)})
        Me.BarSubItem6.Name = "BarSubItem6"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "C&ontrol Center"
        Me.BarButtonItem5.Id = 47
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem21
        '
        Me.BarButtonItem21.Caption = "&System Recovery"
        Me.BarButtonItem21.Id = 54
        Me.BarButtonItem21.Name = "BarButtonItem21"
        '
        'BarButtonItem22
        '
        Me.BarButtonItem22.Caption = "&Repair and Maintenance Center"
        Me.BarButtonItem22.Id = 55
        Me.BarButtonItem22.Name = "BarButtonItem22"
        '
        'BarButtonItem23
        '
        Me.BarButtonItem23.Caption = "Startup Program &Manager"
        Me.BarButtonItem23.Enabled = False
        Me.BarButtonItem23.Id = 56
        Me.BarButtonItem23.Name = "BarButtonItem23"
        '
        'BarButtonItem24
        '
        Me.BarButtonItem24.Caption = "Registry Defragment and &Optimizer"
        Me.BarButtonItem24.Id = 57
        Me.BarButtonItem24.Name = "BarButtonItem24"
        '
        'BarButtonItem27
        '
        Me.BarButtonItem27.Caption = "Registry &Editor"
        Me.BarButtonItem27.Id = 60
        Me.BarButtonItem27.Name = "BarButtonItem27"
        '
        'BarButtonItem25
        '
        Me.BarButtonItem25.Caption = "&Hard Disk Defragment and Repair"
        Me.BarButtonItem25.Id = 58
        Me.BarButtonItem25.Name = "BarButtonItem25"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "&View"
        Me.BarSubItem3.Id = 2
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem3, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem12), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem4, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem10, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem16)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'BarCheckItem1
        '
        Me.BarCheckItem1.Caption = "View &Toolbar"
        Me.BarCheckItem1.Id = 25
        Me.BarCheckItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
        Me.BarCheckItem1.Name = "BarCheckItem1"
        '
        'BarCheckItem2
        '
        Me.BarCheckItem2.Caption = "View &Statusbar"
        Me.BarCheckItem2.Id = 27
        Me.BarCheckItem2.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.BarCheckItem2.Name = "BarCheckItem2"
        '
        'BarCheckItem3
        '
        Me.BarCheckItem3.Caption = "View Sidebar &Panel"
        Me.BarCheckItem3.Id = 28
        Me.BarCheckItem3.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.BarCheckItem3.Name = "BarCheckItem3"
        '
        'BarCheckItem12
        '
        Me.BarCheckItem12.Caption = "View &Description Tooltips"
        Me.BarCheckItem12.Id = 52
        Me.BarCheckItem12.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F9)
        Me.BarCheckItem12.Name = "BarCheckItem12"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Caption = "View &Columns"
        Me.BarSubItem4.Id = 38
        Me.BarSubItem4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem9)})
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'BarCheckItem8
        '
        Me.BarCheckItem8.Caption = "&Name"
        Me.BarCheckItem8.Checked = True
        Me.BarCheckItem8.CloseSubMenuOnClick = False
        Me.BarCheckItem8.Id = 45
        Me.BarCheckItem8.Name = "BarCheckItem8"
        '
        'BarCheckItem5
        '
        Me.BarCheckItem5.Caption = "&Manufacturer"
        Me.BarCheckItem5.CloseSubMenuOnClick = False
        Me.BarCheckItem5.Id = 39
        Me.BarCheckItem5.Name = "BarCheckItem5"
        '
        'BarCheckItem6
        '
        Me.BarCheckItem6.Caption = "&Rank"
        Me.BarCheckItem6.CloseSubMenuOnClick = False
        Me.BarCheckItem6.Id = 41
        Me.BarCheckItem6.Name = "BarCheckItem6"
        '
        'BarCheckItem7
        '
        Me.BarCheckItem7.Caption = "&Target"
        Me.BarCheckItem7.CloseSubMenuOnClick = False
        Me.BarCheckItem7.Id = 43
        Me.BarCheckItem7.Name = "BarCheckItem7"
        '
        'BarCheckItem9
        '
        Me.BarCheckItem9.Caption = "&Location"
        Me.BarCheckItem9.CloseSubMenuOnClick = False
        Me.BarCheckItem9.Id = 46
        Me.BarCheckItem9.Name = "BarCheckItem9"
        '
        'BarCheckItem10
        '
        Me.BarCheckItem10.Caption = "Show Only Active Startup Entries"
        Me.BarCheckItem10.Id = 48
        Me.BarCheckItem10.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F10)
        Me.BarCheckItem10.Name = "BarCheckItem10"
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "&Refresh"
        Me.BarButtonItem16.Id = 29
        Me.BarButtonItem16.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem16.Name = "BarButtonItem16"
        '
        'BarSubItem5
        '
        Me.BarSubItem5.Caption = "&Help"
        Me.BarSubItem5.Id = 5
        Me.BarSubItem5.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem10), New DevExpress.XtraBars.LinkPersistInfo(Me.ToolBtn_EnterReg, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ToolBtn_PlaceOrder), New DevExpress.XtraBars.LinkPersistInfo(Me.ToolBtn_RecoverReg), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem11, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem12, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem13), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem14, True)})
        Me.BarSubItem5.Name = "BarSubItem5"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "Help &Contents"
        Me.BarButtonItem10.Id = 20
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'ToolBtn_EnterReg
        '
        Me.ToolBtn_EnterReg.Caption = "&Enter Registration"
        Me.ToolBtn_EnterReg.Id = 62
        Me.ToolBtn_EnterReg.Name = "ToolBtn_EnterReg"
        '
        'ToolBtn_PlaceOrder
        '
        Me.ToolBtn_PlaceOrder.Caption = "&Place a Secure Order"
        Me.ToolBtn_PlaceOrder.Id = 64
        Me.ToolBtn_PlaceOrder.Name = "ToolBtn_PlaceOrder"
        '
        'ToolBtn_RecoverReg
        '
        Me.ToolBtn_RecoverReg.Caption = "&Recover Registration"
        Me.ToolBtn_RecoverReg.Id = 63
        Me.ToolBtn_RecoverReg.Name = "ToolBtn_RecoverReg"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Check for &Updates"
        Me.BarButtonItem11.Id = 21
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "Visit &Homepage"
        Me.BarButtonItem12.Id = 22
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Visit &Support Page"
        Me.BarButtonItem13.Id = 23
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "&About XP Repair Pro"
        Me.BarButtonItem14.Id = 24
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItem1.Caption = "Homepage"
        Me.BarButtonItem1.Id = 7
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.DrawSizeGrip = True
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        Me.Bar3.Visible = False
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.BarStaticItem2.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BarStaticItem2.Caption = "Target:"
        Me.BarStaticItem2.Id = 36
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarStaticItem1.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BarStaticItem1.Caption = "0 Programs"
        Me.BarStaticItem1.Id = 8
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barDockControlTop
        '
        Me.ToolTipController1.SetSuperTip(Me.barDockControlTop, Nothing)
        '
        'barDockControlBottom
        '
        Me.ToolTipController1.SetSuperTip(Me.barDockControlBottom, Nothing)
        '
        'barDockControlLeft
        '
        Me.ToolTipController1.SetSuperTip(Me.barDockControlLeft, Nothing)
        '
        'barDockControlRight
        '
        Me.ToolTipController1.SetSuperTip(Me.barDockControlRight, Nothing)
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "BarButtonItem15"
        Me.BarButtonItem15.Id = 26
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'BarSubItem7
        '
        Me.BarSubItem7.Caption = "Location"
        Me.BarSubItem7.Id = 42
        Me.BarSubItem7.Name = "BarSubItem7"
        '
        'Timer1
        '
        Me.Timer1.Interval = 150
        '
        'Listview1_IL
        '
        Me.Listview1_IL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.Listview1_IL.ImageSize = New System.Drawing.Size(16, 16)
        Me.Listview1_IL.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(162, 48)
        Me.ToolTipController1.SetSuperTip(Me.ContextMenuStrip1, Nothing)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.res_16x16_disable
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripMenuItem1.Text = "Disable &Program"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripMenuItem2.Text = "&Refresh"
        '
        'ToolTipController1
        '
        Me.ToolTipController1.AutoPopDelay = 700
        Me.ToolTipController1.InitialDelay = 555
        Me.ToolTipController1.ReshowDelay = 5000
        Me.ToolTipController1.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 51)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(656, 455)
        Me.ToolTipController1.SetSuperTip(Me.PanelControl1, Nothing)
        Me.PanelControl1.TabIndex = 5
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.NavBarControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelControl2.Size = New System.Drawing.Size(200, 451)
        Me.ToolTipController1.SetSuperTip(Me.PanelControl2, Nothing)
        Me.PanelControl2.TabIndex = 3
        '
        'NavBarControl1
        '
        Me.NavBarControl1.ActiveGroup = Me.NavBarGroup1
        Me.NavBarControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NavBarControl1.ContentButtonHint = Nothing
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer2)
        Me.NavBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroup1, Me.NavBarGroup2})
        Me.NavBarControl1.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.NavBarItem1, Me.NavBarItem2, Me.NavBarItem3, Me.NavBarItem4, Me.NavBarItem5, Me.NavBarItem6})
        Me.NavBarControl1.LinkInterval = 2
        Me.NavBarControl1.Location = New System.Drawing.Point(4, 4)
        Me.NavBarControl1.Name = "NavBarControl1"
        Me.NavBarControl1.OptionsNavPane.ExpandedWidth = 185
        Me.NavBarControl1.Size = New System.Drawing.Size(192, 443)
        Me.NavBarControl1.SkinExplorerBarViewScrollStyle = DevExpress.XtraNavBar.SkinExplorerBarViewScrollStyle.ScrollBar
        Me.NavBarControl1.TabIndex = 1
        Me.NavBarControl1.Text = "NavBarControl1"
        Me.NavBarControl1.View = New DevExpress.XtraNavBar.ViewInfo.SkinExplorerBarViewInfoRegistrator
        '
        'NavBarGroup1
        '
        Me.NavBarGroup1.Caption = "Program Tasks"
        Me.NavBarGroup1.Expanded = True
        Me.NavBarGroup1.GroupClientHeight = 125
        Me.NavBarGroup1.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.NavBarGroup1.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem1), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem2), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem3), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem4)})
        Me.NavBarGroup1.Name = "NavBarGroup1"
        '
        'NavBarItem1
        '
        Me.NavBarItem1.Caption = "New Startup Entry"
        Me.NavBarItem1.Name = "NavBarItem1"
        Me.NavBarItem1.SmallImage = My.Resources.Resources.res_16x16_submit
        '
        'NavBarItem2
        '
        Me.NavBarItem2.Caption = "Disable Program"
        Me.NavBarItem2.Name = "NavBarItem2"
        Me.NavBarItem2.SmallImage = My.Resources.Resources.res_16x16_disable
        '
        'NavBarItem3
        '
        Me.NavBarItem3.Caption = "Delete Entry"
        Me.NavBarItem3.Name = "NavBarItem3"
        '
        'NavBarItem4
        '
        Me.NavBarItem4.Caption = "Edit Details"
        Me.NavBarItem4.Name = "NavBarItem4"
        Me.NavBarItem4.SmallImage = My.Resources.Resources.res_16x16_edit
        '
        'NavBarGroupControlContainer2
        '
        Me.NavBarGroupControlContainer2.Controls.Add(Me.PictureBox2)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.LabelControl4)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.LabelControl3)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.LabelControl2)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.LabelControl1)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.PictureBox1)
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        Me.NavBarGroupControlContainer2.Size = New System.Drawing.Size(191, 243)
        Me.ToolTipController1.SetSuperTip(Me.NavBarGroupControlContainer2, Nothing)
        Me.NavBarGroupControlContainer2.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Location = New System.Drawing.Point(5, 89)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.ToolTipController1.SetSuperTip(Me.PictureBox2, Nothing)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(27, 90)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Unknown Program"
        '
        'LabelControl3
        '
        Me.LabelControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Appearance.Options.UseTextOptions = True
        Me.LabelControl3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(5, 111)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(180, 129)
        Me.LabelControl3.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.LineColor = System.Drawing.Color.LightGray
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.LabelControl2.Location = New System.Drawing.Point(5, 43)
        Me.LabelControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(184, 44)
        Me.LabelControl2.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(44, 4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(145, 32)
        Me.LabelControl1.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(6, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.ToolTipController1.SetSuperTip(Me.PictureBox1, Nothing)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'NavBarGroup2
        '
        Me.NavBarGroup2.Caption = "Details"
        Me.NavBarGroup2.ControlContainer = Me.NavBarGroupControlContainer2
        Me.NavBarGroup2.Expanded = True
        Me.NavBarGroup2.GroupClientHeight = 245
        Me.NavBarGroup2.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroup2.Name = "NavBarGroup2"
        '
        'NavBarItem5
        '
        Me.NavBarItem5.Caption = "Modify Start Settings"
        Me.NavBarItem5.Name = "NavBarItem5"
        '
        'NavBarItem6
        '
        Me.NavBarItem6.Caption = "Hide Entry"
        Me.NavBarItem6.Name = "NavBarItem6"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.RichListView1)
        Me.GroupControl1.Location = New System.Drawing.Point(204, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(452, 453)
        Me.ToolTipController1.SetSuperTip(Me.GroupControl1, Nothing)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "The items checked below will automatically start each time Windows starts."
        '
        'RichListView1
        '
        Me.RichListView1.CheckBoxes = True
        Me.RichListView1.ContextMenuStrip = Me.ContextMenuStrip1
        ListViewColumnFormatStyle1.BorderCornerRadius = 1
        BorderCornerShape4.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape4.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape4.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape4.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        ListViewColumnFormatStyle1.BorderCornerShape = BorderCornerShape4
        BorderCornerShape2.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape2.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape2.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape2.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        ListViewColumnFormatStyle1.HeaderBorderCornerShape = BorderCornerShape2
        Me.RichListView1.ColumnFormatStyle = ListViewColumnFormatStyle1
        ListViewColumn1.FooterText = "Footer 1"
        ListViewColumn1.HeaderText = "Startup Program Title"
        ListViewColumn1.Width = 234
        ListViewColumn2.FooterText = "Footer 2"
        ListViewColumn2.HeaderText = "Publisher"
        ListViewColumn2.Width = 90
        ListViewColumn3.ContentControlVisibility = LidorSystems.IntegralUI.Lists.ContentControlVisibility.Always
        ListViewColumn3.ContentType = LidorSystems.IntegralUI.Lists.ColumnContentType.ProgressBar
        ListViewColumn3.FooterText = "Footer 3"
        ListViewColumn3.HeaderText = "Trust Value"
        ListViewColumn3.Width = 134
        ListViewColumn4.FooterText = "Footer 4"
        ListViewColumn4.HeaderText = "Target"
        ListViewColumn4.Width = 260
        ListViewColumn5.FooterText = "Footer 5"
        ListViewColumn5.HeaderText = "Startup Location"
        ListViewColumn5.Visible = False
        ListViewColumn5.Width = 134
        Me.RichListView1.Columns.AddRange(New Object() {ListViewColumn1, ListViewColumn2, ListViewColumn3, ListViewColumn4, ListViewColumn5})
        Me.RichListView1.ColumnSpacing = 2
        Me.RichListView1.ContentPanel.BackColor = System.Drawing.Color.Transparent
        Me.RichListView1.ContentPanel.Location = New System.Drawing.Point(2, 2)
        Me.RichListView1.ContentPanel.Name = ""
        Me.RichListView1.ContentPanel.Size = New System.Drawing.Size(444, 412)
        Me.RichListView1.ContentPanel.TabIndex = 3
        Me.RichListView1.ContentPanel.TabStop = False
        Me.RichListView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RichListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichListView1.Footer = False
        BorderCornerShape3.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape3.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape3.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape3.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        ControlFormatStyle1.BorderCornerShape = BorderCornerShape3
        Me.RichListView1.FormatStyle = ControlFormatStyle1
        ListViewGroupFormatStyle1.BorderCornerRadius = 1
        BorderCornerShape1.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape1.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape1.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Squared
        BorderCornerShape1.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Squared
        ListViewGroupFormatStyle1.BorderCornerShape = BorderCornerShape1
        Me.RichListView1.GroupFormatStyle = ListViewGroupFormatStyle1
        Me.RichListView1.ImageList = Me.Listview1_IL
        Me.RichListView1.LargeImageList = Me.Listview1_IL
        Me.RichListView1.Location = New System.Drawing.Point(2, 20)
        Me.RichListView1.Name = "RichListView1"
        Me.RichListView1.Size = New System.Drawing.Size(448, 431)
        ListItemFormatStyle1.ImageSize = New System.Drawing.Size(16, 16)
        ListItemFormatStyle1.TextRendering = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Me.RichListView1.SubItemFormatStyle = ListItemFormatStyle1
        Me.ToolTipController1.SetSuperTip(Me.RichListView1, Nothing)
        Me.RichListView1.TabIndex = 3
        Me.RichListView1.Text = "ListView1"
        '
        'Dataview_IL
        '
        Me.Dataview_IL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.Dataview_IL.ImageSize = New System.Drawing.Size(32, 32)
        Me.Dataview_IL.TransparentColor = System.Drawing.Color.Transparent
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'winstartup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 528)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.MinimumSize = New System.Drawing.Size(534, 385)
        Me.Name = "winstartup"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ToolTipController1.SetSuperTip(Me, Nothing)
        Me.Text = "Startup Manager  -  XP Repair Pro"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControl1.ResumeLayout(False)
        Me.NavBarGroupControlContainer2.ResumeLayout(False)
        Me.NavBarGroupControlContainer2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.RichListView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

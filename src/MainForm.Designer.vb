Partial Public Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ListColumnFormatStyle1 As LidorSystems.IntegralUI.Lists.Style.ListColumnFormatStyle = New LidorSystems.IntegralUI.Lists.Style.ListColumnFormatStyle
        Dim BorderCornerShape4 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim BorderCornerShape5 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim ListViewColumn1 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn2 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn3 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn4 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ListViewColumn5 As LidorSystems.IntegralUI.Lists.ListViewColumn = New LidorSystems.IntegralUI.Lists.ListViewColumn
        Dim ControlFormatStyle1 As LidorSystems.IntegralUI.Style.ControlFormatStyle = New LidorSystems.IntegralUI.Style.ControlFormatStyle
        Dim BorderCornerShape6 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim ListViewGroupFormatStyle1 As LidorSystems.IntegralUI.Lists.Style.ListViewGroupFormatStyle = New LidorSystems.IntegralUI.Lists.Style.ListViewGroupFormatStyle
        Dim BorderCornerShape7 As LidorSystems.IntegralUI.Style.BorderCornerShape = New LidorSystems.IntegralUI.Style.BorderCornerShape
        Dim ListItemFormatStyle1 As LidorSystems.IntegralUI.Lists.Style.ListItemFormatStyle = New LidorSystems.IntegralUI.Lists.Style.ListItemFormatStyle
        Me.barManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.bar2 = New DevExpress.XtraBars.Bar
        Me.bBtnNewLocalOrLetter = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnEdit = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnDisableEnable = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnUser = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnDelete = New DevExpress.XtraBars.BarButtonItem
        Me.bCheckHideShowMicrosoft = New DevExpress.XtraBars.BarCheckItem
        Me.bar1 = New DevExpress.XtraBars.Bar
        Me.bSubAll = New DevExpress.XtraBars.BarSubItem
        Me.bBtnAICons = New DevExpress.XtraBars.BarButtonItem
        Me.ScanButton = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnExportIniFile = New DevExpress.XtraBars.BarButtonItem
        Me.bSubSelection = New DevExpress.XtraBars.BarSubItem
        Me.bBtnToggleSelected = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnSelectAll = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnInvertSelection = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnGoToChosenLocation = New DevExpress.XtraBars.BarButtonItem
        Me.bSubShowHide = New DevExpress.XtraBars.BarSubItem
        Me.bBtnRegistry = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnFilesystem = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnStartMenu = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnCreateReturnLinkDirect = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnCalculateTime = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnCopyPath = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnPreviews = New DevExpress.XtraBars.BarButtonItem
        Me.bSubOptions = New DevExpress.XtraBars.BarSubItem
        Me.bCheckShowHideToolbars = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckShowHideLeftPane = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckShowHideStatusBar = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckShowHideFooter = New DevExpress.XtraBars.BarCheckItem
        Me.bSubFiltering = New DevExpress.XtraBars.BarSubItem
        Me.bCheckEnabled = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckDisabled = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckHideRegistryItems = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckHideFolderItems = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckHideMissingTargets = New DevExpress.XtraBars.BarCheckItem
        Me.bCheckShowHideGroups = New DevExpress.XtraBars.BarCheckItem
        Me.bBtnRefreshF5 = New DevExpress.XtraBars.BarButtonItem
        Me.bSubFile = New DevExpress.XtraBars.BarSubItem
        Me.bBtnExit = New DevExpress.XtraBars.BarButtonItem
        Me.RefreshButton = New DevExpress.XtraBars.BarButtonItem
        Me.ExportButton = New DevExpress.XtraBars.BarButtonItem
        Me.CloseButton = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnRunSystemRestore = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnRebootSystem = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnAbout = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnBeginAnalysis = New DevExpress.XtraBars.BarButtonItem
        Me.bBtnStemp = New DevExpress.XtraBars.BarButtonItem
        Me.bar4 = New DevExpress.XtraBars.Bar
        Me.bStatic_BootTimeInMilliseconds = New DevExpress.XtraBars.BarStaticItem
        Me.bStatic_NumberOfItems = New DevExpress.XtraBars.BarStaticItem
        Me.barDockControl1 = New DevExpress.XtraBars.BarDockControl
        Me.barDockControl2 = New DevExpress.XtraBars.BarDockControl
        Me.barDockControl3 = New DevExpress.XtraBars.BarDockControl
        Me.barDockControl4 = New DevExpress.XtraBars.BarDockControl
        Me.bBtnFindOnline = New DevExpress.XtraBars.BarButtonItem
        Me.bSubHidden_Edit = New DevExpress.XtraBars.BarSubItem
        Me._timer1 = New System.Windows.Forms.Timer(Me.components)
        Me._imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ctxMnu_have_subs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Tooltips = New DevExpress.Utils.ToolTipController(Me.components)
        Me.panelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.panelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.navBarControl1 = New DevExpress.XtraNavBar.NavBarControl
        Me.MainNavGroup = New DevExpress.XtraNavBar.NavBarGroup
        Me.FirstNavItem = New DevExpress.XtraNavBar.NavBarItem
        Me.SecondNavItem = New DevExpress.XtraNavBar.NavBarItem
        Me.ThirdNavItem = New DevExpress.XtraNavBar.NavBarItem
        Me.FourthNavItem = New DevExpress.XtraNavBar.NavBarItem
        Me.NavGroupContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.HoverLabel = New DevExpress.XtraEditors.LabelControl
        Me.TitleLabel = New DevExpress.XtraEditors.LabelControl
        Me.SubtitleLabel = New DevExpress.XtraEditors.LabelControl
        Me.StatusLabel = New DevExpress.XtraEditors.LabelControl
        Me.IconPictureBox = New System.Windows.Forms.PictureBox
        Me.SecondNavGroup = New DevExpress.XtraNavBar.NavBarGroup
        Me.HelpNavItem = New DevExpress.XtraNavBar.NavBarItem
        Me.AboutNavItem = New DevExpress.XtraNavBar.NavBarItem
        Me.OptionsGroup = New DevExpress.XtraEditors.GroupControl
        Me.ResultsList = New LidorSystems.IntegralUI.Lists.ListView
        Me._imageList_ListViewLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.LookAndFeelManager = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMnu_have_subs.SuspendLayout()
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControl1.SuspendLayout()
        CType(Me.panelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControl2.SuspendLayout()
        CType(Me.navBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navBarControl1.SuspendLayout()
        Me.NavGroupContainer.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.ResultsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'barManager1
        '
        Me.barManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.bar2, Me.bar1, Me.bar4})
        Me.barManager1.DockControls.Add(Me.barDockControl1)
        Me.barManager1.DockControls.Add(Me.barDockControl2)
        Me.barManager1.DockControls.Add(Me.barDockControl3)
        Me.barManager1.DockControls.Add(Me.barDockControl4)
        Me.barManager1.Form = Me
        Me.barManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bSubAll, Me.bSubSelection, Me.bSubOptions, Me.bSubFile, Me.bBtnStemp, Me.bStatic_NumberOfItems, Me.bBtnNewLocalOrLetter, Me.bBtnDisableEnable, Me.bBtnUser, Me.bBtnDelete, Me.bSubShowHide, Me.bBtnAICons, Me.bBtnExportIniFile, Me.bBtnExit, Me.bBtnRunSystemRestore, Me.bBtnRebootSystem, Me.bBtnAbout, Me.bBtnBeginAnalysis, Me.bCheckShowHideToolbars, Me.bBtnFindOnline, Me.bCheckShowHideLeftPane, Me.bCheckShowHideStatusBar, Me.bBtnRefreshF5, Me.bBtnSelectAll, Me.bBtnInvertSelection, Me.bBtnGoToChosenLocation, Me.bBtnEdit, Me.bStatic_BootTimeInMilliseconds, Me.bSubFiltering, Me.bCheckDisabled, Me.bCheckHideRegistryItems, Me.bSubHidden_Edit, Me.bCheckHideFolderItems, Me.bCheckEnabled, Me.bCheckHideMissingTargets, Me.bBtnRegistry, Me.bCheckShowHideGroups, Me.bCheckHideShowMicrosoft, Me.bCheckShowHideFooter, Me.bBtnToggleSelected, Me.bBtnFilesystem, Me.bBtnStartMenu, Me.bBtnCreateReturnLinkDirect, Me.bBtnCalculateTime, Me.bBtnPreviews, Me.bBtnCopyPath, Me.ScanButton, Me.RefreshButton, Me.CloseButton, Me.ExportButton})
        Me.barManager1.MainMenu = Me.bar1
        Me.barManager1.MaxItemId = 65
        Me.barManager1.StatusBar = Me.bar4
        '
        'bar2
        '
        Me.bar2.BarName = "Main_Toolbar*"
        Me.bar2.DockCol = 0
        Me.bar2.DockRow = 1
        Me.bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnNewLocalOrLetter), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnEdit, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnDisableEnable, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnUser), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnDelete, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckHideShowMicrosoft, True)})
        Me.bar2.OptionsBar.AllowQuickCustomization = False
        Me.bar2.OptionsBar.UseWholeRow = True
        Me.bar2.Text = "Main_Toolbar"
        Me.bar2.Visible = False
        '
        'bBtnNewLocalOrLetter
        '
        Me.bBtnNewLocalOrLetter.Caption = "&New (locals or mapped letters)"
        Me.bBtnNewLocalOrLetter.Glyph = ImageResources.add24x24
        Me.bBtnNewLocalOrLetter.Id = 9
        Me.bBtnNewLocalOrLetter.Name = "bBtnNewLocalOrLetter"
        Me.bBtnNewLocalOrLetter.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem19.Text = "Add new item(s)"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Use this button to add a new start-up item that belongs ""locals"", including: loc" & _
            "al programs, drive letters connected to network shares, and nearly anything in yo" & _
            "ur Start Menu"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = resources.GetString("ToolTipItem16.Text")
        SuperToolTip1.Items.Add(ToolTipTitleItem19)
        SuperToolTip1.Items.Add(ToolTipItem9)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip1.Items.Add(ToolTipTitleItem16)
        Me.bBtnNewLocalOrLetter.SuperTip = SuperToolTip1
        '
        'bBtnEdit
        '
        Me.bBtnEdit.Caption = "&Edit qualifiers"
        Me.bBtnEdit.Id = 35
        Me.bBtnEdit.Name = "bBtnEdit"
        Me.bBtnEdit.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem13.Text = "Edit qualifiers for the chosen item"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Allows you to edit the ""qualifying information"" for the selected item(s) - modif" & _
            "y the file's attributes, target, window state, description text, load in separate" & _
            " memory space, etc."
        SuperToolTip2.Items.Add(ToolTipTitleItem13)
        SuperToolTip2.Items.Add(ToolTipItem15)
        Me.bBtnEdit.SuperTip = SuperToolTip2
        '
        'bBtnDisableEnable
        '
        Me.bBtnDisableEnable.Caption = "&Enable/Disable"
        Me.bBtnDisableEnable.Glyph = ImageResources.shell32DataErrDocument24x24
        Me.bBtnDisableEnable.Id = 10
        Me.bBtnDisableEnable.Name = "bBtnDisableEnable"
        Me.bBtnDisableEnable.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem8.Text = "Toggle enable/disable state (keyboard: F5)"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = resources.GetString("ToolTipItem14.Text")
        SuperToolTip3.Items.Add(ToolTipTitleItem8)
        SuperToolTip3.Items.Add(ToolTipItem14)
        Me.bBtnDisableEnable.SuperTip = SuperToolTip3
        '
        'bBtnUser
        '
        Me.bBtnUser.Caption = "change &user"
        Me.bBtnUser.Id = 11
        Me.bBtnUser.Name = "bBtnUser"
        Me.bBtnUser.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem11.Text = "Switch the user planned for this item"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = resources.GetString("ToolTipItem13.Text")
        SuperToolTip4.Items.Add(ToolTipTitleItem11)
        SuperToolTip4.Items.Add(ToolTipItem13)
        Me.bBtnUser.SuperTip = SuperToolTip4
        '
        'bBtnDelete
        '
        Me.bBtnDelete.Caption = "&Delete"
        Me.bBtnDelete.Glyph = ImageResources.window_close
        Me.bBtnDelete.Id = 13
        Me.bBtnDelete.Name = "bBtnDelete"
        Me.bBtnDelete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem6.Text = "Delete this item (keyboard: Delete)"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = resources.GetString("ToolTipItem12.Text")
        SuperToolTip5.Items.Add(ToolTipTitleItem6)
        SuperToolTip5.Items.Add(ToolTipItem12)
        Me.bBtnDelete.SuperTip = SuperToolTip5
        '
        'bCheckHideShowMicrosoft
        '
        Me.bCheckHideShowMicrosoft.Caption = "Hide/Show Microsoft programs"
        Me.bCheckHideShowMicrosoft.Id = 49
        Me.bCheckHideShowMicrosoft.Name = "bCheckHideShowMicrosoft"
        Me.bCheckHideShowMicrosoft.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem35.Text = "Hide or show programs provided by Microsoft"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Use this option to hide or show start-up items that come with Windows, so that th" & _
            "e list shows only the programs you installed yourself."
        SuperToolTip6.Items.Add(ToolTipTitleItem35)
        SuperToolTip6.Items.Add(ToolTipItem37)
        Me.bCheckHideShowMicrosoft.SuperTip = SuperToolTip6
        '
        'bar1
        '
        Me.bar1.BarName = "Main Menu"
        Me.bar1.DockCol = 0
        Me.bar1.DockRow = 0
        Me.bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bSubAll), New DevExpress.XtraBars.LinkPersistInfo(Me.bSubSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.bSubShowHide, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bSubOptions, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bSubFile), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnStemp)})
        Me.bar1.OptionsBar.AllowQuickCustomization = False
        Me.bar1.OptionsBar.MultiLine = True
        Me.bar1.OptionsBar.UseWholeRow = True
        Me.bar1.Text = "Main Menu"
        '
        'bSubAll
        '
        Me.bSubAll.Caption = "Main menu up tip (topic 1)"
        Me.bSubAll.Id = 0
        Me.bSubAll.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnAICons), New DevExpress.XtraBars.LinkPersistInfo(Me.ScanButton, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnExportIniFile, True)})
        Me.bSubAll.Name = "bSubAll"
        '
        'bBtnAICons
        '
        Me.bBtnAICons.Caption = "&Add New Item(s)"
        Me.bBtnAICons.Glyph = ImageResources.add24x24
        Me.bBtnAICons.Id = 17
        Me.bBtnAICons.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys))
        Me.bBtnAICons.Name = "bBtnAICons"
        '
        'ScanButton
        '
        Me.ScanButton.Caption = "IMPORT"
        Me.ScanButton.Id = 61
        Me.ScanButton.Name = "ScanButton"
        '
        'bBtnExportIniFile
        '
        Me.bBtnExportIniFile.Caption = "EXPORT"
        Me.bBtnExportIniFile.Id = 19
        Me.bBtnExportIniFile.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys))
        Me.bBtnExportIniFile.Name = "bBtnExportIniFile"
        '
        'bSubSelection
        '
        Me.bSubSelection.Caption = "&Selection"
        Me.bSubSelection.Id = 1
        Me.bSubSelection.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnToggleSelected), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnSelectAll, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnInvertSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnGoToChosenLocation, True)})
        Me.bSubSelection.Name = "bSubSelection"
        '
        'bBtnToggleSelected
        '
        Me.bBtnToggleSelected.Caption = "&Enable/Disable selected"
        Me.bBtnToggleSelected.Glyph = ImageResources.shell32DataErrDocument24x24
        Me.bBtnToggleSelected.Id = 53
        Me.bBtnToggleSelected.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.bBtnToggleSelected.Name = "bBtnToggleSelected"
        '
        'bBtnSelectAll
        '
        Me.bBtnSelectAll.Caption = "&All"
        Me.bBtnSelectAll.Id = 31
        Me.bBtnSelectAll.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.bBtnSelectAll.Name = "bBtnSelectAll"
        '
        'bBtnInvertSelection
        '
        Me.bBtnInvertSelection.Caption = "&Invert selection"
        Me.bBtnInvertSelection.Glyph = ImageResources.window_close
        Me.bBtnInvertSelection.Id = 32
        Me.bBtnInvertSelection.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys))
        Me.bBtnInvertSelection.Name = "bBtnInvertSelection"
        '
        'bBtnGoToChosenLocation
        '
        Me.bBtnGoToChosenLocation.Caption = "&Go to chosen location"
        Me.bBtnGoToChosenLocation.Glyph = ImageResources.xfn_transparent611x1
        Me.bBtnGoToChosenLocation.Id = 33
        Me.bBtnGoToChosenLocation.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys))
        Me.bBtnGoToChosenLocation.Name = "bBtnGoToChosenLocation"
        '
        'bSubShowHide
        '
        Me.bSubShowHide.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.bSubShowHide.Caption = "Show && Hide"
        Me.bSubShowHide.Id = 16
        Me.bSubShowHide.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnRegistry), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnStartMenu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnPreviews), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnCalculateTime), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnCreateReturnLinkDirect), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnCopyPath, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnFilesystem)})
        Me.bSubShowHide.Name = "bSubShowHide"
        '
        'bBtnRegistry
        '
        Me.bBtnRegistry.Caption = "registr&y"
        Me.bBtnRegistry.Id = 47
        Me.bBtnRegistry.Name = "bBtnRegistry"
        '
        'bBtnFilesystem
        '
        Me.bBtnFilesystem.Caption = "&filesystem"
        Me.bBtnFilesystem.Id = 54
        Me.bBtnFilesystem.Name = "bBtnFilesystem"
        '
        'bBtnStartMenu
        '
        Me.bBtnStartMenu.Caption = "&start menu"
        Me.bBtnStartMenu.Id = 55
        Me.bBtnStartMenu.Name = "bBtnStartMenu"
        '
        'bBtnCreateReturnLinkDirect
        '
        Me.bBtnCreateReturnLinkDirect.Caption = "create copy of this item here"
        Me.bBtnCreateReturnLinkDirect.Enabled = False
        Me.bBtnCreateReturnLinkDirect.Id = 56
        Me.bBtnCreateReturnLinkDirect.Name = "bBtnCreateReturnLinkDirect"
        '
        'bBtnCalculateTime
        '
        Me.bBtnCalculateTime.Caption = "calculate boot time"
        Me.bBtnCalculateTime.Id = 57
        Me.bBtnCalculateTime.Name = "bBtnCalculateTime"
        '
        'bBtnCopyPath
        '
        Me.bBtnCopyPath.Caption = "copy &path"
        Me.bBtnCopyPath.Id = 60
        Me.bBtnCopyPath.Name = "bBtnCopyPath"
        '
        'bBtnPreviews
        '
        Me.bBtnPreviews.Caption = "Previews"
        Me.bBtnPreviews.Id = 58
        Me.bBtnPreviews.Name = "bBtnPreviews"
        '
        'bSubOptions
        '
        Me.bSubOptions.Caption = "&Options"
        Me.bSubOptions.Id = 2
        Me.bSubOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckShowHideToolbars), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckShowHideLeftPane), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckShowHideStatusBar, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckShowHideFooter), New DevExpress.XtraBars.LinkPersistInfo(Me.bSubFiltering, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckShowHideGroups, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnRefreshF5)})
        Me.bSubOptions.Name = "bSubOptions"
        '
        'bCheckShowHideToolbars
        '
        Me.bCheckShowHideToolbars.Caption = "&Toolbars"
        Me.bCheckShowHideToolbars.Id = 25
        Me.bCheckShowHideToolbars.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
        Me.bCheckShowHideToolbars.Name = "bCheckShowHideToolbars"
        '
        'bCheckShowHideLeftPane
        '
        Me.bCheckShowHideLeftPane.Caption = "Left pane (show navigation panel)"
        Me.bCheckShowHideLeftPane.Id = 27
        Me.bCheckShowHideLeftPane.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.bCheckShowHideLeftPane.Name = "bCheckShowHideLeftPane"
        '
        'bCheckShowHideStatusBar
        '
        Me.bCheckShowHideStatusBar.Caption = "&Status bar"
        Me.bCheckShowHideStatusBar.Id = 28
        Me.bCheckShowHideStatusBar.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.bCheckShowHideStatusBar.Name = "bCheckShowHideStatusBar"
        '
        'bCheckShowHideFooter
        '
        Me.bCheckShowHideFooter.Caption = "&Footer"
        Me.bCheckShowHideFooter.Id = 52
        Me.bCheckShowHideFooter.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F9)
        Me.bCheckShowHideFooter.Name = "bCheckShowHideFooter"
        '
        'bSubFiltering
        '
        Me.bSubFiltering.Caption = "Filtering"
        Me.bSubFiltering.Id = 38
        Me.bSubFiltering.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckEnabled), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckDisabled), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckHideRegistryItems), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckHideFolderItems), New DevExpress.XtraBars.LinkPersistInfo(Me.bCheckHideMissingTargets)})
        Me.bSubFiltering.Name = "bSubFiltering"
        '
        'bCheckEnabled
        '
        Me.bCheckEnabled.Caption = "Hide &disabled"
        Me.bCheckEnabled.Checked = True
        Me.bCheckEnabled.CloseSubMenuOnClick = False
        Me.bCheckEnabled.Id = 45
        Me.bCheckEnabled.Name = "bCheckEnabled"
        '
        'bCheckDisabled
        '
        Me.bCheckDisabled.Caption = "Hide e&nabled"
        Me.bCheckDisabled.CloseSubMenuOnClick = False
        Me.bCheckDisabled.Id = 39
        Me.bCheckDisabled.Name = "bCheckDisabled"
        '
        'bCheckHideRegistryItems
        '
        Me.bCheckHideRegistryItems.Caption = "Hide &registry items"
        Me.bCheckHideRegistryItems.CloseSubMenuOnClick = False
        Me.bCheckHideRegistryItems.Id = 41
        Me.bCheckHideRegistryItems.Name = "bCheckHideRegistryItems"
        '
        'bCheckHideFolderItems
        '
        Me.bCheckHideFolderItems.Caption = "Hide &folder items"
        Me.bCheckHideFolderItems.CloseSubMenuOnClick = False
        Me.bCheckHideFolderItems.Id = 43
        Me.bCheckHideFolderItems.Name = "bCheckHideFolderItems"
        '
        'bCheckHideMissingTargets
        '
        Me.bCheckHideMissingTargets.Caption = "Hide items with &missing targets"
        Me.bCheckHideMissingTargets.CloseSubMenuOnClick = False
        Me.bCheckHideMissingTargets.Id = 46
        Me.bCheckHideMissingTargets.Name = "bCheckHideMissingTargets"
        '
        'bCheckShowHideGroups
        '
        Me.bCheckShowHideGroups.Caption = "&Groups"
        Me.bCheckShowHideGroups.Id = 48
        Me.bCheckShowHideGroups.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F10)
        Me.bCheckShowHideGroups.Name = "bCheckShowHideGroups"
        '
        'bBtnRefreshF5
        '
        Me.bBtnRefreshF5.Caption = "&Refresh display"
        Me.bBtnRefreshF5.Id = 29
        Me.bBtnRefreshF5.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.bBtnRefreshF5.Name = "bBtnRefreshF5"
        '
        'bSubFile
        '
        Me.bSubFile.Caption = "&Program"
        Me.bSubFile.Id = 5
        Me.bSubFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnExit), New DevExpress.XtraBars.LinkPersistInfo(Me.RefreshButton, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportButton), New DevExpress.XtraBars.LinkPersistInfo(Me.CloseButton), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnRunSystemRestore, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnRebootSystem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnAbout), New DevExpress.XtraBars.LinkPersistInfo(Me.bBtnBeginAnalysis, True)})
        Me.bSubFile.Name = "bSubFile"
        '
        'bBtnExit
        '
        Me.bBtnExit.Caption = "&Exit"
        Me.bBtnExit.Id = 20
        Me.bBtnExit.Name = "bBtnExit"
        '
        'RefreshButton
        '
        Me.RefreshButton.Caption = "Re&fresh list"
        Me.RefreshButton.Id = 62
        Me.RefreshButton.Name = "RefreshButton"
        '
        'ExportButton
        '
        Me.ExportButton.Caption = "E&xport list"
        Me.ExportButton.Id = 64
        Me.ExportButton.Name = "ExportButton"
        '
        'CloseButton
        '
        Me.CloseButton.Caption = "License Information"
        Me.CloseButton.Id = 63
        Me.CloseButton.Name = "CloseButton"
        '
        'bBtnRunSystemRestore
        '
        Me.bBtnRunSystemRestore.Caption = "run  s&ystem restore"
        Me.bBtnRunSystemRestore.Id = 21
        Me.bBtnRunSystemRestore.Name = "bBtnRunSystemRestore"
        '
        'bBtnRebootSystem
        '
        Me.bBtnRebootSystem.Caption = "&reboot system"
        Me.bBtnRebootSystem.Id = 22
        Me.bBtnRebootSystem.Name = "bBtnRebootSystem"
        '
        'bBtnAbout
        '
        Me.bBtnAbout.Caption = "&About"
        Me.bBtnAbout.Id = 23
        Me.bBtnAbout.Name = "bBtnAbout"
        '
        'bBtnBeginAnalysis
        '
        Me.bBtnBeginAnalysis.Caption = "restart s&tartup analyzer"
        Me.bBtnBeginAnalysis.Id = 24
        Me.bBtnBeginAnalysis.Name = "bBtnBeginAnalysis"
        '
        'bBtnStemp
        '
        Me.bBtnStemp.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bBtnStemp.Caption = "VIEW"
        Me.bBtnStemp.Id = 7
        Me.bBtnStemp.Name = "bBtnStemp"
        Me.bBtnStemp.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bar4
        '
        Me.bar4.BarName = "Status Bar"
        Me.bar4.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.bar4.DockCol = 0
        Me.bar4.DockRow = 0
        Me.bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bStatic_BootTimeInMilliseconds), New DevExpress.XtraBars.LinkPersistInfo(Me.bStatic_NumberOfItems)})
        Me.bar4.OptionsBar.AllowQuickCustomization = False
        Me.bar4.OptionsBar.DrawDragBorder = False
        Me.bar4.OptionsBar.DrawSizeGrip = True
        Me.bar4.OptionsBar.UseWholeRow = True
        Me.bar4.Text = "Status Bar"
        Me.bar4.Visible = False
        '
        'bStatic_BootTimeInMilliseconds
        '
        Me.bStatic_BootTimeInMilliseconds.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.bStatic_BootTimeInMilliseconds.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bStatic_BootTimeInMilliseconds.Caption = "iHateAcad07ShitIUsedToUseInAutoCad-landAnywayIHaveToSayThisOnADailyBasis --••••-" & _
            "-â•â•­â•®â•­â•£Tangent-Annihilatorâ• â•®â•­â•®â•â•â•â---and, ""broom, broom!"""
        Me.bStatic_BootTimeInMilliseconds.Id = 36
        Me.bStatic_BootTimeInMilliseconds.Name = "bStatic_BootTimeInMilliseconds"
        Me.bStatic_BootTimeInMilliseconds.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'bStatic_NumberOfItems
        '
        Me.bStatic_NumberOfItems.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bStatic_NumberOfItems.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.bStatic_NumberOfItems.Caption = "Number of start-up items has been Selected off Long dick Doctrine"
        Me.bStatic_NumberOfItems.Id = 8
        Me.bStatic_NumberOfItems.Name = "bStatic_NumberOfItems"
        Me.bStatic_NumberOfItems.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barDockControl1
        '
        Me.Tooltips.SetSuperTip(Me.barDockControl1, Nothing)
        '
        'barDockControl2
        '
        Me.Tooltips.SetSuperTip(Me.barDockControl2, Nothing)
        '
        'barDockControl3
        '
        Me.Tooltips.SetSuperTip(Me.barDockControl3, Nothing)
        '
        'barDockControl4
        '
        Me.Tooltips.SetSuperTip(Me.barDockControl4, Nothing)
        '
        'bBtnFindOnline
        '
        Me.bBtnFindOnline.Caption = "find item information online"
        Me.bBtnFindOnline.Id = 26
        Me.bBtnFindOnline.Name = "bBtnFindOnline"
        '
        'bSubHidden_Edit
        '
        Me.bSubHidden_Edit.Caption = "Edit"
        Me.bSubHidden_Edit.Id = 42
        Me.bSubHidden_Edit.Name = "bSubHidden_Edit"
        '
        '_timer1
        '
        Me._timer1.Interval = 150
        '
        '_imageList1
        '
        Me._imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me._imageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me._imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ctxMnu_have_subs
        '
        Me.ctxMnu_have_subs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ctxMnu_have_subs.Name = "ctxMnu_have_subs"
        Me.ctxMnu_have_subs.Size = New System.Drawing.Size(162, 48)
        Me.Tooltips.SetSuperTip(Me.ctxMnu_have_subs, Nothing)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = ImageResources.shell32DataErrDocument24x24
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripMenuItem1.Text = "Enable/Disable"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripMenuItem2.Text = "View item properties"
        '
        'Tooltips
        '
        Me.Tooltips.AutoPopDelay = 700
        Me.Tooltips.InitialDelay = 555
        Me.Tooltips.ReshowDelay = 5000
        Me.Tooltips.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'panelControl1
        '
        Me.panelControl1.Controls.Add(Me.panelControl2)
        Me.panelControl1.Controls.Add(Me.OptionsGroup)
        Me.panelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelControl1.Location = New System.Drawing.Point(0, 51)
        Me.panelControl1.Name = "panelControl1"
        Me.panelControl1.Size = New System.Drawing.Size(656, 455)
        Me.Tooltips.SetSuperTip(Me.panelControl1, Nothing)
        Me.panelControl1.TabIndex = 5
        '
        'panelControl2
        '
        Me.panelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelControl2.Controls.Add(Me.navBarControl1)
        Me.panelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelControl2.Location = New System.Drawing.Point(2, 2)
        Me.panelControl2.Name = "panelControl2"
        Me.panelControl2.Padding = New System.Windows.Forms.Padding(4)
        Me.panelControl2.Size = New System.Drawing.Size(200, 451)
        Me.Tooltips.SetSuperTip(Me.panelControl2, Nothing)
        Me.panelControl2.TabIndex = 3
        '
        'navBarControl1
        '
        Me.navBarControl1.ActiveGroup = Me.MainNavGroup
        Me.navBarControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.navBarControl1.ContentButtonHint = Nothing
        Me.navBarControl1.Controls.Add(Me.NavGroupContainer)
        Me.navBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.MainNavGroup, Me.SecondNavGroup})
        Me.navBarControl1.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.FirstNavItem, Me.SecondNavItem, Me.ThirdNavItem, Me.FourthNavItem, Me.HelpNavItem, Me.AboutNavItem})
        Me.navBarControl1.LinkInterval = 2
        Me.navBarControl1.Location = New System.Drawing.Point(4, 4)
        Me.navBarControl1.Name = "navBarControl1"
        Me.navBarControl1.OptionsNavPane.ExpandedWidth = 185
        Me.navBarControl1.Size = New System.Drawing.Size(192, 443)
        Me.navBarControl1.SkinExplorerBarViewScrollStyle = DevExpress.XtraNavBar.SkinExplorerBarViewScrollStyle.ScrollBar
        Me.navBarControl1.TabIndex = 1
        Me.navBarControl1.Text = "navBar_Filters"
        Me.navBarControl1.View = New DevExpress.XtraNavBar.ViewInfo.SkinExplorerBarViewInfoRegistrator
        '
        'MainNavGroup
        '
        Me.MainNavGroup.Caption = "Main tip (topic 4)"
        Me.MainNavGroup.Expanded = True
        Me.MainNavGroup.GroupClientHeight = 125
        Me.MainNavGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.MainNavGroup.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.FirstNavItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.SecondNavItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.ThirdNavItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.FourthNavItem)})
        Me.MainNavGroup.Name = "MainNavGroup"
        '
        'FirstNavItem
        '
        Me.FirstNavItem.Caption = "local program"
        Me.FirstNavItem.Name = "FirstNavItem"
        Me.FirstNavItem.SmallImage = ImageResources.add24x24
        '
        'SecondNavItem
        '
        Me.SecondNavItem.Caption = "drive letter"
        Me.SecondNavItem.Name = "SecondNavItem"
        Me.SecondNavItem.SmallImage = ImageResources.shell32DataErrDocument24x24
        '
        'ThirdNavItem
        '
        Me.ThirdNavItem.Caption = "ALL USERS"
        Me.ThirdNavItem.Name = "ThirdNavItem"
        '
        'FourthNavItem
        '
        Me.FourthNavItem.Caption = "start-up item"
        Me.FourthNavItem.Name = "FourthNavItem"
        Me.FourthNavItem.SmallImage = ImageResources.window_close
        '
        'NavGroupContainer
        '
        Me.NavGroupContainer.Controls.Add(Me.LogoPictureBox)
        Me.NavGroupContainer.Controls.Add(Me.HoverLabel)
        Me.NavGroupContainer.Controls.Add(Me.TitleLabel)
        Me.NavGroupContainer.Controls.Add(Me.SubtitleLabel)
        Me.NavGroupContainer.Controls.Add(Me.StatusLabel)
        Me.NavGroupContainer.Controls.Add(Me.IconPictureBox)
        Me.NavGroupContainer.Name = "NavGroupContainer"
        Me.NavGroupContainer.Size = New System.Drawing.Size(191, 243)
        Me.Tooltips.SetSuperTip(Me.NavGroupContainer, Nothing)
        Me.NavGroupContainer.TabIndex = 1
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoPictureBox.Location = New System.Drawing.Point(5, 89)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.Tooltips.SetSuperTip(Me.LogoPictureBox, Nothing)
        Me.LogoPictureBox.TabIndex = 6
        Me.LogoPictureBox.TabStop = False
        '
        'HoverLabel
        '
        Me.HoverLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoverLabel.Appearance.ForeColor = System.Drawing.Color.Black
        Me.HoverLabel.Appearance.Options.UseFont = True
        Me.HoverLabel.Appearance.Options.UseForeColor = True
        Me.HoverLabel.Location = New System.Drawing.Point(27, 90)
        Me.HoverLabel.Name = "HoverLabel"
        Me.HoverLabel.Size = New System.Drawing.Size(87, 13)
        Me.HoverLabel.TabIndex = 5
        Me.HoverLabel.Text = "New button tip"
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.Appearance.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Appearance.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Appearance.Options.UseFont = True
        Me.TitleLabel.Appearance.Options.UseForeColor = True
        Me.TitleLabel.Appearance.Options.UseTextOptions = True
        Me.TitleLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.TitleLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.TitleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.TitleLabel.Location = New System.Drawing.Point(5, 111)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(180, 129)
        Me.TitleLabel.TabIndex = 4
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubtitleLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SubtitleLabel.Appearance.Options.UseFont = True
        Me.SubtitleLabel.Appearance.Options.UseForeColor = True
        Me.SubtitleLabel.Appearance.Options.UseTextOptions = True
        Me.SubtitleLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.SubtitleLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SubtitleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.SubtitleLabel.LineColor = System.Drawing.Color.LightGray
        Me.SubtitleLabel.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.SubtitleLabel.Location = New System.Drawing.Point(5, 43)
        Me.SubtitleLabel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.Size = New System.Drawing.Size(184, 44)
        Me.SubtitleLabel.TabIndex = 3
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Appearance.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel.Appearance.Options.UseFont = True
        Me.StatusLabel.Appearance.Options.UseForeColor = True
        Me.StatusLabel.Appearance.Options.UseTextOptions = True
        Me.StatusLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.StatusLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.StatusLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.StatusLabel.Location = New System.Drawing.Point(44, 4)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(145, 32)
        Me.StatusLabel.TabIndex = 2
        '
        'IconPictureBox
        '
        Me.IconPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.IconPictureBox.Location = New System.Drawing.Point(6, 3)
        Me.IconPictureBox.Name = "IconPictureBox"
        Me.IconPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.Tooltips.SetSuperTip(Me.IconPictureBox, Nothing)
        Me.IconPictureBox.TabIndex = 2
        Me.IconPictureBox.TabStop = False
        '
        'SecondNavGroup
        '
        Me.SecondNavGroup.Caption = "Main tip (topic 3)"
        Me.SecondNavGroup.ControlContainer = Me.NavGroupContainer
        Me.SecondNavGroup.Expanded = True
        Me.SecondNavGroup.GroupClientHeight = 245
        Me.SecondNavGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.SecondNavGroup.Name = "SecondNavGroup"
        '
        'HelpNavItem
        '
        Me.HelpNavItem.Caption = "currently logged on"
        Me.HelpNavItem.Name = "HelpNavItem"
        '
        'AboutNavItem
        '
        Me.AboutNavItem.Caption = "any user"
        Me.AboutNavItem.Name = "AboutNavItem"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsGroup.Controls.Add(Me.ResultsList)
        Me.OptionsGroup.Location = New System.Drawing.Point(204, 2)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(452, 453)
        Me.Tooltips.SetSuperTip(Me.OptionsGroup, Nothing)
        Me.OptionsGroup.TabIndex = 2
        Me.OptionsGroup.Text = "ListView_Display"
        '
        'ResultsList
        '
        Me.ResultsList.CheckBoxes = True
        ListColumnFormatStyle1.BorderCornerRadius = 1
        BorderCornerShape4.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape4.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape4.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape4.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        ListColumnFormatStyle1.BorderCornerShape = BorderCornerShape4
        BorderCornerShape5.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape5.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape5.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape5.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        ListColumnFormatStyle1.HeaderBorderCornerShape = BorderCornerShape5
        Me.ResultsList.ColumnFormatStyle = ListColumnFormatStyle1
        ListViewColumn1.FooterText = "Now sorting fifty-nine"
        ListViewColumn1.HeaderText = "Item title | name | description"
        ListViewColumn1.Width = 234
        ListViewColumn2.FooterText = "Sorting column or cat"
        ListViewColumn2.HeaderText = "Registr"
        ListViewColumn2.Width = 90
        ListViewColumn3.ContentControlVisibility = LidorSystems.IntegralUI.Lists.ContentControlVisibility.HotChanging
        ListViewColumn3.ContentType = LidorSystems.IntegralUI.Lists.ColumnContentType.CheckBox
        ListViewColumn3.FooterText = "Target path or registry"
        ListViewColumn3.HeaderText = "Command"
        ListViewColumn3.Width = 134
        ListViewColumn4.FooterText = "Subs: click and drag to r"
        ListViewColumn4.HeaderText = "***Subs: click and drag to rearrange column order***"
        ListViewColumn4.Width = 260
        ListViewColumn5.FooterText = "click column header to rearrange or change display order"
        ListViewColumn5.HeaderText = "***click column header to rearrange or change display order***"
        ListViewColumn5.Visible = False
        ListViewColumn5.Width = 134
        Me.ResultsList.Columns.AddRange(New Object() {ListViewColumn1, ListViewColumn2, ListViewColumn3, ListViewColumn4, ListViewColumn5})
        Me.ResultsList.ColumnSpacing = 2
        Me.ResultsList.ContentPanel.BackColor = System.Drawing.Color.Transparent
        Me.ResultsList.ContentPanel.Location = New System.Drawing.Point(2, 2)
        Me.ResultsList.ContentPanel.Name = ""
        Me.ResultsList.ContentPanel.Size = New System.Drawing.Size(444, 412)
        Me.ResultsList.ContentPanel.TabIndex = 3
        Me.ResultsList.ContentPanel.TabStop = False
        Me.ResultsList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResultsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsList.Footer = False
        BorderCornerShape6.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape6.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape6.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape6.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        ControlFormatStyle1.BorderCornerShape = BorderCornerShape6
        Me.ResultsList.FormatStyle = ControlFormatStyle1
        ListViewGroupFormatStyle1.BorderCornerRadius = 1
        BorderCornerShape7.BottomLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape7.BottomRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape7.TopLeft = LidorSystems.IntegralUI.Style.CornerShape.Round
        BorderCornerShape7.TopRight = LidorSystems.IntegralUI.Style.CornerShape.Round
        ListViewGroupFormatStyle1.BorderCornerShape = BorderCornerShape7
        Me.ResultsList.GroupFormatStyle = ListViewGroupFormatStyle1
        Me.ResultsList.ImageList = Me._imageList1
        Me.ResultsList.LargeImageList = Me._imageList1
        Me.ResultsList.Location = New System.Drawing.Point(2, 20)
        Me.ResultsList.Name = "ResultsList"
        Me.ResultsList.Size = New System.Drawing.Size(448, 431)
        ListItemFormatStyle1.ImageSize = New System.Drawing.Size(16, 16)
        ListItemFormatStyle1.TextRendering = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Me.ResultsList.SubItemFormatStyle = ListItemFormatStyle1
        Me.Tooltips.SetSuperTip(Me.ResultsList, Nothing)
        Me.ResultsList.TabIndex = 3
        Me.ResultsList.Text = "ResultsList"
        '
        '_imageList_ListViewLarge
        '
        Me._imageList_ListViewLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me._imageList_ListViewLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me._imageList_ListViewLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'LookAndFeelManager
        '
        Me.LookAndFeelManager.LookAndFeel.SkinName = "Blue"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 528)
        Me.Controls.Add(Me.panelControl1)
        Me.Controls.Add(Me.barDockControl3)
        Me.Controls.Add(Me.barDockControl4)
        Me.Controls.Add(Me.barDockControl2)
        Me.Controls.Add(Me.barDockControl1)
        Me.MinimumSize = New System.Drawing.Size(534, 385)
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tooltips.SetSuperTip(Me, Nothing)
        Me.Text = "STARTUPMGR 5"
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMnu_have_subs.ResumeLayout(False)
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControl1.ResumeLayout(False)
        CType(Me.panelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControl2.ResumeLayout(False)
        CType(Me.navBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navBarControl1.ResumeLayout(False)
        Me.NavGroupContainer.ResumeLayout(False)
        Me.NavGroupContainer.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroup.ResumeLayout(False)
        CType(Me.ResultsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

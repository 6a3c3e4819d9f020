' Handles the main form's menu, nav-bar and label events for a list of startup entries. These
' handlers add an entry through a dialog, remove the focused entry, flip its check state, show or
' hide list columns and panels, and open a search page for it. Each list item's Tag holds an
' integer index into the SystemFileHelpers ScanQueue arrays, which supply that entry's value,
' node, hive, extra path, command and publisher. Actions that change the set of entries end in
' RefreshAll, which clears the image lists and scan queues before it rebuilds the views. Display
' option handlers store each checked state through RegIntegerWrite.
Imports System.Reflection
Imports Microsoft.Win32
Imports DDXLibrary.ddxMsg
Imports DDXLibrary.DDX

Partial Public Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SecondNavItem_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles SecondNavItem.LinkClicked
        ' With no focused row there is nothing to switch.
        If ResultsList.FocusedItem Is Nothing Then Exit Sub
        ' Only the nav item's caption decides the action. The disable caption unchecks the focused
        ' entry, the enable caption checks it, and any other caption changes nothing.
        Select Case CType(SecondNavItem, DevExpress.XtraNavBar.NavElement).Caption
            Case StringTable.DisableText
                ResultsList.FocusedItem.Checked = False
            Case StringTable.EnableText
                ResultsList.FocusedItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Toolbar handler that runs the same full refresh as the other refresh paths.
    ''' </summary>
    Private Sub RefreshEvent(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        RefreshAll()
    End Sub

    ''' <summary>
    ''' Clears the image lists and scan queues first, so RefreshMain and RefreshRunTab rebuild from
    ''' empty rather than appending to old data.
    ''' </summary>
    Private Sub RefreshAll()
        Cursor = Cursors.WaitCursor
        AppImagesTree.Images.Clear()
        ListViewImages_Large.Images.Clear()
        SystemFileHelpers.ClearScanQueues()
        RefreshMain()
        RefreshRunTab()
        ' DoEvents lets pending UI messages run before DisplayReady, and again after the cursor is
        ' restored.
        Application.DoEvents()
        DisplayReady()
        Cursor = Cursors.Arrow
        Application.DoEvents()
        ' The count check stops an index error when the refresh leaves the list empty.
        If ResultsList.Items.Count > 0 Then
            ResultsList.Items(0).Selected = True
        End If
        ' Status text is the checked count, a label, the total count and a second label. For
        ' example, 3 checked of 10 items gives "3", RES_TotalAppConts, "10", RES_Apps.
        ItemCount.Caption = SystemFileHelpers.CountCheckedItems(True, ResultsList) & StringTable.RES_TotalAppConts & ResultsList.Items.Count & StringTable.RES_Apps
    End Sub

    Private Sub RefreshRunTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshRunTab()
    End Sub

    ''' <summary>
    ''' The new-entry link opens the add dialog loop.
    ''' </summary>
    Private Sub NavBarClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NAVB_NewEntry.LinkClicked
        EditKey()
    End Sub

    ''' <summary>
    ''' Shows the new-entry dialog until the user cancels or enters a command that
    ''' SplitFilePathParts accepts. A rejected command shows a warning and reopens the dialog.
    ''' MultiUser, UserSetSelection and ComboStartKey decide where an accepted entry is written.
    ''' </summary>
    Private Sub EditKey()

        Dim WhichKey As String
        Dim WhichValue As String
        Dim RootKey As String
        Dim SubKey As String
        Dim ValName As String
        Dim CurrentHive As String
        Dim Arguments As String
        Dim SDirectory As String
        Dim FileName As String
        Dim Params() As String

        ' The loop ends only on a non-OK dialog result or after an accepted entry has been
        ' written.
        While True

            ' The fields are reset on every pass, so after a rejected command the dialog opens
            ' empty rather than showing the last input.
            frmNewEdit.TxtvKey.Text = ""
            frmNewEdit.MultiUser.Checked = False
            frmNewEdit.Parameters.Text = ""
            frmNewEdit.tcTab.SelectedTabPageIndex = 0

            Dim Result As DialogResult = frmNewEdit.ShowDialog

            If Result = Windows.Forms.DialogResult.OK Then
                WhichKey = frmNewEdit.TxtvKey.Text
                WhichValue = ""
                ' SDirectory, FileName, SubKey, ValName, Arguments and CurrentHive, used below,
                ' are the parts this call produces from the command text.
                If SystemFileHelpers.SplitFilePathParts(WhichKey, SDirectory, FileName, SubKey, ValName, Arguments, RootKey, CurrentHive, WhichValue) Then
                    ' An entry without its own value name is stored under SubKey.
                    If ValName = "" Then ValName = SubKey
                    ' With MultiUser unchecked, the command goes only to the single-user run key.
                    ' The Parameters text is saved only on the multi-user branch.
                    Select Case frmNewEdit.MultiUser.Checked
                        Case False
                            My.Computer.Registry.SetValue(StringTable.SingleUserRunKey & SystemFileHelpers.InstallSubfolder, ValName, frmNewEdit.TxtvKey.Text)
                        Case True
                            ' UserSetSelection 0 uses the Machine and AllUsers locations, and 1
                            ' uses the User and CurrentUser ones. Within each, ComboStartKey 0
                            ' makes a shortcut, 1 writes the run key and 2 writes the run-once
                            ' key. Any other index writes nothing, but RefreshAll still runs.
                            Select Case frmNewEdit.UserSetSelection.SelectedIndex
                                Case 0
                                    Select Case frmNewEdit.ComboStartKey.SelectedIndex
                                        Case 0
                                            ' The shortcut file is named ValName plus
                                            ' ShortcutExtension and sits under
                                            ' MachineRegistrySetting. Its target and icon both
                                            ' join SDirectory and FileName, with different
                                            ' StringTable separators, and Arguments is passed
                                            ' unchanged.
                                            SystemFileHelpers.CreateShortcut(SystemFileHelpers.MachineRegistrySetting & StringTable.ShortcutPathSeparator & ValName & StringTable.ShortcutExtension, SDirectory & StringTable.MachineTargetSeparator & FileName, SDirectory & StringTable.MachineIconSeparator & FileName, Arguments)
                                        Case 1
                                            ' Run keys append InstallSubfolder, while run-once
                                            ' keys append ConfigFolder instead.
                                            My.Computer.Registry.SetValue(StringTable.AllUsersRunKey & SystemFileHelpers.InstallSubfolder, ValName, frmNewEdit.TxtvKey.Text)
                                        Case 2
                                            My.Computer.Registry.SetValue(StringTable.AllUsersRunOnceKey & SystemFileHelpers.ConfigFolder, ValName, frmNewEdit.TxtvKey.Text)
                                    End Select
                                Case 1
                                    Select Case frmNewEdit.ComboStartKey.SelectedIndex
                                        Case 0
                                            ' Same as the machine shortcut, but under
                                            ' UserRegistrySetting and with the user separators for
                                            ' target and icon.
                                            SystemFileHelpers.CreateShortcut(SystemFileHelpers.UserRegistrySetting & StringTable.ShortcutPathSeparator & ValName & StringTable.ShortcutExtension, SDirectory & StringTable.UserTargetSeparator & FileName, SDirectory & StringTable.UserIconSeparator & FileName, Arguments)
                                        Case 1
                                            My.Computer.Registry.SetValue(StringTable.CurrentUserRunKey & SystemFileHelpers.InstallSubfolder, ValName, frmNewEdit.TxtvKey.Text)
                                        Case 2
                                            My.Computer.Registry.SetValue(StringTable.CurrentUserRunOnceKey & SystemFileHelpers.ConfigFolder, ValName, frmNewEdit.TxtvKey.Text)
                                    End Select
                            End Select

                            ' The Parameters text is split on ParamSeparator into a multi-string
                            ' value named FileName, "|" and CurrentHive. For example, "a.exe" in
                            ' hive "HKCU" gives the value name "a.exe|HKCU". Empty text writes
                            ' nothing.
                            If frmNewEdit.Parameters.Text <> "" Then
                                Params = Split(frmNewEdit.Parameters.Text, StringTable.ParamSeparator)
                                My.Computer.Registry.SetValue(Common.SevenFixRegistry(True) & StringTable.ParamsRegistryKey, FileName & "|" & CurrentHive, Params, RegistryValueKind.MultiString)
                            End If
                    End Select

                    ' Refresh so the new entry shows, then leave the loop.
                    Call RefreshAll()
                    Exit While
                Else
                    ' A warning only; the loop goes on and the dialog reopens.
                    DisplayLocal(StringTable.ResB_Warning, StringTable.MSG_KeyNotConverted, DDXButtons.btnNone, Common.GetFileImage(StringTable.msg_new16), MessageBoxDefaultButton.Button1, StringTable.RES_FMTOk, StringTable.NewEntryButton2, StringTable.NewEntryButton3)
                End If
            Else
                ' Cancel or any other non-OK result ends the loop without writing.
                Exit While
            End If

        End While

    End Sub

    Private Sub ENABLE_MENU_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' This menu item only sets ShowOnce to checked; it never clears it.
        ShowOnce.Checked = True
    End Sub

    Private Sub SHOW_RUNASADMIN_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Column 1 follows ShowFile. Its width is reset to 100 on every click, and the state is
        ' stored under SettingsKeyFile.
        ResultsList.Columns(1).Visible = ShowFile.Checked
        ResultsList.Columns(1).Width = 100
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyFile, StringTable.pDefaultFile, ShowFile.Checked)
    End Sub

    Private Sub SHOW_ARGUMENT_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Column 2 follows ShowKey, with its width set to 100, and the state is stored under
        ' SettingsKeyKey.
        ResultsList.Columns(2).Visible = ShowKey.Checked
        ResultsList.Columns(2).Width = 100
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyKey, StringTable.pDefaultKey, ShowKey.Checked)
    End Sub

    Private Sub SHOW_LOCATION_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Column 3 follows ShowLocation, with a wider fixed width of 180, and the state is stored
        ' under SettingsKeyLocation.
        ResultsList.Columns(3).Visible = ShowLocation.Checked
        ResultsList.Columns(3).Width = 180
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyLocation, StringTable.pDefaultLocation, ShowLocation.Checked)
    End Sub

    Private Sub SHOW_LASTUPDATE_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Column 4 follows ShowLastWriteTime, with its width set to 180, and the state is stored
        ' under SettingsKeyLastUpdate.
        ResultsList.Columns(4).Visible = ShowLastWriteTime.Checked
        ResultsList.Columns(4).Width = 180
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyLastUpdate, StringTable.pDefaultLastUpdate, ShowLastWriteTime.Checked)
    End Sub

    Private Sub ShowsIcons_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Const ToggleOn As Boolean = True
        ' OptionsGroup is moved to fill the space ListPanel leaves. For example, with MainPanel2
        ' 800 wide and ListPanel 200 wide, the group is 797 wide at left 2 when the panel is
        ' hidden, and 597 wide at left 202 when it is shown.
        ListPanel.Visible = ShowIcons.Checked
        Select Case ShowIcons.Checked
            ' Not ToggleOn is False, so this branch is the hidden-panel case.
            Case Not ToggleOn
                OptionsGroup.Left = 2
                OptionsGroup.Width = MainPanel2.Width - 3
            Case ToggleOn
                OptionsGroup.Left = 202
                OptionsGroup.Width = MainPanel2.Width - ListPanel.Width - 3
        End Select
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyIcons, StringTable.pIconDisplay, ShowIcons.Checked)
    End Sub

    Private Sub HoverLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoverLabel.Click
        DisplayLink()
    End Sub

    ''' <summary>
    ''' Works only while HoverLabel's cursor is Hand; any other cursor makes a click do nothing.
    ''' Builds a search URL from the domain, the escaped command, value and publisher, a random
    ''' number and a suffix, then appends the hash and opens the result.
    ''' </summary>
    Private Sub DisplayLink()
        If HoverLabel.Cursor = Cursors.Hand Then
            Dim iArray As Integer
            Try
                ' A missing focused item or a non-numeric Tag throws here and exits without
                ' opening anything.
                iArray = CInt(ResultsList.FocusedItem.Tag)
            Catch ex As Exception
                Exit Sub
            End Try
            ' Command, Value and Publisher are escaped one by one, so the separators from
            ' StringTable stay literal. RndNum adds a different value to each request.
            Dim sURL As Object = Common.Domain("") & StringTable.SearchUrlPath & SystemFileHelpers.EscapeUrlCharacters(CStr(SystemFileHelpers.ScanQueueCommand(iArray))) & StringTable.SearchUrlNameParam & SystemFileHelpers.EscapeUrlCharacters(CStr(SystemFileHelpers.ScanQueueValue(iArray))) & StringTable.SearchUrlFileParam & SystemFileHelpers.EscapeUrlCharacters(CStr(SystemFileHelpers.ScanQueuePublisher(iArray))) & StringTable.SearchUrlRandomParam & Common.RndNum() & StringTable.SearchUrlSuffix
            ' Calls the public static method of Microsoft.VisualBasic.Strings named by
            ' StringTable.SearchHashFunction on the ScanQueueValue entry. That result is MD5-hashed and
            ' appended after the URL suffix.
            Dim HashSource As Object = GetType(Strings).InvokeMember(StringTable.SearchHashFunction, BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {SystemFileHelpers.ScanQueueValue(iArray)})
            Common.BrowseTo(CStr(sURL & Common.MD5(CStr(HashSource))), "", True)
        End If
    End Sub

    Private Sub HoverLabel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoverLabel.MouseEnter
        ' The label is underlined in Arial only while its text equals HoverLinkText, which marks
        ' it as a link. Other text gets a regular Tahoma font.
        If HoverLabel.Text = StringTable.HoverLinkText Then
            HoverLabel.Font = New System.Drawing.Font(StringTable.FontNameArial, 8.0!, System.Drawing.FontStyle.Underline)
        Else
            HoverLabel.Font = New System.Drawing.Font(StringTable.FontNameTahoma, 8.0!, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub HoverLabel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoverLabel.MouseLeave
        ' Leaving the label sets a regular font, which drops any underline from MouseEnter.
        HoverLabel.Font = New System.Drawing.Font(StringTable.LeaveFontName, 8.0!, System.Drawing.FontStyle.Regular)
    End Sub

    Private Sub NAVB_GroupControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NAVB_GroupControl.Click

    End Sub
    Private Sub NAVB_GroupControl_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NAVB_GroupControl.MouseEnter
        ' Entering the surrounding group control also sets a regular font on HoverLabel.
        HoverLabel.Font = New System.Drawing.Font(StringTable.EnterFontName, 8.0!, System.Drawing.FontStyle.Regular)
    End Sub
    Private Sub NAVB_GroupControl_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAVB_GroupControl.MouseMove
        ' A new font only where an underline is left, not on every move.
        If HoverLabel.Font.Underline Then HoverLabel.Font = New System.Drawing.Font(StringTable.MoveFontName, 8.0!, System.Drawing.FontStyle.Regular)
    End Sub

    Private Sub ICONS_CACHE_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' ICONS_CACHE visibility follows ShowEach, and the state is stored under SettingsKeyEach.
        ICONS_CACHE.Visible = ShowEach.Checked
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyEach, StringTable.pDefaultEach, ShowEach.Checked)
    End Sub


    Private Sub ShowOnly_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' ICONS_CACHEP visibility follows ShowTask, and the state is stored under SettingsKeyTask.
        ICONS_CACHEP.Visible = ShowTask.Checked
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyTask, StringTable.pDefaultTask, ShowTask.Checked)
    End Sub

    Private Sub REMOVE_ENTRY_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' The menu item, the nav link and the context item all share KeyPathName for removal.
        KeyPathName()
    End Sub

    Private Sub NAVB_RemoveEntry_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NAVB_RemoveEntry.LinkClicked
        KeyPathName()
    End Sub

    Private Sub REMOVE_MENU_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        KeyPathName()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the focused entry. What gets deleted depends on its
    ''' check state and on whether its Node contains ":". An unchecked path entry loses a key under
    ''' SecondComponentPath, and an unchecked registry entry loses a key under DisabledItemsSubkey.
    ''' A checked path entry has the file at Extra deleted, and a checked registry entry has its
    ''' value deleted.
    ''' </summary>
    Private Sub KeyPathName()
        Const dEnabled As Boolean = True

        Dim iArray As Integer
        Try
            ' An entry with no focus or no numeric Tag leaves before any prompt.
            iArray = CInt(ResultsList.FocusedItem.Tag)
        Catch ex As Exception
            Exit Sub
        End Try

        Try

            ' The prompt starts with the entry's value name, followed by six fixed text parts.
            ' Button2 is the default button.
            Dim Response As DialogResult = DisplayLocal(CStr(SystemFileHelpers.ScanQueueValue(iArray) & StringTable.DeletePromptPart1 & StringTable.DeletePromptPart2 & StringTable.DeletePromptPart3 & StringTable.DeletePromptPart4 & StringTable.DeletePromptPart5 & StringTable.DeletePromptPart6), StringTable.SureToDeleteEntry, DDXButtons.btnNoYes, Common.GetFileImage(StringTable.msg_del16), MessageBoxDefaultButton.Button2, StringTable.ButtonCaption1, StringTable.ButtonCaption2, StringTable.ButtonCaption3)

            ' Any answer other than Yes leaves the entry in place.
            If Response = Windows.Forms.DialogResult.Yes Then
                ' The checked state is taken as enabled, since dEnabled is True.
                Select Case CBool(ResultsList.FocusedItem.Checked)
                    Case Not dEnabled
                        ' A Node value containing ":" marks a path-style entry, such as a file in
                        ' a startup folder. Other values are treated as a registry key path.
                        If InStr(CStr(SystemFileHelpers.ScanQueueNode(iArray)), ":") <> 0 Then
                            ' A disabled path-style entry is a key under SecondComponentPath and
                            ' ExplorerRun. Its name is the Extra value with every StringTable.NDS
                            ' replaced by "^".
                            DDXLibrary.DDX.Registry.DeleteKey(Microsoft.Win32.Registry.LocalMachine, SystemFileHelpers.SecondComponentPath & StringTable.ExplorerRun & Replace(CStr(SystemFileHelpers.ScanQueueExtra(iArray)), StringTable.NDS, "^"))
                        Else
                            ' A disabled registry entry is a key under the disabled-items subkey,
                            ' named by its ScanQueueValue entry.
                            DDXLibrary.DDX.Registry.DeleteKey(Microsoft.Win32.Registry.LocalMachine, CStr(SystemFileHelpers.FirstComponentPath & StringTable.DisabledItemsSubkey & SystemFileHelpers.ScanQueueValue(iArray)))
                        End If
                    Case dEnabled
                        Select Case InStr(CStr(SystemFileHelpers.ScanQueueNode(iArray)), ":") <> 0
                            Case True
                                ' This deletes the file at the Extra path on disk, not only a
                                ' reference to it.
                                My.Computer.FileSystem.DeleteFile(CStr(SystemFileHelpers.ScanQueueExtra(iArray)))
                            Case False
                                ' An enabled registry entry is a value: the HKEY hive, the Node
                                ' key and the ScanQueueValue name.
                                DDXLibrary.DDX.Registry.DeleteValue(DDXLibrary.DDX.Registry.ConvertHive(CStr(SystemFileHelpers.ScanQueueHKEY(iArray))), CStr(SystemFileHelpers.ScanQueueNode(iArray)), CStr(SystemFileHelpers.ScanQueueValue(iArray)))
                        End Select
                End Select
                ' An exception in the prompt or in any deletion jumps to the empty Catch, so the
                ' refresh is skipped and nothing is reported.
                RefreshAll()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the add-file dialog. On OK it refreshes only the run tab and the display, so unlike
    ''' RefreshAll it does not clear the image lists or scan queues.
    ''' </summary>
    Private Sub IncldMsconfig()
        Dim Response As DialogResult = CType(frmAddFile.ShowDialog, DialogResult)
        If Response = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            RefreshRunTab()
            DisplayReady()
            Cursor = Cursors.Arrow
        End If
    End Sub
    ''' <summary>
    ''' Maps the user or machine setting to its current-value text. Any other input leaves the
    ''' string unset, so the function returns Nothing.
    ''' </summary>
    Private Function GetBasedOnRoot(ByVal txtParent As String) As String
        Dim strTextToReturn As String

        Select Case txtParent
            Case Is = SystemFileHelpers.UserRegistrySetting : strTextToReturn = StringTable.CurrentValueHKCU
            Case Is = SystemFileHelpers.MachineRegistrySetting : strTextToReturn = StringTable.CurrentValueHKLM
        End Select

        Return strTextToReturn

    End Function

    Private Sub REGEDIT_LOAD_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' The caption is read before the focus check, and here it is compared with the menu
        ' captions rather than the nav captions.
        Dim WhichLengType As String = SecondNavItem.Caption
        If ResultsList.FocusedItem Is Nothing Then Exit Sub
        Select Case WhichLengType
            Case Is = StringTable.MenuDisableText
                ResultsList.FocusedItem.Checked = False
            Case Is = StringTable.MenuEnableText
                ResultsList.FocusedItem.Checked = True
        End Select
    End Sub


    Private Sub SHOW_SELTHISPCONLY_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Stores the ShowServiceName state, copies it into ShowName, then calls DisplayReady to
        ' redraw the list.
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.SettingsKeyApp, StringTable.ShowingApp, ShowServiceName.Checked)
        ShowName.Checked = ShowServiceName.Checked
        DisplayReady()
    End Sub

    Private Sub DISPLAYAPPNAME_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Only copies ShowName into ShowServiceName; nothing is stored or redrawn here.
        ShowServiceName.Checked = ShowName.Checked
    End Sub

End Class

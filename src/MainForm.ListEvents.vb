' Handles the results list's events and the form's menu commands: checking or unchecking an item
' moves its startup entry between its live location and a stored record, selecting an item shows
' its details, and hovering shows a hint. Each list item's Tag is the integer index passed to the
' SystemFileHelpers.ScanQueue accessors, which supply every field of the entry. Entries split into
' registry values and files by whether their Node value contains a colon. ItemCheckChanged and
' ShowItemDetails both keep four menu and toolbar items' captions and images in step with the
' item's checked state. The remaining handlers open dialogs, web pages, help or the updater, or
' save the hint option.
Imports Microsoft.Win32
Imports DDXLibrary
Imports DDXLibrary.DDX.Common
Imports LidorSystems.IntegralUI.Lists
Imports LidorSystems.IntegralUI

Partial Public Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global events"

    ''' <summary>
    ''' Triggered when listview checkbox is clicked
    ''' </summary>
    Private Sub ItemCheckChanged(ByVal sender As Object, ByVal e As ObjectEventArgs) Handles ResultsList.AfterCheck
        ' Records are located by joining locRegHive, cnsRegICom and a per-kind key name, and their
        ' fields are read back under the value names cnsRegICom1 to cnsRegICom5.
        Dim locProgName, locProgReg, locProgPath, locProgCMD, locRegHive, locRegPath As String
        Dim locLINode As LidorSystems.IntegralUI.Lists.ListViewItem
        Dim objRegKey As RegistryKey
        objRegKey = Registry.LocalMachine
        ' The event object is cast directly, so anything other than an IntegralUI ListViewItem
        ' throws here.
        locLINode = DirectCast(e.Object, LidorSystems.IntegralUI.Lists.ListViewItem)
        locProgName = locLINode.SubItems(0).Text

        locRegHive = SysRegHome

        ' The prompt only offers the FAQ page. Whatever the answer, the check change below still
        ' goes ahead.
        If SysADMIN() = False Then
            If SubNotInstalled() = False Then
                If MsgBox(cnsText1, MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, cnsTitle1) = MsgBoxResult.Yes Then
                    BrowseTo(Domain(strFAQ), "", True)
                End If
            End If
        End If

        Select Case locLINode.CheckState
            Case CheckState.Checked
                ' Only a Yes result lets the check proceed. Any other result returns before
                ' anything changes, so ScanQueueEnabled and the captions below are left untouched
                ' even though the box now shows checked.
                If SystemFileHelpers.ScanQueueStatus(CInt(locLINode.Tag)) = cnsFALSE Then
                    Select Case ddxMsg.DisplayLocal(cnsText2, cnsTitle2, ddxMsg.DDXButtons.OKCancel, GetFileImage(cnsCustomImageWarn), MessageBoxDefaultButton.Button1, cnsChkCustomMessage, cnsChkCustomCaption, cnsChkCustomReg)
                        Case Windows.Forms.DialogResult.Yes
                        Case Else
                            Exit Sub
                    End Select
                End If

                ' An entry whose Node value holds no colon is handled as a registry value. One
                ' whose Node value holds a colon is handled as a file.
                If InStr(CStr(SystemFileHelpers.ScanQueueNode(CInt(locLINode.Tag))), ":") = 0 Then
                    'remove from winini
                    Try
                        locProgReg = cnsWinINIm + locProgName
                        ' GetValue returns the "" default when the value is missing from an
                        ' existing key. A read failure exits before any registry write.
                        locProgPath = My.Computer.Registry.GetValue(locRegHive + cnsRegICom + locProgReg, cnsRegICom1, "")
                        locRegPath = My.Computer.Registry.GetValue(locRegHive + cnsRegICom + locProgReg, cnsRegICom2, "")
                        locProgName = locProgName
                        locProgCMD = My.Computer.Registry.GetValue(locRegHive + cnsRegICom + locProgReg, cnsRegICom3, "")
                    Catch ex As Exception
                        Exit Sub
                    End Try

                    ' The stored cnsRegICom2 value picks the machine or user key, and cnsRegICom3
                    ' picks Run or RunOnce. If either matches none of the cases, nothing is
                    ' written back, but the record is still deleted below.
                    Select Case locRegPath
                        Case cnsINIREG
                            Select Case locProgCMD
                                Case DDX.Declares.Run
                                    My.Computer.Registry.SetValue(SystemFileHelpers.MachineRegistryKey & DDX.Declares.Run, locProgName, locProgPath, RegistryValueKind.String)
                                Case DDX.Declares.RunOnce
                                    My.Computer.Registry.SetValue(SystemFileHelpers.MachineRegistryKey & DDX.Declares.RunOnce, locProgName, locProgPath)
                            End Select
                        Case cnsINILM
                            Select Case locProgCMD
                                Case DDX.Declares.Run
                                    My.Computer.Registry.SetValue(SystemFileHelpers.UserRegistryKey & DDX.Declares.Run, locProgName, locProgPath)
                                Case DDX.Declares.RunOnce
                                    My.Computer.Registry.SetValue(SystemFileHelpers.UserRegistryKey & DDX.Declares.RunOnce, locProgName, locProgPath)
                            End Select
                    End Select
                    Try
                        ' The record is deleted only after the value has been written back. A
                        ' failed delete exits before the queue state and captions are updated.
                        objRegKey.DeleteSubKey(locProgReg)
                    Catch ex As Exception
                        Exit Sub
                    End Try
                Else
                    'remove from files
                    Try
                        ' The record key name is the Extra value with every cnsHKLM occurrence
                        ' replaced by ^.
                        locProgReg = cnsFilesm + Replace(CStr(SystemFileHelpers.ScanQueueExtra(CInt(locLINode.Tag))), cnsHKLM, "^")
                        ' The stored cnsRegICom1 value is the file's current location and
                        ' cnsRegICom2 its name. The move target is Node, cnsChr32, the name and
                        ' cnsCMMoved joined together.
                        locProgPath = My.Computer.Registry.GetValue(locRegHive + cnsRegICom + locProgReg, cnsRegICom1, "")
                        locProgName = My.Computer.Registry.GetValue(locRegHive + cnsRegICom + locProgReg, cnsRegICom2, "")
                        My.Computer.FileSystem.MoveFile(locProgPath, SystemFileHelpers.ScanQueueNode(CInt(locLINode.Tag)) & cnsChr32 & locProgName & cnsCMMoved)
                        ' The empty Catch below swallows a failed read, move or delete, so the
                        ' method still goes on to record the new state and update the captions.
                        DDX.Registry.DeleteKey(Registry.LocalMachine, locProgReg)
                        locProgCMD = My.Computer.Registry.GetValue(locRegHive + cnsRegICom + locProgReg, cnsRegICom4, "")
                    Catch ex As Exception

                    End Try

                End If
            Case CheckState.Unchecked
                ' Unchecking is the reverse of checking. The live entry is removed and its fields
                ' are saved so that a later check can restore them.
                If InStr(CStr(SystemFileHelpers.ScanQueueNode(CInt(locLINode.Tag))), ":") = 0 Then
                    'add to winini
                    locProgReg = cnsWinINIm
                    locProgPath = SystemFileHelpers.ScanQueueCommand(CInt(locLINode.Tag))
                    locRegPath = SystemFileHelpers.ScanQueueHKEY(CInt(locLINode.Tag))
                    locProgName = SystemFileHelpers.ScanQueueValue(CInt(locLINode.Tag))
                    locProgCMD = SystemFileHelpers.ScanQueueNode(CInt(locLINode.Tag))

                    'write to registry, remove from winini
                    DDX.Registry.DeleteValue(DDX.Registry.ConvertHive(locRegPath), locProgCMD, locLINode.SubItems(0).Text)

                    ' Each field goes under its own key, formed from a distinct prefix plus the
                    ' item's first-column text. The fifth value is always "0".
                    My.Computer.Registry.SetValue(cnsPREAPP + locLINode.SubItems(0).Text, cnsRegICom1, locProgPath)
                    My.Computer.Registry.SetValue(cnsPREBAS + locLINode.SubItems(0).Text, cnsRegICom2, locRegPath)
                    My.Computer.Registry.SetValue(cnsPRENAM + locLINode.SubItems(0).Text, cnsRegICom5, locProgName)
                    My.Computer.Registry.SetValue(cnsPREPAT + locLINode.SubItems(0).Text, cnsRegICom3, locProgCMD)
                    My.Computer.Registry.SetValue(cnsPREREG + locLINode.SubItems(0).Text, cnsRegICom4, "0")
                Else
                    'write to files
                    Dim locRunPrefix As String
                    Dim locRunSuffix As String
                    ' The file is moved to the Windows directory under a name built from this
                    ' prefix, the Value field, cnsCMMoved and the suffix.
                    locRunPrefix = GetWinDir() & cnsSPostMoved
                    ' If Node matches neither setting, locRunSuffix stays Nothing, and the &
                    ' concatenations below treat it as an empty string.
                    If SystemFileHelpers.ScanQueueNode(CInt(locLINode.Tag)) = SystemFileHelpers.UserRegistrySetting Then locRunSuffix = cnsDelCurrentUser
                    If SystemFileHelpers.ScanQueueNode(CInt(locLINode.Tag)) = SystemFileHelpers.MachineRegistrySetting Then locRunSuffix = cnsDelAllUsers

                    ' No Try surrounds this branch. A failed move raises out of the handler before
                    ' any record is written.
                    My.Computer.FileSystem.MoveFile(CStr(SystemFileHelpers.ScanQueueExtra(CInt(locLINode.Tag))), locRunPrefix & SystemFileHelpers.ScanQueueValue(CInt(locLINode.Tag)) & cnsCMMoved & locRunSuffix)

                    ' The record stores the moved location (built with cnsPreCMReg1), the Command,
                    ' Value and suffix, and the original path from Extra. The key name replaces
                    ' each cnsHKLM in Extra with ^.
                    locProgReg = cnsFILEm + Replace(CStr(SystemFileHelpers.ScanQueueExtra(CInt(locLINode.Tag))), cnsHKLM, "^")
                    My.Computer.Registry.SetValue(cnsPreWriteReg + locProgReg, cnsRegICom1, locRunPrefix & SystemFileHelpers.ScanQueueValue(CInt(locLINode.Tag)) & cnsPreCMReg1 & locRunSuffix)
                    My.Computer.Registry.SetValue(cnsPreWriteReg + locProgReg, cnsRegICom2, SystemFileHelpers.ScanQueueCommand(CInt(locLINode.Tag)))
                    My.Computer.Registry.SetValue(cnsPreWriteReg + locProgReg, cnsRegICom3, SystemFileHelpers.ScanQueueValue(CInt(locLINode.Tag)))
                    My.Computer.Registry.SetValue(cnsPreWriteReg + locProgReg, cnsRegICom4, locRunSuffix)
                    My.Computer.Registry.SetValue(cnsPreWriteReg + locProgReg, cnsRegICom5, SystemFileHelpers.ScanQueueExtra(CInt(locLINode.Tag)))
                End If
        End Select

        ' Runs for both check states unless an earlier Exit Sub returned. It stores the CheckState
        ' value itself at the item's queue index.
        SystemFileHelpers.ScanQueueEnabled(CInt(locLINode.Tag)) = locLINode.CheckState
        ' The same caption and image block appears in ShowItemDetails, so a change to one should
        ' be made to both.
        If locLINode.CheckState = CheckState.Checked Then
            SecondNavItem.Caption = cnsSButtonPresetOnResume
            tbiStartup.Caption = cnsSButtonPresetOnResume
            DisableToolStripMenuItem.Caption = cnsSButtonPresetOnResume
            StartupToolStripMenuItem.Text = cnsSButtonPresetOnResume
            SecondNavItem.SmallImage = ImageResources.btn_Enable_16x16
            tbiStartup.Glyph = ImageResources.btn_Enable_16x16
            DisableToolStripMenuItem.Glyph = ImageResources.btn_Enable_16x16
            StartupToolStripMenuItem.Image = ImageResources.btn_Enable_16x16
        Else
            SecondNavItem.Caption = cnsSButtonPresetOffResume
            tbiStartup.Caption = cnsSButtonPresetOffResume
            DisableToolStripMenuItem.Caption = cnsSButtonPresetOffResume
            StartupToolStripMenuItem.Text = cnsSButtonPresetOffResume
            SecondNavItem.SmallImage = ImageResources.btn_Disable_16x16
            tbiStartup.Glyph = ImageResources.btn_Disable_16x16
            DisableToolStripMenuItem.Glyph = ImageResources.btn_Disable_16x16
            StartupToolStripMenuItem.Image = ImageResources.btn_Disable_16x16
        End If
    End Sub

    ''' <summary>
    ''' Triggered when user changes selected items in ListView
    ''' </summary>
    Private Sub ItemSelected(ByVal sender As Object, ByVal e As ObjectEventArgs) Handles ResultsList.AfterSelect
        ' Passes the event args on unchanged, because ShowItemDetails reads the item from
        ' e.Object.
        ShowItemDetails(e)
    End Sub

    ''' <summary>
    ''' Triggered when user clicks in ListView control
    ''' </summary>
    Private Sub UpdateElementVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsList.Click
        ' SecondNavItem, the enable/disable command, is shown only while at least one item is
        ' selected.
        If ResultsList.SelectedItems.Count < 1 Then
            SecondNavItem.Visible = False
        Else
            SecondNavItem.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Triggered when program information is needed
    ''' </summary>
    Private Sub ShowItemDetails(ByVal strContents As ObjectEventArgs)

        'LidorSystems.IntegralUI ListView doesn't seem to put out e.Node, so
        'we'll send this sub the correct object and hope we get the
        'right info. Slow, but easy to integrate
        Dim locThisNode As Integer
        Try
            ' The object is read late-bound. A missing object, or a Tag that can't become an
            ' Integer, throws and leaves the detail pane as it was.
            locThisNode = strContents.Object.Tag
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            Dim locStartupImage As Integer
            ' Icon is used as an index into ImageList2. A bad index throws and is swallowed by
            ' the Catch below.
            locStartupImage = CInt(SystemFileHelpers.ScanQueueIcon(locThisNode))
            ' The status text comes from the second column and the subtitle from the first. The
            ' title comes from the queue's Description.
            StatusLabel.Text = strContents.Object.SubItems(1).Text
            SubtitleLabel.Text = strContents.Object.SubItems(0).Text
            TitleLabel.Text = SystemFileHelpers.ScanQueueDescription(locThisNode)
            IconPictureBox.Image = ImageList2.Images.Item(locStartupImage)
            siInTray.Caption = cnsIntrayHot & SystemFileHelpers.ScanQueueCommand(locThisNode)
            ' Processes pending window messages so the labels just set can repaint before the hint
            ' state below is applied.
            Application.DoEvents()
            ' Rank selects one of three hint states. Only cnsTrue gets the arrow cursor; the
            ' other two get the hand cursor.
            Select Case SystemFileHelpers.ScanQueueRank(locThisNode)
                Case cnsTrue
                    HoverLabel.Text = cnsManagerCNT
                    HoverLabel.ForeColor = Color.Black
                    HoverLabel.Cursor = Cursors.Arrow
                    LogoPictureBox.Cursor = Cursors.Arrow
                    LogoPictureBox.Image = GetFileImage(cnsCustomImageOK)
                Case cnsInsecure
                    HoverLabel.Text = cnsManagerCLI
                    HoverLabel.ForeColor = Color.Blue
                    HoverLabel.Cursor = Cursors.Hand
                    LogoPictureBox.Cursor = Cursors.Hand
                    LogoPictureBox.Image = GetFileImage(cnsCustomImageNO)
                Case Else
                    HoverLabel.Text = cnsManagerCNO
                    HoverLabel.ForeColor = Color.Blue
                    HoverLabel.Cursor = Cursors.Hand
                    LogoPictureBox.Cursor = Cursors.Hand
                    LogoPictureBox.Image = GetFileImage(cnsCustomImageWarn)
            End Select
            ' Any failure in this block exits silently, which can leave the pane partly updated.
            If strContents.Object.Checked = True Then
                SecondNavItem.Caption = cnsSButtonPresetOnResume
                DisableToolStripMenuItem.Caption = cnsSButtonPresetOnResume
                tbiStartup.Caption = cnsSButtonPresetOnResume
                StartupToolStripMenuItem.Text = cnsSButtonPresetOnResume
                SecondNavItem.SmallImage = ImageResources.btn_Enable_16x16
                tbiStartup.Glyph = ImageResources.btn_Enable_16x16
                DisableToolStripMenuItem.Glyph = ImageResources.btn_Enable_16x16
                StartupToolStripMenuItem.Image = ImageResources.btn_Enable_16x16
            Else
                SecondNavItem.Caption = cnsSButtonPresetOffResume
                DisableToolStripMenuItem.Caption = cnsSButtonPresetOffResume
                tbiStartup.Caption = cnsSButtonPresetOffResume
                StartupToolStripMenuItem.Text = cnsSButtonPresetOffResume
                SecondNavItem.SmallImage = ImageResources.btn_Disable_16x16
                tbiStartup.Glyph = ImageResources.btn_Disable_16x16
                DisableToolStripMenuItem.Glyph = ImageResources.btn_Disable_16x16
                StartupToolStripMenuItem.Image = ImageResources.btn_Disable_16x16
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Triggered when mouse leaves ListView control
    ''' </summary>
    Private Sub HideItemHint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsList.MouseLeave
        HintFadeIn.HideHint()
    End Sub

    ''' <summary>
    ''' Triggered when mouse moves over ListView control
    ''' </summary>
    Private Sub ItemMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResultsList.MouseMove
        ' Hints are built only while ToolStripMenuItem2 is checked, the option that
        ' SaveCheckboxState persists.
        If ToolStripMenuItem2.Checked Then
            Dim tmpint As Object
            Dim tmpstr As String
            Try
                ' GetItemAt gives no item over empty space, so reading Tag throws there and the
                ' handler returns without touching the hint.
                tmpint = ResultsList.GetItemAt(e.X, e.Y).Tag
            Catch ex As Exception
                Exit Sub
            End Try

            ' The hint is made of blocks separated by blank lines: Publisher after cnsHintDesc,
            ' Description after cnsHintCompany, Rank after cnsHintManager, then Command, then the
            ' location.
            tmpstr = cnsHintDesc & SystemFileHelpers.ScanQueuePublisher(CInt(tmpint)) & vbNewLine + vbNewLine
            tmpstr += cnsHintCompany & SystemFileHelpers.ScanQueueDescription(CInt(tmpint)) & vbNewLine & vbNewLine
            tmpstr += cnsHintManager & SystemFileHelpers.ScanQueueRank(CInt(tmpint)) & vbNewLine & vbNewLine
            tmpstr += SystemFileHelpers.ScanQueueCommand(CInt(tmpint)) & vbNewLine & vbNewLine

            ' With no HKEY value the hint ends with Node alone. Otherwise HKEY and Node are
            ' joined by cnsChr32.
            If SystemFileHelpers.ScanQueueHKEY(CInt(tmpint)) = "" Then
                tmpstr += SystemFileHelpers.ScanQueueNode(CInt(tmpint))
            Else
                tmpstr += SystemFileHelpers.ScanQueueHKEY(CInt(tmpint)) & cnsChr32 & SystemFileHelpers.ScanQueueNode(CInt(tmpint))
            End If

            Try
                ' The item is looked up again for its caption. If that or ShowHint fails, any
                ' visible hint is hidden instead.
                HintFadeIn.ShowHint(tmpstr, ResultsList.GetItemAt(e.X, e.Y).Text, Cursor.Position)
            Catch ex As Exception
                HintFadeIn.HideHint()
            End Try
        End If
    End Sub

    Private Sub BeginRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Switching tmrResize off first makes this a one-shot reload of the list through
        ' LoadProgs.
        tmrResize.Enabled = False
        LoadProgs()
    End Sub

#End Region

    Private Sub OpenDialogForm(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Opens the options form's default instance modally, blocking this form until it closes.
        My.Forms.frmOptions.ShowDialog()
    End Sub

    Private Sub OpenWebsite(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        BrowseTo(Domain(strSubMgrInst), "", True)
    End Sub

    Private Sub OpenHomePage(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Passes an empty path to Domain, which is the same call OpenSupportPage makes, so both
        ' commands open the same address.
        BrowseTo(Domain(""), "", True)
    End Sub

    Private Sub CheckForUpdates(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' The stored update-check setting, or cnsStrUpdateDefault when unset, is passed to the
        ' updater. A Kill result ends the process at once through End, which skips the normal form
        ' closing events.
        If checkupdates.DisplayUpdater(DDX.Registry.RegStringRead(cnsParentReg, cnsStrUpdateCheck, cnsStrUpdateDefault)) = checkupdates.KillApp.Kill Then
            End
        End If
    End Sub

    Private Sub OpenSupportPage(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        BrowseTo(Domain(""), "", True)
    End Sub

    Private Sub OpenHelp(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        LaunchHelpfile()
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Close()
    End Sub

    Private Sub SaveCheckboxState(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Saves the hint option's checked state as an integer under cnsParentReg, so the
        ' ItemMouseMove setting persists.
        DDX.Registry.RegIntegerWrite(cnsParentReg, cnsIntControlShowInfo, (ToolStripMenuItem2.Checked))
    End Sub
End Class

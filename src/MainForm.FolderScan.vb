' Builds the form's list of startup programs and keeps the form's window and view settings in the
' registry. LoadStartupEntries reads a decrypted stored list, then scans a user startup folder, a
' machine startup folder and a set of registry subkeys. For each item it works out the target,
' publisher, hash, icon and status, then lets a matching stored-list record override that status.
' AddStartupEntry appends each item to parallel SystemFileHelpers lists, and PopulateResultsList
' later reads them back by index into ResultsList. MainForm_Load and RestoreWindowSettings read
' the saved settings back, and MainForm_FormClosing writes the window state and bounds.
Imports DevExpress.XtraBars
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private _navBarGroup2 As DevExpress.XtraNavBar.NavBarGroup


    ''' <summary>
    ''' Runs in three phases: the stored list, then the two startup folders, then the registry
    ''' subkeys. Every item found is handed to AddStartupEntry. Each item sits in its own Try, so an
    ''' exception while reading one shortcut or subkey drops only that item. Folder items are
    ''' recorded with an enabled flag of 1 and registry items with 0.
    ''' </summary>
    Private Sub LoadStartupEntries()
        Dim RootKey As RegistryKey
        RootKey = My.Computer.Registry.CurrentUser
        Dim ListCount As Integer
        Dim i As Integer
        Dim i2 As Integer
        Dim i3 As Integer

        Dim ListContents() As String

        Dim sProgramName As String
        Dim sUserAccount As String
        Dim sProgramText As String
        Dim sArguments As String
        Dim sProgramPath As String
        Dim sTemp As String
        Dim IconIndex As Integer
        Dim sLoc As String
        Dim sCommand As String
        Dim m_MD5 As String
        Dim sResult As String
        Dim sRating As String
        Dim sStatus As String
        Dim sFileStatus As String
        Dim sCompanyName As String
        Dim sTargetPath As String
        Dim sDisplayName As String

        Dim sFolder As String
        Dim m_Name As String
        Dim sDrive As String
        Dim sExtension As String
        Dim sFullCommand As String
        Dim sArgumentsPart As String
        Dim sTitle As String
        Dim sProgramFile As String

        Dim ListFileData As String
        Dim ListFileLines() As String
        Dim DisabledList() As String

        Dim myShell As Object
        Dim oTarget As Object

        Dim sStartAccount As String
        ' The scan starts with the user setting; the check at the bottom of the Do loop switches
        ' to the machine setting once and then leaves the loop.
        sStartAccount = SystemFileHelpers.UserRegistrySetting

        Me.Cursor = Cursors.WaitCursor

        'Read the stored startup list
        Try
            ' The file is decrypted with the key from SevenFixRegistry(True). If reading or
            ' decrypting fails, a message is shown, ListFileData stays unset, and the scan still
            ' goes on.
            ListFileData = SystemFileHelpers.DecryptString(My.Computer.FileSystem.ReadAllText(DDXLibrary.DDX.Common.AppPath() & StringTable.ControlInfFileName), DDXLibrary.DDX.Common.SevenFixRegistry(True))
        Catch ex As Exception
            MsgBox(StringTable.ControlInfReadErrorText, MsgBoxStyle.Information, StringTable.ControlInfReadErrorTitle)
        End Try

        ' Both arrays are indexed with the same i in the matching loops below, so the two
        ' separators must cut the data into records that line up one to one. DisabledList is
        ' lowercased so that file-name matching ignores case.
        ListFileLines = Split(ListFileData, StringTable.ControlInfLineSeparator)
        DisabledList = Split(LCase(ListFileData), StringTable.ControlInfRecordSeparator)

        'Windows Users Startups
        Try
            Do
                ' An exception from GetFiles, such as a missing folder, is caught by the outer
                ' Catch and ends the whole Do loop, so the second pass is then skipped too.
                For Each startups As String In My.Computer.FileSystem.GetFiles(sStartAccount)

                    Try

                        ' InStr returns 0 when the extension text is absent, so only paths
                        ' containing ShortcutExtension go on to the Else branch.
                        If InStr(LCase(startups), StringTable.ShortcutExtension) = 0 Then

                        Else

                            ' The shell object is late-bound and created anew for each shortcut.
                            ' CallByName calls its members by the names held in StringTable,
                            ' passing the shortcut path as the argument.
                            myShell = CreateObject(StringTable.ShellObjectName)

                            oTarget = CallByName(CallByName(myShell, StringTable.ShortcutMethodA, CallType.Get, startups), StringTable.ShortcutTargetMember, CallType.Get)

                            ' The program name is the shortcut target followed by a space and the
                            ' shortcut's arguments member.
                            sProgramName = oTarget & " " & CallByName(CallByName(myShell, StringTable.ShortcutMethodB, CallType.Get, startups), StringTable.ShortcutArgumentsMember, CallType.Get)
                            sDisplayName = SystemFileHelpers.ExtractPathSection(startups, 3, True)
                            sProgramText = SystemFileHelpers.ExtractPathSection(startups, 4, True)
                            sTargetPath = CStr(oTarget)
                            sArguments = CStr(CallByName(CallByName(myShell, StringTable.ShortcutMethodC, CallType.Get, startups), StringTable.ShortcutDetailMember, CallType.Get))
                            sCommand = ""

                            ' When the detail text contains UserHiveMarker, that text is split
                            ' instead of the target path. The parts used below, such as
                            ' sArgumentsPart, come from whichever string was split.
                            If InStr(LCase(sArguments), StringTable.UserHiveMarker) <> 0 Then
                                If SystemFileHelpers.SplitFilePathParts(Trim(sArguments), sFolder, m_Name, sDrive, sExtension, sFullCommand, sArgumentsPart, sTitle, sProgramFile) Then
                                    sProgramPath = ""
                                End If
                            Else
                                SystemFileHelpers.SplitFilePathParts(sTargetPath, sFolder, m_Name, sDrive, sExtension, sFullCommand, sArgumentsPart, sTitle, sProgramFile)
                            End If
                            ' This replaces the path-section value set from the shortcut path a
                            ' few lines above.
                            sDisplayName = sArgumentsPart

                            ' The icon is extracted into both image lists, but only the index
                            ' returned for the small list is recorded.
                            IconIndex = DDXLibrary.DDX.Common.Extract(SmallIconList, sTargetPath)
                            DDXLibrary.DDX.Common.Extract(LargeIconList, sTargetPath)

                            sUserAccount = sStartAccount
                            sFileStatus = SystemFileHelpers.CheckFileStatus(sTargetPath)
                            sCompanyName = SystemFileHelpers.GetFileCompanyName(sTargetPath)
                            sLoc = startups

                            m_MD5 = DDXLibrary.DDX.Common.MD5File(sTargetPath)
                            ' InStrRev finds the last PathSeparator, and Mid from the next
                            ' position keeps only the final segment. When no separator is found,
                            ' InStrRev gives 0 and the whole path is kept.
                            m_Name = Mid(sTargetPath, InStrRev(sTargetPath, StringTable.PathSeparator) + 1)

                            Try
                                ' The cached result is looked up under the value name
                                ' "name|company". A found value must cast to String() and yields
                                ' status 2. A missing key gives Nothing and a missing value gives
                                ' "", and both make the cast or Join throw, which leads to the
                                ' unknown result and status 3.
                                sResult = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & StringTable.ResultsRegistrySubKey, m_Name & "|" & sCompanyName, ""), String()))
                                sRating = GetResultText(0)
                                sStatus = GetStatusText(2)
                            Catch ex As Exception
                                sResult = StringTable.UnknownResultText
                                sRating = GetResultText(0)
                                sStatus = GetStatusText(3)
                            End Try

                            ' The first record whose lowercased text contains the file name and
                            ' whose second field equals the quoted company wins. A contains-match
                            ' alone can also hit a longer name such as "myapp.exe" for "app.exe",
                            ' so the company check narrows it. Field 3 always sets the status.
                            ' Fields 2 and 4 replace the result and rating only while the result
                            ' still holds PendingResultMarker. A short record or a non-numeric
                            ' field throws, which drops the entry.
                            For i = 0 To DisabledList.GetLength(0) - 1

                                If InStr(DisabledList(i), LCase(m_Name)) <> 0 Then
                                    ListContents = Split(ListFileLines(i), ";")

                                    ' If displayname matches then extract status/bytes/disabledfield
                                    If LCase(ListContents(1)) = StringTable.QuoteOpen & LCase(sCompanyName) & StringTable.QuoteClose Then
                                        If InStr(sResult, StringTable.PendingResultMarker) <> 0 Then
                                            sResult = Replace(ListContents(2), StringTable.ResultFieldPrefix, "")
                                            sRating = GetResultText(CInt(Replace(ListContents(4), StringTable.RatingFieldPrefix, "")))
                                        End If

                                        sStatus = GetStatusText(CInt(Replace(ListContents(3), StringTable.StatusFieldPrefix, "")))
                                        Exit For
                                    End If
                                End If
                            Next

                            ' Arguments are positional. sProgramName goes to ScanQueueCommand, the
                            ' empty sCommand to ScanQueueHKEY, the account to ScanQueueNode, and
                            ' the computed sStatus to ScanQueueRank, which is the text the list
                            ' shows in its rank column.
                            AddStartupEntry(m_Name, sTargetPath, sProgramName, sArguments, sCompanyName, sFileStatus, sDisplayName, sUserAccount, sCommand, CStr(IconIndex), sStatus, sLoc, 1, sResult, sRating, m_MD5)

                        End If

                    Catch ex As Exception

                    End Try

                Next

                If sStartAccount = SystemFileHelpers.UserRegistrySetting Then
                    sStartAccount = SystemFileHelpers.MachineRegistrySetting
                Else
                    Exit Do
                End If
            Loop
        Catch ex As Exception

        End Try

        'Registry entries

        Dim swSubkeyNames() As String

        ' Subkey names are read only when the key exists, and errors are ignored. If swSubkeyNames
        ' stays Nothing or is empty, no registry items are added.
        If DDXLibrary.DDX.Registry.IsKey(Registry.LocalMachine, SystemFileHelpers.SecondComponentPath) Then
            Try
                swSubkeyNames = DDXLibrary.DDX.Registry.GetAllKeys(Registry.LocalMachine, SystemFileHelpers.SecondComponentPath)
            Catch ex As Exception

            End Try
        End If
        If swSubkeyNames Is Nothing Then

        ElseIf swSubkeyNames.Length > 0 Then

            For i2 = 0 To swSubkeyNames.GetUpperBound(0)

                Try
                    ' Each value path is built from a hive prefix, SecondComponentPath, a
                    ' separator and the subkey name. If the command value cannot be split, the
                    ' subkey is skipped.
                    If SystemFileHelpers.SplitFilePathParts(CStr(My.Computer.Registry.GetValue(StringTable.MachineHivePrefixA & SystemFileHelpers.SecondComponentPath & StringTable.KeySeparatorA & swSubkeyNames(i2), StringTable.CommandValueName, "")), sFolder, m_Name, sDrive, sExtension, sFullCommand, sArgumentsPart, sTitle, sProgramFile) Then

                        sProgramName = CStr(My.Computer.Registry.GetValue(StringTable.MachineHivePrefixB & SystemFileHelpers.SecondComponentPath & StringTable.KeySeparatorB & swSubkeyNames(i2), StringTable.DisplayNameValueName, ""))
                        sDisplayName = CStr(My.Computer.Registry.GetValue(StringTable.MachineHivePrefixC & SystemFileHelpers.SecondComponentPath & StringTable.KeySeparatorC & swSubkeyNames(i2), StringTable.PathValueName, ""))

                        ListCount = SystemFileHelpers.ScanQueueCommand.Count
                        sProgramText = sDisplayName & StringTable.LocationSuffix
                        sCommand = ""
                        ' The target and the arguments are taken from the first split, before the
                        ' optional second split below can overwrite the parts.
                        sTargetPath = sProgramFile
                        sArguments = sFullCommand

                        ' AndAlso runs the second split only when the marker is present. When it
                        ' does run, it overwrites sFolder and m_Name, which the icon lookup below
                        ' then uses.
                        If InStr(LCase(sArguments), StringTable.UserHiveMarker2) <> 0 AndAlso SystemFileHelpers.SplitFilePathParts(Trim(sArguments), sFolder, m_Name, sDrive, sExtension, sFullCommand, sArgumentsPart, sTitle, sProgramFile) Then
                            sTemp = ""
                        End If

                        IconIndex = DDXLibrary.DDX.Common.Extract(SmallIconList, sFolder & StringTable.RecordKeySeparatorA & m_Name)
                        DDXLibrary.DDX.Common.Extract(LargeIconList, sFolder & StringTable.RecordKeySeparatorB & m_Name)

                        sLoc = CStr(My.Computer.Registry.GetValue(StringTable.MachineHivePrefixD & SystemFileHelpers.SecondComponentPath & StringTable.KeySeparatorD & swSubkeyNames(i2), StringTable.LocationValueName, ""))
                        sFileStatus = StringTable.ServiceStatusText
                        ' For registry items the publisher comes from the split's title part, not
                        ' from the file's own data as in the folder phase.
                        sCompanyName = sTitle

                        m_MD5 = DDXLibrary.DDX.Common.MD5File(sTargetPath)

                        ' If the scope value matches neither case, sUserAccount keeps whatever
                        ' value the previous item left there.
                        Select Case My.Computer.Registry.GetValue(StringTable.MachineHivePrefixE & SystemFileHelpers.SecondComponentPath & StringTable.KeySeparatorE & swSubkeyNames(i2), StringTable.ScopeValueName, "")
                            Case StringTable.UserScopeValue
                                sUserAccount = SystemFileHelpers.UserRegistrySetting
                            Case StringTable.MachineScopeValue
                                sUserAccount = SystemFileHelpers.MachineRegistrySetting
                        End Select

                        Try
                            sResult = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & StringTable.ResultsRegistrySubKey2, m_Name & "|" & sCompanyName, ""), String()))
                            sRating = GetResultText(0)
                            sStatus = GetStatusText(2)
                        Catch ex As Exception
                            sResult = StringTable.UnknownResultText2
                            sRating = GetResultText(0)
                            sStatus = GetStatusText(3)
                        End Try

                        ' This uses the same matching and override rules as the folder phase, with
                        ' the second set of StringTable markers and prefixes.
                        For i3 = 0 To DisabledList.GetLength(0) - 1

                            If InStr(DisabledList(i3), LCase(m_Name)) <> 0 Then
                                ListContents = Split(ListFileLines(i3), ";")

                                ' If displayname matches then extract status/bytes/disabledfield
                                If LCase(ListContents(1)) = StringTable.QuoteOpen2 & LCase(sCompanyName) & StringTable.QuoteClose2 Then
                                    If InStr(sResult, StringTable.PendingResultMarker2) <> 0 Then
                                        sResult = Replace(ListContents(2), StringTable.ResultFieldPrefix2, "")
                                        sRating = GetResultText(CInt(Replace(ListContents(4), StringTable.RatingFieldPrefix2, "")))
                                    End If

                                    sStatus = GetStatusText(CInt(Replace(ListContents(3), StringTable.StatusFieldPrefix2, "")))
                                    Exit For
                                End If
                            End If
                        Next

                        ' The full target path is passed as the short name, so the first queue
                        ' column holds a path here rather than a file name.
                        AddStartupEntry(sTargetPath, sTargetPath, sProgramName, sArguments, sCompanyName, sFileStatus, sDisplayName, sUserAccount, sCommand, CStr(IconIndex), sStatus, sLoc, 0, sResult, sRating, m_MD5)

                    End If

                Catch ex As Exception

                End Try

            Next

        End If


        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Appends exactly one value to each of the 16 parallel lists, so index i names the same item
    ''' in every list. PopulateResultsList depends on this when it reads each list at the same
    ''' index. Nothing in this method clears the lists.
    ''' </summary>
    Private Sub AddStartupEntry(ByVal sName As String, ByVal sTargetPath As String, ByVal sCommand As String, ByVal sArguments As String, ByVal sCompanyName As String, ByVal sStatus As String, ByVal sDisplayName As String, ByVal sNode As String, ByVal sHkey As String, ByVal sIcon As String, ByVal sRank As String, ByVal sLocation As String, ByVal iEnabled As Integer, ByVal sResult As String, ByVal sRating As String, ByVal sMD5 As String)

        SystemFileHelpers.ScanQueueCommand.Add(sCommand)
        SystemFileHelpers.ScanQueueProperFilename.Add(sTargetPath)
        SystemFileHelpers.ScanQueueStatus.Add(sStatus)
        SystemFileHelpers.ScanQueuePublisher.Add(sCompanyName)
        SystemFileHelpers.ScanQueueValue.Add(sDisplayName)
        SystemFileHelpers.ScanQueueNode.Add(sNode)
        SystemFileHelpers.ScanQueueHKEY.Add(sHkey)
        SystemFileHelpers.ScanQueueArguments.Add(sArguments)
        SystemFileHelpers.ScanQueueIcon.Add(sIcon)
        SystemFileHelpers.ScanQueueRank.Add(sRank)
        SystemFileHelpers.ScanQueueExtra.Add(sLocation)
        SystemFileHelpers.ScanQueueEnabled.Add(iEnabled)
        SystemFileHelpers.ScanQueueDescription.Add(sResult)
        SystemFileHelpers.ScanQueueRecommend.Add(sRating)
        SystemFileHelpers.ScanQueueHash.Add(sMD5)
        SystemFileHelpers.ScanQueueShortFile.Add(sName)

    End Sub




    'Add to the list view
    Private Sub PopulateResultsList()

        ' checkOn (True) serves as a Case value. When ShowEnabledOnlyCheck is checked, items whose
        ' enabled flag is not "1" are skipped before any column is built, so only folder-phase
        ' items are shown.
        Dim checkOn As Boolean = True

        ' Layout stays suspended while the rows are added and is resumed after the loop.
        ResultsList.Items.Clear()
        ResultsList.SuspendLayout()

        Dim i As Integer
        Dim ProgramName As String

        ' The loop is bounded by the hash list's count and reads the same index from the other
        ' lists, which relies on AddStartupEntry keeping them all the same length.
        For i = 0 To SystemFileHelpers.ScanQueueHash.Count - 1

            Dim m_lvitem As New LidorSystems.IntegralUI.Lists.ListViewItem
            Dim m_lvSubitem As New LidorSystems.IntegralUI.Lists.ListViewSubItem

            Me.Tag -= 1
            m_lvitem.Tag = SystemFileHelpers.ScanQueueIcon(i)
            ' The first subitem shows the display name that was stored through ScanQueueValue.
            m_lvSubitem.Text = SystemFileHelpers.ScanQueueValue(i)
            m_lvitem.ImageIndex = SystemFileHelpers.ScanQueueIcon(i)
            m_lvitem.SelectedImageIndex = SystemFileHelpers.ScanQueueIcon(i)

            Select Case ShowEnabledOnlyCheck.Checked
                Case False
                Case checkOn
                    If SystemFileHelpers.ScanQueueEnabled(i) = "1" Then
                        m_lvitem.Checked = True
                    Else
                        Continue For
                    End If
            End Select

            'Set The State of Enabled
            If SystemFileHelpers.ScanQueueEnabled(i) = "1" Then
                m_lvitem.Checked = True
            Else
                m_lvitem.Checked = False
            End If

            m_lvitem.SubItems.Add(m_lvSubitem)

            m_lvSubitem = New LidorSystems.IntegralUI.Lists.ListViewSubItem
            m_lvSubitem.Text = SystemFileHelpers.ScanQueuePublisher(i)

            m_lvitem.SubItems.Add(m_lvSubitem)

            m_lvSubitem = New LidorSystems.IntegralUI.Lists.ListViewSubItem
            m_lvSubitem.Text = SystemFileHelpers.ScanQueueRank(i)
            ProgramName = ""
            ' A rank that equals one of the four status texts gets Content wrapped in that
            ' status's open and close strings. Any other rank keeps plain Text only.
            Select Case SystemFileHelpers.ScanQueueRank(i)
                Case StringTable.StatusTextA : m_lvSubitem.Content = StringTable.StatusOpenA & m_lvSubitem.Text & StringTable.StatusCloseA
                Case StringTable.StatusTextB : m_lvSubitem.Content = StringTable.StatusOpenB & m_lvSubitem.Text & StringTable.StatusCloseB
                Case StringTable.StatusTextC : m_lvSubitem.Content = StringTable.StatusOpenC & m_lvSubitem.Text & StringTable.StatusCloseC
                Case StringTable.StatusTextD : m_lvSubitem.Content = StringTable.StatusOpenD & m_lvSubitem.Text & StringTable.StatusCloseD
            End Select

            m_lvitem.SubItems.Add(m_lvSubitem)

            m_lvSubitem = New LidorSystems.IntegralUI.Lists.ListViewSubItem
            m_lvSubitem.Text = SystemFileHelpers.ScanQueueProperFilename(i)
            m_lvitem.SubItems.Add(m_lvSubitem)

            m_lvSubitem = New LidorSystems.IntegralUI.Lists.ListViewSubItem
            ' For folder items the HKEY entry holds the empty command, so this column starts with
            ' CommandSeparator, followed by the account.
            m_lvSubitem.Text = SystemFileHelpers.ScanQueueHKEY(i) & StringTable.CommandSeparator & SystemFileHelpers.ScanQueueNode(i)
            m_lvitem.SubItems.Add(m_lvSubitem)


            ResultsList.Items.Add(m_lvitem)

        Next


        ResultsList.ResumeLayout()

        Return

    End Sub

    ''' <summary>
    ''' Refreshing defers entirely to ReloadStartupList.
    ''' </summary>
    Private Sub RefreshBarItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ReloadStartupList()

    End Sub

    ''' <summary>
    ''' The skin and TopMost are read again each time the form is activated, so values changed in
    ''' the registry take effect without a restart. A TopMost value of 0 means false and any other
    ''' value means true.
    ''' </summary>
    Private Sub MainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        LookAndFeelManager.LookAndFeel.SetSkinStyle(DDXLibrary.DDX.Registry.RegStringRead(StringTable.SkinRegistryKey, StringTable.SkinValueName, StringTable.DefaultSkinName))
        TopMost = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.TopMostRegistryKey, StringTable.TopMostValueName, 0)

    End Sub

    ''' <summary>
    ''' The window is set to Normal before its bounds are saved, so the saved size and position are
    ''' its normal bounds. Only the state code records whether it was maximized, for example 2 for a
    ''' maximized window. A minimized window is made visible and saved as Normal.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim iSelectedIndex As Integer

        Select Case Me.WindowState
            Case FormWindowState.Maximized
                iSelectedIndex = Me.WindowState
                Me.WindowState = FormWindowState.Normal
            Case FormWindowState.Minimized
                Me.Visible = True
                iSelectedIndex = FormWindowState.Normal
                Me.WindowState = FormWindowState.Normal
            Case FormWindowState.Normal
                iSelectedIndex = 0
        End Select

        ' DoEvents lets the change of window state take effect before Height, Width, Left and Top
        ' are read.
        Application.DoEvents()

        ' Save the application window current state
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.WindowStateRegistryKey, StringTable.WindowStateValueName, iSelectedIndex)

        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.HeightRegistryKey, StringTable.HeightValueName, Me.Height)
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.WidthRegistryKey, StringTable.WidthValueName, Me.Width)

        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.LeftRegistryKey, "x", Me.Left)
        DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.TopRegistryKey, "y", Me.Top)


        ResultsList.Items.Clear()

    End Sub

    ''' <summary>
    ''' The edition checks adjust captions and button visibility first, then the saved window and
    ''' view settings are applied. StartupTimer is enabled only after all of that is done.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If SystemChecks.IsTrialEdition() Then
            HeaderCaptionItem.Caption = StringTable.EditionHeaderCaption
            RefreshButton.Caption = StringTable.EditionRefreshCaption
            ExportButton.Caption = StringTable.EditionExportCaption
            CloseButton.Visibility = BarItemVisibility.Never
            Text = StringTable.EditionTitle
        ElseIf SystemChecks.IsRestrictedEdition() Then
            Text = StringTable.RestrictedTitle
            RefreshButton.Visibility = BarItemVisibility.Never
            ExportButton.Visibility = BarItemVisibility.Never
            CloseButton.Visibility = BarItemVisibility.Never
        End If

        RestoreWindowSettings()

        ClientControlHost.AddClientControl(ResultsList)
        ' The integer from the registry becomes a Boolean: nonzero means checked. With a default
        ' of 1, a missing value shows the box checked.
        ShowRegistryCheck.Checked = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.ShowRegistryKey, StringTable.ShowRegistryValueName, 1)
        ShowVersionCheck.Checked = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.ShowVersionKey, StringTable.ShowVersionValueName, 1)

        GetIsDirty()

        LookAndFeelManager.LookAndFeel.SetSkinStyle(DDXLibrary.DDX.Registry.RegStringRead(StringTable.SkinRegistryKey2, StringTable.SkinValueName2, StringTable.DefaultSkinName2))

        ' A stored zoom value of 0 widens the options group to fill its container and hides the
        ' splitter. Any other value, including a missing one, which defaults to 1, checks
        ' ZoomCheck instead.
        If DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.ViewRegistryKey, StringTable.ZoomValueName, 1) = 0 Then
            OptionsGroup.Left = 2
            OptionsGroup.Width = OptionsContainer.Width - 3
            OptionsSplitter.Visible = False
        Else
            ZoomCheck.Checked = True
        End If

        'Ancillary Options

        FirstRunCheck.Checked = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.FirstRunKey, StringTable.FirstRunValueName, 1)

        ShowEnabledOnlyCheck.Checked = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.ViewRegistryKey2, StringTable.EnabledOnlyValueName, 1)

        Icon = DDXLibrary.DDX.Common.ReturnIcon(DDXLibrary.DDX.Common.GetFileImage(StringTable.AppIconFileName))

        ' Column 1 is hidden only when the stored value is not 1. A missing value defaults to 1
        ' and keeps the column shown.
        If DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.SecondColumnKey, StringTable.SecondColumnValueName, 1) = 1 Then
            ShowSecondColumnCheck.Checked = True
        Else
            CType(ResultsList.Columns.Item(1), LidorSystems.IntegralUI.Lists.ListBaseColumn).Visible = False
            ShowSecondColumnCheck.Checked = False
        End If

        If DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.ThirdColumnKey, StringTable.ThirdColumnValueName, 1) = 1 Then
            ShowThirdColumnCheck.Checked = True
        Else
            CType(ResultsList.Columns.Item(2), LidorSystems.IntegralUI.Lists.ListBaseColumn).Visible = False
            ShowThirdColumnCheck.Checked = False
        End If

        ' This option defaults to 0, so it stays unchecked until a 1 has been stored.
        If DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.StartupCheckKey, StringTable.StartupCheckValueName, 0) = 1 Then
            StartupCheck.Checked = True
        Else
            StartupCheck.Checked = False
        End If

        If DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.ScanOptionKey, StringTable.ScanOptionValueName, 0) = 1 Then
            ScanOptionCheck.Checked = True
        Else
            ScanOptionCheck.Checked = False
        End If

        ' The required file is looked for next to the application, under AppPath. If it is
        ' missing, an information message is shown.
        If My.Computer.FileSystem.FileExists(DDXLibrary.DDX.Common.AppPath() & StringTable.RequiredFileName) = False Then

            Dim result As MsgBoxResult

            result = MsgBox(StringTable.MissingFileText, MsgBoxStyle.Information, StringTable.MissingFileTitle)

            If result = MsgBoxResult.Yes Then

            End If
        End If


        StatusBarItem.Caption = StringTable.StatusCaption

        StartupTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' If the saved-settings flag is 1, the stored size, state and position are applied. Otherwise
    ''' the form is centered and the flag is written as 1, so later starts use the values that
    ''' MainForm_FormClosing saves.
    ''' </summary>
    Private Sub RestoreWindowSettings()

        If DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.WindowSettingsKey, StringTable.SavedSettingsValueName, 0) = 1 Then

            Width = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.WidthRegistryKey2, StringTable.WidthValueName2, 0)
            Height = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.HeightRegistryKey2, StringTable.HeightValueName2, 0)
            WindowState = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.WindowStateRegistryKey2, StringTable.WindowStateValueName2, 0)

            ' A stored X of 0 counts as no saved position, so the form is centered instead.
            If DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.LeftRegistryKey2, "X", 0) = 0 Then
                StartPosition = FormStartPosition.CenterScreen
                Left = Left + (Width / 2) - (Width / 2)
                Top = Top + (Height / 2) - (Height / 2)
            Else
                Left = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.LeftRegistryKey3, "X", 0)
                Top = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.TopRegistryKey2, "Y", 0)
            End If

        Else
            StartPosition = FormStartPosition.CenterScreen
            DDXLibrary.DDX.Registry.RegIntegerWrite(StringTable.WindowSettingsKey2, StringTable.SavedSettingsValueName2, 1)
        End If

        ' A missing TopMost value defaults to 0, which leaves the form not topmost.
        TopMost = DDXLibrary.DDX.Registry.RegIntegerRead(StringTable.TopMostRegistryKey2, StringTable.TopMostValueName2, 0)

    End Sub

End Class

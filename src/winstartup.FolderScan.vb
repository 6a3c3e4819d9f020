' Collects startup entries from two Startup folders and from the MSConfig startup registry key,
' then builds a list view from them. PopulateStartup decrypts the startup database into line
' arrays, walks each .lnk shortcut and then each MSConfig subkey, and works out an icon,
' publisher, hash, description and trust rank for each. It hands every entry to PopulateArray,
' which appends one value to each of sixteen Array_ lists, so index i means the same entry in
' every list. PopulateStartupListview reads those lists back by that shared index to build the
' rows. The Load handler restores saved settings and enables Timer1, and FormClosing saves the
' window state and bounds.
Partial Public Class winstartup
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sets the wait cursor and restores the arrow at the end. It scans the folders first and the
    ''' MSConfig key second, so folder entries always come before MSConfig entries in the lists. The
    ''' manager_ variables are declared once and reused by every PathBreakdown call for every entry.
    ''' </summary>
    Private Sub PopulateStartup()
        Dim Filename As String
        Dim fullcommand As String
        Dim Arguments As String
        Dim Wshshell As Object
        Dim ShortcutTarget As Object
        Dim Description As String
        Dim Recommend As String
        Dim location As String
        Dim MD5Hash As String
        Dim ImageIndex As Integer
        Dim Status As String
        Dim Publisher As String
        Dim Rank As String
        Dim ItemName As String
        Dim ShortcutPath As String
        Dim Node As String = Nothing
        Dim Hkey As String

        Dim manager_Folder As String = Nothing
        Dim manager_Filename As String = Nothing
        Dim manager_NoExtension As String = Nothing
        Dim manager_ProductName As String = Nothing
        Dim manager_Arguments As String = Nothing
        Dim manager_Description As String = Nothing
        Dim manager_Publisher As String = Nothing
        Dim manager_Location As String = Nothing

        ' Starts at the current user's folder. The Do loop switches to the all-users folder after
        ' the first pass and exits after the second, so only these two folders are scanned.
        Dim Directory As String = LocalUserStartup

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim MSConfigItems() As String = Nothing
        Dim DatabaseFields() As String
        Dim DatabaseText As String = ""
        Dim Manager_array_string() As String
        Dim manager_array_stringL() As String

        Try
            ' If the file is missing or cannot be decrypted, DatabaseText stays empty.
            ' The lookups below then match nothing, and every entry keeps its registry or
            ' default description.
            DatabaseText = mod_startupmgr.DecryptString128Bit(My.Computer.FileSystem.ReadAllText(DDXLibrary.DDX.Common.AppPath() & "\xprpdb.dat"), DDXLibrary.DDX.Common.SevenFixRegistry(True))
        Catch ex As Exception
            ' Scanning still goes ahead after this message, using the empty database text.
            MsgBox("The Startup Management Database was unable to be located.  You either need to run the *Check for Updates* utility, or reinstall XP Repair Pro 5.0.", MsgBoxStyle.Information, "Database Could Not Be Located")
        End Try

        ' Splits into two line arrays with the same indexes: the lowercase copy gives
        ' case-insensitive substring matching, and the original copy supplies field text with its
        ' case kept.
        Manager_array_string = Split(DatabaseText, vbCrLf)
        manager_array_stringL = Split(LCase(DatabaseText), vbCrLf)

        Try


            ' Runs exactly twice, once per folder. An exception from GetFiles lands in the outer
            ' Catch, which ends the whole loop, including any folder not yet scanned.
            Do
                ' Only files whose path contains ".lnk" in any case are processed; every other
                ' file is passed over.
                For Each foundfile As String In My.Computer.FileSystem.GetFiles(Directory)
                    ' A failure on one shortcut drops only that shortcut, and no entry is added
                    ' for it.
                    Try
                        'make sure name of object is a shortcut
                        If InStr(LCase(foundfile), ".lnk") = 0 Then

                        Else

                            'open the shortcut to read its attributes
                            Wshshell = CreateObject("WScript.Shell")
                            ' Builds the full command as target, a space, then arguments. For
                            ' example, target C:\Tools\app.exe with arguments /min gives
                            ' "C:\Tools\app.exe /min". With no arguments, the result keeps a
                            ' trailing space.
                            ShortcutTarget = Wshshell.CreateShortcut(foundfile).targetPath
                            fullcommand = ShortcutTarget & " " & Wshshell.CreateShortcut(foundfile).arguments

                            ItemName = GetPathFromString_Startup(foundfile, 3, True)

                            Filename = GetPathFromString_Startup(foundfile, 4, True)

                            location = ShortcutTarget

                            Arguments = Wshshell.CreateShortcut(foundfile).arguments
                            Hkey = ""

                            ' When the arguments name a .dll, the target is a host program, so the
                            ' argument path is broken down instead of the target. Otherwise the
                            ' target itself is broken down.
                            If InStr(LCase(Arguments), ".dll") <> 0 Then

                                If PathBreakdown(Trim(Arguments), manager_Folder, manager_Filename, manager_NoExtension, manager_ProductName, manager_Arguments, manager_Description, manager_Publisher, manager_Location) = True Then
                                    Publisher = ""
                                End If


                            Else

                                PathBreakdown(location, manager_Folder, manager_Filename, manager_NoExtension, manager_ProductName, manager_Arguments, manager_Description, manager_Publisher, manager_Location)

                            End If

                            ' The display name comes from the breakdown's description, replacing
                            ' the value set from the shortcut path above.
                            ItemName = manager_Description
                            ' Extracts the icon into both image lists, but keeps only the
                            ' Dataview_IL index. That index becomes the entry's Icon value and the
                            ' row's ImageIndex.
                            ImageIndex = DDXLibrary.DDX.Common.Extract(Dataview_IL, location)
                            DDXLibrary.DDX.Common.Extract(Listview1_IL, location)

                            ' Node records which folder the shortcut came from. It is later shown
                            ' as Hkey & "\" & Node; since Hkey is empty here, the result is "\"
                            ' followed by the folder path.
                            Node = Directory
                            Status = ReturnExistString(location)
                            Publisher = GetPublisher(location)
                            ShortcutPath = foundfile
                            ' Hashes the target file, not the shortcut file.
                            MD5Hash = DDXLibrary.DDX.Common.MD5File(location)
                            ' Takes the text after the last backslash, so "C:\Tools\app.exe" gives
                            ' "app.exe". With no backslash, InStrRev returns 0 and Mid starts at
                            ' 1, giving the whole string. This name is the key for both the
                            ' registry and database lookups.
                            manager_Filename = Mid(location, InStrRev(location, "\") + 1)

                            Try
                                ' Reads a saved description from the value named
                                ' filename|publisher, for example "app.exe|SomePublisher". Only a
                                ' multi-string value succeeds, giving rank 2. If the key is
                                ' missing, String.Join gets Nothing and throws; if the value is
                                ' missing or a plain string, the cast throws. Either way the Catch
                                ' sets the fallback text and rank 3.
                                Description = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps\", manager_Filename & "|" & Publisher, ""), String()))
                                Recommend = AppendDescription(0)
                                Rank = ReturnTrustLevel(2)
                            Catch ex As Exception
                                Description = "There is no description in the XP Repair Pro database for this application.  You can manually change the description.  You may also submit this application to us for review by clicking on the link below."
                                Recommend = AppendDescription(0)
                                Rank = ReturnTrustLevel(3)
                            End Try

                            'query the database for the file we are currently handling
                            For index = 0 To manager_array_stringL.GetLength(0) - 1
                                ' A matched line with no second field throws IndexOutOfRange here,
                                ' and the per-file Catch then drops the whole entry.
                                If InStr(manager_array_stringL(index), LCase(manager_Filename)) <> 0 Then
                                    'see if the publishers are the same
                                    DatabaseFields = Split(Manager_array_string(index), ";")

                                    ' Fields are quoted, so the publisher is wrapped in quotes
                                    ' before comparing. "Acme" compares as "\"acme\"", and an
                                    ' empty publisher matches a field of two quotes.
                                    If LCase(DatabaseFields(1)) = """" & LCase(Publisher) & """" Then

                                        ' The database description and recommendation are used
                                        ' only when the fallback text is still present, so a
                                        ' description saved in the registry wins. The rank on the
                                        ' next line is always taken from the database.
                                        If InStr(Description, "is no description") <> 0 Then
                                            Description = Replace(DatabaseFields(2), """", "")
                                            Recommend = AppendDescription(Replace(DatabaseFields(4), """", ""))
                                        End If
                                        Rank = ReturnTrustLevel(Replace(DatabaseFields(3), """", ""))


                                        Exit For
                                    End If


                                End If


                            Next index

                            ' Enabled is 1 for folder shortcuts. The short file is the target's
                            ' file name, and the proper file name is the full target path.
                            PopulateArray(manager_Filename, location, fullcommand, Arguments, Publisher, Status, ItemName, Node, Hkey, ImageIndex, Rank, ShortcutPath, 1, Description, Recommend, MD5Hash)

                        End If
                    Catch ex As Exception

                    End Try
                Next
                ' Switches to the all-users folder after the first pass and exits after the
                ' second.
                If Directory = LocalUserStartup Then
                    Directory = mod_startupmgr.AllUserStartup
                Else
                    Exit Do
                End If
            Loop

        Catch ex As Exception
        End Try

        '------------------------------------------
        '-------MSCONFIG GATHERING BEGIN------------
        '------------------------------------------

        'make sure the node exists
        If Not DDXLibrary.DDX.Registry.IsKey(Microsoft.Win32.Registry.LocalMachine, MSConfigStartupPath) Then

        Else

            Try
                ' MSConfigItems stays Nothing when the key is absent or reading its subkeys fails,
                ' and the check below then skips this whole section.
                MSConfigItems = DDXLibrary.DDX.Registry.GetAllKeys(Microsoft.Win32.Registry.LocalMachine, MSConfigStartupPath)

            Catch ex As Exception

            End Try
        End If


        If MSConfigItems Is Nothing Then
            'no action
        ElseIf MSConfigItems.Length > 0 Then


            For index = 0 To MSConfigItems.GetUpperBound(0)


                ' A failure on one subkey drops only that item.
                Try

                    'only load entries that have a path associated with them.
                    If PathBreakdown(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigStartupPath & "\" & MSConfigItems(index), "command", ""), manager_Folder, manager_Filename, manager_NoExtension, manager_ProductName, manager_Arguments, manager_Description, manager_Publisher, manager_Location) Then

                        ' Entries are loaded only when PathBreakdown accepts the command value.
                        ' The command is read again here as the full command text.
                        fullcommand = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigStartupPath & "\" & MSConfigItems(index), "command", "")
                        ItemName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigStartupPath & "\" & MSConfigItems(index), "item", "")

                        Filename = ItemName & ".lnk"

                        Hkey = ""
                        ' Location and arguments come from breaking down the command, not from a
                        ' shortcut.
                        location = manager_Location
                        Arguments = manager_Arguments

                        ' As in the folder scan, a .dll in the arguments means the argument path
                        ' is broken down in place of the command's own program.
                        If InStr(LCase(Arguments), ".dll") <> 0 Then
                            If PathBreakdown(Trim(Arguments), manager_Folder, manager_Filename, manager_NoExtension, manager_ProductName, manager_Arguments, manager_Description, manager_Publisher, manager_Location) = True Then
                                Publisher = ""
                            End If
                        End If

                        'create icon
                        ImageIndex = DDXLibrary.DDX.Common.Extract(Dataview_IL, manager_Folder & "\" & manager_Filename)
                        ' The icon path is rebuilt from folder and file name. After a .dll
                        ' breakdown, this points at the DLL.
                        DDXLibrary.DDX.Common.Extract(Listview1_IL, manager_Folder & "\" & manager_Filename)

                        ' The "path" value of the subkey is stored as the entry's extra data, in
                        ' the place the folder scan uses for the shortcut path.
                        ShortcutPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigStartupPath & "\" & MSConfigItems(index), "path", "")
                        ' Status is set to "Exists" without checking the disk, unlike folder
                        ' entries, which use ReturnExistString.
                        Status = "Exists"
                        ' The publisher comes from the breakdown here, not from GetPublisher, so
                        ' it feeds the name|publisher lookup and the database match.
                        Publisher = manager_Publisher
                        MD5Hash = DDXLibrary.DDX.Common.MD5File(location)

                        ' "Startup" maps to the user folder and "Common Startup" to the all-users
                        ' folder. Any other value leaves Node as it was for the previous entry.
                        Select Case My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigStartupPath & "\" & MSConfigItems(index), "location", "")

                            Case "Startup"
                                Node = LocalUserStartup

                            Case "Common Startup"
                                Node = AllUserStartup

                        End Select

                        Try
                            ' Same registry lookup as the folder scan, but the fallback text
                            ' differs. The check below looks for "No Description Available", so
                            ' the text and the check must stay in step.
                            Description = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps\", manager_Filename & "|" & Publisher, ""), String()))
                            Recommend = AppendDescription(0)
                            Rank = ReturnTrustLevel(2)
                        Catch ex As Exception
                            Description = "No Description Available."
                            Recommend = AppendDescription(0)
                            Rank = ReturnTrustLevel(3)
                        End Try

                        ' Same first-match rule as the folder scan: the file name must appear as a
                        ' substring and the quoted publisher must be equal.
                        For index2 = 0 To manager_array_stringL.GetLength(0) - 1
                            If InStr(manager_array_stringL(index2), LCase(manager_Filename)) <> 0 Then
                                'see if the publishers are the same
                                DatabaseFields = Split(Manager_array_string(index2), ";")

                                If LCase(DatabaseFields(1)) = """" & LCase(Publisher) & """" Then

                                    If InStr(Description, "No Description Available") <> 0 Then
                                        Description = Replace(DatabaseFields(2), """", "")
                                        Recommend = AppendDescription(Replace(DatabaseFields(4), """", ""))
                                    End If
                                    Rank = ReturnTrustLevel(Replace(DatabaseFields(3), """", ""))


                                    Exit For
                                End If


                            End If


                        Next index2

                        ' Enabled is 0, marking an entry found in the MSConfig key. Location is
                        ' passed as both the short file and the proper file name.
                        PopulateArray(location, location, fullcommand, Arguments, Publisher, Status, ItemName, Node, Hkey, ImageIndex, Rank, ShortcutPath, 0, Description, Recommend, MD5Hash)
                    End If
                Catch ex As Exception

                End Try
            Next
        End If
        '------------------------------------------
        '-------MSCONFIG GATHERING END------------
        '------------------------------------------

        Me.Cursor = System.Windows.Forms.Cursors.Arrow

    End Sub
    ''' <summary>
    ''' Appends one value to each of the sixteen lists in a single call. PopulateStartupListview
    ''' reads every list at the same index and uses Array_Hash.Count as the row count, so adding to
    ''' any list without the others would misalign the rows.
    ''' </summary>
    Private Sub PopulateArray(ByVal Data_File As String, ByVal Data_properfilename As String, ByVal Data_command As String, ByVal Data_argument As String, ByVal Data_Publisher As String, ByVal Data_Status As String, ByVal Data_Value As String, ByVal Data_Node As String, ByVal Data_Hkey As String, ByVal Data_Icon As String, ByVal Data_trust As String, ByVal Data_extra As String, ByVal Data_Enabled As Integer, ByVal Data_Description As String, ByVal Data_recommend As String, ByVal Data_Hash As String)
        Array_Command.Add(Data_command)
        Array_ProperFilename.Add(Data_properfilename)
        Array_Status.Add(Data_Status)
        Array_Publisher.Add(Data_Publisher)
        Array_Value.Add(Data_Value)
        Array_Node.Add(Data_Node)
        Array_HKEY.Add(Data_Hkey)
        Array_Arguments.Add(Data_argument)
        Array_Icon.Add(Data_Icon)
        Array_Rank.Add(Data_trust)
        Array_Extra.Add(Data_extra)
        Array_Enabled.Add(Data_Enabled)
        Array_Description.Add(Data_Description)
        Array_Recommend.Add(Data_recommend)
        Array_Hash.Add(Data_Hash)
        Array_ShortFile.Add(Data_File)


    End Sub
    ''' <summary>
    ''' Rebuilds the rows from the Array_ lists, with no rescan.
    ''' </summary>
    Private Sub PopulateStartupListview()
        Dim i As Integer = 0
        Dim lvmanagerItem As LidorSystems.IntegralUI.Lists.ListViewItem
        Dim lvmanagerSubItem As LidorSystems.IntegralUI.Lists.ListViewSubItem

        ' Clears the old rows, then suspends layout until ResumeLayout after the loop, so rows are
        ' not laid out one at a time.
        RichListView1.Items.Clear()
        RichListView1.SuspendLayout()

        ' The row count comes from Array_Hash. Every other list is expected to hold at least that
        ' many items.
        For i = 0 To Array_Hash.Count - 1
            lvmanagerItem = New LidorSystems.IntegralUI.Lists.ListViewItem
            lvmanagerSubItem = New LidorSystems.IntegralUI.Lists.ListViewSubItem


            Me.Tag = Me.Tag - 1
            lvmanagerItem.Tag = Array_Icon.Item(i)
            lvmanagerSubItem.Text = Array_Value(i)
            ' The icon index stored by PopulateStartup serves as both the normal and the selected
            ' image, and as the item's Tag.
            lvmanagerItem.ImageIndex = Array_Icon(i)

            lvmanagerItem.SelectedImageIndex = Array_Icon(i)


            ' When BarCheckItem10 is checked, entries whose Enabled value is not 1 are skipped, so
            ' only folder shortcuts are shown. Its saved default is 1, from the ShowActive
            ' setting.
            Select Case BarCheckItem10.Checked

                Case True

                    If Array_Enabled(i) <> "1" Then
                        Continue For
                    Else
                        lvmanagerItem.Checked = True
                    End If

            End Select

            ' The check box mirrors Enabled: 1 for folder entries, 0 for MSConfig entries.
            If Array_Enabled(i) = "1" Then
                lvmanagerItem.Checked = True
            Else
                lvmanagerItem.Checked = False
            End If


            ' Sub items are added in this order: display name, publisher, rank, proper file name,
            ' and the Hkey\Node location.
            lvmanagerItem.SubItems.Add(lvmanagerSubItem)
            lvmanagerSubItem = New LidorSystems.IntegralUI.Lists.ListViewSubItem
            lvmanagerSubItem.Text = Array_Publisher(i)

            lvmanagerItem.SubItems.Add(lvmanagerSubItem)
            lvmanagerSubItem = New LidorSystems.IntegralUI.Lists.ListViewSubItem
            lvmanagerSubItem.Text = Array_Rank(i)

            'handle unknown icons
            ' Only these four rank texts get an image; any other rank shows as plain text.
            Select Case Array_Rank(i)
                Case "Trusted"
                    ' The rank cell gets HTML content with a status image from the img folder
                    ' under AppPath, followed by the rank text.
                    lvmanagerSubItem.Content = "<div><img src=""" & DDXLibrary.DDX.Common.AppPath() & "img\res_16x16_exists.png""></img>" & lvmanagerSubItem.Text & "</div>"
                Case "Not Trusted"
                    lvmanagerSubItem.Content = "<div><img src=""" & DDXLibrary.DDX.Common.AppPath() & "img\res_16x16_dont.png""></img>" & lvmanagerSubItem.Text & "</div>"
                Case "User Trusted"
                    lvmanagerSubItem.Content = "<div><img src=""" & DDXLibrary.DDX.Common.AppPath() & "img\res_16x16_usertrust.png""></img>" & lvmanagerSubItem.Text & "</div>"
                Case "Unknown"
                    lvmanagerSubItem.Content = "<div><img src=""" & DDXLibrary.DDX.Common.AppPath() & "img\res_16x16_dont.png""></img>" & lvmanagerSubItem.Text & "</div>"
            End Select


            lvmanagerItem.SubItems.Add(lvmanagerSubItem)
            lvmanagerSubItem = New LidorSystems.IntegralUI.Lists.ListViewSubItem

            lvmanagerSubItem.Text = Array_ProperFilename(i)
            lvmanagerItem.SubItems.Add(lvmanagerSubItem)
            lvmanagerSubItem = New LidorSystems.IntegralUI.Lists.ListViewSubItem

            ' For both sources Hkey is empty, so this shows "\" followed by the folder path.
            lvmanagerSubItem.Text = Array_HKEY(i) & "\" & Array_Node(i)
            lvmanagerItem.SubItems.Add(lvmanagerSubItem)

            RichListView1.Items.Add(lvmanagerItem)
        Next i
        RichListView1.ResumeLayout()

    End Sub

    Private Sub winstartup_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so the skin and always-on-top settings are re-read from the
        ' registry each time the form regains focus.
        DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(DDXLibrary.DDX.Registry.RegStringRead("Main", "skin",
                                                                                       "iMaginary"))
        TopMost = CBool(DDXLibrary.DDX.Registry.RegIntegerRead("Main", "AlwaysonTop", 0))
    End Sub

    ''' <summary>
    ''' Saves the window state and bounds under StartupMgr.
    ''' </summary>
    Private Sub winstartup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tempstate As Integer
        Select Case WindowState
            ' A maximized state is saved as its enum value (Maximized = 2), then the form is set
            ' to Normal. This way the height, width and position saved below are the normal
            ' bounds, not the maximized ones.
            Case FormWindowState.Maximized
                tempstate = WindowState
                WindowState = FormWindowState.Normal
            ' A minimized window is made visible and restored to Normal, and is saved as 0, so it
            ' is never reopened minimized.
            Case FormWindowState.Minimized
                Visible = True
                tempstate = 0
                WindowState = FormWindowState.Normal
            Case FormWindowState.Normal
                tempstate = 0
        End Select
        ' Processes pending messages so the state change is applied before the bounds are read.
        Application.DoEvents()

        DDXLibrary.DDX.Registry.RegIntegerWrite("StartupMgr", "state", tempstate)
        DDXLibrary.DDX.Registry.RegIntegerWrite("StartupMgr", "height", Me.Height)
        DDXLibrary.DDX.Registry.RegIntegerWrite("StartupMgr", "width", Me.Width)
        DDXLibrary.DDX.Registry.RegIntegerWrite("StartupMgr", "x", Me.Left)
        DDXLibrary.DDX.Registry.RegIntegerWrite("StartupMgr", "y", Me.Top)

        RichListView1.Items.Clear()
    End Sub
    Private Sub BarButtonItem8_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        RefreshAll()
    End Sub
    Private Sub winstartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Free edition check is tried first, and a Full registration only takes effect when
        ' Free is false. When neither holds, the designer captions stay as they are.
        If register.isREGISTEREDFree() = True Then
            BarButtonItem15.Caption = "Upgrade to Pro Edition"
            ToolBtn_EnterReg.Caption = "Pro Edition Registration"
            ToolBtn_PlaceOrder.Caption = "Upgrade to Pro Edition"
            ToolBtn_RecoverReg.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Text = "System Maintenance and Repair Wizard  -  XP Repair Pro Free"
        ElseIf register.isREGISTEREDFull() = True Then
            Text = "System Maintenance and Repair Wizard  -  XP Repair Pro"
            ToolBtn_EnterReg.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ToolBtn_PlaceOrder.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ToolBtn_RecoverReg.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        End If

        ' Restores the form's size and position before the remaining settings are applied.
        SetCheckupFormSizePosition()


        ToolTipController1.AddClientControl(RichListView1)

        ' The status bar and toolbar settings default to 1, so they start checked when nothing is
        ' saved.
        BarCheckItem2.Checked = CBool(DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "Statusbar", 1))
        BarCheckItem1.Checked = CBool(DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "Toolbar", 1))

        LoadImages()


        DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(DDXLibrary.DDX.Registry.RegStringRead("Main", "Skin",
                                                                                      "iMaginary"))

        ' With the side panel hidden, GroupControl1 is widened to fill PanelControl1.
        If DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "VisibleSidePanel", 1) = 0 Then
            GroupControl1.Left = 2
            GroupControl1.Width = PanelControl1.Width - 3
            PanelControl2.Visible = False
        Else
            BarCheckItem3.Checked = True

        End If
        BarCheckItem12.Checked = CBool(DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "tips", 1))
        BarCheckItem10.Checked = CBool(DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "ShowActive", 1))
        Me.Icon = DDXLibrary.DDX.Common.ReturnIcon(DDXLibrary.DDX.Common.GetFileImage("res_16x16_startup"))

        ' The manufacturer and rank columns default to shown, and the target and location columns
        ' to off. Only the first two settings hide a column.
        If DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "Column_Manufacturer", 1) = 1 Then
            BarCheckItem5.Checked = True
        Else
            RichListView1.Columns.Item(1).Visible = False
            BarCheckItem5.Checked = False

        End If
        If DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "Column_Rank", 1) = 1 Then
            BarCheckItem6.Checked = True
        Else
            RichListView1.Columns.Item(2).Visible = False
            BarCheckItem6.Checked = False

        End If
        If DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "Column_Target", 0) = 1 Then
            BarCheckItem7.Checked = True


        Else
            BarCheckItem7.Checked = False


        End If
        If DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "Column_Location", 0) = 1 Then
            BarCheckItem9.Checked = True

        Else
            BarCheckItem9.Checked = False


        End If

        ' If the database is missing, Yes runs the BarButtonItem11 handler with Nothing as its
        ' event arguments. No continues, and the scan then runs with an empty database.
        If My.Computer.FileSystem.FileExists(DDXLibrary.DDX.Common.AppPath() & "xprpdb.dat") = False Then
            Dim locateFrm As MsgBoxResult = MsgBox("The Startup Management dtabase could not be found.  Press Yes to download this file through the XP Repair Pro Updater, or No to continue anyways.", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Database Missing")
            Select Case locateFrm
                Case MsgBoxResult.Yes
                    BarButtonItem11_ItemClick(BarButtonItem11, Nothing)
                Case MsgBoxResult.No

            End Select
        End If


        ' The status caption is set before Timer1 is enabled.
        BarStaticItem1.Caption = "Discovering Startup Entries"
        Timer1.Enabled = True
    End Sub
End Class

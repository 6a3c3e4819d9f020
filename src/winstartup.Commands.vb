' Manages the programs that start with Windows from the startup manager window: it lists them,
' adds, deletes, enables and disables them, and saves the view options. RefreshAll is the central
' reload. It clears the image lists and the parallel Array_ lists, reads entries from the registry
' and then from the startup folders, and rebuilds RichListView1, whose item Tags index those
' lists. Disabling moves an entry out of its Run key or startup folder into a record under the
' MSConfig keys, and enabling reads that record back. Any change to the set of entries ends with
' RefreshAll, so Tags and list contents stay matched. View toggles write integers under the
' "StartupMgr" settings section.
Imports DDXLibrary

Partial Public Class winstartup
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Saved size, state and position are used only once a first load has been recorded. On the
    ''' very first load the form is centred and the flag is set, so later loads restore the saved
    ''' layout. TopMost follows the "AlwaysonTop" setting in both cases.
    ''' </summary>
    Private Sub SetCheckupFormSizePosition()
        ' Registry value names are case-insensitive, so the "firstloadsize" written below
        ' satisfies this check on later runs.
        If DDX.Registry.RegIntegerRead("StartupMgr", "Firstloadsize", 0) = 1 Then
            Me.Width = DDX.Registry.RegIntegerRead("StartupMgr", "Width", 0)
            Me.Height = DDX.Registry.RegIntegerRead("StartupMgr", "Height", 0)
            ' The stored integer is cast straight to FormWindowState, where 0 is Normal, 1
            ' Minimized and 2 Maximized.
            Me.WindowState = CType(DDX.Registry.RegIntegerRead("StartupMgr", "State", 0), FormWindowState)
            ' A saved X of 0 counts as no saved position, and the form is centred instead.
            If DDX.Registry.RegIntegerRead("StartupMgr", "X", 0) = 0 Then
                Me.StartPosition = FormStartPosition.CenterScreen
                Me.Left = CInt(Me.Left + Me.Width / 2 - (Me.Width / 2))
                Me.Top = CInt(Me.Top + Me.Height / 2 - (Me.Height / 2))
            Else
                Me.Left = DDX.Registry.RegIntegerRead("StartupMgr", "X", 0)
                Me.Top = DDX.Registry.RegIntegerRead("StartupMgr", "Y", 0)
            End If
        Else
            Me.StartPosition = FormStartPosition.CenterScreen
            DDX.Registry.RegIntegerWrite("StartupMgr", "firstloadsize", 1)
        End If

        ' The integer setting converts to Boolean, so any nonzero value keeps the window on top.
        Me.TopMost = DDX.Registry.RegIntegerRead("Main", "AlwaysonTop", 0)
    End Sub


    Private Sub NavBarItem2_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItem2.LinkClicked
        ' With no focused row there is nothing to switch.
        If RichListView1.FocusedItem Is Nothing Then Exit Sub
        ' The caption set by SetToggleCaptions picks the direction. Changing Checked raises
        ' RichListView1_AfterCheck, which does the registry and file work.
        Select Case NavBarItem2.Caption
            Case "Disable Program"
                RichListView1.FocusedItem.Checked = False
            Case "Enable Program"
                RichListView1.FocusedItem.Checked = True
        End Select
    End Sub

    Private Sub BarButtonItem16_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem16.ItemClick
        RefreshAll()
    End Sub


    ''' <summary>
    ''' The image lists and arrays are cleared first, so the new indexes start at zero and match the
    ''' Tags given to the rebuilt rows. If they were not cleared, a Tag would point at stale data
    ''' from the previous load.
    ''' </summary>
    Private Sub RefreshAll()
        Me.Cursor = Cursors.WaitCursor
        Dataview_IL.Images.Clear()
        Listview1_IL.Images.Clear()
        ClearArrays()

        ' Registry entries are read before startup-folder entries, which sets the order of the
        ' shared indexes.
        PopulateRegistryStartups()
        PopulateStartup()
        ' DoEvents lets the window repaint between the slow reads and the list rebuild.
        Application.DoEvents()

        PopulateStartupListview()
        Me.Cursor = Cursors.Arrow
        Application.DoEvents()

        If RichListView1.Items.Count > 0 Then
            ' Selecting the first row raises AfterSelect, which fills the detail panel and the
            ' toggle captions.
            RichListView1.Items(0).Selected = True
        End If

        ' Shows the checked rows against all rows, for example "5 out of 12 Programs starting with
        ' Windows".
        BarStaticItem1.Caption = CountCheckedItems(True, RichListView1) & " out of " & RichListView1.Items.Count & " Programs starting with Windows"
    End Sub


    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        RefreshAll()
    End Sub

    Private Sub NavBarItem1_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItem1.LinkClicked
        NewStartupProgram()
    End Sub
    ''' <summary>
    ''' Shows the new-entry dialog again after an invalid path. The loop ends only when the user
    ''' cancels or when an entry has been written and the list reloaded.
    ''' </summary>
    Private Sub NewStartupProgram()

        Do While 1 = 1
            ' The dialog form is reused, so its fields are reset before each showing.
            newstartup.ButtonEdit1.Text = ""
            newstartup.CheckEdit1.Checked = False
            newstartup.TextBox1.Text = ""
            newstartup.XtraTabControl1.SelectedTabPageIndex = 0
            Dim Result As DialogResult = newstartup.ShowDialog

            If Result = Windows.Forms.DialogResult.OK Then
                Dim Path As String = newstartup.ButtonEdit1.Text
                Dim FullPath As String = ""
                Dim Arguments As String
                Dim FileName As String
                Dim Folder As String
                Dim NoExtension As String
                Dim ProductName As String
                Dim Manufacturer As String
                Dim FileDescription As String

                ' PathBreakdown fills the ByRef outputs from the typed path. When it returns
                ' False, the error message is shown and the loop shows the dialog again.
                If PathBreakdown(Path, Folder, FileName, NoExtension, ProductName, Arguments, FileDescription, Manufacturer, FullPath) = True Then
                    ' With no product name the file name without its extension is used as the
                    ' registry value name and shortcut name.
                    If ProductName = "" Then
                        ProductName = NoExtension
                    End If

                    ' With the advanced box unchecked, the entry always goes to the current user's
                    ' Run key. The value is named by the product, and its data is the text exactly
                    ' as typed, arguments included.
                    Select Case newstartup.CheckEdit1.Checked

                        Case False
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & RunLocalPath, ProductName, newstartup.ButtonEdit1.Text)
                        Case True
                            ' RadioGroup1 picks the scope: 0 is all users (HKLM or the common
                            ' startup folder) and 1 is the current user. RadioGroup2 picks the
                            ' method: 0 is a shortcut, 1 is Run and 2 is RunOnce. For example, 1
                            ' and 2 write to the current user's RunOnce key.
                            Select Case newstartup.RadioGroup1.SelectedIndex
                                Case 0
                                    Select Case newstartup.RadioGroup2.SelectedIndex
                                        Case 0
                                            ' Creates ProductName.lnk in the all-users startup
                                            ' folder, pointing at the folder and file name split
                                            ' from the path, with the parsed arguments passed
                                            ' separately.
                                            BuildShortcut(AllUserStartup & "\" & ProductName & ".lnk", Folder & "\" & FileName, Folder & "\" & FileName, Arguments)

                                        Case 1
                                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & RunLocalPath, ProductName, newstartup.ButtonEdit1.Text)
                                        Case 2
                                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\" & RunOnceLocalPath, ProductName, newstartup.ButtonEdit1.Text)
                                    End Select

                                Case 1
                                    Select Case newstartup.RadioGroup2.SelectedIndex
                                        Case 0
                                            BuildShortcut(LocalUserStartup & "\" & ProductName & ".lnk", Folder & "\" & FileName, Folder & "\" & FileName, Arguments)
                                        Case 1
                                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & RunLocalPath, ProductName, newstartup.ButtonEdit1.Text)
                                        Case 2
                                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & RunOnceLocalPath, ProductName, newstartup.ButtonEdit1.Text)
                                    End Select
                            End Select

                            ' The notes text is saved only on the advanced path, one registry
                            ' string per line, split on CRLF.
                            If newstartup.TextBox1.Text <> "" Then
                                Dim s() As String
                                s = Split(newstartup.TextBox1.Text, vbCrLf)
                                ' The value name joins file name and manufacturer with "|",
                                ' one multi-string per program.
                                My.Computer.Registry.SetValue(DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps\", FileName & "|" & Manufacturer, s, Microsoft.Win32.RegistryValueKind.MultiString)
                            End If

                    End Select

                    ' The reload makes the new entry appear and keeps Tags aligned with the arrays
                    ' before the loop exits.
                    RefreshAll()
                    Exit Do
                Else
                    ddxMsg.DisplayLocal("The path you have selected does not exist.  Please enter a correct path before continuing.", "Invalid Path", ddxMsg.DDXButtons.OK, DDX.Common.GetFileImage("res_32x32_critical"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
                End If
            Else
                Exit Do
            End If
        Loop

    End Sub

    Private Sub BarCheckItem8_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem8.CheckedChanged
        BarCheckItem8.Checked = True
    End Sub

    Private Sub BarCheckItem5_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem5.CheckedChanged
        ' Columns 1 to 4 match the setting names written: manufacturer, rank, target and location.
        ' Each toggle resets the column to its default width.
        RichListView1.Columns(1).Visible = BarCheckItem5.Checked
        RichListView1.Columns(1).Width = 100
        DDX.Registry.RegIntegerWrite("StartupMgr", "Column_Manufacturer", BarCheckItem5.Checked)
    End Sub

    Private Sub BarCheckItem6_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem6.CheckedChanged
        RichListView1.Columns(2).Visible = BarCheckItem6.Checked
        RichListView1.Columns(2).Width = 100
        DDX.Registry.RegIntegerWrite("StartupMgr", "Column_Rank", BarCheckItem6.Checked)
    End Sub

    Private Sub BarCheckItem7_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem7.CheckedChanged
        RichListView1.Columns(3).Visible = BarCheckItem7.Checked
        RichListView1.Columns(3).Width = 180
        DDX.Registry.RegIntegerWrite("StartupMgr", "Column_Target", BarCheckItem7.Checked)
    End Sub

    Private Sub BarCheckItem9_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem9.CheckedChanged
        RichListView1.Columns(4).Visible = BarCheckItem9.Checked
        RichListView1.Columns(4).Width = 180
        DDX.Registry.RegIntegerWrite("StartupMgr", "Column_Location", BarCheckItem9.Checked)
    End Sub

    Private Sub BarCheckItem3_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem3.CheckedChanged
        ' The group box sits 202 pixels from the left when the side panel shows, and 2 pixels when
        ' it is hidden. It fills the remaining width less 3. For example, with PanelControl1 at
        ' 800 and PanelControl2 at 200, the width becomes 597.
        PanelControl2.Visible = BarCheckItem3.Checked
        With GroupControl1
            Select Case BarCheckItem3.Checked
                Case True
                    .Left = 202
                    .Width = PanelControl1.Width - PanelControl2.Width - 3
                Case False
                    .Left = 2
                    .Width = PanelControl1.Width - 3
            End Select
        End With
        DDX.Registry.RegIntegerWrite("StartupMgr", "VisibleSidePanel", BarCheckItem3.Checked)

    End Sub

    Private Sub LabelControl4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelControl4.Click, PictureBox2.Click
        LaunchSubmit()
    End Sub

    ''' <summary>
    ''' The hand cursor is set by AfterSelect only for rows that are not trusted, so a trusted row
    ''' does nothing here. The page address carries the command line, product name and publisher of
    ''' the focused row, a random number, and a key that is the MD5 of the lowercased product name.
    ''' </summary>
    Private Sub LaunchSubmit()
        If LabelControl4.Cursor = Cursors.Hand Then
            Dim ID As Integer

            Try
                ' With no focused row this throws, and the method leaves quietly.
                ID = RichListView1.FocusedItem.Tag
            Catch ex As Exception
                Exit Sub
            End Try

            ' Each field is URL-encoded so spaces, quotes and ampersands in command lines do not
            ' break the query string.
            Dim URL As Object = DDX.Common.Domain("") & "/submit-startup/index.php?cmdline=" & EncodeURL(Array_Command.Item(ID)) & "&prodname=" & EncodeURL(Array_Value.Item(ID)) & "&publisher=" & EncodeURL(Array_Publisher.Item(ID)) & "&rnd=" & DDX.Common.RndNum() & "&key="
            URL = URL & DDX.Common.MD5(LCase(Array_Value.Item(ID)))
            DDX.Common.BrowseTo(URL, "", True)
        End If
    End Sub

    Private Sub LabelControl4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelControl4.MouseEnter
        ' Only the "Unknown (Report Program)" text is underlined on hover, marking it as a link.
        If LabelControl4.Text = "Unknown (Report Program)" Then
            LabelControl4.Font = New Font("Tahoma", 8, FontStyle.Underline)
        Else
            LabelControl4.Font = New Font("Tahoma", 8, FontStyle.Regular)
        End If
    End Sub

    Private Sub LabelControl4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelControl4.MouseLeave
        LabelControl4.Font = New Font("Tahoma", 8, FontStyle.Regular)
    End Sub

    Private Sub NavBarGroupControlContainer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavBarGroupControlContainer2.Click

    End Sub

    Private Sub NavBarGroupControlContainer2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavBarGroupControlContainer2.MouseEnter
        ' The container surrounds the label, so entering it means the pointer has left the label
        ' and the underline is dropped.
        LabelControl4.Font = New Font("Tahoma", 8, FontStyle.Regular)
    End Sub

    Private Sub NavBarGroupControlContainer2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NavBarGroupControlContainer2.MouseMove
        ' A new font only where an underline is left, not on every move.
        If LabelControl4.Font.Underline Then LabelControl4.Font = New Font("Tahoma", 8, FontStyle.Regular)
    End Sub

    Private Sub BarCheckItem1_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem1.CheckedChanged
        ' Each bar setting is saved so the same layout returns on the next start.
        Bar1.Visible = BarCheckItem1.Checked
        DDX.Registry.RegIntegerWrite("StartupMgr", "Toolbar", BarCheckItem1.Checked)
    End Sub

    Private Sub BarCheckItem2_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem2.CheckedChanged
        Bar3.Visible = BarCheckItem2.Checked
        DDX.Registry.RegIntegerWrite("StartupMgr", "Statusbar", BarCheckItem2.Checked)
    End Sub

    Private Sub BarButtonItem4_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        DeleteStartupEntry()
    End Sub

    Private Sub NavBarItem3_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItem3.LinkClicked
        DeleteStartupEntry()
    End Sub

    Private Sub BarButtonItem17_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem17.ItemClick
        DeleteStartupEntry()
    End Sub

    ''' <summary>
    ''' The action depends on whether the row is checked and whether it is a folder shortcut, which
    ''' is marked by a colon in its node. An unchecked entry exists only as a MSConfig record, so
    ''' deleting it removes that record. A checked entry loses its Run value or its shortcut file.
    ''' </summary>
    Private Sub DeleteStartupEntry()
        Dim ID As Integer

        Try
            ' A missing focused row throws here, and nothing is deleted.
            ID = RichListView1.FocusedItem.Tag
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            ' Button2 (Cancel) is the default, so deleting needs an explicit choice; a failure below
            ' is shown and the list is refreshed to what is left.
            Dim Result As DialogResult = ddxMsg.DisplayLocal(Array_Value(ID) & vbCrLf & vbCrLf & "Are you sure you want to delete this startup entry?" & vbCrLf & vbCrLf & "Note:  If you uncheck an item, it will not start with Windows but will remain available to re-enable it later.", "Confirm Delete", ddxMsg.DDXButtons.OKCancel, DDX.Common.GetFileImage("res_32x32_info"), MessageBoxDefaultButton.Button2, "Delete", "Cancel", "OK")
            If Result = Windows.Forms.DialogResult.Yes Then
                Select Case RichListView1.FocusedItem.Checked
                    Case False
                        If InStr(Array_Node(ID), ":") <> 0 Then
                            ' Disabled folder entries are keyed by their full file path with each
                            ' path separator turned into "^", since a separator would split the
                            ' registry key name.
                            DDX.Registry.DeleteKey(Microsoft.Win32.Registry.LocalMachine, MSConfigStartupPath & "\" & Replace(Array_Extra(ID), IO.Path.DirectorySeparatorChar, "^"))
                        Else
                            ' Disabled registry entries are recorded under their value name.
                            DDX.Registry.DeleteKey(Microsoft.Win32.Registry.LocalMachine, MSConfigPath & "\" & Array_Value(ID))
                        End If
                    Case True
                        If InStr(Array_Node(ID), ":") <> 0 Then
                            ' For folder entries Array_Extra holds the full path of the shortcut
                            ' file.
                            My.Computer.FileSystem.DeleteFile(Array_Extra(ID))
                        Else
                            ' ConvertHive turns the stored hive text into the registry root that
                            ' holds the node.
                            DDX.Registry.DeleteValue(DDX.Registry.ConvertHive(Array_HKEY(ID)), Array_Node(ID), Array_Value(ID))
                        End If
                End Select
                RefreshAll()
            End If
        Catch ex As Exception
            ddxMsg.DisplayLocal("The startup entry could not be deleted." & vbCrLf & vbCrLf & ex.Message, "Delete Failed", ddxMsg.DDXButtons.OK, DDX.Common.GetFileImage("res_32x32_critical"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
            ' The list is reloaded even after a failure, so rows removed before the error
            ' disappear.
            RefreshAll()
        End Try
    End Sub

    Private Sub EditStartupDetails()
        ' On OK the whole list is reloaded, since the entry may have moved between the registry
        ' and the startup folders.
        Dim Result As DialogResult = winstartupprop.ShowDialog
        If Result = Windows.Forms.DialogResult.OK Then
            RefreshAll()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Converts a startup folder path into the location label stored with a disabled shortcut. Any
    ''' other path falls through and returns Nothing, which joins into a string as empty.
    ''' </summary>
    Private Function ReturnStartupString(ByVal Path As String) As String
        Select Case Path
            Case LocalUserStartup
                Return "Startup"
            Case AllUserStartup
                Return "Common Startup"
        End Select

    End Function

    ''' <summary>
    ''' Shares the caption-driven toggle of NavBarItem2, so the toolbar, menu and side link act
    ''' identically.
    ''' </summary>
    Private Sub BarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick, BarButtonItem20.ItemClick
        If RichListView1.FocusedItem Is Nothing Then Exit Sub
        Select Case NavBarItem2.Caption
            Case "Disable Program"
                RichListView1.FocusedItem.Checked = False
            Case "Enable Program"
                RichListView1.FocusedItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' The list is rebuilt from the arrays already loaded, without reading the registry or folders
    ''' again. The setting is mirrored to BarCheckItem11 so both menu items agree.
    ''' </summary>
    Private Sub BarCheckItem10_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem10.CheckedChanged
        DDX.Registry.RegIntegerWrite("StartupMgr", "ShowActive", BarCheckItem10.Checked)
        BarCheckItem11.Checked = BarCheckItem10.Checked
        PopulateStartupListview()
        ' Left as RefreshAll leaves a list: the first row selected and the count set.
        If RichListView1.Items.Count > 0 Then RichListView1.Items(0).Selected = True
        BarStaticItem1.Caption = CountCheckedItems(True, RichListView1) & " out of " & RichListView1.Items.Count & " Programs starting with Windows"
    End Sub

    Private Sub BarCheckItem11_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem11.CheckedChanged
        ' Copies the state to BarCheckItem10, whose handler saves the setting and rebuilds the
        ' list.
        BarCheckItem10.Checked = BarCheckItem11.Checked
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stops the timer first so one tick gives exactly one reload.
        Timer1.Enabled = False
        RefreshAll()
    End Sub

    ''' <summary>
    ''' A checked row is starting with Windows, so every control offers Disable. An unchecked row
    ''' offers Enable. The "&amp;" marks the menu access key.
    ''' </summary>
    Private Sub SetToggleCaptions(ByVal Checked As Boolean)
        ' NavBarItem2_LinkClicked and BarButtonItem3_ItemClick act on these captions.
        If Checked = True Then
            NavBarItem2.Caption = "Disable Program"
            BarButtonItem20.Caption = "Disable &Program"
            ToolStripMenuItem1.Text = "Disable &Program"
            BarButtonItem3.Caption = "Disable"
        Else
            NavBarItem2.Caption = "Enable Program"
            BarButtonItem20.Caption = "Enable &Program"
            ToolStripMenuItem1.Text = "Enable &Program"
            BarButtonItem3.Caption = "Enable"
        End If
    End Sub

    Private Sub RichListView1_AfterSelect(ByVal sender As Object, ByVal e As LidorSystems.IntegralUI.ObjectEventArgs) Handles RichListView1.AfterSelect
        Dim ID As Integer
        Try
            ' Tag is the index into the parallel Array_ lists and into Dataview_IL.
            ID = e.Object.Tag
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' SubItems(1) and SubItems(0) fill the two header labels.
            LabelControl1.Text = e.Object.SubItems(1).Text
            LabelControl2.Text = e.Object.SubItems(0).Text
            LabelControl3.Text = Array_Description(ID)
            ' The image list index matches the Tag, because RefreshAll clears and refills both
            ' together.
            PictureBox1.Image = Dataview_IL.Images(ID)
            BarStaticItem2.Caption = "Target: " & Array_Command(ID)
            ' Only a trusted program gets the arrow cursor; the others can be reported.
            Select Case Array_Rank(ID)
                Case "Trusted"
                    LabelControl4.Text = "Trusted Program"
                    LabelControl4.ForeColor = Color.Black
                    LabelControl4.Cursor = Cursors.Arrow
                    PictureBox2.Cursor = Cursors.Arrow
                    PictureBox2.Image = DDX.Common.GetFileImage("res_16x16_exists")
                Case "Not Trusted"
                    LabelControl4.Text = "Not Trusted Program"
                    LabelControl4.ForeColor = Color.Blue
                    LabelControl4.Cursor = Cursors.Hand
                    PictureBox2.Cursor = Cursors.Hand
                    PictureBox2.Image = DDX.Common.GetFileImage("res_16x16_dont")
                Case Else
                    LabelControl4.Text = "Unknown (Report Program)"
                    LabelControl4.ForeColor = Color.Blue
                    LabelControl4.Cursor = Cursors.Hand
                    PictureBox2.Cursor = Cursors.Hand
                    PictureBox2.Image = DDX.Common.GetFileImage("res_16x16_usertrust")
            End Select
            ' Any failure above is swallowed, leaving the panel partly filled rather than
            ' interrupting selection.
            SetToggleCaptions(e.Object.Checked)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking moves the entry aside and records it under the MSConfig keys; checking restores
    ''' it from that record and deletes the record.
    ''' </summary>
    Private Sub RichListView1_AfterCheck(ByVal sender As Object, ByVal e As LidorSystems.IntegralUI.ObjectEventArgs) Handles RichListView1.AfterCheck
        ' The Tag indexes the Array_ lists, and the first sub-item text is the name used for Run
        ' values and MSConfig records.
        Dim Item As LidorSystems.IntegralUI.Lists.ListViewItem = e.Object
        Dim ID As Integer = Item.Tag
        Dim ProgName As String = Item.SubItems(0).Text
        Dim MSCFGReg As String

        Select Case Item.Checked
            Case True
                ' Only a Yes goes on to enable an entry whose file is missing.
                If Array_Status(ID) = "Missing" Then
                    If ddxMsg.DisplayLocal("The file this entry starts could not be found." & vbCrLf & vbCrLf & "Enable it anyway?", "Missing File", ddxMsg.DDXButtons.OKCancel, DDX.Common.GetFileImage("res_32x32_critical"), MessageBoxDefaultButton.Button1, "Enable", "Cancel", "OK") <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End If
                Try
                    ' A node containing a drive colon marks a startup-folder shortcut.
                    If InStr(Array_Node(ID), ":") = 0 Then
                        ' The record key is the MSConfig path with the program name appended, the
                        ' same key that disabling wrote.
                        MSCFGReg = HKLM & MSConfigPath & ProgName
                        ' The target key is rebuilt from the stored hive name and node path. The
                        ' value is then written back with the stored command, which reverses the
                        ' disable branch.
                        Dim RunKey As String = DDX.Registry.ConvertHive(My.Computer.Registry.GetValue(MSCFGReg, "hkey", "")).Name & "\" & My.Computer.Registry.GetValue(MSCFGReg, "key", "")
                        My.Computer.Registry.SetValue(RunKey, ProgName, My.Computer.Registry.GetValue(MSCFGReg, "command", ""))
                        ' The record is removed only after the value is restored, so a failed
                        ' restore leaves it in place for another try.
                        DDX.Registry.DeleteKey(Microsoft.Win32.Registry.LocalMachine, MSConfigPath & ProgName)
                    Else
                        Dim Record As String = MSConfigStartupPath & Replace(Array_Extra(ID), IO.Path.DirectorySeparatorChar, "^")
                        MSCFGReg = HKLM & Record
                        ' The shortcut goes back from its backup before the record is deleted.
                        My.Computer.FileSystem.MoveFile(My.Computer.Registry.GetValue(MSCFGReg, "backup", ""), My.Computer.Registry.GetValue(MSCFGReg, "path", ""))
                        DDX.Registry.DeleteKey(Microsoft.Win32.Registry.LocalMachine, Record)
                    End If
                Catch ex As Exception : End Try
            Case False
                Try
                    If InStr(Array_Node(ID), ":") = 0 Then
                        ' The Run value is removed first, and then the record is written with
                        ' everything needed to restore it: command, hive, name and node.
                        DDX.Registry.DeleteValue(DDX.Registry.ConvertHive(Array_HKEY(ID)), Array_Node(ID), ProgName)
                        MSCFGReg = HKLM & MSConfigPath & ProgName
                        My.Computer.Registry.SetValue(MSCFGReg, "command", Array_Command(ID))
                        My.Computer.Registry.SetValue(MSCFGReg, "hkey", Array_HKEY(ID))
                        My.Computer.Registry.SetValue(MSCFGReg, "item", ProgName)
                        My.Computer.Registry.SetValue(MSCFGReg, "key", Array_Node(ID))
                        My.Computer.Registry.SetValue(MSCFGReg, "inimapping", "0")
                    Else
                        ' The shortcut moves to windir\pss, named with its location appended, for
                        ' example "app.lnkStartup".
                        Dim Location As String = ReturnStartupString(Array_Node(ID))
                        Dim Backup As String = DDX.Common.GetWinDir & "\pss\" & ProgName & ".lnk" & Location
                        ' The shortcut is moved, not copied, so Windows no longer sees it in the
                        ' startup folder.
                        My.Computer.FileSystem.MoveFile(Array_Extra(ID), Backup)
                        ' The record key is the original path with separators turned into "^",
                        ' matching the key that enabling and deleting look up.
                        MSCFGReg = HKLM & MSConfigStartupPath & Replace(Array_Extra(ID), IO.Path.DirectorySeparatorChar, "^")
                        My.Computer.Registry.SetValue(MSCFGReg, "command", Array_Command(ID))
                        My.Computer.Registry.SetValue(MSCFGReg, "item", ProgName)
                        My.Computer.Registry.SetValue(MSCFGReg, "location", Location)
                        ' Storing both the original and the backup path lets enabling move the
                        ' file back without searching.
                        My.Computer.Registry.SetValue(MSCFGReg, "path", Array_Extra(ID))
                        My.Computer.Registry.SetValue(MSCFGReg, "backup", Backup)
                    End If
                Catch ex As Exception : End Try
        End Select

        ' Array_Enabled mirrors the checkbox as 1 or 0, and the captions switch to the opposite
        ' action.
        Array_Enabled(ID) = IIf(Item.Checked, 1, 0)
        SetToggleCaptions(Item.Checked)
    End Sub

    Private Sub RichListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichListView1.Click
        ' The enable or disable link is hidden while nothing is selected.
        If RichListView1.SelectedItems.Count < 1 Then
            NavBarItem2.Visible = False
        Else
            NavBarItem2.Visible = True
        End If
    End Sub

    Private Sub RichListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichListView1.MouseMove
        ' Hints are built only while the tips option is on.
        If BarCheckItem12.Checked Then
            Dim ID As Integer
            Try
                ' GetItemAt returns nothing over empty space, which throws here and ends the
                ' handler.
                ID = RichListView1.GetItemAt(e.X, e.Y).Tag
            Catch ex As Exception
                Exit Sub
            End Try

            ' The hint stacks manufacturer, description, rank, command and location, separated by
            ' blank lines.
            Dim Hint As String = "Manufacturer: " & Array_Publisher(ID) & vbNewLine & vbNewLine
            Hint += Array_Description(ID) & vbNewLine & vbNewLine
            Hint += "Rank: " & Array_Rank(ID) & vbNewLine & vbNewLine
            Hint += Array_Command(ID) & vbNewLine & vbNewLine
            ' Folder entries have no hive, so the node alone is shown. Registry entries show hive
            ' and node joined with "\".
            If Array_HKEY(ID) = "" Then
                Hint += Array_Node(ID)
            Else
                Hint += Array_HKEY(ID) & "\" & Array_Node(ID)
            End If

            Try
                ' The row text becomes the hint title. If anything fails, the hint is hidden
                ' instead.
                ToolTipController1.ShowHint(Hint, RichListView1.GetItemAt(e.X, e.Y).Text, Cursor.Position)
            Catch ex As Exception
                ToolTipController1.HideHint()
            End Try
        End If
    End Sub

    Private Sub RichListView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichListView1.MouseLeave
        ToolTipController1.HideHint()
    End Sub

    Private Sub BarCheckItem12_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem12.CheckedChanged
        ' Only the setting is saved. MouseMove reads the check state on each move.
        DDX.Registry.RegIntegerWrite("StartupMgr", "tips", BarCheckItem12.Checked)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Reuses the toolbar handler, which ignores its event arguments, so passing Nothing is
        ' harmless.
        BarButtonItem3_ItemClick(sender, Nothing)
    End Sub

    Private Sub BarButtonItem19_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem19.ItemClick
        ' With no focused row, or a launch that fails, nothing happens.
        Try
            Dim ID As Integer = RichListView1.FocusedItem.Tag
            ' Runs the entry's file with its stored arguments.
            DDX.Common.ShellFile(Array_ProperFilename(ID), Array_Arguments(ID), 1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BarButtonItem9_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        Me.Close()
    End Sub

    Private Sub BarButtonItem1_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick, BarButtonItem12.ItemClick, BarButtonItem13.ItemClick
        ' Three different buttons share this handler and open the site's home page.
        DDX.Common.BrowseTo(DDX.Common.Domain(""), "", True)
    End Sub

    Private Sub ToolBtn_PlaceOrder_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ToolBtn_PlaceOrder.ItemClick
        DDX.Common.BrowseTo(DDX.Common.Domain("order"), "", True)
    End Sub

    Private Sub ToolBtn_RecoverReg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ToolBtn_RecoverReg.ItemClick
        DDX.Common.BrowseTo(DDX.Common.Domain("recover-registration"), "", True)
    End Sub

    Private Sub BarButtonItem14_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem14.ItemClick
        ' The title and version come from the assembly information.
        ddxMsg.DisplayLocal(My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString, "About", ddxMsg.DDXButtons.OK, DDX.Common.GetFileImage("res_32x32_info"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
    End Sub

    Private Sub BarButtonItem11_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick, BarButtonItem28.ItemClick
        ' End stops the program at once when the updater asks for it.
        If checkupdates.DisplayUpdater(DDX.Registry.RegStringRead("Main", "UpdateCheck", "1")) = checkupdates.KillApp.Yes Then
            End
        End If
    End Sub

    Private Sub ToolBtn_EnterReg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ToolBtn_EnterReg.ItemClick
        ' InputBox returns an empty string on Cancel, so cancelling either prompt exits before
        ' anything is written.
        Dim RegID As String = InputBox("Enter your registration ID:", "Enter Registration")
        If RegID = "" Then Exit Sub
        Dim Serial As String = InputBox("Enter your serial:", "Enter Registration")
        If Serial = "" Then Exit Sub

        ' register reads both from the settings key; Load shows the new state at the next start.
        My.Computer.Registry.SetValue(DDX.Common.SevenFixRegistry(True), "soid", RegID)
        My.Computer.Registry.SetValue(DDX.Common.SevenFixRegistry(True), "sreg", Serial)
        ' The register checks read the values just written. Either a full or a free registration
        ' is accepted.
        If register.isREGISTEREDFull() = True Or register.isREGISTEREDFree() = True Then
            ddxMsg.DisplayLocal("Thank you for registering. The registration takes effect the next time Startup Manager starts.", "Registration Accepted", 0, DDX.Common.GetFileImage("res_32x32_info"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
        Else
            ddxMsg.DisplayLocal("The registration ID and serial you entered do not match.", "Invalid Registration", 0, DDX.Common.GetFileImage("res_32x32_critical"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
        End If
    End Sub
End Class

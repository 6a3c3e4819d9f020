#Region " Using Statements "

Imports Microsoft.Win32
Imports DevExpress.XtraEditors.Controls
Imports DDXLibrary

#End Region

Public Class winstartupprop
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Variables "
    Public CurrentPath As String
    Public CurrentLocation As Integer
    Public CurrentDescription As String

    ''' <summary>
    ''' Registry.GetValue returns the "" default when the value is missing, but returns Nothing when
    ''' the key itself is missing.
    ''' </summary>
    Public LocalUserStartup As String = My.Computer.Registry.GetValue( _
                "HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Startup", "")

    Public AllUserStartup As String = My.Computer.Registry.GetValue( _
            "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Common Startup", "")

    ' MSConfig Registry Backup Locations
    Public MSConfigPath As String = "SOFTWARE\Microsoft\Shared Tools\MSConfig\startupreg\"
    Public MSConfigStartupPath As String = "SOFTWARE\Microsoft\Shared Tools\MSConfig\startupfolder\"

    ' Registry Variables
    Public NTCURRVER As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion"
    Public Run As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
    Public RunOnce As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce"

#End Region

#Region " Forms Events "

    Private Sub winstartupprop_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' A nonzero setting makes the dialog topmost. The setting is reread on every activation,
        ' so a change takes effect without reopening.
        Me.TopMost = DDX.Registry.RegIntegerRead("Main", "AlwaysonTop", 0)

    End Sub

    Private Sub winstartupprop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Run the routines that fill up the image combobox only
        ' if it is empty. This keeps it from being filled up
        ' multiple times when the user opens the window multiple 
        ' times without restarting the app.

        Dim X As ImageComboBoxItem


        ' The items are added in a fixed order, and their positions are the location codes used
        ' everywhere else. Index 0 is the All Users folder, 1 the current user folder, then 2 and
        ' 3 are Run for HKLM and HKCU, and 4 and 5 are RunOnce for HKLM and HKCU. Load and the OK
        ' handler both select and branch on these numbers, so reordering the items breaks both.
        If ImageComboBoxEdit1.Properties.Items.Count = 0 Then

            ImageList1.Images.Add(0, My.Resources.res_32x32_regallusers)
            ImageList1.Images.Add(1, My.Resources.res_32x32_regcurruser)
            ImageList1.Images.Add(2, My.Resources.res_32x32_startmenuallusers)
            ImageList1.Images.Add(3, My.Resources.res_32x32_startcurruser)

            X = Nothing

            X = New ImageComboBoxItem
            X.Description = "Start Menu - All Users"
            X.Value = ("\" & AllUserStartup)
            X.ImageIndex = 2
            ImageComboBoxEdit1.Properties.Items.Add(X)

            X = New ImageComboBoxItem
            X.Description = "Start Menu - Current User"
            X.Value = ("\" & LocalUserStartup)
            X.ImageIndex = 3
            ImageComboBoxEdit1.Properties.Items.Add(X)

            X = New ImageComboBoxItem
            X.Description = "Registry - Run - All Users"
            X.Value = ("HKLM\" & Run)
            X.ImageIndex = 0
            ImageComboBoxEdit1.Properties.Items.Add(X)

            X = New ImageComboBoxItem
            X.Description = "Registry - Run - Current User"
            X.Value = ("HKCU\" & Run)
            X.ImageIndex = 1
            ImageComboBoxEdit1.Properties.Items.Add(X)

            X = New ImageComboBoxItem
            X.Description = "Registry - Run Once - All Users"
            X.Value = ("HKLM\" & RunOnce)
            X.ImageIndex = 0
            ImageComboBoxEdit1.Properties.Items.Add(X)

            X = New ImageComboBoxItem
            X.Description = "Registry - Run Once - Current User"
            X.Value = ("HKCU\" & RunOnce)
            X.ImageIndex = 1
            ImageComboBoxEdit1.Properties.Items.Add(X)
        End If

        ' This needs a focused item in winstartup.RichListView1. Its Tag is the index shared by
        ' every Array_ list and by Dataview_IL.
        Dim ArrayID As Integer = winstartup.RichListView1.FocusedItem.Tag
        ButtonEdit1.Text = Array_Command(ArrayID)

        ' Name
        LabelControl1.Text = winstartup.RichListView1.FocusedItem.Text

        ' Manufacturer
        LabelControl3.Text = winstartup.RichListView1.FocusedItem.SubItems(1).Text

        ' Trusted Locations
        Select Case Array_Rank(ArrayID)
            ' A rank other than these three leaves TextBox1 in its designer state, which is
            ' enabled.
            Case "User Trusted", "Unknown"
                TextBox1.Enabled = True
            Case "Trusted"
                TextBox1.Enabled = False
        End Select

        ' Icons

        PictureBox1.Image = winstartup.Dataview_IL.Images(ArrayID)

        ' Description
        TextBox1.Text = Array_Description(ArrayID)

        ' Location
        Select Case Array_HKEY(ArrayID)
            Case "HKLM"
                ' InStr returns the match position, so any nonzero result counts as True. The node
                ' is lowercased first so "RunOnce" in any case matches.
                If InStr(LCase(Array_Node(ArrayID)), "runonce") Then
                    ImageComboBoxEdit1.SelectedIndex = 4
                Else
                    ImageComboBoxEdit1.SelectedIndex = 2
                End If
            Case "HKCU"
                If InStr(LCase(Array_Node(ArrayID)), "runonce") Then
                    ImageComboBoxEdit1.SelectedIndex = 5
                Else
                    ImageComboBoxEdit1.SelectedIndex = 3
                End If
            ' An empty hive marks a startup-folder entry. A node path containing "all users"
            ' selects index 0, and any other path selects index 1. A hive value other than these
            ' three leaves the selection unchanged.
            Case ""
                If InStr(LCase(Array_Node(ArrayID)), "all users") Then
                    ImageComboBoxEdit1.SelectedIndex = 0
                Else
                    ImageComboBoxEdit1.SelectedIndex = 1
                End If
        End Select

        CurrentPath = Array_Command(ArrayID)
        ' This is read after the Select Case above, so it holds the selection made from the entry.
        CurrentLocation = ImageComboBoxEdit1.SelectedIndex
        CurrentDescription = Array_Description(ArrayID)

    End Sub

    Private Sub ButtonEdit1_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit1.ButtonClick

        ' Retrieve the directory location and place it in the textbox.

        Dim dlgResults As DialogResult = OpenFileDialog1.ShowDialog()

        If dlgResults = DialogResult.OK Then
            ' Cancelling the file dialog leaves the current path text as it was.
            ButtonEdit1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit1.EditValueChanged

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click

        Dim ArrayID As Integer = winstartup.RichListView1.FocusedItem.Tag

        ' Declare the Variables that store the filenames
        Dim Folder As String
        Dim FileName As String
        Dim NoExtension As String = ""
        Dim ProductName As String
        Dim Args As String
        Dim FileComments As String = ""
        Dim Publisher As String
        Dim FullPath As String = ""

        Dim NewCommand As String = ButtonEdit1.Text
        Dim OldCommand As String = NewCommand

        ' A False result ends the handler before anything is deleted or written.
        If PathBreakdown(OldCommand, Folder, FileName, NoExtension, ProductName, Args, FileComments, Publisher, FullPath) = False Then
            ddxMsg.DisplayLocal("The path does not exist.", "Missing Path", ddxMsg.DDXButtons.OK, DDX.Common.GetFileImage("res_32x32_info"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
            Exit Sub
        End If

        ' If these two paths are different, then the startup item path has been
        ' changed. Update CurrentPath with the new path.

        If Not NewCommand = CurrentPath Then
            CurrentPath = NewCommand
        End If

        ' Remove the current startup entry from its storage place and then
        ' insert the startup entry into the selected location.

        ' First delete the current entry:

        Select Case winstartup.RichListView1.FocusedItem.Checked

            ' A checked item is an active entry. A node containing ":" is a file path, so the
            ' entry is a shortcut file. Otherwise it is a registry value.
            Case True
                ' The old entry is deleted before the new one is written. An exception at any step
                ' skips the rest: the old entry is put back where it is gone, and the user is told.
                Try
                    If InStr(Array_Node(ArrayID), ":") Then
                        My.Computer.FileSystem.DeleteFile(Array_Extra(ArrayID))
                    Else
                        DDX.Registry.DeleteValue(DDX.Registry.ConvertHive(Array_HKEY(ArrayID)), Array_Node(ArrayID), Array_Value(ArrayID))
                    End If

                    ' Now create the new entry:

                    If ImageComboBoxEdit1.SelectedIndex = 0 Then
                        BuildShortcut(AllUserStartup & "\" & ProductName & ".lnk", Folder & "\" & FileName, Folder & "\" & FileName, Args)
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 1 Then
                        BuildShortcut(LocalUserStartup & "\" & ProductName & ".lnk", Folder & "\" & FileName, Folder & "\" & FileName, Args)
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 2 Then
                        ' The value name is kept from the old entry, so only the location and the
                        ' command change.
                        My.Computer.Registry.SetValue(HKLM & Run, Array_Value(ArrayID), NewCommand)
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 3 Then
                        My.Computer.Registry.SetValue(HKCU & Run, Array_Value(ArrayID), NewCommand)
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 4 Then
                        My.Computer.Registry.SetValue(HKLM & RunOnce, Array_Value(ArrayID), NewCommand)
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 5 Then
                        My.Computer.Registry.SetValue(HKCU & RunOnce, Array_Value(ArrayID), NewCommand)
                    End If
                Catch ex As Exception
                    Dim OldKey As String = DDX.Registry.ConvertHive(Array_HKEY(ArrayID)).Name & "\" & Array_Node(ArrayID)
                    If InStr(Array_Node(ArrayID), ":") Then
                        If Not My.Computer.FileSystem.FileExists(Array_Extra(ArrayID)) Then BuildShortcut(Array_Extra(ArrayID), Array_ProperFilename(ArrayID), Array_ProperFilename(ArrayID), Array_Arguments(ArrayID))
                    ElseIf My.Computer.Registry.GetValue(OldKey, Array_Value(ArrayID), Nothing) Is Nothing Then
                        My.Computer.Registry.SetValue(OldKey, Array_Value(ArrayID), Array_Command(ArrayID))
                    End If
                    ddxMsg.DisplayLocal("The startup entry could not be saved." & vbCrLf & vbCrLf & ex.Message, "Save Failed", ddxMsg.DDXButtons.OK, DDX.Common.GetFileImage("res_32x32_critical"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
                    Exit Sub
                End Try

            Case False

                ' The current value is no longer enabled in the startup listing, and therefore
                ' deletes any corresponding MSConfig Backup data. Since MSConfig disables startup 
                ' items, and doesn't actually delete them, we need to put this functionality to use.
                ' If there is MSConfig Backup data, then, by default, the data was disabled through 
                ' this interface.

                Try

                    ' First write the backup data for the proper location, then drop the data that
                    ' belonged to a startup folder item in MSConfig, or in the Startup Manager.

                    ' RegLoc and StartupDir stay Nothing for indexes 2 to 5. They are read only in
                    ' the folder branch below.
                    Dim RegLoc As String
                    Dim StartupDir As String
                    Dim MSCFGReg As String

                    If ImageComboBoxEdit1.SelectedIndex = 0 Then
                        RegLoc = "Common Startup"
                        StartupDir = AllUserStartup
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 1 Then
                        RegLoc = "Startup"
                        StartupDir = LocalUserStartup
                    End If

                    '' Restore the startup registry folder back to the chosen users folder

                    If ImageComboBoxEdit1.SelectedIndex = 0 Or ImageComboBoxEdit1.SelectedIndex = 1 Then
                        MSCFGReg = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Shared Tools\MSConfig\startupfolder\" & Replace(StartupDir, IO.Path.DirectorySeparatorChar, "^") & "^" & ProductName & ".lnk"

                        ' The backup shortcut comes first, so no record is written for one that can't be
                        ' made.
                        BuildShortcut(DDX.Common.GetWinDir & "\pss\" & ProductName & ".lnk", Folder & "\" & FileName, Folder & "\" & FileName, Args)

                        Try
                            ' RenameFile takes a bare new name, not a path. It throws if that name
                            ' already exists, so the catch deletes the old backup and tries once
                            ' more.
                            My.Computer.FileSystem.RenameFile(DDX.Common.GetWinDir & "\pss\" & ProductName & ".lnk", ProductName & ".lnk" & RegLoc)
                        Catch ex As Exception
                            Kill(DDX.Common.GetWinDir & "\pss\" & ProductName & ".lnk" & RegLoc)
                            Application.DoEvents()
                            My.Computer.FileSystem.RenameFile(DDX.Common.GetWinDir & "\pss\" & ProductName & ".lnk", ProductName & ".lnk" & RegLoc)
                        End Try

                        My.Computer.Registry.SetValue(MSCFGReg, "command", NewCommand)
                        My.Computer.Registry.SetValue(MSCFGReg, "item", ProductName)
                        My.Computer.Registry.SetValue(MSCFGReg, "location", RegLoc)
                        ' Joined with the path separator, so the key above is this path with "^".
                        My.Computer.Registry.SetValue(MSCFGReg, "path", StartupDir & IO.Path.DirectorySeparatorChar & ProductName & ".lnk")
                        ' The backup file name is the shortcut name with RegLoc appended, for
                        ' example "app.lnkCommon Startup".
                        My.Computer.Registry.SetValue(MSCFGReg, "backup", DDX.Common.GetWinDir & "\pss\" & ProductName & ".lnk" & RegLoc)
                    End If

                    Dim NewHkey As String
                    Dim NewKey As String

                    If ImageComboBoxEdit1.SelectedIndex = 2 Then
                        NewHkey = "HKLM"
                        NewKey = Run
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 3 Then
                        NewHkey = "HKCU"
                        NewKey = Run
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 4 Then
                        NewHkey = "HKLM"
                        NewKey = RunOnce
                    ElseIf ImageComboBoxEdit1.SelectedIndex = 5 Then
                        NewHkey = "HKCU"
                        NewKey = RunOnce
                    End If

                    ' This covers indexes 2 to 5. With no selection (-1), nothing is written here.
                    If ImageComboBoxEdit1.SelectedIndex > 1 Then
                        MSCFGReg = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Shared Tools\MSConfig\startupreg\" & Array_Value(ArrayID)

                        My.Computer.Registry.SetValue(MSCFGReg, "command", NewCommand)
                        My.Computer.Registry.SetValue(MSCFGReg, "hkey", NewHkey)
                        My.Computer.Registry.SetValue(MSCFGReg, "item", Array_Value(ArrayID))
                        My.Computer.Registry.SetValue(MSCFGReg, "key", NewKey)
                        ' The 0 is stored as a string value, not a DWORD.
                        My.Computer.Registry.SetValue(MSCFGReg, "inimapping", 0, Microsoft.Win32.RegistryValueKind.String)
                    End If

                    ' The old data goes once the new data is written, unless the new data took its
                    ' key.
                    Dim OldReg As String
                    If InStr(Array_Node(ArrayID), ":") Then
                        '... from a startup folder
                        OldReg = MSConfigStartupPath & Replace(Array_Extra(ArrayID), IO.Path.DirectorySeparatorChar, "^")
                    Else
                        ' MSConfig backup keys for registry items are named by the value name.
                        ' Folder items use their full path with each path separator turned into
                        ' "^", so "C:\A\b.lnk" becomes "C:^A^b.lnk".
                        OldReg = MSConfigPath & Array_Value(ArrayID)
                    End If
                    If LCase("HKEY_LOCAL_MACHINE\" & OldReg) <> LCase(MSCFGReg) Then DDX.Registry.DeleteKey(Registry.LocalMachine, OldReg)

                Catch ex As Exception
                    ddxMsg.DisplayLocal("The startup entry could not be saved." & vbCrLf & vbCrLf & ex.Message, "Save Failed", ddxMsg.DDXButtons.OK, DDX.Common.GetFileImage("res_32x32_critical"), MessageBoxDefaultButton.Button1, "OK", "OK", "OK")
                    Exit Sub
                End Try

        End Select

        ' This runs whether the entry is checked or not, but not when the steps above failed.
        ' Splitting on CR alone leaves the LF at the start of each later line, so "a" CR LF "b" is
        ' stored as "a" and LF "b".
        If Not TextBox1.Text = CurrentDescription Then
            Dim DescReg As String = DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps\"
            Dim DescMultiString() As String = (TextBox1.Text).Split(ControlChars.Cr)

            ' FileName and Publisher come from PathBreakdown, so the value name follows the new path,
            ' not the old one.
            My.Computer.Registry.SetValue(DescReg, FileName & "|" & Publisher, DescMultiString, Microsoft.Win32.RegistryValueKind.MultiString)
        End If

    End Sub

#End Region

End Class

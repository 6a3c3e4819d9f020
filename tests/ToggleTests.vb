Imports System.IO
Imports Microsoft.Win32
Imports galnodex

Public Class ToggleTests
    Private Const RecordRoot As String = "HKEY_LOCAL_MACHINE\" & StartupReg & "\"

    <Fact>
    Public Sub SelectingAnEntryShowsItInTheSidePanel()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe") & " -min")
                       AddRecord("TestDisabled", MakeTool("testoff.exe"), "HKCU", RunKey)
                       WriteDatabase("""testapp"";""galnodex"";""A tool for tests."";""1"";""2""")
                       Setting("ShowActive", 0)
                       Dim main = OpenMain()
                       Row(main, "TestApp").Selected = True
                       Assert.Equal({"galnodex", "TestApp", "A tool for tests.", "Trusted Program", "Target: C:/Tools/testapp.exe -min", "Disable Program", "Disable"},
                                    {main.LabelControl1.Text, main.LabelControl2.Text, main.LabelControl3.Text, main.LabelControl4.Text, main.BarStaticItem2.Caption, main.NavBarItem2.Caption, main.BarButtonItem3.Caption})
                       Assert.Equal(Cursors.Arrow, main.LabelControl4.Cursor)
                       Assert.NotNull(main.PictureBox1.Image)

                       Row(main, "TestDisabled").Selected = True
                       Assert.Equal({"Unknown (Report Program)", "Enable Program", "Enable &Program", "Enable &Program"},
                                    {main.LabelControl4.Text, main.NavBarItem2.Caption, main.BarButtonItem20.Caption, main.ToolStripMenuItem1.Text})
                       Assert.Equal(Cursors.Hand, main.LabelControl4.Cursor)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DisablingARunEntryRecordsItAndEnablingRestoresIt()
        OnUiThread(Sub()
                       Dim command = MakeTool("testapp.exe") & " -min"
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", command)
                       Dim main = OpenMain()
                       Row(main, "TestApp").Selected = True
                       main.NavBarItem2.PerformClick(Nothing)
                       Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", Nothing))
                       Assert.Equal({command, "HKCU", "TestApp", RunKey},
                                    {"command", "hkey", "item", "key"}.Select(Function(n) Registry.GetValue(RecordRoot & "TestApp", n, Nothing)))
                       Assert.Equal("Enable Program", main.NavBarItem2.Caption)

                       main.BarButtonItem3.PerformClick()
                       Assert.Equal(command, Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", Nothing))
                       Assert.False(DDXLibrary.DDX.Registry.IsKey(Registry.LocalMachine, StartupReg & "\TestApp"))
                       Assert.Equal(1, mod_startupmgr.Array_Enabled(Row(main, "TestApp").Tag))
                   End Sub)
    End Sub

    <Fact>
    Public Sub AnHklmRunOnceEntryGoesBackToItsOwnKey()
        OnUiThread(Sub()
                       Dim command = MakeTool("testonce.exe")
                       Registry.SetValue("HKEY_LOCAL_MACHINE\" & RunOnceKey, "TestOnce", command)
                       Dim main = OpenMain()
                       Row(main, "TestOnce").Selected = True
                       main.ToolStripMenuItem1.PerformClick()
                       Assert.Equal({"HKLM", RunOnceKey}, {Registry.GetValue(RecordRoot & "TestOnce", "hkey", Nothing), Registry.GetValue(RecordRoot & "TestOnce", "key", Nothing)})
                       main.BarButtonItem20.PerformClick()
                       Assert.Equal(command, Registry.GetValue("HKEY_LOCAL_MACHINE\" & RunOnceKey, "TestOnce", Nothing))
                       Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\" & RunOnceKey, "TestOnce", Nothing))
                   End Sub)
    End Sub

    <Fact>
    Public Sub DisablingAStartupShortcutRecordsItAndEnablingPutsItBack()
        OnUiThread(Sub()
                       Dim linkPath = MakeShortcut(MakeTool("testlinked.exe"))
                       Setting("ShowActive", 0)
                       Dim main = OpenMain()
                       Dim shortcut = main.RichListView1.Items.First(Function(i) mod_startupmgr.Array_Node(i.Tag) = UserStartup)
                       shortcut.Checked = False
                       Assert.True(File.Exists(Path.Combine(Environment.GetEnvironmentVariable("windir"), "pss", shortcut.Text & ".lnkStartup")))
                       Assert.False(File.Exists(linkPath))
                       Dim record = "HKEY_LOCAL_MACHINE\" & StartupFolder & "\" & linkPath.Replace(Path.DirectorySeparatorChar, "^"c)
                       Assert.Equal({"Startup", linkPath}, {Registry.GetValue(record, "location", Nothing), Registry.GetValue(record, "path", Nothing)})

                       main.BarButtonItem16.PerformClick()
                       shortcut = main.RichListView1.Items.First(Function(i) mod_startupmgr.Array_Node(i.Tag) = UserStartup)
                       Assert.False(shortcut.Checked)
                       shortcut.Checked = True
                       Assert.True(File.Exists(linkPath))
                       Assert.Empty(Registry.LocalMachine.OpenSubKey(StartupFolder).GetSubKeyNames)
                   End Sub)
    End Sub

    <Fact>
    Public Sub EnablingAnEntryWhoseFileIsMissingAnsweredNoChangesNothing()
        OnUiThread(Sub()
                       Dim linkPath = MakeShortcut("C:/Tools/gone.exe")
                       Dim main = OpenMain()
                       Dim shortcut = main.RichListView1.Items.First(Function(i) mod_startupmgr.Array_Status(i.Tag) = "Missing")
                       shortcut.Checked = False
                       Dim pss = Path.Combine(Environment.GetEnvironmentVariable("windir"), "pss")
                       Assert.Single(Directory.GetFiles(pss))
                       Dim asked As Boolean
                       WhenShown("Missing File", Sub(box)
                                                     asked = True
                                                     Press(box, "Cancel")
                                                 End Sub)
                       shortcut.Checked = True
                       Assert.True(asked)
                       Assert.Single(Directory.GetFiles(pss))
                       Assert.False(File.Exists(linkPath))
                       Assert.Equal(0, mod_startupmgr.Array_Enabled(shortcut.Tag))
                   End Sub)
    End Sub

    <Fact>
    Public Sub TheDisableLinkIsHiddenAndDoesNothingWhileNothingIsSelected()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe"))
                       Dim main = OpenMain()
                       For Each item In main.RichListView1.Items
                           item.Selected = False
                       Next
                       ClickOn(main.RichListView1)
                       Assert.False(main.NavBarItem2.Visible)
                       main.NavBarItem2.PerformClick(Nothing)
                       main.BarButtonItem3.PerformClick()
                       Assert.True(Row(main, "TestApp").Checked)
                       Row(main, "TestApp").Selected = True
                       ClickOn(main.RichListView1)
                       Assert.True(main.NavBarItem2.Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DescriptionTooltipsShowTheEntryUnderThePointerAndAreSaved()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe") & " -min")
                       Dim main = OpenMain()
                       Dim list = CType(main.RichListView1.Controls(0), ListView)
                       Dim bounds = list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "TestApp").Bounds
                       Dim move = GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       move.Invoke(main.RichListView1, {New MouseEventArgs(MouseButtons.None, 0, bounds.X + 5, bounds.Y + 5, 0)})
                       Dim hint = Application.OpenForms.Cast(Of Form).First(Function(f) f.Text = "TestApp")
                       Assert.True(hint.Visible)
                       Assert.Contains("Manufacturer: galnodex", hint.Controls(0).Text)
                       Assert.Contains("HKCU\" & RunKey, hint.Controls(0).Text)
                       GetType(Control).GetMethod("OnMouseLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.RichListView1, {EventArgs.Empty})
                       Assert.False(hint.Visible)

                       main.BarCheckItem12.PerformClick()
                       Assert.Equal(0, DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "tips", 1))
                   End Sub)
    End Sub
End Class

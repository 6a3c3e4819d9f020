Imports System.IO
Imports Microsoft.Win32
Imports galnodex

Public Class EntryTests
    Private Const NewEntryTitle As String = "Setup New Startup Program"

    Private Sub AnswerNewEntry(ByVal command As String, Optional ByVal users As Integer = -1, Optional ByVal location As Integer = -1, Optional ByVal description As String = "")
        WhenShown(NewEntryTitle, Sub(form)
                                     Dim dialog = CType(form, newstartup)
                                     dialog.ButtonEdit1.Text = command
                                     If users >= 0 Then
                                         dialog.CheckEdit1.Checked = True
                                         dialog.RadioGroup1.SelectedIndex = users
                                         dialog.RadioGroup2.SelectedIndex = location
                                         dialog.TextBox1.Text = description
                                     End If
                                     Press(dialog, "Create")
                                 End Sub)
    End Sub

    <Fact>
    Public Sub ANewEntryByDefaultGoesToTheUsersRunKeyUnderItsProductName()
        OnUiThread(Sub()
                       Dim command = MakeTool("testapp.exe") & " -min"
                       Dim main = OpenMain()
                       AnswerNewEntry(command)
                       main.BarButtonItem2.PerformClick()
                       Assert.Equal(command, Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "galnodex", Nothing))
                       Assert.True(Row(main, "galnodex").Checked)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ANewEntryWithAdvancedSettingsMakesAShortcutAndSavesItsDescription()
        OnUiThread(Sub()
                       Dim command = MakeTool("testapp.exe")
                       Dim main = OpenMain()
                       AnswerNewEntry(command, 1, 0, "First line" & vbCrLf & "second line")
                       main.NavBarItem1.PerformClick(Nothing)
                       Dim link = CreateObject("WScript.Shell").CreateShortcut(Path.Combine(UserStartup, "galnodex.lnk"))
                       Assert.EndsWith("testapp.exe", link.TargetPath)
                       Assert.Equal({"First line", "second line"}, Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps", "testapp.exe|galnodex", Nothing))
                       Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "galnodex", Nothing))
                   End Sub)
    End Sub

    <Fact>
    Public Sub RunOnceForAllUsersLandsInTheMachinesRunOnceKey()
        OnUiThread(Sub()
                       Dim command = MakeTool("testapp.exe")
                       Dim main = OpenMain()
                       AnswerNewEntry(command, 0, 2)
                       main.BarButtonItem7.PerformClick()
                       Assert.Equal(command, Registry.GetValue("HKEY_LOCAL_MACHINE\" & RunOnceKey, "galnodex", Nothing))
                       Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "galnodex", Nothing))
                       Assert.Null(Registry.GetValue("HKEY_LOCAL_MACHINE\" & RunKey, "galnodex", Nothing))
                   End Sub)
    End Sub

    <Fact>
    Public Sub APathThatDoesNotExistSaysInvalidPathAndWritesNothing()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       Dim warned As Boolean
                       AnswerNewEntry("C:/Tools/gone.exe")
                       WhenShown("Invalid Path", Sub(box)
                                                     warned = True
                                                     Press(box, "OK")
                                                     WhenShown(NewEntryTitle, Sub(dialog) Press(dialog, "Cancel"))
                                                 End Sub)
                       main.BarButtonItem2.PerformClick()
                       Assert.True(warned)
                       Assert.Empty(Registry.CurrentUser.OpenSubKey(RunKey).GetValueNames.Where(Function(n) n = "galnodex" OrElse n.StartsWith("Test")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EditDetailsMovesTheEntryAndSavesItsDescription()
        OnUiThread(Sub()
                       Dim command = MakeTool("testapp.exe") & " -min"
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", command)
                       Dim main = OpenMain()
                       Row(main, "TestApp").Selected = True
                       Dim shown As String() = Nothing
                       WhenShown("Startup Program Details", Sub(form)
                                                                Dim dialog = CType(form, winstartupprop)
                                                                shown = {dialog.ButtonEdit1.Text, dialog.LabelControl1.Text, dialog.LabelControl3.Text, dialog.ImageComboBoxEdit1.SelectedIndex.ToString}
                                                                dialog.ImageComboBoxEdit1.SelectedIndex = 2
                                                                dialog.TextBox1.Text = "My words"
                                                                Press(dialog, "OK")
                                                            End Sub)
                       main.BarButtonItem6.PerformClick()
                       Assert.Equal({command, "TestApp", "galnodex", "3"}, shown)
                       Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", Nothing))
                       Assert.Equal(command, Registry.GetValue("HKEY_LOCAL_MACHINE\" & RunKey, "TestApp", Nothing))
                       Assert.Equal({"My words"}, Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps", "testapp.exe|galnodex", Nothing))
                       Dim moved = Row(main, "TestApp").Tag
                       Assert.Equal({"HKLM", "My words"}, {mod_startupmgr.Array_HKEY(moved), mod_startupmgr.Array_Description(moved)})
                   End Sub)
    End Sub

    <Fact>
    Public Sub EditDetailsMovesADisabledEntryToTheChosenStartupFolder()
        OnUiThread(Sub()
                       AddRecord("TestApp", MakeTool("testapp.exe"), "HKCU", RunKey)
                       Setting("ShowActive", 0)
                       Dim main = OpenMain()
                       Row(main, "TestApp").Selected = True
                       WhenShown("Startup Program Details", Sub(form)
                                                                CType(form, winstartupprop).ImageComboBoxEdit1.SelectedIndex = 1
                                                                Press(form, "OK")
                                                            End Sub)
                       main.BarButtonItem6.PerformClick()
                       Dim link = Path.Combine(UserStartup, "galnodex.lnk")
                       Dim record = "HKEY_LOCAL_MACHINE\" & StartupFolder & "\" & link.Replace(Path.DirectorySeparatorChar, "^"c)
                       Assert.Equal({"Startup", link}, {Registry.GetValue(record, "location", Nothing), Registry.GetValue(record, "path", Nothing)})
                       Assert.False(DDXLibrary.DDX.Registry.IsKey(Registry.LocalMachine, StartupReg & "\TestApp"))
                       Row(main, "galnodex").Checked = True
                       Assert.True(File.Exists(link))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EditDetailsThatCannotWriteTheNewPlaceKeepsTheEntryAndSaysSo()
        OnUiThread(Sub()
                       Dim command = MakeTool("testapp.exe")
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", command)
                       AddRecord("TestOff", MakeTool("testoff.exe"), "HKCU", RunKey)
                       Setting("ShowActive", 0)
                       ' Neither the all-users Startup folder nor windir\pss is there to take a shortcut.
                       Dim pss = Path.Combine(Environment.GetEnvironmentVariable("windir"), "pss")
                       Directory.Delete(CommonStartup)
                       Directory.Delete(pss)
                       Try
                           Dim main = OpenMain()
                           Dim told As Integer
                           For Each name In {"TestApp", "TestOff"}
                               Row(main, name).Selected = True
                               WhenShown("Startup Program Details", Sub(form)
                                                                        Dim dialog = CType(form, winstartupprop)
                                                                        dialog.ImageComboBoxEdit1.SelectedIndex = 0
                                                                        dialog.TextBox1.Text = "My words"
                                                                        WhenShown("Save Failed", Sub(box)
                                                                                                     told += 1
                                                                                                     Press(box, "OK")
                                                                                                 End Sub)
                                                                        Press(dialog, "OK")
                                                                    End Sub)
                               main.BarButtonItem6.PerformClick()
                           Next
                           Assert.Equal(2, told)
                           Assert.Equal(command, Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", Nothing))
                           Assert.True(DDXLibrary.DDX.Registry.IsKey(Registry.LocalMachine, StartupReg & "\TestOff"))
                           Assert.False(DDXLibrary.DDX.Registry.IsKey(Registry.LocalMachine, StartupFolder))
                           Assert.Null(Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps", "testapp.exe|galnodex", Nothing))
                       Finally
                           Directory.CreateDirectory(CommonStartup)
                           Directory.CreateDirectory(pss)
                       End Try
                   End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesTheRunValue()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe"))
                       Dim main = OpenMain()
                       Row(main, "TestApp").Selected = True
                       WhenShown("Confirm Delete", Sub(box) Press(box, "Delete"))
                       main.BarButtonItem4.PerformClick()
                       Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", Nothing))
                       Assert.Null(Row(main, "TestApp"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub DeletingADisabledEntryRemovesOnlyItsRecord()
        OnUiThread(Sub()
                       Dim command = MakeTool("testapp.exe")
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", command)
                       AddRecord("TestApp", command, "HKCU", RunKey)
                       Setting("ShowActive", 0)
                       Dim main = OpenMain()
                       main.RichListView1.Items.First(Function(i) i.Text = "TestApp" AndAlso Not i.Checked).Selected = True
                       WhenShown("Confirm Delete", Sub(box) Press(box, "Delete"))
                       main.NavBarItem3.PerformClick(Nothing)
                       Assert.False(DDXLibrary.DDX.Registry.IsKey(Registry.LocalMachine, StartupReg & "\TestApp"))
                       Assert.Equal(command, Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", Nothing))
                   End Sub)
    End Sub

    <Fact>
    Public Sub LaunchProgramNowStartsTheEntrysFileWithItsArguments()
        OnUiThread(Sub()
                       MakeTraceScript("launch.sh")
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestLaunch", "C:/Tools/launch.sh launched now")
                       Dim main = OpenMain()
                       Row(main, "TestLaunch").Selected = True
                       main.BarButtonItem19.PerformClick()
                       Assert.Equal("launched now", Traced())
                   End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesAndTheNextStartRestoresTheSize()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       main.Size = New Drawing.Size(700, 480)
                       main.BarButtonItem9.PerformClick()
                       Assert.True(main.IsDisposed)
                       Dim again = OpenMain()
                       Assert.Equal(New Drawing.Size(700, 480), again.Size)
                   End Sub)
    End Sub

    <Fact>
    Public Sub TheViewItemsShowOrHideTheirPartAndAreSaved()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       main.BarCheckItem1.PerformClick()
                       main.BarCheckItem3.PerformClick()
                       main.BarCheckItem7.PerformClick()
                       Assert.Equal({False, False, True}, {main.Bar1.Visible, main.PanelControl2.Visible, main.RichListView1.Columns(3).Visible})
                       Assert.Equal({0, 0, 1}, {"Toolbar", "VisibleSidePanel", "Column_Target"}.Select(Function(n) DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", n, -1)))
                   End Sub)
    End Sub
End Class

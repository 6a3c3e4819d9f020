Imports Microsoft.Win32
Imports galnodex

Public Class ListTests
    <Fact>
    Public Sub ListsRunValuesDisabledRecordsAndStartupShortcuts()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe") & " -min")
                       AddRecord("TestDisabled", MakeTool("testoff.exe"), "HKCU", RunKey)
                       MakeShortcut(MakeTool("testlinked.exe"))
                       WriteDatabase("""testapp"";""galnodex"";""A tool for tests."";""1"";""2""")
                       Setting("ShowActive", 0)

                       Dim main = OpenMain()
                       Dim app = Row(main, "TestApp")
                       Assert.Equal({"galnodex", "Trusted", "C:/Tools/testapp.exe -min"}, {app.SubItems(1).Text, app.SubItems(2).Text, mod_startupmgr.Array_Command(app.Tag)})
                       Assert.True(app.Checked)
                       Assert.False(Row(main, "TestDisabled").Checked)
                       Dim shortcut = main.RichListView1.Items.First(Function(i) mod_startupmgr.Array_Node(i.Tag) = UserStartup)
                       Assert.True(shortcut.Checked)
                       Assert.Equal("galnodex", shortcut.SubItems(1).Text)
                       Assert.Matches("^\d+ out of \d+ Programs starting with Windows$", main.BarStaticItem1.Caption)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ADatabaseLineCountsOnlyWithItsPublisherAndGivesRankAndRecommendation()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe"))
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestOther", MakeTool("testother.exe"))
                       WriteDatabase("""testapp"";""galnodex"";""Known tool."";""0"";""2""",
                                     """testother"";""someone else"";""Other tool."";""1"";""1""")
                       Dim main = OpenMain()
                       Dim app = Row(main, "TestApp").Tag, other = Row(main, "TestOther").Tag
                       Assert.Equal({"Not Trusted", "Known tool.", "This program does not have to run at startup but has beneficial features."},
                                    {mod_startupmgr.Array_Rank(app), mod_startupmgr.Array_Description(app), mod_startupmgr.Array_Recommend(app)})
                       Assert.Equal("Unknown", mod_startupmgr.Array_Rank(other))
                       Assert.StartsWith("There is no description", mod_startupmgr.Array_Description(other))
                   End Sub)
    End Sub

    <Fact>
    Public Sub AUserDescriptionReplacesTheDatabaseTextButNotItsRank()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe"))
                       Registry.SetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps", "testapp.exe|galnodex", {"My own", "words"}, RegistryValueKind.MultiString)
                       WriteDatabase("""testapp"";""galnodex"";""Database text."";""1"";""0""")
                       Dim main = OpenMain()
                       Dim app = Row(main, "TestApp").Tag
                       Assert.Equal({"My own words", "Trusted"}, {mod_startupmgr.Array_Description(app), mod_startupmgr.Array_Rank(app)})
                   End Sub)
    End Sub

    <Fact>
    Public Sub ARecordWhoseFileIsMissingIsLeftOut()
        OnUiThread(Sub()
                       AddRecord("TestGone", "C:/Tools/gone.exe", "HKCU", RunKey)
                       AddRecord("TestHere", MakeTool("testhere.exe"), "HKCU", RunKey)
                       Setting("ShowActive", 0)
                       Dim main = OpenMain()
                       Assert.Null(Row(main, "TestGone"))
                       Assert.NotNull(Row(main, "TestHere"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ShowOnlyActiveEntriesHidesDisabledOnesAndIsSaved()
        OnUiThread(Sub()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe"))
                       AddRecord("TestDisabled", MakeTool("testoff.exe"), "HKCU", RunKey)
                       Dim main = OpenMain()
                       Assert.True(main.BarCheckItem11.Checked)
                       Assert.Null(Row(main, "TestDisabled"))
                       main.BarCheckItem11.PerformClick()
                       Assert.False(main.BarCheckItem10.Checked)
                       Assert.False(Row(main, "TestDisabled").Checked)
                       ' The switched list is left as a refresh leaves it: first row selected, count of its rows.
                       Assert.Same(main.RichListView1.Items(0), main.RichListView1.FocusedItem)
                       Assert.Equal(main.RichListView1.Items.Count - 1 & " out of " & main.RichListView1.Items.Count & " Programs starting with Windows", main.BarStaticItem1.Caption)
                       Assert.Equal(0, DDXLibrary.DDX.Registry.RegIntegerRead("StartupMgr", "ShowActive", 1))
                   End Sub)
    End Sub

    <Fact>
    Public Sub AStartupCommandSplitsIntoItsParts()
        Const Command As String = "C:\Tools\app.exe /log C:\Logs\run.txt"
        Assert.Equal({"C:\Tools\app.exe", "C:\Tools\", "C:\Tools\app.exe"},
                     {mod_startupmgr.GetPathFromString_Startup(Command, 1), mod_startupmgr.GetPathFromString_Startup(Command, 2), mod_startupmgr.GetPathFromString_Startup(Command, 0)})
        Assert.Equal({"app", ""}, {mod_startupmgr.GetPathFromString_Startup("C:\Tools\app", 3), mod_startupmgr.GetPathFromString_Startup("C:\Tools\app.exe", 7)})
        Assert.Equal("D:\Tools\app.exe", mod_startupmgr.GetPathFromString("D:\Tools\app.exe"))
    End Sub

    <Fact>
    Public Sub AKeyPressedInTheListRunsItsMenuItem()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "TestApp", MakeTool("testapp.exe"))
                       Dim list = CType(main.RichListView1.Controls(0), ListView)
                       Const KeyDown As Integer = &H100
                       Assert.True(list.PreProcessMessage(Message.Create(list.Handle, KeyDown, New IntPtr(Keys.F5), IntPtr.Zero)))
                       Assert.NotNull(Row(main, "TestApp"))
                   End Sub)
    End Sub
End Class

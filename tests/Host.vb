Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Runs each test where the program runs: on a thread of its own with the program's forms, in the
''' stand-in host that stubs/start sets up, and removes what it adds.
''' </summary>
Public Module Host
    Public ReadOnly HostDir As String = Environment.CurrentDirectory
    Public ReadOnly Tools As String = Path.Combine(HostDir, "C:", "Tools")
    Public Const RunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
    Public Const RunOnceKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce"
    Public Const StartupReg As String = "SOFTWARE\Microsoft\Shared Tools\MSConfig\startupreg"
    Public Const StartupFolder As String = "SOFTWARE\Microsoft\Shared Tools\MSConfig\startupfolder"

    ''' <summary>Runs the body on a new STA thread with clean settings, an empty database and no test entries.</summary>
    Public Sub OnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         CleanUp()
                                         Directory.CreateDirectory(Tools)
                                         WriteDatabase()
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         For Each f In Application.OpenForms.Cast(Of Form).ToList
                                             f.Dispose()
                                         Next
                                         CleanUp()
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(120000) Then Throw New TimeoutException("the test's window did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString)
    End Sub

    Private Sub CleanUp()
        DDXLibrary.DDX.Registry.DeleteKey(Registry.CurrentUser, DDXLibrary.DDX.Common.SevenFixRegistry(False))
        For Each hive In {Registry.CurrentUser, Registry.LocalMachine}
            For Each key In {RunKey, RunOnceKey}
                Using k = hive.CreateSubKey(key)
                    For Each name In k.GetValueNames.Where(Function(n) n.StartsWith("Test") OrElse n = "galnodex")
                        k.DeleteValue(name)
                    Next
                End Using
            Next
        Next
        Using k = Registry.LocalMachine.CreateSubKey(StartupReg)
            For Each name In k.GetSubKeyNames.Where(Function(n) n.StartsWith("test"))
                k.DeleteSubKeyTree(name)
            Next
        End Using
        Registry.LocalMachine.DeleteSubKeyTree(StartupFolder, False)
        For Each folder In {UserStartup, CommonStartup, Path.Combine(Environment.GetEnvironmentVariable("windir"), "pss"), Tools}
            If Directory.Exists(folder) Then
                For Each f In Directory.GetFiles(folder)
                    File.Delete(f)
                Next
            End If
        Next
    End Sub

    Public ReadOnly Property UserStartup As String
        Get
            Return Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Startup", "")
        End Get
    End Property
    Public ReadOnly Property CommonStartup As String
        Get
            Return Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Common Startup", "")
        End Get
    End Property

    ''' <summary>A program with version information (publisher "galnodex") at C:/Tools/name.</summary>
    Public Function MakeTool(ByVal name As String) As String
        File.Copy(Path.Combine(DDXLibrary.DDX.Common.AppPath(), "galnodex.exe"), Path.Combine(Tools, name), True)
        Return "C:/Tools/" & name
    End Function

    ''' <summary>A shortcut testlink.lnk in the user's Startup folder that starts the target; returns its path.</summary>
    Public Function MakeShortcut(ByVal target As String) As String
        Dim linkPath = Path.Combine(UserStartup, "testlink.lnk")
        Dim link = CreateObject("WScript.Shell").CreateShortcut(linkPath)
        link.TargetPath = target
        link.Save()
        Return linkPath
    End Function

    ''' <summary>The encrypted startup database, at both places the program reads it: lines of quoted fields.</summary>
    Public Sub WriteDatabase(ParamArray lines As String())
        Dim key = DDXLibrary.DDX.Common.SevenFixRegistry(True)
        key = If(key.Length >= 32, key.Substring(0, 32), key & New String("X"c, 32 - key.Length))
        Dim iv As Byte() = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim plain = Text.Encoding.ASCII.GetBytes(String.Join(vbCrLf, lines))
        Dim cipher = New Security.Cryptography.RijndaelManaged().CreateEncryptor(Text.Encoding.ASCII.GetBytes(key), iv).TransformFinalBlock(plain, 0, plain.Length)
        Dim appData = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        For Each folder In {DDXLibrary.DDX.Common.AppPath(), appData.Substring(0, appData.LastIndexOf(Path.DirectorySeparatorChar))}
            File.WriteAllText(Path.Combine(folder, "xprpdb.dat"), Convert.ToBase64String(cipher))
        Next
    End Sub

    ''' <summary>Pumps the window's messages until the condition holds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(20)
        Do Until condition()
            If DateTime.Now > until Then Throw New TimeoutException("waited in vain")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Once a window with this title shows, hands it to act (which answers it).</summary>
    Public Sub WhenShown(ByVal title As String, ByVal act As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim shown = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = title AndAlso f.Visible)
                                   If shown Is Nothing Then Return
                                   timer.Dispose()
                                   act(shown)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the button with this caption in the window.</summary>
    Public Sub Press(ByVal form As Form, ByVal caption As String)
        Dim all As New List(Of Control)
        Dim queue As New Queue(Of Control)({form})
        Do While queue.Count > 0
            For Each c As Control In queue.Dequeue.Controls
                all.Add(c)
                queue.Enqueue(c)
            Next
        Loop
        CType(all.First(Function(c) TypeOf c Is Button AndAlso c.Text = caption), Button).PerformClick()
    End Sub

    ''' <summary>Opens the main window as the program does and waits for its list.</summary>
    Public Function OpenMain() As galnodex.winstartup
        Dim main = galnodex.My.MyProject.Forms.winstartup
        main.Show()
        WaitFor(Function() main.BarStaticItem1.Caption.Contains("out of"))
        Return main
    End Function

    Public Function Row(ByVal main As galnodex.winstartup, ByVal name As String) As LidorSystems.IntegralUI.Lists.ListViewItem
        Return main.RichListView1.Items.FirstOrDefault(Function(i) i.Text = name)
    End Function

    ''' <summary>A Run entry disabled the way the program records it, under MSConfig startupreg.</summary>
    Public Sub AddRecord(ByVal name As String, ByVal command As String, ByVal hkey As String, ByVal key As String)
        Dim record = "HKEY_LOCAL_MACHINE\" & StartupReg & "\" & name
        Registry.SetValue(record, "command", command)
        Registry.SetValue(record, "hkey", hkey)
        Registry.SetValue(record, "item", name)
        Registry.SetValue(record, "key", key)
        Registry.SetValue(record, "inimapping", "0")
    End Sub

    Public Sub Setting(ByVal name As String, ByVal value As Integer)
        DDXLibrary.DDX.Registry.RegIntegerWrite("StartupMgr", name, value)
    End Sub

    ''' <summary>A shell script at C:/Tools/name that appends its arguments to C:/Tools/trace.</summary>
    Public Function MakeTraceScript(ByVal name As String) As String
        Dim script = Path.Combine(Tools, name)
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & Path.Combine(Tools, "trace") & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Return script
    End Function

    ''' <summary>What the trace script recorded, once it has.</summary>
    Public Function Traced() As String
        Dim file = Path.Combine(Tools, "trace")
        WaitFor(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllText(file) <> "")
        Return IO.File.ReadAllText(file).Trim
    End Function

    ''' <summary>A click on a control as the user makes it.</summary>
    Public Sub ClickOn(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
End Module

' Stand-in for DDXLibrary, the maker's shared library (not served): settings in the registry,
' file helpers, the message box and the updater. The update service can't be had: DisplayUpdater
' says so and lets the program go on.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

Namespace DDXLibrary.DDX
    Public NotInheritable Class Declares
        Public Const SoftMicro As String = "SOFTWARE\Microsoft"
    End Class

    Public NotInheritable Class Common
        ''' <summary>The program's settings key under HKEY_CURRENT_USER\Software, from its company and product.</summary>
        Public Shared Function SevenFixRegistry(ByVal fullPath As Boolean) As String
            Dim asm As Assembly = If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly())
            Dim company = CType(Attribute.GetCustomAttribute(asm, GetType(AssemblyCompanyAttribute)), AssemblyCompanyAttribute)
            Dim product = CType(Attribute.GetCustomAttribute(asm, GetType(AssemblyProductAttribute)), AssemblyProductAttribute)
            Dim key As String = "Software\" & If(company?.Company, "") & "\" & If(product?.Product, asm.GetName.Name)
            Return If(fullPath, "HKEY_CURRENT_USER\" & key, key)
        End Function

        ''' <summary>The exe's folder, where this library lies too, with a trailing separator.</summary>
        Public Shared Function AppPath() As String
            Return Path.GetDirectoryName(GetType(Common).Assembly.Location) & Path.DirectorySeparatorChar
        End Function

        Public Shared Function GetWinDir() As String
            Return Environment.GetEnvironmentVariable("windir")
        End Function

        Public Shared Function SystemDrive() As String
            Return If(Environment.GetEnvironmentVariable("SystemDrive"), "C:") & "\"
        End Function

        ''' <summary>The PNG of that name in the img folder beside the exe.</summary>
        Public Shared Function GetFileImage(ByVal name As String) As Image
            Return New Bitmap(Path.Combine(AppPath(), "img", name & ".png"))
        End Function

        Public Shared Function ReturnIcon(ByVal image As Image) As Icon
            Return Icon.FromHandle(New Bitmap(image).GetHicon())
        End Function

        ''' <summary>Adds the file's icon, or a blank one where it has none, and returns its index.</summary>
        Public Shared Function Extract(ByVal images As ImageList, ByVal file As String) As Integer
            Try
                images.Images.Add(Icon.ExtractAssociatedIcon(file))
            Catch ex As Exception
                images.Images.Add(New Bitmap(images.ImageSize.Width, images.ImageSize.Height))
            End Try
            Return images.Images.Count - 1
        End Function

        Private Shared Function Hex(ByVal bytes As Byte()) As String
            Return String.Concat(bytes.Select(Function(b) b.ToString("x2")))
        End Function

        Public Shared Function MD5(ByVal text As String) As String
            Using hasher = Security.Cryptography.MD5.Create()
                Return Hex(hasher.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text)))
            End Using
        End Function

        ''' <summary>The MD5 of a file's bytes; "" for a file that can't be read.</summary>
        Public Shared Function MD5File(ByVal file As String) As String
            Try
                Using hasher = Security.Cryptography.MD5.Create(), stream = IO.File.OpenRead(file)
                    Return Hex(hasher.ComputeHash(stream))
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Public Shared Function StripNullCharacters(ByVal text As String) As String
            Return text.Replace(ChrW(0), "")
        End Function

        Public Shared Function RndNum() As Integer
            Return New Random().Next(100000, 999999)
        End Function

        ''' <summary>The program's web site (http://localhost stands for it) and page.</summary>
        Public Shared Function Domain(ByVal page As String) As String
            Return "http://localhost" & If(page = "", "", "/" & page)
        End Function

        ''' <summary>Opens the url with the program in BROWSER when set, else with the system's opener.</summary>
        Public Shared Sub BrowseTo(ByVal url As String, ByVal target As String, ByVal newWindow As Boolean)
            Try
                Dim browser = Environment.GetEnvironmentVariable("BROWSER")
                If String.IsNullOrEmpty(browser) Then
                    Process.Start(url)
                Else
                    Process.Start(New ProcessStartInfo(browser, """" & url & """") With {.UseShellExecute = False})
                End If
            Catch ex As Exception
                ddxMsg.DisplayLocal("No browser could open " & url, "Browser", ddxMsg.DDXButtons.OK, Nothing, MessageBoxDefaultButton.Button1, "OK", "", "")
            End Try
        End Sub

        Public Shared Sub ShellFile(ByVal file As String, ByVal arguments As String, ByVal style As Integer)
            Process.Start(New ProcessStartInfo(file.Replace("\"c, Path.DirectorySeparatorChar), Trim(arguments)) With {.UseShellExecute = False})
        End Sub
    End Class

    ''' <summary>Settings under the program's key (Common.SevenFixRegistry) and plain registry helpers.</summary>
    Public NotInheritable Class Registry
        Private Shared Function SettingsKey(ByVal section As String) As String
            Return Common.SevenFixRegistry(False) & If(section = "", "", "\" & section)
        End Function

        ''' <summary>Key paths as Windows takes them: no empty parts, no trailing separator.</summary>
        Private Shared Function FixPath(ByVal path As String) As String
            Return String.Join("\", path.Split("\"c).Where(Function(p) p <> ""))
        End Function

        Private Shared Function ReadSetting(ByVal section As String, ByVal name As String) As Object
            Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SettingsKey(section))
                Return key?.GetValue(name.ToLowerInvariant)
            End Using
        End Function

        Private Shared Sub WriteSetting(ByVal section As String, ByVal name As String, ByVal value As Object, ByVal kind As RegistryValueKind)
            Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SettingsKey(section))
                key.SetValue(name.ToLowerInvariant, value, kind)
            End Using
        End Sub

        Public Shared Function RegIntegerRead(ByVal section As String, ByVal name As String, ByVal defaultValue As Integer) As Integer
            Dim value = ReadSetting(section, name)
            Return If(value Is Nothing, defaultValue, CInt(value))
        End Function

        ''' <summary>A Boolean is written as 1 or 0.</summary>
        Public Shared Sub RegIntegerWrite(ByVal section As String, ByVal name As String, ByVal value As Object)
            WriteSetting(section, name, If(TypeOf value Is Boolean, If(CBool(value), 1, 0), CInt(value)), RegistryValueKind.DWord)
        End Sub

        Public Shared Function RegStringRead(ByVal section As String, ByVal name As String, ByVal defaultValue As String) As String
            Dim value = ReadSetting(section, name)
            Return If(value Is Nothing, defaultValue, CStr(value))
        End Function

        Public Shared Function IsKey(ByVal hive As RegistryKey, ByVal path As String) As Boolean
            Using key = hive.OpenSubKey(FixPath(path))
                Return key IsNot Nothing
            End Using
        End Function

        Public Shared Function GetAllKeys(ByVal hive As RegistryKey, ByVal path As String) As String()
            Using key = hive.OpenSubKey(FixPath(path))
                Return key.GetSubKeyNames()
            End Using
        End Function

        Public Shared Sub DeleteKey(ByVal hive As RegistryKey, ByVal path As String)
            hive.DeleteSubKeyTree(FixPath(path), False)
        End Sub

        Public Shared Sub DeleteValue(ByVal hive As RegistryKey, ByVal path As String, ByVal name As String)
            Using key = hive.OpenSubKey(FixPath(path), True)
                key.DeleteValue(name)
            End Using
        End Sub

        Public Shared Function ConvertHive(ByVal hive As String) As RegistryKey
            Select Case hive
                Case "HKCR" : Return Microsoft.Win32.Registry.ClassesRoot
                Case "HKCC" : Return Microsoft.Win32.Registry.CurrentConfig
                Case "HKLM" : Return Microsoft.Win32.Registry.LocalMachine
                Case "HKUS" : Return Microsoft.Win32.Registry.Users
                Case "HKPD" : Return Microsoft.Win32.Registry.PerformanceData
                Case Else : Return Microsoft.Win32.Registry.CurrentUser
            End Select
        End Function
    End Class
End Namespace

Namespace DDXLibrary
    ''' <summary>A modal message box: image, text and buttons captioned as given.</summary>
    Public NotInheritable Class ddxMsg
        Public Enum DDXButtons
            OK = 0
            OKCancel = 1
        End Enum

        ''' <summary>The first button answers Yes, the second No.</summary>
        Public Shared Function DisplayLocal(ByVal text As String, ByVal title As String, ByVal buttons As DDXButtons, ByVal image As Image, ByVal defaultButton As MessageBoxDefaultButton, ByVal caption1 As String, ByVal caption2 As String, ByVal caption3 As String) As DialogResult
            Using box As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                    .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False, .ClientSize = New Size(420, 150)}
                box.Controls.Add(New PictureBox With {.Image = image, .Location = New Point(12, 12), .Size = New Size(32, 32)})
                box.Controls.Add(New Label With {.Text = text, .UseMnemonic = False, .Location = New Point(56, 12), .Size = New Size(352, 90)})
                Dim first As New Button With {.Text = caption1, .DialogResult = DialogResult.Yes, .Location = New Point(244, 114)}
                box.Controls.Add(first)
                box.AcceptButton = first
                If buttons = DDXButtons.OKCancel Then
                    Dim second As New Button With {.Text = caption2, .DialogResult = DialogResult.No, .Location = New Point(332, 114)}
                    box.Controls.Add(second)
                    box.CancelButton = second
                    If defaultButton = MessageBoxDefaultButton.Button2 Then box.AcceptButton = second
                Else
                    first.Left = 332
                End If
                Return box.ShowDialog()
            End Using
        End Function
    End Class

    Public NotInheritable Class checkupdates
        Public Enum KillApp
            No
            Yes
        End Enum

        ''' <summary>No update service is reachable: says so and answers that the program goes on.</summary>
        Public Shared Function DisplayUpdater(ByVal setting As String) As KillApp
            ddxMsg.DisplayLocal("No update service is reachable.", "Check for Updates", ddxMsg.DDXButtons.OK, Nothing, MessageBoxDefaultButton.Button1, "OK", "", "")
            Return KillApp.No
        End Function
    End Class
End Namespace

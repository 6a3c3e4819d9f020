' Lists programs that start with Windows, reading Run and RunOnce registry keys and, on the final
' pass, the entries under MSConfigPath, and wires the main form's buttons and icons.
' PopulateRegistryStartups calls RunRegistryScan once per hive and key, and only the last call
' goes on to the msconfig items. For each entry the scan splits the command with PathBreakdown and
' puts an icon into Dataview_IL and Listview1_IL. It also hashes the file, then looks up a
' description and trust level, first in the registry and then in a decrypted text database read
' from the parent of the user's application-data folder. ReturnTrustLevel and AppendDescription
' turn numeric levels into text, and each finished entry goes to PopulateArray.
Partial Public Class winstartup
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Functions"

    ''' <summary>
    ''' Each glyph is loaded once by resource name and then shared by copying it from another item,
    ''' so an item must be assigned before any line that copies its Glyph. The last line sets the
    ''' picture on the newstartup form, not on this one.
    ''' </summary>
    Private Sub LoadImages()
        Me.BarButtonItem9.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_exit")
        Me.BarButtonItem17.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_xdelete")
        Me.BarButtonItem4.Glyph = Me.BarButtonItem17.Glyph
        NavBarItem3.SmallImage = Me.BarButtonItem17.Glyph
        Me.BarButtonItem8.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_greenrefresh")
        ToolStripMenuItem2.Image = Me.BarButtonItem8.Glyph
        Me.BarButtonItem16.Glyph = Me.BarButtonItem8.Glyph
        Me.BarCheckItem11.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_exists")
        Me.BarCheckItem10.Glyph = Me.BarCheckItem11.Glyph
        Me.BarButtonItem21.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_recoverycenter")
        Me.BarButtonItem22.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_regrepair")
        Me.BarButtonItem5.Glyph = DDXLibrary.DDX.Common.GetFileImage("jalnemex5_16")
        Me.BarButtonItem23.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_startup")
        Me.BarButtonItem27.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_regedit")
        Me.BarButtonItem24.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_defrag")
        Me.BarButtonItem25.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_diskcleanup")
        Me.BarButtonItem10.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_help_round")
        Me.BarButtonItem11.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_productupdates")
        Me.BarButtonItem28.Glyph = DDXLibrary.DDX.Common.GetFileImage("res_16x16_productupdates")
        Me.BarButtonItem1.Glyph = Me.BarButtonItem5.Glyph
        Me.BarButtonItem14.Glyph = Me.BarButtonItem5.Glyph
        newstartup.PictureBox1.Image = DDXLibrary.DDX.Common.GetFileImage("res_32x32_startupnew")
    End Sub

#End Region

#Region "Main Form Buttons"


    ''' <summary>
    ''' BarButtonItem7 and BarButtonItem2 both open NewStartupProgram, while BarButtonItem6,
    ''' BarButtonItem18 and NavBarItem4 all lead to EditStartupDetails.
    ''' </summary>
    Private Sub BarButtonItem7_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        NewStartupProgram()
    End Sub

    Private Sub BarButtonItem6_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        EditStartupDetails()
    End Sub

    Private Sub BarButtonItem18_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem18.ItemClick
        EditStartupDetails()
    End Sub

    Private Sub NavBarItem4_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItem4.LinkClicked
        EditStartupDetails()
    End Sub

    Private Sub BarButtonItem2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        NewStartupProgram()
    End Sub
#End Region

#Region "Startups"

    ''' <summary>
    ''' Maps levels 0, 1 and 2 to text; any other value, such as the 3 passed when no registry
    ''' description is found, falls through to "Unknown".
    ''' </summary>
    Private Function ReturnTrustLevel(ByVal level As Integer) As String
        'create a trsust level function...
        Select Case level
            Case 0
                Return "Not Trusted"
            Case 1
                Return "Trusted"
            Case 2
                Return "User Trusted"
        End Select
        Return "Unknown"
    End Function

    ''' <summary>
    ''' Level 1 and any value outside 0 to 2 return the same sentence, so AppendDescription(7) gives
    ''' the level 1 text.
    ''' </summary>
    Private Function AppendDescription(ByVal level As Integer) As String
        'Loads the description for the trust level based on the database value.
        Select Case level
            Case 0
                Return "This program does not need to run at startup."
            Case 1
                Return "This program should not run at startup."
            Case 2
                Return "This program does not have to run at startup but has beneficial features."
        End Select
        Return "This program should not run at startup."
    End Function


    ''' <summary>
    ''' Reads every value of H_KEY\Path as one startup entry and sends it to PopulateArray; when
    ''' LastRun is True it then also reads each subkey under MSConfigPath in HKEY_LOCAL_MACHINE.
    ''' Errors while loading the database, listing the values or listing the msconfig subkeys are
    ''' caught, leaving that data empty or Nothing.
    ''' </summary>
    Private Sub RunRegistryScan(ByVal H_KEY As Microsoft.Win32.RegistryKey, ByVal Path As String, Optional ByVal LastRun As Boolean = False)
        'get all keys in startup of subkey
        Dim SearchDirectory As String = Strings.Left(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, InStrRev(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, IO.Path.DirectorySeparatorChar) - 1)

        Dim Directory, FileName, NoExtension, ProductName, Arguments, FileDescription, Publisher, FullPath As String
        Dim CommandArguments, CommandLine, Description, VistaPath, LocationHash, HiveKey As String
        Dim ImageIndex As Integer
        Dim SearchName, KeyName, FileLocation, FileKey, TrustDescription, SystemStatus, TrustLevel, ItemName As String
        Dim ItemCount, DBCount, DBCount2 As Integer
        Me.Cursor = Cursors.WaitCursor
        Dim DBReadString As String
        Try
            ' SearchDirectory is the application-data path cut at its last separator, so a\b\c
            ' becomes a\b, and the database file is read from there. If reading or decrypting
            ' throws, DBReadString stays Nothing.
            DBReadString = DecryptString128Bit(My.Computer.FileSystem.ReadAllText(SearchDirectory & "\xprpdb.dat"), DDXLibrary.DDX.Common.SevenFixRegistry(True))
        Catch ex As Exception

        End Try
        Dim DBLineSplit() As String
        Dim DBLineSplitLower() As String
        Dim FileDBData() As String
        ' The text is split into lines twice, once as read and once lowercased. Both arrays share
        ' indices, so a line matched case-insensitively in DBLineSplitLower is parsed from
        ' DBLineSplit with its original case.
        DBLineSplit = Split(DBReadString, vbCrLf)
        DBLineSplitLower = Split(LCase(DBReadString), vbCrLf)
        'get the registry key
        Dim RegVals As System.Collections.Generic.List(Of CrackSoft.RegExplore.Registry.RegValue)
        Try
            ' If the key is missing or unreadable the exception is swallowed and RegVals stays
            ' Nothing, which the next check treats as having no entries.
            RegVals = CrackSoft.RegExplore.Registry.RegExplorer.GetSubKeyValues(H_KEY, Path)
        Catch ex As Exception

        End Try

        If RegVals IsNot Nothing AndAlso RegVals.Count <> 0 Then
            For ItemCount = 0 To RegVals.Count - 1
                ' Values whose text form is empty are skipped entirely.
                If RegVals(ItemCount).ToString <> "" Then
                    ' The data is read by the full key name, such as HKEY_CURRENT_USER followed by
                    ' Path, with an empty string returned when the value is absent.
                    Dim RegValue As String = My.Computer.Registry.GetValue(H_KEY.Name & "\" & Path, RegVals(ItemCount).Name, "")
                    Dim DllPath As String
                    'breakdown the path
                    PathBreakdown(RegValue, Directory, FileName, NoExtension, ProductName, Arguments, FileDescription, Publisher, FullPath)
                    'command...
                    CommandLine = RegValue
                    'HiveKey...
                    HiveKey = ConvertHiveto4Letters(H_KEY)
                    'Key Name...
                    KeyName = Path
                    'Item Name...
                    If FileDescription = "" Then
                        ItemName = RegVals(ItemCount).Name
                    Else
                        ItemName = RegVals(ItemCount).Name
                    End If
                    'vista path
                    VistaPath = ""
                    'location...
                    FileLocation = FullPath
                    ' FileLocation and CommandArguments are taken before the DLL check. They
                    ' therefore keep the host program's path and arguments even when the next call
                    ' refills Directory, FileName, NoExtension and Publisher from the DLL named in
                    ' the arguments. The icon, search name and publisher key then describe the
                    ' DLL.
                    CommandArguments = Arguments
                    If InStr(LCase(CommandArguments), ".dll") <> 0 Then
                        If PathBreakdown(Trim(CommandArguments), Directory, FileName, NoExtension, ProductName, Arguments, FileDescription, Publisher, FullPath) = True Then
                            DllPath = ""
                        End If
                    End If
                    ' Only the index from Dataview_IL is kept; the same file is also extracted
                    ' into Listview1_IL and that result is ignored.
                    ImageIndex = DDXLibrary.DDX.Common.Extract(Dataview_IL, Directory & "\" & FileName)

                    DDXLibrary.DDX.Common.Extract(Listview1_IL, Directory & "\" & FileName)
                    SearchName = NoExtension
                    'does it exist
                    SystemStatus = "Exists"
                    FileKey = Publisher
                    'MD5 Hash
                    LocationHash = DDXLibrary.DDX.Common.MD5File(FileLocation)
                    'Description
                    Try
                        ' Reads a value named FileName|FileKey, for example app.exe|Vendor. When
                        ' it is missing, GetValue returns the empty-string default or Nothing, and
                        ' the cast to String() or String.Join throws. The catch then supplies the
                        ' fallback text with level 3, which ReturnTrustLevel turns into Unknown. A
                        ' found value gives User Trusted.
                        Description = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps\", FileName & "|" & FileKey, ""), String()))
                        TrustDescription = AppendDescription(0)
                        TrustLevel = ReturnTrustLevel(2)
                    Catch ex As Exception
                        Description = "There is no description in the XP Repair Pro database for this application.  You can manually change the description.  You may also submit this application to us for review by clicking on the link below."
                        TrustDescription = AppendDescription(0)
                        TrustLevel = ReturnTrustLevel(3)
                    End Try

                    ' Lines are scanned in order, and the first line that contains the lowercased
                    ' name anywhere and whose second field equals the quoted publisher wins. For
                    ' "app";"Vendor";"Runs X";"1";"2" with publisher Vendor, TrustLevel becomes
                    ' Trusted. Only if the fallback text is still present, the description becomes
                    ' Runs X and TrustDescription the level 2 sentence.
                    For DBCount = 0 To DBLineSplitLower.GetLength(0) - 1
                        If InStr(DBLineSplitLower(DBCount), LCase(SearchName)) <> 0 Then
                            'oh hey, there's a match yall.
                            FileDBData = Split(DBLineSplit(DBCount), ";")
                            If LCase(FileDBData(1)) = """" & LCase(FileKey) & """" Then
                                'yee is me!
                                If InStr(Description, "There is no description") <> 0 Then
                                    Description = Replace(FileDBData(2), """", "")
                                    TrustDescription = AppendDescription(CInt(Replace(FileDBData(4), """", "")))
                                End If
                                ' The database trust level replaces the one set from the registry,
                                ' even when the registry supplied the description.
                                TrustLevel = ReturnTrustLevel(CInt(Replace(FileDBData(3), """", "")))
                                Exit For
                            End If
                        End If
                    Next
                    ' Run-key entries pass the file name first and 1 in the flag position; the
                    ' msconfig branch below passes the full path first and 0.
                    PopulateArray(FileName, FileLocation, CommandLine, CommandArguments, FileKey,
                                    SystemStatus, ItemName, KeyName, HiveKey,
                                    ImageIndex, TrustLevel, VistaPath, 1, Description, TrustDescription, LocationHash)
                End If
            Next
        End If
        ' Only the call with LastRun True continues, so the msconfig items are added once, after
        ' all Run keys have been scanned.
        If LastRun <> True Then Exit Sub
        'load msconfig
        Dim MSConfigItems() As String
        ' MSConfigItems stays Nothing when the key is absent or listing its subkeys throws, and
        ' the method then ends.
        If DDXLibrary.DDX.Registry.IsKey(Microsoft.Win32.Registry.LocalMachine, MSConfigPath) Then
            Try
                MSConfigItems = DDXLibrary.DDX.Registry.GetAllKeys(Microsoft.Win32.Registry.LocalMachine, MSConfigPath)
            Catch ex As Exception

            End Try
        End If

        If MSConfigItems Is Nothing Then
            Exit Sub
        ElseIf MSConfigItems.Length > 0 Then
            For ItemCount = 0 To MSConfigItems.GetUpperBound(0)
                Try
                    ' Each subkey holds the values command, item, hkey, key, path and location
                    ' that make up one entry. An entry whose command PathBreakdown rejects is
                    ' skipped, and any exception inside this Try drops only that item.
                    If PathBreakdown(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigPath & "\" & MSConfigItems(ItemCount), "command", ""), Directory, FileName, NoExtension, ProductName, Arguments, FileDescription, Publisher, FullPath) = True Then
                        Dim DllPath As String
                        CommandLine = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigPath & "\" & MSConfigItems(ItemCount), "command", "")
                        ItemName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigPath & "\" & MSConfigItems(ItemCount), "item", "")
                        SearchName = ItemName & ".lnk"
                        'Application START UP KEY
                        HiveKey = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigPath & "\" & MSConfigItems(ItemCount), "hkey", "")
                        FileLocation = FullPath
                        'command path cmdpath
                        CommandArguments = Arguments
                        If InStr(LCase(CommandArguments), ".dll") <> 0 Then
                            If PathBreakdown(Trim(CommandArguments), Directory, FileName, NoExtension, ProductName, Arguments, FileDescription, Publisher, FullPath) = True Then
                                DllPath = ""
                            End If
                        End If
                        KeyName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigPath & "\" & MSConfigItems(ItemCount), "key", "")
                        ImageIndex = DDXLibrary.DDX.Common.Extract(Dataview_IL, Directory & "\" & FileName)

                        DDXLibrary.DDX.Common.Extract(Listview1_IL, Directory & "\" & FileName)
                        VistaPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigPath & "\" & MSConfigItems(ItemCount), "path", "")
                        SystemStatus = "Exists"
                        FileKey = Publisher
                        LocationHash = DDXLibrary.DDX.Common.MD5File(FileLocation)
                        ' The location value overrides what key held: Startup maps to
                        ' LocalUserStartup, Common Startup to AllUserStartup, and any other text
                        ' keeps the key value.
                        Select Case My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & MSConfigPath & "\" & MSConfigItems(ItemCount), "location", "")
                            Case "Startup"
                                KeyName = LocalUserStartup
                            Case "Common Startup"
                                KeyName = AllUserStartup
                        End Select
                        Try
                            Description = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & "\StartupMgr\Apps\", FileName & "|" & FileKey, ""), String()))
                            TrustDescription = AppendDescription(0)
                            TrustLevel = ReturnTrustLevel(2)
                        Catch ex As Exception
                            ' This fallback text differs from the Run scan's, and the database
                            ' loop below tests for exactly this phrase before replacing the
                            ' description.
                            Description = "No Description Available."
                            TrustDescription = AppendDescription(0)
                            TrustLevel = ReturnTrustLevel(3)
                        End Try

                        For DBCount2 = 0 To DBLineSplitLower.GetLength(0) - 1
                            ' Unlike the Run scan, matching here uses the file name, not the
                            ' name without its extension.
                            If InStr(DBLineSplitLower(DBCount2), LCase(FileName)) <> 0 Then
                                'oh hey, there's a match yall.
                                FileDBData = Split(DBLineSplit(DBCount2), ";")
                                If LCase(FileDBData(1)) = """" & LCase(FileKey) & """" Then
                                    'yee is me!
                                    If InStr(Description, "No Description Available") <> 0 Then
                                        Description = Replace(FileDBData(2), """", "")
                                        TrustDescription = AppendDescription(CInt(Replace(FileDBData(4), """", "")))
                                    End If
                                    TrustLevel = ReturnTrustLevel(CInt(Replace(FileDBData(3), """", "")))
                                    Exit For
                                End If
                            End If
                        Next
                        PopulateArray(FileLocation, FileLocation, CommandLine, CommandArguments, FileKey,
                                        SystemStatus, ItemName, KeyName, HiveKey,
                                        ImageIndex, TrustLevel, VistaPath, 0, Description, TrustDescription, LocationHash)


                    End If
                Catch ex As Exception

                End Try

            Next
        End If
    End Sub

    ''' <summary>
    ''' Scans five locations in a fixed order: current-user Run and RunOnce, local-machine Run and
    ''' RunOnce, then RunWow64Path under local machine. Only the last call passes True, so the
    ''' msconfig items are appended after every Run entry.
    ''' </summary>
    Private Sub PopulateRegistryStartups()
        Dim RegKeyCnt As Integer
        For RegKeyCnt = 0 To 4
            Select Case RegKeyCnt
                Case 0
                    RunRegistryScan(Microsoft.Win32.Registry.CurrentUser, RunLocalPath, False)
                Case 1
                    RunRegistryScan(Microsoft.Win32.Registry.CurrentUser, RunOnceLocalPath, False)
                Case 2
                    RunRegistryScan(Microsoft.Win32.Registry.LocalMachine, RunLocalPath, False)
                Case 3
                    RunRegistryScan(Microsoft.Win32.Registry.LocalMachine, RunOnceLocalPath, False)
                Case 4
                    RunRegistryScan(Microsoft.Win32.Registry.LocalMachine, RunWow64Path, True)

            End Select
        Next
    End Sub


#End Region


End Class

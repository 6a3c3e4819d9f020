Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Shared settings, scan lists and path helpers. Fields initialize in declaration order, so a field
''' built from another must be declared below it.
''' </summary>
Module SystemFileHelpers
    Public RegistryBasePath As String = StringTable.RegistryBasePathText
    Public InstallRootFolder As String = StringTable.InstallRootFolderText
    Public UserRegistryKey As Object = StringTable.UserRegistryKeyText
    Public MachineRegistryKey As Object = StringTable.MachineRegistryKeyText
    Public InstallSubfolder As Object = InstallRootFolder & StringTable.InstallSubfolderText
    Public ConfigFolder As Object = InstallRootFolder & StringTable.ConfigFolderText
    Public ConfigFileName As Object = StringTable.ConfigFileNameText
    ''' <summary>
    ''' Read once when the module first initializes. A missing key or value gives an empty string,
    ''' and later registry changes are not seen until restart.
    ''' </summary>
    Public UserRegistrySetting As String = CStr(My.Computer.Registry.GetValue(CStr(UserRegistryKey & RegistryBasePath), StringTable.UserSettingValueName, ""))
    Public MachineRegistrySetting As String = CStr(My.Computer.Registry.GetValue(CStr(MachineRegistryKey & RegistryBasePath), StringTable.MachineSettingValueName, ""))
    Public FirstComponentPath As String = DDXLibrary.DDX.Declares.SoftMicro & StringTable.FirstComponentText
    Public SecondComponentPath As String = DDXLibrary.DDX.Declares.SoftMicro & StringTable.SecondComponentText
    Public ScanQueueHash As New ArrayList
    Public ScanQueueProperFilename As New ArrayList
    Public ScanQueueCommand As New ArrayList
    Public ScanQueueArguments As New ArrayList
    Public ScanQueuePublisher As New ArrayList
    Public ScanQueueStatus As New ArrayList
    Public ScanQueueValue As New ArrayList
    Public ScanQueueNode As New ArrayList
    Public ScanQueueHKEY As New ArrayList
    Public ScanQueueIcon As New ArrayList
    Public ScanQueueRank As New ArrayList
    Public ScanQueueEnabled As New ArrayList
    Public ScanQueueExtra As New ArrayList
    Public ScanQueueDescription As New ArrayList
    Public ScanQueueRecommend As New ArrayList
    Public ScanQueueShortFile As New ArrayList

    ''' <summary>
    ''' Returns the file's company name, "Check Status" when the file is absent, or "File Appears
    ''' Modified" when reading its version data throws.
    ''' </summary>
    Public Function GetFileCompanyName(ByVal FullData As String) As String
        Try
            If My.Computer.FileSystem.FileExists(FullData) Then

                Return FileVersionInfo.GetVersionInfo(FullData).CompanyName.ToString()

            Else

                Return "Check Status"

            End If
        Catch ex As Exception
            Return "File Appears Modified"
        End Try
    End Function
    Public Function CheckFileStatus(ByVal Path As String) As String
        If My.Computer.FileSystem.FileExists(Path) Then
            Return "Found"
        Else
            Return "Missing"
        End If
    End Function
    ''' <summary>
    ''' Base64 ciphertext is decrypted with a 32-byte key and a fixed IV. Invalid Base64 throws
    ''' here, before the Try block is entered.
    ''' </summary>
    Public Function DecryptString(ByVal vstrStringToBeDecrypted As String,
                           ByVal vstrDecryptionKey As String) As String

        'Placeholder initialization vector; replace with the real value.
        Dim bIV() As Byte = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15}
        Dim bInput() As Byte
        Dim bKey() As Byte

        Dim bResult() As Byte
        Dim lngStrLen As Integer
        Dim lngKeyLen As Integer
        Dim lngLen As Integer

        Dim objMemoryStream As MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged

        'Creates a new instance of RijndaelManaged class.

        objRijndaelManaged = New RijndaelManaged()

        'Stores the string message in the variable vstrResult
        Dim vstrResult As String = String.Empty

        'Converts the string which is to be decrypted into bInput.

        bInput = System.Convert.FromBase64String(vstrStringToBeDecrypted)

        'Determines the length of the key.

        lngKeyLen = Len(vstrDecryptionKey)

        'Checks if length of the key is greater than or equal to 32.

        'If it is, it extracts the first 32 characters of the key.


        If lngKeyLen >= 32 Then
            ' The key is always exactly 32 characters. Longer keys keep their first 32, and
            ' shorter ones are padded with "X", so "abc" becomes "abc" plus 29 X's.
            vstrDecryptionKey = Left(vstrDecryptionKey, 32)
        Else
            'If not, it makes the length of the key upto 32 as a fixed-length string
            'and appends 'X's to the original key.
            lngKeyLen = Len(vstrDecryptionKey)
            lngLen = 32 - lngKeyLen
            vstrDecryptionKey = vstrDecryptionKey & StrDup(lngLen, "X")
        End If

        'Converts the key into bKey.
        bKey = System.Text.Encoding.ASCII.GetBytes(vstrDecryptionKey.ToCharArray)

        'Determines the length of the flattened data stored in bInput.
        lngStrLen = bInput.Length


        'Initializes the variable Result to the length of bInput as fixed length.
        ReDim bResult(lngStrLen)

        'Initializes new instance of MemoryStream object for the stream
        'of data that is in bInput.
        objMemoryStream = New MemoryStream(bInput)

        ' Errors in this block are not raised. The caller still gets a string built from the
        ' buffer. The buffer is one byte longer than the ciphertext, which is never shorter than
        ' the plaintext, so unused bytes stay zero and are stripped.
        Try


            'Defines a new cryptographic stream whose backing store is the
            'memory stream and which encrypts or decrypts data.
            objCryptoStream = New CryptoStream(objMemoryStream, objRijndaelManaged.CreateDecryptor(bKey, bIV), CryptoStreamMode.Read)

            ' Read the stream of decrypted data from a cryptographic stream.

            objCryptoStream.Read(bResult, 0, bResult.Length)
            ' Flushes the final block of data and clears the buffer.
            objCryptoStream.FlushFinalBlock()
            '
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch
        End Try

        'Returns the string with the null characters stripped 
        Return DDXLibrary.DDX.Common.StripNullCharacters(System.Text.ASCIIEncoding.ASCII.GetString(bResult))
    End Function
    ''' <summary>
    ''' Strips quotes, expands a leading %VAR%, and treats a path without a drive as relative to the
    ''' system directory. The shortest leading part that names an existing file is the image, and
    ''' the rest is Argument. "C:\Tools\app.exe -min" gives Filename "app.exe" and Argument " -min",
    ''' keeping the space.
    ''' </summary>
    Public Function SplitFilePathParts(ByVal Path As String, ByRef Folder As String,
    ByRef Filename As String,
    Optional ByRef NoExtension As String = "",
    Optional ByRef FileData As String = "",
    Optional ByRef Argument As String = "",
    Optional ByRef FileComments As String = "",
    Optional ByRef Publisher As String = "",
    Optional ByRef FullPath As String = "") As Boolean

        Path = Replace(Path, """", "")

        If Left(Path, 1) = "%" Then

            ' A leading variable must be followed by a backslash. Without one, Left gets -1 and
            ' throws.
            Path = Environment.ExpandEnvironmentVariables(Left(Path, InStr(Path, "\") - 1)) & "\" & Mid(Path, InStr(Path, "\") + 1)
        End If

        ' The second character being ":" is the only test for an absolute path.
        If Right(Left(Path, 2), 1) <> ":" Then

            Path = Environment.SystemDirectory & "\" & Path

        End If

        Dim imagePath As String
        ' Prefixes grow one character at a time, so a shorter existing file wins over a longer
        ' one. Prefixes that make FileExists throw are skipped.
        For num1 As Integer = 0 To Len(Path)

            imagePath = Left(Path, num1)
            Try
                If My.Computer.FileSystem.FileExists(imagePath) Then
                    GoTo getfileinfo_found
                End If
            Catch ex As Exception
            End Try
        Next
        ' On failure only FullPath and Publisher are set, and the other ByRef outputs keep the
        ' caller's values.
        FullPath = "File does not exist"
        Publisher = "Unknown File"
        SplitFilePathParts = False
        Exit Function
getfileinfo_found:
        Try
            ' DirectoryInfo is used only to split the file path into parent, name and extension.
            Dim PathInfo As New System.IO.DirectoryInfo(imagePath)

            Folder = PathInfo.Parent.FullName
            Filename = PathInfo.Name
            ' Cuts the name at the first place its extension text occurs, so "app.exe" gives
            ' "app".
            NoExtension = Left(Filename, InStr(Filename, PathInfo.Extension) - 1)

            Argument = Mid(Path, InStr(Path, imagePath) + Len(imagePath))

            FileData = System.Diagnostics.FileVersionInfo.GetVersionInfo(imagePath).ProductName
            FileComments = System.Diagnostics.FileVersionInfo.GetVersionInfo(imagePath).FileDescription
            Publisher = System.Diagnostics.FileVersionInfo.GetVersionInfo(imagePath).CompanyName
            FullPath = Folder & "\" & Filename
        Catch ex As Exception
            FullPath = "File does not exist"
            Publisher = "Unknown File"
            SplitFilePathParts = False
            Exit Function
        End Try

        SplitFilePathParts = True

    End Function
    ''' <summary>
    ''' Counts items whose Checked equals the argument, and returns 0 for an empty list. Listview is
    ''' late-bound, so any object with Items, Count and Checked works, and a mismatch fails only at
    ''' run time.
    ''' </summary>
    Public Function CountCheckedItems(ByVal Checked As Boolean, ByVal Listview) As Integer
        Dim reader As Object
        If Checked = False Then
            For num1 As Integer = 0 To Listview.Items.Count - 1
                reader = Listview.Items(num1)
                If reader.Checked = False Then
                    CountCheckedItems += 1
                End If
            Next
        ElseIf Checked = True Then
            For num1 As Integer = 0 To Listview.Items.Count - 1
                reader = Listview.Items(num1)
                If reader.Checked = True Then
                    CountCheckedItems += 1
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Matches on the key's Name. Any name not listed falls back to "HKCU".
    ''' </summary>
    Public Function GetHiveAbbreviation(ByVal Hive As Microsoft.Win32.RegistryKey) As String
        Dim value As String = Hive.Name
        Select Case value
            Case "HKEY_CLASSES_ROOT"
                Return "HKCR"
            Case "HKEY_CURRENT_CONFIG"
                Return "HKCC"
            Case "HKEY_CURRENT_USER"
                Return "HKCU"
            Case RegistryHive.DynData
                Return "HKDD"
            Case "HKEY_LOCAL_MACHINE"
                Return "HKLM"
            Case RegistryHive.Users
                Return "HKUS"
            Case RegistryHive.PerformanceData
                Return "HKPD"
            Case Else
                Return "HKCU"
        End Select

    End Function

    ''' <summary>
    ''' Only "?", space and "&amp;" are escaped. No replacement adds one of those characters, so
    ''' order does not matter: "a b?c&amp;d" gives "a%20b%3Fc%26d".
    ''' </summary>
    Public Function EscapeUrlCharacters(ByVal url As String)
        Dim cleaned As Object
        cleaned = Replace(url, "?", "%3F")
        cleaned = Replace(cleaned, " ", "%20")
        cleaned = Replace(cleaned, "&", "%26")
        Return cleaned
    End Function

    Public Sub ClearScanQueues()
        ScanQueueProperFilename.Clear()
        ScanQueueCommand.Clear()
        ScanQueueArguments.Clear()
        ScanQueuePublisher.Clear()
        ScanQueueStatus.Clear()
        ScanQueueHash.Clear()
        ScanQueueValue.Clear()
        ScanQueueNode.Clear()
        ScanQueueHKEY.Clear()
        ScanQueueIcon.Clear()
        ScanQueueRank.Clear()
        ScanQueueEnabled.Clear()
        ScanQueueExtra.Clear()
        ScanQueueDescription.Clear()
        ScanQueueShortFile.Clear()

    End Sub
    ''' <summary>
    ''' Walks the path one folder at a time and returns the first segment that is an existing file.
    ''' When a segment holds a character not allowed in names, or no backslash remains, the last
    ''' segment is grown one character at a time until a file or folder exists.
    ''' </summary>
    Public Function ResolveFilePath(ByVal ToData As String) As String
        ToData = Replace(ToData, """", "")
        If UCase(Left(ToData, 3)) <> DDXLibrary.DDX.Common.SystemDrive AndAlso InStr(UCase(ToData), DDXLibrary.DDX.Common.SystemDrive) <> 0 Then
            ' Drops everything before the first occurrence of the system drive. A command on
            ' another drive is kept whole.
            ToData = Mid(ToData, InStr(UCase(ToData), DDXLibrary.DDX.Common.SystemDrive))
        End If

        Dim FoundIssue As Boolean
        Dim GrownName As String
        Dim CheckFolder As String
        Dim Remaining As String
        Dim NextChar As String
        Dim started As Integer
        Remaining = ToData
        started = 0

        Do
            started += 1
            If InStr(Remaining, "\") = 0 Then

                FoundIssue = True
                Exit Do
            End If
            Dim Folder As String = Left(Remaining, InStr(Remaining, "\") - 1)
            ' The trimmed text starts with its drive, so this branch seeds CheckFolder before any
            ' other segment uses it.
            If Folder Like "[A-Za-z]:" Then
                CheckFolder = Folder

                CheckFolder = UCase(CheckFolder)
                Remaining = Mid(Remaining, Len(Folder) + 2)
            Else

                If My.Computer.FileSystem.FileExists(CheckFolder & "\" & Folder) Then

                    Return (CheckFolder & "\" & Folder)

                End If


                If InStr(Folder, "/") <> 0 Then
                    FoundIssue = True
                    Exit Do
                End If

                If InStr(Folder, ":") <> 0 Then
                    FoundIssue = True
                    Exit Do
                End If


                If InStr(Folder, "*") <> 0 Then
                    FoundIssue = True
                    Exit Do
                End If

                If InStr(Folder, "?") <> 0 Then

                    FoundIssue = True
                    Exit Do
                End If
                If InStr(Folder, "<") <> 0 Then

                    FoundIssue = True
                    Exit Do
                End If
                If InStr(Folder, ">") <> 0 Then

                    FoundIssue = True
                    Exit Do
                End If
                If InStr(Folder, "|") <> 0 Then

                    FoundIssue = True
                    Exit Do
                End If

                Remaining = Mid(Remaining, Len(Folder) + 2)
                CheckFolder = CheckFolder & "\" & Folder

            End If


            ' Stops after 120 segments and returns an empty string.
            If started > 120 Then Return ""

        Loop
        ' With ToData "C:\Windows\app.exe /s" on a C: system drive, the walk reaches folder
        ' "C:\Windows". It then tries "a", "ap" and so on until "app.exe" exists.
        If FoundIssue = True Then

            Dim tries As Integer = 0
            Do
                tries += 1

                NextChar = Left(Remaining, 1)
                If My.Computer.FileSystem.FileExists(CheckFolder & "\" & GrownName & NextChar) Then


                    Return CheckFolder & "\" & GrownName & NextChar

                End If


                If My.Computer.FileSystem.DirectoryExists(CheckFolder & "\" & GrownName & NextChar) Then


                    Return CheckFolder & "\" & GrownName & NextChar


                End If

                Remaining = Mid(Remaining, 2)
                GrownName += NextChar
                ' Stops after 120 characters and returns an empty string.
                If tries > 120 Then Return ""
            Loop Until Remaining = ""
        End If

        ' Reached only when no prefix matched. The whole remainder is appended without checking
        ' that it exists.
        Return CheckFolder & "\" & GrownName

    End Function
    ''' <summary>
    ''' Section chooses the part returned. 1 is the full file path, 2 the folder with trailing "\",
    ''' 3 the name without extension, 4 the name and everything after it, 6 the text after the
    ''' Section 1 path, 7 the text after the first comma or space, and 9 the text after the Section
    ''' 8 path.
    ''' </summary>
    Public Function ExtractPathSection(ByVal ToData As String, Optional ByVal Section As Integer = 1, Optional ByVal AddWinDir As Boolean = True) As String
        ToData = Replace(ToData, """", "")


        Select Case Section
            Case 0
                If InStr(ToData, ":") = 0 Then
                    ExtractPathSection = ResolveFilePath(DDXLibrary.DDX.Common.GetWinDir & "\system32\" & ToData)
                ElseIf InStr(ToData, " ") <> 0 Then
                    ToData = Left(ToData, InStr(ToData, " ") - 1)
                    If AddWinDir Then
                        ExtractPathSection = ToData
                    End If
                End If
            Case 1
                If AddWinDir Then
                    If InStr(ToData, ":") = 0 Then

                        ToData = DDXLibrary.DDX.Common.GetWinDir & "\system32\" & ToData
                    End If
                End If
                ' Keeps text from the drive letter on. With no ":" here, Mid gets -1 and throws.
                ToData = Mid(ToData, InStr(ToData, ":") - 1)
                ' For "C:\Dir\app.exe /s", folderPart is "C:\Dir\", namePart becomes "app." and Ext
                ' starts as "exe /s". folderPart ends at the last backslash before the extension, so
                ' one in the arguments is not taken for the folder.
                Dim folderPart As String = Left(ToData, InStrRev(Text.RegularExpressions.Regex.Match(ToData, "^.*?\.[^\\ ,]+(?=[ ,]|$)|^.*").Value, "\"))
                Dim namePart As String = Mid(ToData, InStr(ToData, folderPart) + Len(folderPart))
                Dim Ext As String = Mid(namePart, InStr(namePart, ".") + 1)
                namePart = Left(namePart, InStr(namePart, Ext) - 1)


                ' Each check only shortens Ext, so these checks leave it ending before the
                ' earliest listed character in any order. "exe /s" becomes "exe", and the result
                ' is "C:\Dir\app.exe".
                If InStr(Ext, " ") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, " ") - 1)

                End If
                If InStr(Ext, ",") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, ",") - 1)

                End If
                If InStr(Ext, "/") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "/") - 1)

                End If

                If InStr(Ext, "?") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "?") - 1)

                End If

                If InStr(Ext, ">") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, ">") - 1)

                End If
                If InStr(Ext, "<") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "<") - 1)

                End If
                If InStr(Ext, ":") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, ":") - 1)

                End If
                If InStr(Ext, "[") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "[") - 1)

                End If

                If InStr(Ext, "{") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "{") - 1)

                End If
                If InStr(Ext, "}") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "}") - 1)

                End If
                If InStr(Ext, "]") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "]") - 1)

                End If
                If InStr(Ext, "|") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "|") - 1)

                End If
                If InStr(Ext, "=") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "=") - 1)

                End If
                If InStr(Ext, "+") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "+") - 1)

                End If
                If InStr(Ext, "-") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "-") - 1)

                End If
                If InStr(Ext, "_") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "_") - 1)

                End If


                If InStr(Ext, "`") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "`") - 1)

                End If

                ExtractPathSection = folderPart & namePart & Ext

            Case 2
                If AddWinDir Then
                    If InStr(ToData, ":") = 0 Then

                        ToData = DDXLibrary.DDX.Common.GetWinDir & "\system32\" & ToData
                    End If
                End If
                ToData = Mid(ToData, InStr(ToData, ":") - 1)
                Dim folderPart As String = Left(ToData, InStrRev(Text.RegularExpressions.Regex.Match(ToData, "^.*?\.[^\\ ,]+(?=[ ,]|$)|^.*").Value, "\"))
                ExtractPathSection = folderPart

            Case 3
                If InStr(ToData, ":") <> 0 Then

                    ToData = Mid(ToData, InStr(ToData, ":") - 1)
                Else

                    ToData = DDXLibrary.DDX.Common.GetWinDir & "\system32\" & ToData
                End If

                Dim folderPart As String = Left(ToData, InStrRev(ToData, "\"))
                Dim namePart As String = Mid(ToData, InStr(ToData, folderPart) + Len(folderPart))
                ' Uses the last dot, and the -2 drops the dot, so "app.tar.gz" gives "app.tar". A name
                ' without a dot is returned as it is.
                Dim Ext As String = Mid(namePart, InStrRev(namePart, ".") + 1)
                ExtractPathSection = If(InStrRev(namePart, ".") = 0, namePart, Left(namePart, InStr(namePart, Ext) - 2))
            Case 4
                If InStr(ToData, ":") <> 0 Then

                    ToData = Mid(ToData, InStr(ToData, ":") - 1)
                Else
                    ToData = DDXLibrary.DDX.Common.GetWinDir & "\system32\" & ToData
                End If

                Dim folderPart As String = Left(ToData, InStrRev(ToData, "\"))
                Dim namePart As String = Mid(ToData, InStr(ToData, folderPart) + Len(folderPart))
                ExtractPathSection = namePart


            Case 5
                If InStr(ToData, ":") <> 0 Then
                    ExtractPathSection = Mid(ToData, InStr(ToData, ":") - 1)
                Else

                    Dim afterDot As String = Mid(ToData, InStr(ToData, ".") + 1)
                    If InStr(afterDot, ",") <> 0 Then
                        ExtractPathSection = Mid(afterDot, InStr(afterDot, ","))
                    ElseIf InStr(afterDot, " ") <> 0 Then
                        ExtractPathSection = Mid(afterDot, InStr(afterDot, " ") + 1)
                    Else

                        ExtractPathSection = ""
                    End If


                End If
            Case 6
                ' Skips the Section 1 path plus one separator character. "C:\Dir\app.exe /s" has a
                ' 14-character path, so the result starts at 16 and is "/s".
                ExtractPathSection = Mid(ToData, Len(ExtractPathSection(ToData, 1)) + 2)
            Case 7
                If InStr(ToData, ",") <> 0 Then

                    ToData = Mid(ToData, InStr(ToData, ","))
                ElseIf InStr(ToData, " ") <> 0 Then

                    ToData = Mid(ToData, InStr(ToData, " ") + 1)
                Else

                    ' With neither a comma nor a space there are no arguments.
                    ToData = ""
                End If
                ExtractPathSection = ToData
            Case 8

                Dim original As String
                original = ToData
                If InStr(ToData, "$\") <> 0 Then

                    ToData = Mid(ToData, InStr(ToData, "$\") - 1)
                End If

                Dim folderPart As String = Left(ToData, InStrRev(ToData, "\"))
                Dim namePart As String = Mid(ToData, InStr(ToData, folderPart) + Len(folderPart))
                Dim Ext As String = Mid(namePart, InStr(namePart, ".") + 1)
                namePart = Left(namePart, InStr(namePart, Ext) - 1)

                If InStr(Ext, " ") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, " ") - 1)

                End If
                If InStr(Ext, ",") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, ",") - 1)

                End If
                If InStr(Ext, "/") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "/") - 1)

                End If

                If InStr(Ext, "?") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "?") - 1)

                End If

                If InStr(Ext, ">") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, ">") - 1)

                End If
                If InStr(Ext, "<") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "<") - 1)

                End If
                If InStr(Ext, ":") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, ":") - 1)

                End If
                If InStr(Ext, "[") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "[") - 1)

                End If

                If InStr(Ext, "{") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "{") - 1)

                End If
                If InStr(Ext, "}") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "}") - 1)

                End If
                If InStr(Ext, "]") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "]") - 1)

                End If
                If InStr(Ext, "|") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "|") - 1)

                End If
                If InStr(Ext, "=") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "=") - 1)

                End If
                If InStr(Ext, "+") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "+") - 1)

                End If
                If InStr(Ext, "-") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "-") - 1)

                End If
                If InStr(Ext, "_") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "_") - 1)

                End If


                If InStr(Ext, "`") <> 0 Then

                    Ext = Left(Ext, InStr(Ext, "`") - 1)

                End If

                If InStr(ToData, "$\") <> 0 Then

                    ExtractPathSection = Left(original, InStr(original, "$\") - 2) & folderPart & namePart & Ext
                ElseIf InStr(ToData, "\\") <> 0 Then

                    ExtractPathSection = folderPart & namePart & Ext
                End If
            Case 9
                ExtractPathSection = Mid(ToData, Len(ExtractPathSection(ToData, 8)) + 2)

        End Select
    End Function
    ''' <summary>
    ''' The WScript.Shell COM object is late-bound. Its CreateShortcut needs Fullpath to end in
    ''' ".lnk" or ".url", and Save writes the file at that path.
    ''' </summary>
    Public Sub CreateShortcut(ByVal Fullpath As String, ByVal IconLoc As String, ByVal Target As String, ByVal Arguments As String)

        Dim Shell As Object

        Shell = CreateObject("WScript.Shell")

        Dim MyShortcut As Object
        MyShortcut = Shell.CreateShortcut(Fullpath)

        MyShortcut.IconLocation = IconLoc
        MyShortcut.TargetPath = Target
        MyShortcut.Arguments = Arguments
        MyShortcut.Save()
    End Sub

End Module

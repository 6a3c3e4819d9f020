' Shared helpers for a startup-entry manager: registry key paths for the Run and RunOnce keys and
' the shell startup folders, sixteen ArrayLists that ClearArrays empties together, and routines
' that split a startup command line into file, folder, extension and arguments.
' GetPathFromString_Startup returns one piece of a command chosen by its Section number. Some
' sections call the function again or hand off to GetPathFromString. PathBreakdown and
' GetPublisher locate the actual file and read its version resource for product, description and
' company.
Imports DDXLibrary.DDX.Declares
Imports DDXLibrary.DDX.Common

Module mod_startupmgr

  Public ShellFolder As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders"
  Public CurrentVersion As String = "SOFTWARE\Microsoft\Windows\CurrentVersion"
  ''' <summary>
  ''' No type is declared, so these are Object. The trailing backslash lets them be joined straight
  ''' to ShellFolder, because My.Computer.Registry.GetValue needs the hive name at the front of the
  ''' key path.
  ''' </summary>
  Public HKCU = "HKEY_CURRENT_USER\"
  Public HKLM = "HKEY_LOCAL_MACHINE\"

  ''' <summary>
  ''' Relative to a hive. RunWow64Path is written out in full under Wow6432Node rather than built
  ''' from CurrentVersion.
  ''' </summary>
  Public RunLocalPath = CurrentVersion + "\Run"
  Public RunOnceLocalPath = CurrentVersion + "\RunOnce"
  Public RunWow64Path = "SOFTWARE\Wow6432Node\Microsoft\Windows\Currentversion\Run"

  ''' <summary>
  ''' Read once when the module is first used. A missing value gives the "" default, but a missing
  ''' key makes GetValue return Nothing.
  ''' </summary>
  Public LocalUserStartup As String = My.Computer.Registry.GetValue(HKCU & ShellFolder, "Startup", "")
  Public AllUserStartup As String = My.Computer.Registry.GetValue(HKLM & ShellFolder, "Common Startup", "")

  ''' <summary>
  ''' Both end in a backslash so a value or entry name can be appended directly.
  ''' </summary>
  Public MSConfigPath As String = SoftMicro + "\Shared Tools\MSConfig\startupreg\"
  Public MSConfigStartupPath As String = SoftMicro + "\Shared Tools\MSConfig\startupfolder\"

  ''' <summary>
  ''' Untyped lists, so items come back as Object. ClearArrays resets all sixteen at once.
  ''' </summary>
  Public Array_Hash As New ArrayList
  Public Array_ProperFilename As New ArrayList
  Public Array_Command As New ArrayList
  Public Array_Arguments As New ArrayList
  Public Array_Publisher As New ArrayList
  Public Array_Status As New ArrayList
  Public Array_Value As New ArrayList
  Public Array_Node As New ArrayList
  Public Array_HKEY As New ArrayList
  Public Array_Icon As New ArrayList
  Public Array_Rank As New ArrayList
  Public Array_Enabled As New ArrayList
  Public Array_Extra As New ArrayList
  Public Array_Description As New ArrayList
  Public Array_Recommend As New ArrayList
  Public Array_ShortFile As New ArrayList

  ''' <summary>
  ''' Returns the file's CompanyName. Any exception while reading the version resource gives "File
  ''' Appears Modified" instead.
  ''' </summary>
  Function GetPublisher(ByVal FullData As String) As String

    Dim Publisher As String = ""

    Try
      ' A path that does not exist is not an error here; it yields the text "Check Status".
      If My.Computer.FileSystem.FileExists(FullData) Then
        Publisher = FileVersionInfo.GetVersionInfo(FullData).CompanyName.ToString
      Else
        Publisher = "Check Status"
      End If
    Catch ex As Exception
      Publisher = "File Appears Modified"
    End Try

    Return Publisher

  End Function

  ''' <summary>
  ''' Only files count; an existing directory at Path still gives "Missing".
  ''' </summary>
  Function ReturnExistString(ByVal Path As String) As String

    Dim OutString As String = ""

    If My.Computer.FileSystem.FileExists(Path) Then
      OutString = "Found"
    Else
      OutString = "Missing"
    End If

    Return OutString

  End Function

  ''' <summary>
  ''' Reverses Base64-encoded Rijndael ciphertext using the class defaults (CBC mode, PKCS7 padding,
  ''' 128-bit block), a key forced to 32 ASCII bytes and the fixed IV below. Failures are swallowed
  ''' and still produce a string.
  ''' </summary>
  Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

    Dim bytValue() As Byte
    Dim bytKey() As Byte
    Dim bytDecrypted() As Byte
    ' The same IV is used for every call, so the caller supplies only the ciphertext and the key.
    Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
    Dim lngLen As Integer
    Dim lngCtr As Integer
    Dim ioMemory As System.IO.MemoryStream

    Dim objCryptoStream As System.Security.Cryptography.CryptoStream
    Dim objRijndael As New System.Security.Cryptography.RijndaelManaged
    Dim strReturnString As String = String.Empty

    'Convert Base64 encrypted value to byte array.

    bytValue = Convert.FromBase64String(vstrStringToBeDecrypted)

    'The key must be 32 characters: cut it or pad it with X.

    lngLen = Len(vstrDecryptionKey)

    ' Over-long keys keep their first 32 characters.
    If lngLen >= 32 Then
      vstrDecryptionKey = Left(vstrDecryptionKey, 32)
    Else
      lngLen = Len(vstrDecryptionKey)
      ' Short keys are padded up to 32 characters: a 3-character key "abc" gets 29 X characters
      ' appended.
      lngCtr = 32 - lngLen
      vstrDecryptionKey &= StrDup(lngCtr, "X")
    End If

    'Decryption key.

    bytKey = System.Text.Encoding.ASCII.GetBytes(vstrDecryptionKey.ToCharArray)

    'Should always be bigger.

    ReDim bytDecrypted(bytValue.Length)

    ' The ReDim above makes the buffer one byte longer than the ciphertext. Plaintext is never
    ' longer than ciphertext, so the unused tail stays zero.
    ioMemory = New System.IO.MemoryStream(bytValue)

    ' A wrong key or bad padding raises here. The catch lets execution continue, and bytDecrypted
    ' keeps zeros wherever nothing was written.
    Try

      'Create the crypto stream.

      objCryptoStream = New System.Security.Cryptography.CryptoStream(ioMemory, objRijndael.CreateDecryptor(bytKey, bytIV), System.Security.Cryptography.CryptoStreamMode.Read)

      'Read in and decrypt.

      objCryptoStream.Read(bytDecrypted, 0, bytDecrypted.Length)

      'Close up.

      objCryptoStream.FlushFinalBlock()
      ioMemory.Close()
      objCryptoStream.Close()

    Catch
      'Failed.
      'Just return default value below.

    End Try

    ' The ASCII decoding turns any byte above 127 into "?" before StripNullCharacters runs.
    DecryptString128Bit = DDXLibrary.DDX.Common.StripNullCharacters(System.Text.Encoding.ASCII.GetString(bytDecrypted))

  End Function

  ''' <summary>
  ''' Resolves a command line to the shortest prefix that is an existing file, then fills the ByRef
  ''' outputs from it. For "%SystemRoot%\notepad.exe /p x.txt", if the variable expands to
  ''' C:\Windows, the first existing prefix is "C:\Windows\notepad.exe" and Argument becomes " /p
  ''' x.txt", keeping the leading space.
  ''' </summary>
  Function PathBreakdown(ByVal Path As String, ByRef Folder As String, ByRef Filename As String, Optional ByRef NoExtension As String = "", Optional ByRef FileData As String = "", Optional ByRef Argument As String = "", Optional ByRef FileComments As String = "", Optional ByRef Publisher As String = "", Optional ByRef FullPath As String = "") As Boolean

    ' Quotes are removed, so a quoted path with spaces is found by the prefix scan rather than by
    ' the quotes.
    Path = Replace(Path, Chr(34), "")

    If Left(Path, 1) = "%" Then
      ' Only the segment before the first backslash is expanded. A path starting with % must
      ' contain a backslash, because Left with a length of -1 raises an exception.
      Path = Environment.ExpandEnvironmentVariables(Left(Path, InStr(Path, "\") - 1)) + "\" + Mid(Path, InStr(Path, "\") + 1)
    End If

    ' No colon in the second character means a relative name, which is resolved against the system
    ' directory, e.g. "rundll32.exe x" becomes SystemDirectory + "\rundll32.exe x".
    If Right(Left(Path, 2), 1) <> ":" Then
      Path = Environment.SystemDirectory + "\" + Path
    End If

    Dim TestPath As String
    Dim f As Integer

    ' Starts at length 0 (the empty prefix is never a file) and ends at the full length. The Try
    ' absorbs exceptions that FileExists raises for malformed prefixes.
    For f = 0 To Len(Path)
      TestPath = Left(Path, f)
      Try
        If My.Computer.FileSystem.FileExists(TestPath) Then
          Exit For
        End If
      Catch ex As Exception

      End Try
    Next

    ' The loop ran to completion without a match, leaving f one past the length.
    If f > Len(Path) Then
      FullPath = "File does not exist"
      Publisher = "Unknown File"
      Return False
    End If

    Try
      ' DirectoryInfo is used on a file path only to obtain Parent, Name and Extension; it does
      ' not require the path to be a directory.
      Dim FileInfo As IO.DirectoryInfo = New IO.DirectoryInfo(TestPath)

      Folder = FileInfo.Parent.FullName
      Filename = FileInfo.Name
      ' For "app.exe", InStr finds ".exe" at 4 and gives "app". A name with no extension has
      ' Extension "", InStr returns 1, and NoExtension becomes "".
      NoExtension = Left(Filename, InStr(Filename, FileInfo.Extension) - 1)

      ' TestPath is a prefix of Path, so InStr returns 1 and Argument is everything after the file
      ' name.
      Argument = Mid(Path, InStr(Path, TestPath) + Len(TestPath))
      FileData = FileVersionInfo.GetVersionInfo(TestPath).ProductName
      FileComments = FileVersionInfo.GetVersionInfo(TestPath).FileDescription
      Publisher = FileVersionInfo.GetVersionInfo(TestPath).CompanyName
      FullPath = Folder + "\" + Filename
    Catch ex As Exception
      FullPath = "File does not exist"
      Publisher = "Unknown File"
      Return False
    End Try

    Return True

  End Function

  ''' <summary>
  ''' Listview is late bound, so any object whose Items have a Checked property works. Returns how
  ''' many items match the Checked argument, and 0 for an empty list.
  ''' </summary>
  Function CountCheckedItems(ByVal Checked As Boolean, ByVal Listview As Object) As Integer

    Dim ChecksFound As Integer

    If Checked = False Then
      For i As Integer = 0 To Listview.Items.Count - 1
        If Listview.Items(i).Checked = False Then
          ChecksFound = ChecksFound + 1
        End If
      Next
    ElseIf Checked = True Then
      For i As Integer = 0 To Listview.Items.Count - 1
        If Listview.Items(i).Checked = True Then
          ChecksFound = ChecksFound + 1
        End If
      Next
    End If

    Return ChecksFound

  End Function

  ''' <summary>
  ''' RegistryKey.Name of a subkey includes its full path, so only root keys match a case, and
  ''' everything else falls to "HKCU".
  ''' </summary>
  Function ConvertHiveto4Letters(ByVal Hive As Microsoft.Win32.RegistryKey) As String

    Select Case Hive.Name
      Case "HKEY_CLASSES_ROOT"
        Return "HKCR"
      Case "HKEY_CURRENT_CONFIG"
        Return "HKCC"
      Case "HKEY_CURRENT_USER"
        Return "HKCU"
      Case "HKEY_DYN_DATA"
        Return "HKDD"
      Case "HKEY_LOCAL_MACHINE"
        Return "HKLM"
      Case "HKEY_USERS"
        Return "HKUS"
      Case "HKEY_PERFORMANCE_DATA"
        Return "HKPD"
      Case Else
        Return "HKCU"
    End Select

  End Function

  ''' <summary>
  ''' Returns Object. Only these three characters are escaped, and "%" itself is left alone. The
  ''' result of each replacement contains none of the later search characters, so the order has no
  ''' effect: "a b?c&amp;d" becomes "a%20b%3Fc%26d".
  ''' </summary>
  Function EncodeURL(ByVal url As String)

    Dim NewURL As Object

    NewURL = Replace(url, "?", "%3F")

    NewURL = Replace(NewURL, " ", "%20")

    NewURL = Replace(NewURL, "&", "%26")

    Return NewURL

  End Function

  ''' <summary>
  ''' Empties all sixteen lists so a new fill starts from length zero.
  ''' </summary>
  Sub ClearArrays()

    Array_ProperFilename.Clear()
    Array_Command.Clear()
    Array_Arguments.Clear()
    Array_Publisher.Clear()
    Array_Status.Clear()
    Array_Hash.Clear()
    Array_Value.Clear()
    Array_Node.Clear()
    Array_HKEY.Clear()
    Array_Icon.Clear()
    Array_Rank.Clear()
    Array_Enabled.Clear()
    Array_Extra.Clear()
    Array_Description.Clear()
    Array_Recommend.Clear()
    Array_ShortFile.Clear()

  End Sub

  ''' <summary>
  ''' Walks the path one backslash-separated segment at a time from its drive and returns the first
  ''' segment that is an existing file. A segment with a character invalid in names, or a last
  ''' piece with no backslash, switches to growing the name one character at a time.
  ''' </summary>
  Function GetPathFromString(ByVal ToData As String) As String

    Dim TempData As String
    Dim Remaining As String
    Dim TempDir As String
    Dim FoundIssue As Boolean
    Dim TempFileName As String
    Dim Safety As Integer
    Dim ProperPath As String

    ' Quotes are dropped first so they never end up inside a segment or a name.
    ToData = Replace(ToData, Chr(34), "")

    ' Drops any text before the system drive, such as a leading program name. A command on
    ' another drive is kept whole.
    If UCase(Left(ToData, 3)) <> SystemDrive() AndAlso InStr(UCase(ToData), SystemDrive) <> 0 Then
      ToData = Mid(ToData, InStr(UCase(ToData), SystemDrive))
    End If
    ' TempDir holds the directory built so far; it starts as Nothing, which joins as an empty
    ' string.
    Remaining = ToData
    Do
      Safety = Safety + 1
      ' With no backslash left, the remaining text is the final piece, and it is resolved by the
      ' character-by-character loop below.
      If InStr(Remaining, "\") = 0 Then
        FoundIssue = True
        Exit Do
      End If
      TempData = Left(Remaining, InStr(Remaining, "\") - 1)
      ' A drive segment such as "c:" starts TempDir over as "C:".
      If TempData Like "[A-Za-z]:" Then
        TempDir = UCase(TempData)
        Remaining = Mid(Remaining, Len(TempData) + 2)
      Else
        My.Computer.FileSystem.DirectoryExists(TempDir + "\" + TempData)
        ' The first segment that exists as a file ends the search.
        If My.Computer.FileSystem.FileExists(TempDir + "\" + TempData) Then
          ProperPath = TempDir + "\" + TempData
          Return ProperPath
        Else
          ' A name cannot contain any of these characters, so the path must end inside this
          ' segment. For "C:\Tools\run.exe /cfg:C:\x", the segment "run.exe /cfg:C:" contains "/",
          ' and the character loop then finds "run.exe".
          If InStr(TempData, "/") <> 0 Then
            FoundIssue = True
            Exit Do
          ElseIf InStr(TempData, ":") <> 0 Then
            FoundIssue = True
            Exit Do
          ElseIf InStr(TempData, "*") <> 0 Then
            FoundIssue = True
            Exit Do
          ElseIf InStr(TempData, "?") <> 0 Then
            FoundIssue = True
            Exit Do
          ElseIf InStr(TempData, "<") <> 0 Then
            FoundIssue = True
            Exit Do
          ElseIf InStr(TempData, ">") <> 0 Then
            FoundIssue = True
            Exit Do
          ElseIf InStr(TempData, "|") <> 0 Then
            FoundIssue = True
            Exit Do
          Else
            ' Any other segment is taken as a directory and appended, without checking that it
            ' exists.
            Remaining = Mid(Remaining, Len(TempData) + 2)
            TempDir = TempDir + "\" + TempData
          End If

        End If

      End If
      ' Caps the segment walk at 120 passes; exceeding it returns "".
      If Safety > 120 Then
        ProperPath = ""
        Return ProperPath
      End If
    Loop

    If FoundIssue = True Then
      Dim Tries As Integer = 0
      Do
        Tries = Tries + 1
        TempData = Left(Remaining, 1)
        ' Grows the name one character at a time and accepts the first file or directory that
        ' exists. For "C:\Program Files\App\app.exe -x" it tests "a", "ap" and so on until
        ' "app.exe" exists.
        If My.Computer.FileSystem.FileExists(TempDir + "\" + TempFileName + TempData) Then
          ProperPath = TempDir + "\" + TempFileName + TempData
          Return ProperPath
        ElseIf My.Computer.FileSystem.DirectoryExists(TempDir + "\" + TempFileName + TempData) Then
          ProperPath = TempDir + "\" + TempFileName + TempData
          Return ProperPath
        Else
          Remaining = Mid(Remaining, 2)
          TempFileName = TempFileName + TempData
          ' Past 120 characters without a match, "" is returned.
          If Tries > 120 Then
            ProperPath = ""
            Return ProperPath
          End If
        End If
      Loop Until Remaining = ""
    End If

    ' Reached when every character was tried without a match, so the whole remaining text is
    ' returned after the last directory.
    ProperPath = TempDir + "\" + TempFileName

    Return ProperPath

  End Function

  ''' <summary>
  ''' Section chooses what to return from a startup command: 0 is a system32 resolution or the text
  ''' before the first space, 1 is the full file path, 2 is its folder, 3 is the name without
  ''' extension, 4 is the name with extension, 5 and 7 are argument-like tails, 6 is the arguments
  ''' after section 1, 8 is the path of a "$\" share-style command, and 9 is the arguments after
  ''' section 8. Sections and branches that return nothing give Nothing.
  ''' </summary>
  Function GetPathFromString_Startup(ByVal ToData As String, Optional ByVal Section As Integer = 1, Optional ByVal AddWinDir As Boolean = True) As String

    Dim TempData As String
    Dim TempFolder As String
    Dim TempExt As String

    ToData = Replace(ToData, Chr(34), "")

    Select Case Section
      Case 0
        If InStr(ToData, ":") = 0 Then
          Return GetPathFromString(GetWinDir() & "\system32\" & ToData)
        ElseIf InStr(ToData, " ") <> 0 Then
          ToData = Left(ToData, InStr(ToData, " ") - 1)
          If AddWinDir Then
            Return ToData
          End If
        End If
      Case 1
        If AddWinDir Then
          If InStr(ToData, ":") = 0 Then
            ToData = GetWinDir() & "\system32\" & ToData
          End If
        End If
        ' Restarts the text at the drive letter, dropping anything in front of it. The text must
        ' contain a colon by this point, or Mid receives a start of -1 and raises an exception.
        ToData = Mid(ToData, InStr(ToData, ":") - 1)
        ' The folder ends at the last backslash before the file's extension, so one in the
        ' arguments ("C:\a\b.exe /log C:\c\d.txt") is not taken for it.
        TempFolder = Left(ToData, InStrRev(Text.RegularExpressions.Regex.Match(ToData, "^.*?\.[^\\ ,]+(?=[ ,]|$)|^.*").Value, "\"))
        ' In the example above, TempFolder is "C:\a\" and TempData becomes "b.exe /log
        ' C:\c\d.txt".
        TempData = Mid(ToData, InStr(ToData, TempFolder) + Len(TempFolder))
        ' TempExt is everything after the first dot: "exe /log C:\c\d.txt".
        TempExt = Mid(TempData, InStr(TempData, ".") + 1)
        ' TempData keeps the name plus its dot, "b.", because InStr points at the first letter of
        ' the extension text.
        TempData = Left(TempData, InStr(TempData, TempExt) - 1)
        ' Each of these checks cuts TempExt at the first occurrence of its character. The cuts
        ' only shorten the text, so whichever of these characters comes earliest ends the
        ' extension: "exe /log ..." becomes "exe".
        If InStr(TempExt, " ") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, " ") - 1)
        End If
        If InStr(TempExt, ",") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, ",") - 1)
        End If
        If InStr(TempExt, "/") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "/") - 1)
        End If
        If InStr(TempExt, "?") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "?") - 1)
        End If
        If InStr(TempExt, ">") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, ">") - 1)
        End If
        If InStr(TempExt, "<") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "<") - 1)
        End If
        If InStr(TempExt, ":") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, ":") - 1)
        End If
        If InStr(TempExt, "[") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "[") - 1)
        End If
        If InStr(TempExt, "{") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "{") - 1)
        End If
        If InStr(TempExt, "}") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "}") - 1)
        End If
        If InStr(TempExt, "]") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "]") - 1)
        End If
        If InStr(TempExt, "|") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "|") - 1)
        End If
        If InStr(TempExt, "=") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "=") - 1)
        End If
        If InStr(TempExt, "+") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "+") - 1)
        End If
        If InStr(TempExt, "-") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "-") - 1)
        End If
        If InStr(TempExt, "_") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "_") - 1)
        End If
        If InStr(TempExt, "`") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "`") - 1)
        End If
        ' For the example the result is "C:\a\b.exe".
        Return TempFolder + TempData + TempExt
      ' Uses the same regex as section 1 and returns the folder including its trailing backslash.
      Case 2
        If AddWinDir Then
          If InStr(ToData, ":") = 0 Then
            ToData = GetWinDir() & "\system32\" & ToData
          End If
        End If
        ToData = Mid(ToData, InStr(ToData, ":") - 1)
        TempFolder = Left(ToData, InStrRev(Text.RegularExpressions.Regex.Match(ToData, "^.*?\.[^\\ ,]+(?=[ ,]|$)|^.*").Value, "\"))
        Return TempFolder
      ' Here the folder ends at the last backslash in the whole text, so a backslash inside the
      ' arguments moves it.
      Case 3
        If InStr(ToData, ":") <> 0 Then
          ToData = Mid(ToData, InStr(ToData, ":") - 1)
        Else
          ToData = GetWinDir() & "\system32\" & ToData
        End If
        TempFolder = Left(ToData, InStrRev(ToData, "\"))
        TempData = Mid(ToData, InStr(ToData, TempFolder) + Len(TempFolder))
        ' A name without an extension is returned as it is.
        If InStrRev(TempData, ".") = 0 Then Return TempData
        TempExt = Mid(TempData, InStrRev(TempData, ".") + 1)
        ' For "b.exe", TempExt is "exe", InStr gives 3, and 3 - 2 keeps "b".
        Return Left(TempData, InStr(TempData, TempExt) - 2)
      ' Returns everything after the last backslash, including any arguments.
      Case 4
        If InStr(ToData, ":") <> 0 Then
          ToData = Mid(ToData, InStr(ToData, ":") - 1)
        Else
          ToData = GetWinDir() & "\system32\" & ToData
        End If
        TempFolder = Left(ToData, InStrRev(ToData, "\"))
        TempData = Mid(ToData, InStr(ToData, TempFolder) + Len(TempFolder))
        Return TempData
      Case 5
        If InStr(ToData, ":") <> 0 Then
          Return Mid(ToData, InStr(ToData, ":") - 1)
        Else
          ' Without a drive letter, the tail starts after the first dot. It is then cut from the
          ' first comma, keeping the comma, or from just after the first space, and "" is returned
          ' when neither is present.
          TempData = Mid(ToData, InStr(ToData, ".") + 1)
          If InStr(TempData, ",") <> 0 Then
            Return Mid(TempData, InStr(TempData, ","))
          ElseIf InStr(TempData, " ") <> 0 Then
            Return Mid(TempData, InStr(TempData, " ") + 1)
          Else
            Return ""
          End If
        End If
      Case 6
        ' Skips the section 1 path and one separator character: "C:\a\b.exe /x" gives a path of
        ' length 10, so Mid starts at 12 and returns "/x".
        Return Mid(ToData, Len(GetPathFromString_Startup(ToData)) + 2)
      ' Like section 5's fallback but on the whole text: the tail from the first comma, comma
      ' included, or from after the first space.
      Case 7
        If InStr(ToData, ",") <> 0 Then
          Return Mid(ToData, InStr(ToData, ","))
        ElseIf InStr(ToData, " ") <> 0 Then
          Return Mid(ToData, InStr(ToData, " ") + 1)
        Else
          Return ""
        End If
      Case 8
        Dim Original As String = ToData
        ' InStr points at "$", and the -1 moves back to include the drive letter before it.
        If InStr(ToData, "$\") <> 0 Then
          ToData = Mid(ToData, InStr(ToData, "$\") - 1)
        End If
        TempFolder = Left(ToData, InStrRev(ToData, "\"))
        TempData = Mid(ToData, InStr(ToData, TempFolder) + Len(TempFolder))
        TempExt = Mid(TempData, InStr(TempData, ".") + 1)
        TempData = Left(TempData, InStr(TempData, TempExt) - 1)
        If InStr(TempExt, " ") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, " ") - 1)
        End If
        If InStr(TempExt, ",") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, ",") - 1)
        End If
        If InStr(TempExt, "/") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "/") - 1)
        End If
        If InStr(TempExt, "?") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "?") - 1)
        End If
        If InStr(TempExt, ">") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, ">") - 1)
        End If
        If InStr(TempExt, "<") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "<") - 1)
        End If
        If InStr(TempExt, ":") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, ":") - 1)
        End If
        If InStr(TempExt, "[") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "[") - 1)
        End If
        If InStr(TempExt, "{") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "{") - 1)
        End If
        If InStr(TempExt, "}") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "}") - 1)
        End If
        If InStr(TempExt, "]") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "]") - 1)
        End If
        If InStr(TempExt, "|") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "|") - 1)
        End If
        If InStr(TempExt, "=") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "=") - 1)
        End If
        If InStr(TempExt, "+") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "+") - 1)
        End If
        If InStr(TempExt, "-") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "-") - 1)
        End If
        If InStr(TempExt, "_") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "_") - 1)
        End If
        If InStr(TempExt, "`") <> 0 Then
          TempExt = Left(TempExt, InStr(TempExt, "`") - 1)
        End If
        If InStr(ToData, "$\") <> 0 Then
          Return Left(Original, InStr(Original, "$\") - 2) + TempFolder + TempData + TempExt
        ElseIf InStr(ToData, "\\") <> 0 Then
          Return TempFolder + TempData + TempExt
        End If
      ' Same as section 6, but measured against the section 8 path.
      Case 9
        Return Mid(ToData, Len(GetPathFromString_Startup(ToData, 8)) + 2)
    End Select

  End Function

  ''' <summary>
  ''' Late binding to the WScript.Shell COM object creates the shortcut file at Fullpath.
  ''' CreateShortcut expects that path to end in .lnk or .url.
  ''' </summary>
  Sub BuildShortcut(ByVal Fullpath As String, ByVal IconLoc As String, ByVal Target As String, ByVal Arguments As String)

    ' Create the shell object.
    Dim shellObject = CreateObject("WScript.Shell")
    Dim ShortcutObject
    ShortcutObject = shellObject.CreateShortcut(Fullpath)

    ' Set the properties.
    With ShortcutObject
      .IconLocation = IconLoc
      .TargetPath = Target
      .Arguments = Arguments
    End With

    ' Create the link.
    ShortcutObject.Save()

  End Sub

End Module

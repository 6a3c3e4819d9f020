' Enables skinning, builds the form, assigns shared images and routes toolbar, menu and navigation
' clicks to ShowInformation or RunPrimaryAction. ScanAllLocations calls ScanRegistryKey on five
' root/subkey pairs. For each registry value found, it splits the stored command into path parts
' and derives a report, rating and status. It takes these from a registry cache of known entries
' and from a decrypted text database, then passes the row to AddStartupEntry. Only the last pair
' also walks the subkeys under SystemFileHelpers.FirstComponentPath in LocalMachine, where each
' entry's details come from several named values.
Partial Public Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' WithEvents lets a method bind to these items with a Handles clause, as
    ''' FourthNavItem_LinkClicked does; the other click handlers below carry no Handles clause.
    ''' </summary>
    Friend WithEvents MainNavGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents FirstNavItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents SecondNavItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents ThirdNavItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents FourthNavItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavGroupContainer As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HoverLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TitleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SubtitleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StatusLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents IconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SecondNavGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents HelpNavItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents AboutNavItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents LookAndFeelManager As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ResultsList As LidorSystems.IntegralUI.Lists.ListView
    Friend WithEvents OptionsGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ScanButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RefreshButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CloseButton As DevExpress.XtraBars.BarButtonItem

#Region " Design "
    Public Sub New()
        ' Called before InitializeComponent so skin support is already on when the form and its
        ' controls are created.
        DevExpress.Skins.SkinManager.EnableFormSkins()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each image file is read once and its Image object is shared by the related menu, tool and
    ''' navigation items, so every sharing line must come after the line that loads its source
    ''' glyph.
    ''' </summary>
    Private Sub LoadImages()

        InfoButton.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.InfoImage)
        ActionButtonA.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageA)
        ' Reuses ActionButtonA's glyph rather than reading the file again; moving this above the
        ' line before would assign whatever glyph the button had before.
        ActionMenuItemA.Glyph = ActionButtonA.Glyph
        ThirdNavItem.SmallImage = ActionButtonA.Glyph
        ActionButtonB.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageB)
        ActionPictureB.Image = ActionButtonB.Glyph
        ActionMenuItemB.Glyph = ActionButtonB.Glyph

        'Buttons
        ActionButtonC.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageC)
        ' Same sharing pattern: the menu item shows the glyph just loaded for ActionButtonC.
        ActionMenuItemC.Glyph = ActionButtonC.Glyph
        ActionButtonD.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageD)
        ActionButtonE.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageE)
        ActionButtonF.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageF)
        ActionButtonG.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageG)
        ActionButtonH.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageH)
        ActionButtonI.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageI)
        ActionButtonJ.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageJ)
        ActionButtonK.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageK)
        ActionButtonL.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ActionImageL)
        ScanButton.Glyph = DDXLibrary.DDX.Common.GetFileImage(StringTable.ScanImage)
        ' Assigned after ActionButtonF's glyph is loaded above, so the menu and tool items show
        ' the same image.
        ActionMenuItemF.Glyph = ActionButtonF.Glyph
        ActionToolItemF.Glyph = ActionButtonF.Glyph

        'Logo
        My.Forms.AboutForm.LogoPicture.Image = DDXLibrary.DDX.Common.GetFileImage(StringTable.LogoImage)
    End Sub
#End Region


#Region " NAVBAR HANDLE "
    ''' <summary>
    ''' InfoButton and InfoMenuItem both call ShowInformation, so its behaviour is changed in one
    ''' place.
    ''' </summary>
    Private Sub InfoButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ShowInformation()
    End Sub

    ''' <summary>
    ''' The primary button, primary menu item and FourthNavItem all call RunPrimaryAction.
    ''' </summary>
    Private Sub PrimaryButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        RunPrimaryAction()
    End Sub

    Private Sub PrimaryMenuItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        RunPrimaryAction()
    End Sub

    Private Sub FourthNavItem_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles FourthNavItem.LinkClicked
        RunPrimaryAction()
    End Sub

    Private Sub InfoMenuItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ShowInformation()
    End Sub
#End Region

#Region " Methods "
#Region " Code for Rempl Value "
    ''' <summary>
    ''' Maps levels 0, 1 and 2 to fixed texts; any other value, including negatives and 3, gets
    ''' StatusTextOther. The scan uses 2 when the known-entry cache read succeeds and 3 when it
    ''' fails, otherwise the level parsed from the database line.
    ''' </summary>
    Private Function GetStatusText(ByVal level As Integer) As String
        Select Case level
            Case 0
                Return StringTable.StatusText0
            Case 1
                Return StringTable.StatusText1
            Case 2
                Return StringTable.StatusText2
            Case Else
                Return StringTable.StatusTextOther
        End Select
    End Function
    ''' <summary>
    ''' Same mapping for ratings. The scan starts every entry at level 0 and replaces it only with
    ''' the number parsed from a matching database line.
    ''' </summary>
    Private Function GetRatingText(ByVal level As Integer) As String
        Select Case level
            Case 0
                Return StringTable.RatingText0
            Case 1
                Return StringTable.RatingText1
            Case 2
                Return StringTable.RatingText2
            Case Else
                Return StringTable.RatingTextOther
        End Select
    End Function
#End Region 'end section
#Region " Suport Function "
    ''' <summary>
    ''' Runs in two phases that share all the locals below. First it lists the values under
    ''' rootKey\subKey. Then, only when includeMachineEntries is True, it walks the LocalMachine
    ''' subkeys under FirstComponentPath. Each SplitFilePathParts call overwrites folderPart through
    ''' filePath, so later steps always see the most recent parse.
    ''' </summary>
    Private Sub ScanRegistryKey(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal subKey As String, Optional ByVal includeMachineEntries As Boolean = False)

        Dim argumentsPart As String, commandArgs As String
        Dim rawValue As String
        Dim reportText As String
        Dim extraInfo As String
        Dim fileHash As String
        Dim hiveName As String
        Dim iconIndex As Integer
        Dim queueCount As Integer
        Dim searchText As String
        Dim locationText As String
        Dim targetPath As String
        Dim versionText As String
        Dim ratingText As String
        Dim sourceText As String
        Dim statusText As String
        Dim entryName As String
        Dim fields() As String
        Dim dbLines() As String

        Dim folderPart As String
        Dim fileNamePart As String
        Dim productPart As String
        Dim extraPart As String
        Dim namePart As String
        Dim versionPart As String
        Dim filePath As String

        Dim hostText As String, machineHostText As String
        Dim index As Integer
        Dim lineIndex As Integer
        Dim machineLineIndex As Integer

        ' Cuts the application data path at its last PathSeparator, dropping the final segment:
        ' for a path a\b\c with separator \, InStrRev gives 4 and Left keeps 3 characters, a\b.
        ' The separator must occur in the path, since a position of 0 asks Left for -1 characters.
        Dim appDataRoot As String = Strings.Left(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, InStrRev(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, StringTable.PathSeparator) - 1)
        Dim dbLinesLower() As String
        Dim machineKeys() As String
        Dim subKeyPath As String = subKey

        ' Shows the wait cursor while the database file and registry are read.
        Me.Cursor = Cursors.WaitCursor
        Dim dbText As String
        Try
            ' The database file sits directly under the shortened folder and is decrypted with the
            ' string from SevenFixRegistry(True). A missing file or a failed decrypt is swallowed
            ' and leaves dbText unset; Split then yields a single empty line, which no lookup
            ' below matches.
            dbText = SystemFileHelpers.DecryptString(My.Computer.FileSystem.ReadAllText(appDataRoot & StringTable.DatabaseFileName), DDXLibrary.DDX.Common.SevenFixRegistry(True))
        Catch ex As Exception

        End Try

        ' The original and lower-cased splits are read at the same index, so both must produce the
        ' same number of lines, with the lower-cased copy used for case-insensitive searching and
        ' the original for field values.
        dbLines = Split(dbText, StringTable.RecordSeparator)
        dbLinesLower = Split(LCase(dbText), StringTable.RecordSeparatorLower)

        Dim values As List(Of CrackSoft.RegExplore.Registry.RegValue)
        Try
            ' Any failure leaves values as Nothing, which the check below treats like an empty
            ' key.
            values = CrackSoft.RegExplore.Registry.RegExplorer.GetSubKeyValues(rootKey, subKey)
        Catch ex As Exception
        End Try

        If values Is Nothing OrElse values.Count = 0 Then
        Else
            For index = 0 To values.Count - 1
                ' Values whose RegValue text is empty are skipped and produce no row.
                If values(index).ToString = "" Then
                Else
                    ' Reads the data by the full key name, root name plus subkey, and gives ""
                    ' when the value is absent.
                    rawValue = My.Computer.Registry.GetValue(rootKey.Name & StringTable.KeySeparator & subKeyPath, values(index).Name, "")
                    SystemFileHelpers.SplitFilePathParts(rawValue, folderPart, fileNamePart, productPart, extraPart, argumentsPart, namePart, versionPart, filePath)
                    queueCount = SystemFileHelpers.ScanQueueCommand.Count
                    hiveName = SystemFileHelpers.GetHiveAbbreviation(rootKey)
                    locationText = subKeyPath
                    If namePart = "" Then
                        entryName = values(index).Name
                    Else
                        entryName = values(index).Name
                    End If
                    extraInfo = ""
                    targetPath = filePath
                    commandArgs = argumentsPart
                    ' When the arguments contain UserHostMarker, the arguments themselves are
                    ' parsed as a path. That replaces folderPart, fileNamePart, productPart and
                    ' versionPart with the hosted file's parts, but targetPath and commandArgs
                    ' were captured above and keep the outer command's values.
                    If InStr(LCase(commandArgs), StringTable.UserHostMarker) <> 0 Then
                        If SystemFileHelpers.SplitFilePathParts(Trim(commandArgs), folderPart, fileNamePart, productPart, extraPart, argumentsPart, namePart, versionPart, filePath) Then
                            hostText = ""
                        End If
                    End If
                    ' Only the small-list index goes into the row; the large-list call returns a
                    ' value that is not used.
                    iconIndex = DDXLibrary.DDX.Common.Extract(SmallIconList, folderPart & StringTable.UserPathJoin & fileNamePart)
                    DDXLibrary.DDX.Common.Extract(LargeIconList, folderPart & StringTable.UserPathJoin2 & fileNamePart)
                    searchText = productPart
                    sourceText = StringTable.UserSourceText
                    versionText = versionPart
                    fileHash = DDXLibrary.DDX.Common.MD5File(targetPath)
                    Try
                        ' Looks up the value named "fileName|version" under the known-entries key.
                        ' A missing key gives Nothing, which String.Join rejects. A missing value
                        ' gives "", which cannot be cast to String(). Either case falls to the
                        ' catch, so the row gets the unknown text and status level 3.
                        reportText = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & StringTable.UserKnownEntriesKey, fileNamePart & "|" & versionText, ""), String()))
                        ratingText = GetRatingText(0)
                        statusText = GetStatusText(2)
                    Catch ex As Exception
                        reportText = StringTable.UserUnknownEntryText
                        ratingText = GetRatingText(0)
                        statusText = GetStatusText(3)
                    End Try
                    ' The first database line that contains the lower-cased product text and whose
                    ' second ';' field equals the version wrapped in prefix and suffix decides the
                    ' result. A matching line needs at least five fields: for
                    ' "x;P1.0S;Ttext;T1;T2", the status comes from level 1, and the rating from
                    ' level 2 only while the report still holds the unknown marker.
                    For lineIndex = 0 To dbLinesLower.GetLength(0) - 1
                        If InStr(dbLinesLower(lineIndex), LCase(searchText)) <> 0 Then
                            fields = Split(dbLines(lineIndex), ";")
                            If LCase(fields(1)) = StringTable.UserVersionPrefix & LCase(versionText) & StringTable.UserVersionSuffix Then
                                If InStr(reportText, StringTable.UserUnknownMarker) <> 0 Then
                                    reportText = Replace(fields(2), StringTable.UserReportFieldTag, "")
                                    ' The rating field must be numeric once its tag is removed, or
                                    ' CInt throws.
                                    ratingText = GetRatingText(CInt(Replace(fields(4), StringTable.UserRatingFieldTag, "")))
                                End If
                                ' Status is taken from a matching line even when the cached report
                                ' is kept, and the search stops at the first match.
                                statusText = GetStatusText(CInt(Replace(fields(3), StringTable.UserStatusFieldTag, "")))
                                Exit For
                            End If
                        End If
                    Next
                    ' The user phase passes fileNamePart as the first argument and the constant 1;
                    ' the machine phase passes targetPath and 0.
                    AddStartupEntry(fileNamePart, targetPath, rawValue, commandArgs, versionText, sourceText, entryName, locationText, hiveName, CStr(iconIndex), statusText, extraInfo, 1, reportText, ratingText, fileHash)
                End If
            Next
        End If

        ' ScanAllLocations passes True only on its last call, so the LocalMachine component walk
        ' runs once per sweep.
        If includeMachineEntries = False Then
            Exit Sub
        End If

        ' --- Code for LOCALMACH ---
        ' Check if key or path exsists 
        If DDXLibrary.DDX.Registry.IsKey(Microsoft.Win32.Registry.LocalMachine, SystemFileHelpers.FirstComponentPath) Then
            Try
                ' A failed enumeration leaves machineKeys as Nothing, and the method then returns
                ' early.
                machineKeys = DDXLibrary.DDX.Registry.GetAllKeys(Microsoft.Win32.Registry.LocalMachine, SystemFileHelpers.FirstComponentPath)
            Catch ex As Exception

            End Try
        End If

        If machineKeys Is Nothing Then
            Exit Sub
        End If
        If machineKeys.Length > 0 Then
            ' Each subkey is handled inside its own Try, so a bad entry is dropped without
            ' stopping the others. A row is built only when the subkey's command value parses
            ' successfully.
            For index = 0 To machineKeys.GetUpperBound(0)
                Try
                    If SystemFileHelpers.SplitFilePathParts(CStr(My.Computer.Registry.GetValue(StringTable.MachineCommandKeyPrefix & SystemFileHelpers.FirstComponentPath & StringTable.MachineCommandKeyJoin & machineKeys(index), StringTable.MachineCommandValueName, "")), folderPart, fileNamePart, productPart, extraPart, argumentsPart, namePart, versionPart, filePath) Then
                        ' This and the following reads address sibling values of the same subkey,
                        ' each path built as prefix, FirstComponentPath, join text and subkey
                        ' name.
                        rawValue = My.Computer.Registry.GetValue(StringTable.MachinePathKeyPrefix & SystemFileHelpers.FirstComponentPath & StringTable.MachinePathKeyJoin & machineKeys(index), StringTable.MachinePathValueName, "")
                        entryName = My.Computer.Registry.GetValue(StringTable.MachineNameKeyPrefix & SystemFileHelpers.FirstComponentPath & StringTable.MachineNameKeyJoin & machineKeys(index), StringTable.MachineNameValueName, "")
                        queueCount = SystemFileHelpers.ScanQueueCommand.Count
                        searchText = entryName & StringTable.MachineNameSuffix
                        hiveName = My.Computer.Registry.GetValue(StringTable.MachineHiveKeyPrefix & SystemFileHelpers.FirstComponentPath & StringTable.MachineHiveKeyJoin & machineKeys(index), StringTable.MachineHiveValueName, "")
                        targetPath = filePath
                        commandArgs = argumentsPart
                        ' Same re-parse as in the user phase: hosted file parts replace the outer
                        ' ones, while targetPath and commandArgs keep the outer command.
                        If InStr(LCase(commandArgs), StringTable.MachineHostMarker) <> 0 Then
                            If SystemFileHelpers.SplitFilePathParts(Trim(commandArgs), folderPart, fileNamePart, productPart, extraPart, argumentsPart, namePart, versionPart, filePath) Then
                                machineHostText = ""
                            End If
                        End If
                        locationText = My.Computer.Registry.GetValue(StringTable.MachineLocationKeyPrefix & SystemFileHelpers.FirstComponentPath & StringTable.MachineLocationKeyJoin & machineKeys(index), StringTable.MachineLocationValueName, "")
                        iconIndex = DDXLibrary.DDX.Common.Extract(SmallIconList, folderPart & StringTable.MachinePathJoin & fileNamePart)
                        DDXLibrary.DDX.Common.Extract(LargeIconList, folderPart & StringTable.MachinePathJoin2 & fileNamePart)
                        extraInfo = My.Computer.Registry.GetValue(StringTable.MachineExtraKeyPrefix & SystemFileHelpers.FirstComponentPath & StringTable.MachineExtraKeyJoin & machineKeys(index), StringTable.MachineExtraValueName, "")
                        sourceText = StringTable.MachineSourceText
                        versionText = versionPart
                        fileHash = DDXLibrary.DDX.Common.MD5File(targetPath)
                        ' Read as Object and compared by value; only an exact match to one of the
                        ' two type texts replaces the location read a few lines above, and any
                        ' other value keeps it.
                        Dim typeValue As Object = My.Computer.Registry.GetValue(StringTable.MachineTypeKeyPrefix & SystemFileHelpers.FirstComponentPath & StringTable.MachineTypeKeyJoin & machineKeys(index), StringTable.MachineTypeValueName, "")
                        If typeValue = StringTable.UserTypeText Then
                            locationText = SystemFileHelpers.UserRegistrySetting
                        ElseIf typeValue = StringTable.MachineTypeText Then
                            locationText = SystemFileHelpers.MachineRegistrySetting
                        End If

                        Try
                            ' Same cache lookup as the user phase but under the machine
                            ' known-entries key; a missing key or value again leads to the unknown
                            ' text and level 3.
                            reportText = String.Join(" ", CType(My.Computer.Registry.GetValue(DDXLibrary.DDX.Common.SevenFixRegistry(True) & StringTable.MachineKnownEntriesKey, fileNamePart & "|" & versionText, ""), String()))
                            ratingText = GetRatingText(0)
                            statusText = GetStatusText(2)
                        Catch ex As Exception
                            reportText = StringTable.MachineUnknownEntryText
                            ratingText = GetRatingText(0)
                            statusText = GetStatusText(3)
                        End Try
                        For machineLineIndex = 0 To dbLinesLower.GetLength(0) - 1
                            ' Unlike the user phase, the database search here uses fileNamePart,
                            ' not the searchText built from the entry name.
                            If InStr(dbLinesLower(machineLineIndex), LCase(fileNamePart)) <> 0 Then
                                fields = Split(dbLines(machineLineIndex), ";")
                                If LCase(fields(1)) = StringTable.MachineVersionPrefix & LCase(versionText) & StringTable.MachineVersionSuffix Then
                                    If InStr(reportText, StringTable.MachineUnknownMarker) <> 0 Then
                                        reportText = Replace(fields(2), StringTable.MachineReportFieldTag, "")
                                        ratingText = GetRatingText(CInt(Replace(fields(4), StringTable.MachineRatingFieldTag, "")))
                                    End If
                                    statusText = GetStatusText(CInt(Replace(fields(3), StringTable.MachineStatusFieldTag, "")))
                                    Exit For
                                End If
                            End If
                        Next
                        ' Uses targetPath for both of the first two arguments and the constant 0.
                        AddStartupEntry(targetPath, targetPath, rawValue, commandArgs, versionText, sourceText, entryName, locationText, hiveName, CStr(iconIndex), statusText, extraInfo, 0, reportText, ratingText, fileHash)
                    End If
                Catch ex As Exception

                End Try
            Next
        End If


    End Sub
#End Region

    ''' <summary>
    ''' The loop with Select is equivalent to five calls in this fixed order: the install subfolder
    ''' and config folder under CurrentUser, then the same two under LocalMachine, then the config
    ''' file name under LocalMachine. The last call is the only one that also runs the machine
    ''' component walk.
    ''' </summary>
    Private Sub ScanAllLocations()
        For location As Integer = 0 To 4
            Select Case location
                Case 0
                    ScanRegistryKey(Microsoft.Win32.Registry.CurrentUser, CStr(SystemFileHelpers.InstallSubfolder), False)
                Case 1
                    ScanRegistryKey(Microsoft.Win32.Registry.CurrentUser, CStr(SystemFileHelpers.ConfigFolder), False)
                Case 2
                    ScanRegistryKey(Microsoft.Win32.Registry.LocalMachine, CStr(SystemFileHelpers.InstallSubfolder), False)
                Case 3
                    ScanRegistryKey(Microsoft.Win32.Registry.LocalMachine, CStr(SystemFileHelpers.ConfigFolder), False)
                Case 4
                    ScanRegistryKey(Microsoft.Win32.Registry.LocalMachine, CStr(SystemFileHelpers.ConfigFileName), True)
            End Select
        Next
    End Sub

#End Region
End Class

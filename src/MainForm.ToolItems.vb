' Handles the main form's menu, toolbar and navigation clicks. The launch and toggle items act on
' the focused row of ResultsList. Launch uses the row's Tag to look up the scan queue lists and
' shells the stored file. Toggle sets the row's Checked state according to SecondNavItem's
' caption. The system-tool items each pass a fixed executable constant and a StringTable display
' name to DDX.Registry.Execute. The help items show the about dialog, check for updates, or open
' web pages built from StringTable domains.
Imports DDXLibrary
Imports DevExpress
Imports LidorSystems.IntegralUI.Lists
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls

Partial Public Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Starts the program stored in the scan queue for the focused result row, together with its
    ''' recorded command-line arguments.
    ''' </summary>
    Private Sub LaunchItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            Dim arguments As String, fileName As String
            ' The focused row's Tag holds an index into both ScanQueueProperFilename and
            ' ScanQueueArguments, so the two lists must stay aligned entry for entry. If no row is
            ' focused or the launch fails, the exception ends the handler quietly.
            Dim index As Integer = CInt(CType(ResultsList.FocusedItem, LidorSystems.IntegralUI.ObjectBase).Tag)
            fileName = CStr(SystemFileHelpers.ScanQueueProperFilename(index))
            arguments = CStr(SystemFileHelpers.ScanQueueArguments(index))
            DDXLibrary.DDX.Common.ShellFile(fileName, arguments, 1)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' SecondNavItem's caption picks the action: the disable caption unchecks the focused row and
    ''' the enable caption checks it. Any other caption leaves the row unchanged.
    ''' </summary>
    Private Sub ToggleItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim caption As String = SecondNavItem.Caption
        If caption = StringTable.DisableCaption Then
            CType(ResultsList.FocusedItem, ListBaseItem).Checked = False
        ElseIf caption = StringTable.EnableCaption Then
            CType(ResultsList.FocusedItem, ListBaseItem).Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Delegates to RefreshStartupList so the button and any other caller share one refresh path.
    ''' </summary>
    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        RefreshStartupList()
    End Sub
    ''' <summary>
    ''' This and the following tool items follow the same pattern: a fixed executable constant plus
    ''' its StringTable display name go to DDX.Registry.Execute.
    ''' </summary>
    Private Sub RegEditItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DDXLibrary.DDX.Registry.Execute(DDX.Declares.Executable.REGEDIT, StringTable.RegEditName)
    End Sub
    Private Sub TaskManagerItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DDXLibrary.DDX.Registry.Execute(DDX.Declares.Executable.TASKMGR, StringTable.TaskManagerName)
    End Sub
    Private Sub ComputerManagementItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DDXLibrary.DDX.Registry.Execute(DDX.Declares.Executable.COMPMGMT, StringTable.ComputerManagementName)
    End Sub
    Private Sub ServicesItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DDXLibrary.DDX.Registry.Execute(DDX.Declares.Executable.SERVICES, StringTable.ServicesName)
    End Sub
    Private Sub EventViewerItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DDXLibrary.DDX.Registry.Execute(DDX.Declares.Executable.EVENTSVWR, StringTable.EventViewerName)
    End Sub
    Private Sub DiskManagementItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DDXLibrary.DDX.Registry.Execute(DDX.Declares.Executable.DISKMGMT, StringTable.DiskManagementName)
    End Sub
    Private Sub CalculatorItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DDXLibrary.DDX.Registry.Execute(DDX.Declares.Executable.CALC, StringTable.CalculatorName)
    End Sub
    Private Sub CheckUpdatesItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CheckUpdatesBarItem.ItemClick
        ' The stored update setting is read from the registry, with StringTable.UpdateRegDefault
        ' used as the fallback, and handed to the updater. If the updater answers KillApp.Yes, End
        ' stops the process at once without running form closing handlers.
        If DDXLibrary.checkupdates.DisplayUpdater(DDXLibrary.DDX.Registry.RegStringRead(StringTable.UpdateRegKey, StringTable.UpdateRegValue, StringTable.UpdateRegDefault)) = DDXLibrary.checkupdates.KillApp.Yes Then End
    End Sub
    Private Sub AboutItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AboutBarItem.ItemClick
        ' ShowDialog blocks this form until the about form closes.
        AppHost.Forms.AboutForm.ShowDialog()
    End Sub
    Private Sub HomePageItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles HomePageBarItem.ItemClick
        ' The home page and support items differ only in the StringTable domain key passed to
        ' Domain.
        DDXLibrary.DDX.Common.BrowseTo(DDXLibrary.DDX.Common.Domain(StringTable.HomePageDomain), "", True)
    End Sub
    Private Sub SupportItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SupportBarItem.ItemClick
        DDXLibrary.DDX.Common.BrowseTo(DDXLibrary.DDX.Common.Domain(StringTable.SupportPageDomain), "", True)
    End Sub

End Class

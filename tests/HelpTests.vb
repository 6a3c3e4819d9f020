Imports Microsoft.Win32
Imports galnodex

Public Class HelpTests
    <Fact>
    Public Sub TheHomepageTheReportLinkAndTheOrderPageOpenInTheBrowser()
        OnUiThread(Sub()
                       Environment.SetEnvironmentVariable("BROWSER", MakeTraceScript("browser.sh"))
                       Try
                           Registry.SetValue("HKEY_CURRENT_USER\" & RunKey, "Test App & Co", MakeTool("testapp.exe"))
                           Dim main = OpenMain()
                           main.BarButtonItem1.PerformClick()
                           Assert.Equal("http://localhost", Traced())
                           IO.File.Delete(IO.Path.Combine(Tools, "trace"))

                           Row(main, "Test App & Co").Selected = True
                           ClickOn(main.PictureBox2)
                           Assert.Matches("^http://localhost/submit-startup/index\.php\?cmdline=C:/Tools/testapp\.exe&prodname=Test%20App%20%26%20Co&publisher=galnodex&rnd=\d+&key=" &
                                          DDXLibrary.DDX.Common.MD5("test app & co") & "$", Traced())
                           IO.File.Delete(IO.Path.Combine(Tools, "trace"))

                           main.ToolBtn_PlaceOrder.PerformClick()
                           Assert.Equal("http://localhost/order", Traced())
                       Finally
                           Environment.SetEnvironmentVariable("BROWSER", Nothing)
                       End Try
                   End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheTitleAndVersion()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       Dim text = MessageAfter("About", Sub() main.BarButtonItem14.PerformClick())
                       Assert.Contains("Version " & My.Application.Info.Version.ToString, text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysNoServiceIsReachableAndTheProgramGoesOn()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       Dim text = MessageAfter("Check for Updates", Sub() main.BarButtonItem28.PerformClick())
                       Assert.Contains("No update service is reachable.", text)
                       Assert.False(main.IsDisposed)
                   End Sub)
    End Sub

    <Fact>
    Public Sub EnterRegistrationRefusesAWrongSerialAndLeavesTheItems()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       Dim refused As Boolean
                       WhenShown("Enter Registration", Sub(first)
                                                           first.Controls.OfType(Of TextBox).First.Text = "someone@example.com"
                                                           Press(first, "OK")
                                                           WhenShown("Enter Registration", Sub(second)
                                                                                               second.Controls.OfType(Of TextBox).First.Text = "0000-1111-2222"
                                                                                               Press(second, "OK")
                                                                                           End Sub)
                                                       End Sub)
                       WhenShown("Invalid Registration", Sub(box)
                                                             refused = True
                                                             Press(box, "OK")
                                                         End Sub)
                       main.ToolBtn_EnterReg.PerformClick()
                       Assert.True(refused)
                       Assert.Equal("0000-1111-2222", DDXLibrary.DDX.Registry.RegStringRead("", "sreg", ""))
                       Assert.False(register.isREGISTEREDFull() OrElse register.isREGISTEREDFree())
                       Assert.Equal({"&Enter Registration", "&Place a Secure Order"}, {main.ToolBtn_EnterReg.Caption, main.ToolBtn_PlaceOrder.Caption})
                       Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, main.ToolBtn_RecoverReg.Visibility)
                   End Sub)
    End Sub

    ''' <summary>The text of the message box titled so that click shows, answered with OK.</summary>
    Private Function MessageAfter(ByVal title As String, ByVal click As Action) As String
        Dim text As String = Nothing
        WhenShown(title, Sub(box)
                             text = String.Join(" ", box.Controls.Cast(Of Control).Select(Function(c) c.Text))
                             Press(box, "OK")
                         End Sub)
        click()
        Return text
    End Function
End Class

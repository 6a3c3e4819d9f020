Public Class StartTests
    <Fact>
    Public Sub TheProgramOpensWinstartupAndFillsItsList()
        Dim captionWhenShown As String = Nothing, filled As String = Nothing, partsShown As Boolean
        OnUiThread(Sub()
                       Dim main = galnodex.My.MyProject.Forms.winstartup
                       AddHandler main.Shown, Sub()
                                                  captionWhenShown = main.BarStaticItem1.Caption
                                                  partsShown = main.Bar2.Visible AndAlso main.Bar1.Visible AndAlso main.PanelControl2.Visible AndAlso main.RichListView1.Visible
                                                  WaitFor(Function() main.BarStaticItem1.Caption.Contains("out of"))
                                                  filled = main.BarStaticItem1.Caption
                                                  main.Close()
                                              End Sub
                       galnodex.My.MyProject.Application.Run(New String() {})
                   End Sub)
        Assert.True(partsShown)
        Assert.Equal("Discovering Startup Entries", captionWhenShown)
        Assert.Matches("^\d+ out of \d+ Programs starting with Windows$", filled)
    End Sub
End Class

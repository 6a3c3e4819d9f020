Namespace My
    ''' <summary>The program starts with winstartup as its main window.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.galnodex.winstartup
        End Sub
    End Class
End Namespace

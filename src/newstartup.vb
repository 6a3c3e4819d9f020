''' <summary>
''' A startup form that shows an extra tab control only while a checkbox is ticked, resizing itself
''' to fit, and lets a file path be picked into a button edit. Its always-on-top state comes from
''' the registry value AlwaysonTop under Main, read at load and again on every activation. Load
''' starts it collapsed at height 269 with the tabs hidden.
''' </summary>
Public Class newstartup

    Private Sub CheckEdit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit1.CheckedChanged
        Select Case CheckEdit1.Checked
            Case Is = False
                XtraTabControl1.Visible = False
                ' 314 - 45 = 269, the same height Load sets, so unticking restores the starting
                ' size; ticking gives 314 + 110 = 424.
                Me.Height = 314 - 45
            Case Is = True
                Me.Height = 314 + 110
                XtraTabControl1.Visible = True
        End Select
    End Sub

    Private Sub ButtonEdit1_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit1.ButtonClick
        ' Only OK copies the chosen path, so cancelling keeps the current text.
        Dim xresults As DialogResult = OpenFileDialog1.ShowDialog
        Select Case xresults
            Case Is = Windows.Forms.DialogResult.OK
                ButtonEdit1.Text = OpenFileDialog1.FileName
        End Select
    End Sub

    Private Sub ButtonEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit1.EditValueChanged

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

    End Sub

    Private Sub newstartup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Any nonzero stored value makes the form topmost.
        Me.TopMost = DDXLibrary.DDX.Registry.RegIntegerRead("Main", "AlwaysonTop", 0) <> 0
    End Sub

    Private Sub newstartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = DDXLibrary.DDX.Registry.RegIntegerRead("Main", "AlwaysonTop", 0) <> 0
        Me.Height = 269
        XtraTabControl1.Visible = False
    End Sub
End Class

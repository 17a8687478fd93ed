''' <summary>
''' Shows the application name with "v" and its version on a second line, both read from Main, and
''' closes itself when CloseAbout is clicked.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppNameLabel.Text = Main.MyAppName & vbNewLine & "v" & Main.MyAppVersion
    End Sub

    Private Sub CloseAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAbout.Click
        Close()
    End Sub
End Class

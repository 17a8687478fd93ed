Imports MaxMind.GeoIP2
Imports MaxMind.GeoIP2.Responses
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Newtonsoft.Json
Imports System.IO.Directory
Imports System.IO.Path
Imports Microsoft.Win32
Imports System.Windows.Forms.ListViewItem
Imports Newtonsoft.Json.Linq

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

#Disable Warning BC42105 ' Function doesn't return a value on all code paths

    Private Sub EnableChatReading_Click(sender As Object, e As EventArgs) Handles EnableChatReading.Click
        If MyIP.Text = "" Then
            MsgBox("Please inut a valid IP!", MsgBoxStyle.Exclamation, "Woop!")
            Exit Sub
        End If
        If Functions.IsValidIP(MyIP.Text) = False Then
            MsgBox("Please inut a valid IP!", MsgBoxStyle.Exclamation, "Woop!")
            Exit Sub
        End If
        ' The button caption doubles as the on/off state, so these checks must match the caption
        ' text exactly, including the "&" access-key marker.
        If EnableChatReading.Text = "&Enable" Then
            EnableChatReading.Text = "&Disable"
            ChatLog.Clear()
            Try
                ' Any earlier listener is stopped first so the address and port are free to bind
                ' again.
                If Listener IsNot Nothing Then
                    Listener.Stop()
                    Listener = Nothing
                End If
                Listener = New TcpListener(System.Net.IPAddress.Parse(MyIP.Text), CInt(ChatLocalPort.Value))
                Listener.Start()
                ' WaitForConnection runs on its own thread so the form's thread is not held by it.
                clientThread = New Thread(New ThreadStart(AddressOf WaitForConnection))
                clientThread.Start()
                ' Address and port stay locked while listening so they always match the bound
                ' socket.
                ChatLocalPort.Enabled = False
                MyIP.Enabled = False
            Catch ex As Exception
                ' On failure everything returns to the Enable state so the user can correct the
                ' input and retry.
                Listener.Stop()
                Listener = Nothing
                clientThread = Nothing
                ChatLocalPort.Enabled = True
                MyIP.Enabled = True
                EnableChatReading.Text = "&Enable"
                MsgBox("Error starting listening socket:" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Socket Error")
            End Try
        ElseIf EnableChatReading.Text = "&Disable" Then
            EnableChatReading.Text = "&Enable"
            ChatLog.Clear()
            ' Errors while stopping are ignored so the inputs are always re-enabled below.
            Try
                Listener.Stop()
                Listener = Nothing
                clientThread = Nothing
            Catch ex As Exception
            End Try
            ChatLocalPort.Enabled = True
            MyIP.Enabled = True
        End If
    End Sub

    Private Sub DonateToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            ' Failures to launch the browser are ignored so the form keeps running.
            System.Diagnostics.Process.Start("https://paypal.me/fpaezcom/5")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GithubToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GithubToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("https://github.com/fpaezf/Counter-Strike-dedicated-server-admin-tool")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        About.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

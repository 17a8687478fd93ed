Imports System.Net

Public Class ChatTests
    <Fact>
    Public Sub ChatSentToTheServerComesBackInTheChatLog()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 Dim Port As Integer = StandIn.FreePort()
                 Form.MyIP.Text = "127.0.0.1"
                 Form.ChatLocalPort.Value = Port
                 ClickOn(Form.EnableChatReading)
                 ' The test server's say command POSTs a log line to the address set here, so
                 ' pointing it at the chat port is what lets the chat reader see the message.
                 Form.CommandToSend.Text = "logaddress_add_http ""http://127.0.0.1:" & Port & """"
                 ClickOn(Form.SendRCONCommand)

                 ' This click comes while the message box is still empty; the later check that
                 ' exactly one say reached the server shows that an empty message sends nothing.
                 ClickOn(Form.SendChatMessage)
                 Form.ChatMessage.Text = "hello all"
                 ClickOn(Form.SendChatMessage)
                 Assert.Equal("", Form.ChatMessage.Text)
                 Assert.True(WaitFor(Function() Form.ServerChatLog.Text.Contains("Console: hello all")))
                 Assert.Equal({"RCON: say hello all"}, StandIn.Lines().Where(Function(Line) Line.StartsWith("RCON: say")))

                 ' A log POST without chat lines is answered and adds nothing.
                 Dim Before As String = Form.ServerChatLog.Text
                 Using Web As New WebClient()
                     ' This log line has no say entry, so the chat log must stay as it was.
                     Web.UploadString("http://127.0.0.1:" & Port & "/", "POST", "12/15/2026 - 10:00:00.000 - World triggered ""Round_Start""" & vbLf)
                 End Using
                 ' The condition is never true, so this only waits, giving the reader time to
                 ' handle the POST before the log is compared.
                 WaitFor(Function() False, 0.5)
                 Assert.Equal(Before, Form.ServerChatLog.Text)

                 ' Disable frees the port, so that Enable works again.
                 ClickOn(Form.EnableChatReading)
                 Assert.Equal("&Enable", Form.EnableChatReading.Text)
                 ' Start throws if the chat reader still holds the port, so a Start followed by
                 ' Stop proves that Disable released it.
                 Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, Port)
                 Probe.Start()
                 Probe.Stop()
                 ClickOn(Form.EnableChatReading)
                 Assert.Equal("&Disable", Form.EnableChatReading.Text)
                 ClickOn(Form.EnableChatReading)
             End Sub)
    End Sub
End Class

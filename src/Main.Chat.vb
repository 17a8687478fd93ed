' Lets the main form read a game server's chat and post into it. The Enable/Disable button opens
' or closes a TCP listener on the chosen local address. A background thread answers each HTTP POST
' of log lines from the server and copies chat lines into ChatLog and ServerChatLog. The Listener
' and clientThread fields are shared between the button handler and that thread. Sending uses an
' RCON "say" command to the selected server, and a help box shows the server command to run.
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

    ''' <summary>
    ''' The button caption holds the on/off state. An empty IP is rejected before
    ''' Functions.IsValidIP is checked.
    ''' </summary>
    Private Sub EnableChatReading_Click(sender As Object, e As EventArgs) Handles EnableChatReading.Click
        If MyIP.Text = "" Then
            MsgBox("Please inut a valid IP!", MsgBoxStyle.Exclamation, "Woop!")
            Exit Sub
        End If
        If Functions.IsValidIP(MyIP.Text) = False Then
            MsgBox("Please inut a valid IP!", MsgBoxStyle.Exclamation, "Woop!")
            Exit Sub
        End If
        If EnableChatReading.Text = "&Enable" Then
            EnableChatReading.Text = "&Disable"
            ChatLog.Clear()
            Try
                ' A listener left over from an earlier run is stopped so that its port is released
                ' before a new one binds.
                If Listener IsNot Nothing Then
                    Listener.Stop()
                    Listener = Nothing
                End If
                ' An address that fails to parse, or a port that cannot be bound, throws into the
                ' Catch. The Catch restores the caption and re-enables the IP and port inputs.
                Listener = New TcpListener(System.Net.IPAddress.Parse(MyIP.Text), CInt(ChatLocalPort.Value))
                Listener.Start()
                ' The listener is started before the thread, because WaitForConnection copies the
                ' Listener field when it begins. Marking the thread as background stops it from
                ' keeping the process alive.
                clientThread = New Thread(New ThreadStart(AddressOf WaitForConnection))
                clientThread.IsBackground = True
                clientThread.Start()
                ' The IP and port stay locked while listening, so the help box, which reads them,
                ' shows the endpoint that is actually bound.
                ChatLocalPort.Enabled = False
                MyIP.Enabled = False
            Catch ex As Exception
                If Listener IsNot Nothing Then Listener.Stop()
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
            Try
                ' Stopping the listener makes the blocked AcceptTcpClient throw, and that ends
                ' WaitForConnection's loop. The thread is not joined.
                Listener.Stop()
                Listener = Nothing
                clientThread = Nothing
            Catch ex As Exception
            End Try
            ChatLocalPort.Enabled = True
            MyIP.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the page in the default browser. Any failure, such as no handler for the address, is
    ''' ignored.
    ''' </summary>
    Private Sub DonateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DonateToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("https://paypal.me/fpaezcom/5")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern: the browser is launched and errors are swallowed.
    ''' </summary>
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
        ' The Finally makes base disposal run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on clientThread. A server told "logaddress_add_http" POSTs its log lines here; each
    ''' request gets HTTP 200, and its say and say_team lines go to the chat log as
    ''' "name: message". Stopping the listener ends the loop.
    ''' </summary>
    Private Sub WaitForConnection()
        ' A local copy keeps this loop on the listener it started with, even after the UI thread
        ' sets the field to Nothing.
        Dim Server As TcpListener = Listener
        ' Given "Bob<2><STEAM_1:0:1><CT>" say "hi all", group 1 is Bob and group 2 is hi all.
        ' Because "." does not match newlines, group 2 ends at the last quote on that line.
        Dim ChatLine As New System.Text.RegularExpressions.Regex("""(.*?)<\d+><[^>]*><[^>]*>"" say(?:_team)? ""(.*)""")
        Try
            Do
                ' Each connection carries one request. Disposing the client after the reply
                ' matches the "Connection: close" header.
                Using Client As TcpClient = Server.AcceptTcpClient()
                    Dim Stream As NetworkStream = Client.GetStream()
                    Stream.ReadTimeout = 5000
                    ' Read the headers, then as many bytes as Content-Length gives.
                    Dim Received As New IO.MemoryStream
                    Dim Buffer(8191) As Byte
                    Dim Request As String = ""
                    Do
                        Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                        ' A read of zero bytes means the sender closed the connection, so whatever
                        ' has arrived is parsed.
                        If Count = 0 Then Exit Do
                        Received.Write(Buffer, 0, Count)
                        ' The whole buffer is decoded again on each pass, so a blank line split
                        ' across two reads is still found.
                        Request = System.Text.Encoding.UTF8.GetString(Received.ToArray())
                        Dim HeaderEnd As Integer = Request.IndexOf(vbCrLf & vbCrLf)
                        If HeaderEnd >= 0 Then
                            Dim LengthAt As Integer = Request.IndexOf("Content-Length:", 0, HeaderEnd, StringComparison.OrdinalIgnoreCase)
                            ' 15 is the length of "Content-Length:". A header of "Content-Length:
                            ' 42" leaves " 42", which CInt turns into 42. With no such header, the
                            ' body length is 0.
                            Dim Length As Integer = If(LengthAt < 0, 0, CInt(Request.Substring(LengthAt + 15, Request.IndexOf(vbCrLf, LengthAt) - LengthAt - 15)))
                            ' The comparison is in bytes. With a 120-byte header block and a
                            ' length of 42, reading stops once 162 bytes have arrived.
                            If Received.Length >= System.Text.Encoding.UTF8.GetByteCount(Request.Substring(0, HeaderEnd + 4)) + Length Then Exit Do
                        End If
                    Loop
                    ' The empty 200 reply goes out before parsing, whatever the body holds.
                    Dim Reply() As Byte = System.Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    Stream.Write(Reply, 0, Reply.Length)

                    For Each Match As System.Text.RegularExpressions.Match In ChatLine.Matches(Request)
                        Dim Entry As String = Match.Groups(1).Value & ": " & Match.Groups(2).Value
                        ' BeginInvoke moves the UI updates to the form's thread without blocking
                        ' this loop. Each iteration captures its own Entry.
                        Me.BeginInvoke(New MethodInvoker(Sub()
                                                             ChatLog.Add(Entry)
                                                             ServerChatLog.AppendText(Entry & vbNewLine)
                                                         End Sub))
                    Next
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped: Disable, or the window closing.
        End Try
    End Sub

    Private Sub SendChatMessage_Click(sender As Object, e As EventArgs) Handles SendChatMessage.Click
        If ServerList.SelectedItems.Count > 0 AndAlso ChatMessage.Text <> "" Then
            ' Cells 1, 2 and 6 of the first selected row are passed to RCON.SendRCONCommand, with
            ' cell 2 converted by CInt. The typed text is prefixed with "say ".
            RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "say " & ChatMessage.Text)
            ChatMessage.Text = ""
        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Chr(34) wraps the address in quotes. The command is built from the current IP text and
        ' port value.
        MsgBox(
            "HOW TO READ THE SERVER'S CHAT" & vbNewLine & vbNewLine &
            "1. Choose the IP of this computer that the server can reach and a free port, then click Enable." & vbNewLine & vbNewLine &
            "2. In Console Commands, send this command to the server:" & vbNewLine &
            "logaddress_add_http " & Chr(34) & "http://" & MyIP.Text & ":" & ChatLocalPort.Value & Chr(34) & vbNewLine & vbNewLine &
            "3. If the server is outside your network, forward the listening port on your router to this computer." & vbNewLine & vbNewLine &
            "The server then sends its log here and the chat messages appear in the chat log.", MsgBoxStyle.Information, "Help")
    End Sub

End Class

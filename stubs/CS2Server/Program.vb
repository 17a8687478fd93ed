' STAND-IN: not a Counter-Strike 2 server. A small stand-in for one, so that CSDSRAT can be tried
' and tested on this machine: it answers Source RCON over TCP and A2S_INFO / A2S_PLAYER over UDP on
' 127.0.0.1 at the given port, from a little state it keeps (hostname, map, players, bots, map
' group, HTTP log address). It prints every RCON command it receives.
'
' Usage: mono CS2Server.exe PORT RCON_PASSWORD ["name,userid,address" ...]
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Main starts the UDP query thread and then one RCON thread per accepted connection; all of them
''' share the fields below under StateLock, which Execute changes and Status, Info and PlayerList
''' read back.
''' </summary>
Module Program
    Private Class Player
        Public Name As String
        Public UserID As String
        Public Address As String
    End Class

    Private Port As Integer
    Private Password As String
    Private HostName As String = "Counter-Strike 2 Stand-in Server"
    Private Map As String = "de_dust2"
    Private ReadOnly Players As New List(Of Player)
    Private Bots As Integer = 0
    Private ReadOnly MapGroup() As String = {"mg_active", "de_dust2", "de_inferno", "de_mirage", "de_nuke"}
    Private LogAddress As String = ""
    Private ReadOnly Started As DateTime = DateTime.Now
    Private ReadOnly Challenge As Integer = New Random().Next(1, Integer.MaxValue)
    Private ReadOnly StateLock As New Object

    Sub Main(Args() As String)
        Port = CInt(Args(0))
        Password = Args(1)
        For Each Entry As String In Args.Skip(2)
            Dim Fields() As String = Entry.Split(","c)
            Players.Add(New Player With {.Name = Fields(0), .UserID = Fields(1), .Address = Fields(2)})
        Next
        Dim Udp As New Thread(AddressOf ServeA2S) With {.IsBackground = True}
        Udp.Start()
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("Stand-in CS2 server listening on 127.0.0.1:" & Port)
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim Connection As New Thread(Sub() ServeRcon(Client)) With {.IsBackground = True}
            Connection.Start()
        Loop
    End Sub

    ' ---- RCON ----

    Private Sub ServeRcon(Client As TcpClient)
        Try
            Using Client
                Dim Stream As NetworkStream = Client.GetStream()
                Dim Authenticated As Boolean = False
                Do
                    Dim Size As Integer = BitConverter.ToInt32(ReadBytes(Stream, 4), 0)
                    Dim Data() As Byte = ReadBytes(Stream, Size)
                    Dim ID As Integer = BitConverter.ToInt32(Data, 0)
                    Dim Type As Integer = BitConverter.ToInt32(Data, 4)
                    Dim Body As String = Encoding.UTF8.GetString(Data, 8, Size - 10)
                    If Type = 3 Then
                        Authenticated = (Body = Password)
                        WritePacket(Stream, ID, 0, "")
                        WritePacket(Stream, If(Authenticated, ID, -1), 2, "")
                        If Not Authenticated Then
                            Console.WriteLine("RCON login refused: bad password")
                            Exit Do
                        End If
                    ElseIf Type = 2 AndAlso Authenticated Then
                        Console.WriteLine("RCON: " & Body)
                        Dim Reply As String = Execute(Body)
                        ' Long replies go out in packets of 4000 characters.
                        Do
                            WritePacket(Stream, ID, 0, Reply.Substring(0, Math.Min(4000, Reply.Length)))
                            Reply = Reply.Substring(Math.Min(4000, Reply.Length))
                        Loop While Reply.Length > 0
                        If Body.Trim().ToLower() = "quit" Then Environment.Exit(0)
                    End If
                Loop
            End Using
        Catch ex As Exception
            ' The client closed the connection.
        End Try
    End Sub

    Private Function ReadBytes(Stream As NetworkStream, Count As Integer) As Byte()
        Dim Data(Count - 1) As Byte
        Dim Received As Integer = 0
        While Received < Count
            Dim Read As Integer = Stream.Read(Data, Received, Count - Received)
            If Read = 0 Then Throw New Exception("closed")
            Received += Read
        End While
        Return Data
    End Function

    Private Sub WritePacket(Stream As NetworkStream, ID As Integer, Type As Integer, Body As String)
        Dim BodyBytes() As Byte = Encoding.UTF8.GetBytes(Body)
        Dim Data As New List(Of Byte)
        Data.AddRange(BitConverter.GetBytes(BodyBytes.Length + 10))
        Data.AddRange(BitConverter.GetBytes(ID))
        Data.AddRange(BitConverter.GetBytes(Type))
        Data.AddRange(BodyBytes)
        Data.AddRange({0, 0})
        Stream.Write(Data.ToArray(), 0, Data.Count)
    End Sub

    Private Function Unquote(Text As String) As String
        Return Text.Trim().Trim(""""c)
    End Function

    ''' <summary>Runs one console command against the state and returns its output.</summary>
    Private Function Execute(Command As String) As String
        Dim Space As Integer = Command.IndexOf(" ")
        Dim Name As String = If(Space < 0, Command, Command.Substring(0, Space)).Trim().ToLower()
        Dim Argument As String = If(Space < 0, "", Command.Substring(Space + 1))
        SyncLock StateLock
            ' Any command not listed here gives an empty reply, where a real server prints the
            ' command's output or an unknown-command message.
            Select Case Name
                Case "hostname"
                    If Argument <> "" Then HostName = Unquote(Argument)
                    Return "hostname = " & HostName
                Case "changelevel", "map"
                    ' Any map name is accepted and stored, where a real server refuses a map it
                    ' cannot find.
                    Map = Unquote(Argument)
                Case "host_workshop_map"
                    Map = "workshop/" & Unquote(Argument)
                Case "kick"
                    Players.RemoveAll(Function(P) P.Name = Unquote(Argument))
                Case "kickid"
                    Players.RemoveAll(Function(P) P.UserID = Unquote(Argument))
                Case "bot_quota"
                    Bots = CInt(Unquote(Argument))
                Case "bot_kick"
                    Bots = 0
                Case "status"
                    Return Status()
                Case "print_mapgroup_sv"
                    Return String.Join(vbLf, MapGroup) & vbLf
                Case "logaddress_add_http"
                    LogAddress = Unquote(Argument)
                Case "say"
                    ' Here say only posts a log line to the HTTP log address, and no player
                    ' receives anything.
                    PostLog("""Console<0><Console><Console>"" say """ & Argument & """")
            End Select
        End SyncLock
        Return ""
    End Function

    Private Function Status() As String
        Dim Text As New StringBuilder
        Text.Append("hostname  : " & HostName & vbLf)
        Text.Append("udp/ip    : 127.0.0.1:" & Port & vbLf)
        Text.Append("map       : " & Map & vbLf)
        Text.Append("players   : " & Players.Count & " humans, " & Bots & " bots (16 max)" & vbLf & vbLf)
        Text.Append("---------players--------" & vbLf)
        Text.Append("  id     time ping loss      state   rate adr name" & vbLf)
        Dim Connected As TimeSpan = DateTime.Now - Started
        For Each P As Player In Players
            ' Every player shows ping 30, loss 0, rate 786432 and the server's uptime as connected
            ' time, where a real server reports each client's own values.
            Text.Append(String.Format("{0,4} {1,8} {2,4} {3,4} {4,10} {5,6} {6} '{7}'", P.UserID, Connected.ToString("mm\:ss"), 30, 0, "active", 786432, P.Address, P.Name) & vbLf)
        Next
        For Bot As Integer = 1 To Bots
            Text.Append(String.Format("{0,4} {1,8} {2,4} {3,4} {4,10} {5,6} '{6}'", 100 + Bot, "BOT", 0, 0, "active", 0, "Bot" & Bot) & vbLf)
        Next
        Text.Append("#end" & vbLf)
        Return Text.ToString()
    End Function

    ''' <summary>POSTs a log line to the address given with logaddress_add_http, if any.</summary>
    Private Sub PostLog(Line As String)
        Dim Address As String = LogAddress
        If Address = "" Then Return
        Dim Body As String = DateTime.Now.ToString("MM/dd/yyyy - HH:mm:ss.fff") & " - " & Line & vbLf
        ThreadPool.QueueUserWorkItem(Sub()
                                         Try
                                             Using Web As New WebClient()
                                                 Web.UploadString(Address, "POST", Body)
                                             End Using
                                         Catch ex As Exception
                                             Console.WriteLine("Log POST to " & Address & " failed: " & ex.Message)
                                         End Try
                                     End Sub)
    End Sub

    ' ---- A2S ----

    Private Sub ServeA2S()
        Dim Udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, Port))
        Do
            Dim Remote As New IPEndPoint(IPAddress.Any, 0)
            Dim Request() As Byte = Udp.Receive(Remote)
            If Request.Length < 5 Then Continue Do
            Dim Reply() As Byte = Nothing
            SyncLock StateLock
                If Request(4) = &H54 Then
                    Reply = If(HasChallenge(Request, Request.Length - 4), Info(), ChallengeReply())
                ElseIf Request(4) = &H55 Then
                    Reply = If(HasChallenge(Request, 5), PlayerList(), ChallengeReply())
                End If
            End SyncLock
            If Reply IsNot Nothing Then Udp.Send(Reply, Reply.Length, Remote)
        Loop
    End Sub

    Private Function HasChallenge(Request() As Byte, Offset As Integer) As Boolean
        Return Request.Length >= Offset + 4 AndAlso Offset >= 5 AndAlso BitConverter.ToInt32(Request, Offset) = Challenge
    End Function

    Private Function ChallengeReply() As Byte()
        Return New Byte() {&HFF, &HFF, &HFF, &HFF, &H41}.Concat(BitConverter.GetBytes(Challenge)).ToArray()
    End Function

    Private Function Text(Value As String) As Byte()
        Return Encoding.UTF8.GetBytes(Value & Chr(0))
    End Function

    Private Function Info() As Byte()
        Dim Data As New List(Of Byte)({&HFF, &HFF, &HFF, &HFF, &H49, 17})
        Data.AddRange(Text(HostName))
        Data.AddRange(Text(Map))
        Data.AddRange(Text("csgo"))
        Data.AddRange(Text("Counter-Strike 2"))
        Data.AddRange(BitConverter.GetBytes(CShort(730)))
        Data.AddRange({CByte(Players.Count + Bots), CByte(16), CByte(Bots), AscW("d"c), AscW("l"c), 0, 1})
        Data.AddRange(Text("1.40.0.0"))
        Return Data.ToArray()
    End Function

    Private Function PlayerList() As Byte()
        Dim Data As New List(Of Byte)({&HFF, &HFF, &HFF, &HFF, &H44, CByte(Players.Count)})
        Dim Index As Byte = 0
        For Each P As Player In Players
            Data.Add(Index)
            Data.AddRange(Text(P.Name))
            Data.AddRange(BitConverter.GetBytes(0))
            ' Every score is 0, and each duration is the time since this process started rather
            ' than since the player joined.
            Data.AddRange(BitConverter.GetBytes(CSng((DateTime.Now - Started).TotalSeconds)))
            Index += CByte(1)
        Next
        Return Data.ToArray()
    End Function
End Module

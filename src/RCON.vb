Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Talks to the game servers: Source RCON over TCP for commands, A2S queries over UDP for the
''' server and player data.
''' </summary>
Module RCON
    ''' <summary>
    ''' The reply to the last command sent; ListPlayersRCON reads it after a "status" command.
    ''' </summary>
    Public LastResponse As String = ""

    Private Const SERVERDATA_AUTH As Integer = 3
    Private Const SERVERDATA_AUTH_RESPONSE As Integer = 2
    Private Const SERVERDATA_EXECCOMMAND As Integer = 2

    Private Structure RconPacket
        Public ID As Integer
        Public Type As Integer
        Public Body As String
    End Structure

    ''' <summary>
    ''' Logs in with the password, sends the command and shows it with its reply in the console
    ''' log. Errors, a refused password among them, are logged and never reach the caller.
    ''' </summary>
    Public Sub SendRCONCommand(IP As String, Port As Integer, Password As String, Command As String)
        Main.ConsoleLog.AppendText("] " & Command & vbNewLine)
        Try
            Using Client As New TcpClient()
                Client.ReceiveTimeout = 5000
                Client.SendTimeout = 5000
                Client.Connect(IP, Port)
                Dim Stream As NetworkStream = Client.GetStream()

                WritePacket(Stream, 1, SERVERDATA_AUTH, Password)
                ' The server may send an empty reply before the auth response; a refused
                ' password answers with ID -1.
                Dim Packet As RconPacket = ReadPacket(Stream)
                If Packet.Type <> SERVERDATA_AUTH_RESPONSE Then Packet = ReadPacket(Stream)
                If Packet.ID = -1 Then Throw New Exception("Authentication failed, the RCON password was refused.")

                WritePacket(Stream, 2, SERVERDATA_EXECCOMMAND, Command)
                ' A long reply comes split in full packets; the last one is shorter.
                Dim Reply As New StringBuilder
                Do
                    Packet = ReadPacket(Stream)
                    Reply.Append(Packet.Body)
                Loop While Packet.Body.Length >= 4000 OrElse Client.Available > 0

                LastResponse = Reply.ToString()
                Main.ConsoleLog.AppendText(LastResponse & vbNewLine)
            End Using
        Catch ex As Exception
            LogMessage("RCON command """ & Command & """ to " & IP & ":" & Port & " failed: " & ex.Message, 1)
        End Try
    End Sub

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

    Private Function ReadPacket(Stream As NetworkStream) As RconPacket
        Dim Size As Integer = BitConverter.ToInt32(ReadBytes(Stream, 4), 0)
        Dim Data() As Byte = ReadBytes(Stream, Size)
        Return New RconPacket With {
            .ID = BitConverter.ToInt32(Data, 0),
            .Type = BitConverter.ToInt32(Data, 4),
            .Body = Encoding.UTF8.GetString(Data, 8, Size - 10)
        }
    End Function

    Private Function ReadBytes(Stream As NetworkStream, Count As Integer) As Byte()
        Dim Data(Count - 1) As Byte
        Dim Received As Integer = 0
        While Received < Count
            Dim Read As Integer = Stream.Read(Data, Received, Count - Received)
            If Read = 0 Then Throw New Exception("The server closed the connection.")
            Received += Read
        End While
        Return Data
    End Function

    ''' <summary>
    ''' Fills the player list from the last "status" reply: name, user ID and address without its
    ''' port, with the country flag of the address. A bot has no address and gets flag 0.
    ''' </summary>
    Public Sub ListPlayersRCON()
        Main.PlayerList.Items.Clear()
        Main.PlayerList.SmallImageList = Main.Flags
        Dim PlayerLines As Boolean = False
        For Each Line As String In LastResponse.Split({vbLf}, StringSplitOptions.None)
            Line = Line.Trim()
            If Line.StartsWith("---------players") Then
                PlayerLines = True
            ElseIf Line.StartsWith("#end") Then
                Exit For
            ElseIf PlayerLines AndAlso Line.Contains("'") Then
                ' id, time, ping, loss, state, rate and address come before the quoted name.
                Dim Fields() As String = Line.Substring(0, Line.IndexOf("'")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim Address As String = ""
                For Each Field As String In Fields
                    If Field.Contains(":") AndAlso IsValidIP(Field.Split(":"c)(0)) Then Address = Field.Split(":"c)(0)
                Next
                With Main.PlayerList.Items.Add(Line.Substring(Line.IndexOf("'") + 1, Line.LastIndexOf("'") - Line.IndexOf("'") - 1))
                    .SubItems.Add(Fields(0))
                    .SubItems.Add(Address)
                    .ImageIndex = GetCountryByIP(Address)
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the player list with an A2S_PLAYER query to the selected server: name, index and the
    ''' time connected.
    ''' </summary>
    Public Sub ListPlayersA2S()
        Main.PlayerList.Items.Clear()
        Main.PlayerList.SmallImageList = Main.Main_ImageList
        Try
            Dim Reply() As Byte = A2SQuery(Main.ServerList.SelectedItems(0).SubItems(1).Text, CInt(Main.ServerList.SelectedItems(0).SubItems(2).Text), {&HFF, &HFF, &HFF, &HFF, &H55, &HFF, &HFF, &HFF, &HFF})
            ' Header, player count, then index, name, score and seconds connected for each player.
            Dim Position As Integer = 6
            For Player As Integer = 1 To Reply(5)
                Dim Index As Byte = Reply(Position)
                Position += 1
                Dim Name As String = ReadString(Reply, Position)
                Dim Seconds As Single = BitConverter.ToSingle(Reply, Position + 4)
                Position += 8
                With Main.PlayerList.Items.Add(Name)
                    .SubItems.Add(Index.ToString())
                    .SubItems.Add(TimeSpan.FromSeconds(Seconds).ToString("hh\:mm\:ss"))
                    .ImageIndex = 8
                End With
            Next
        Catch ex As Exception
            LogMessage("Couldn't read the player list: " & ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' A2S_INFO query: the server's name, map and "players/max (bots Bots)". It touches no form,
    ''' so BackgroundWorker1 may call it.
    ''' </summary>
    Public Function ServerInfo(IP As String, Port As Integer) As String()
        Dim Request As New List(Of Byte)({&HFF, &HFF, &HFF, &HFF, &H54})
        Request.AddRange(Encoding.ASCII.GetBytes("Source Engine Query" & Chr(0)))
        Dim Reply() As Byte = A2SQuery(IP, Port, Request.ToArray())
        ' Header, protocol, then name, map, folder and game, the app ID, players, max players, bots.
        Dim Position As Integer = 6
        Dim Name As String = ReadString(Reply, Position)
        Dim Map As String = ReadString(Reply, Position)
        ReadString(Reply, Position)
        ReadString(Reply, Position)
        Position += 2
        Return {Name, Map, Reply(Position) & "/" & Reply(Position + 1) & " (" & Reply(Position + 2) & " Bots)"}
    End Function

    ''' <summary>
    ''' Sends an A2S request and returns the reply. A server that answers with a challenge
    ''' (0x41) gets the request again with that number: appended to A2S_INFO, in place of the
    ''' FF FF FF FF of A2S_PLAYER.
    ''' </summary>
    Private Function A2SQuery(IP As String, Port As Integer, Request() As Byte) As Byte()
        Using Client As New UdpClient()
            Client.Client.ReceiveTimeout = 3000
            Client.Connect(IP, Port)
            Client.Send(Request, Request.Length)
            Dim Sender As IPEndPoint = Nothing
            Dim Reply() As Byte = Client.Receive(Sender)
            If Reply(4) = &H41 Then
                Dim Challenged() As Byte = Request.Take(If(Request(4) = &H55, 5, Request.Length)).Concat(Reply.Skip(5).Take(4)).ToArray()
                Client.Send(Challenged, Challenged.Length)
                Reply = Client.Receive(Sender)
            End If
            Return Reply
        End Using
    End Function

    Private Function ReadString(Data() As Byte, ByRef Position As Integer) As String
        Dim Ending As Integer = Array.IndexOf(Data, CByte(0), Position)
        Dim Text As String = Encoding.UTF8.GetString(Data, Position, Ending - Position)
        Position = Ending + 1
        Return Text
    End Function
End Module

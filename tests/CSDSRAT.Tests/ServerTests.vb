''' <summary>The server list, the player lists and the commands sent to the stand-in server.</summary>
Public Class ServerTests
    <Fact>
    Public Sub RefreshShowsNameMapPlayersAndPing()
        OnUI(Sub()
                 StandIn.Restart()
                 ' After Restart the test server has its two players and no bots, and it reports
                 ' 16 as the maximum, which gives 2/16 (0 Bots).
                 Dim Row As ListViewItem = WithStandIn().ServerList.Items(0)
                 Assert.Equal("Counter-Strike 2 Stand-in Server", Row.Text)
                 Assert.Equal("de_dust2", Row.SubItems(3).Text)
                 Assert.Equal("2/16 (0 Bots)", Row.SubItems(4).Text)
                 ' The ping is measured, so only its form is checked.
                 Assert.Matches("^\d+ ms$", Row.SubItems(5).Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ReloadReadsServersXmlAndAServerThatDoesNotAnswerShowsTheError()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 Dim Servers As XElement = StandIn.ServersXml()
                 ' Nothing listens on a free port, so the query to this added server fails; its
                 ' row must show the error text while the first row still shows the test server's
                 ' name.
                 Servers.Add(<Server><Name>Gone</Name><IP>127.0.0.1</IP><Port><%= StandIn.FreePort() %></Port><Password>x</Password><WSMaps/></Server>)
                 File.WriteAllText(StartupFile("Servers.xml"), Servers.ToString())
                 Form.ReloadServerList.PerformClick()
                 Assert.Equal(2, Form.ServerList.Items.Count)
                 Assert.True(WaitFor(Function() Form.ServerList.Items(1).Text.StartsWith("Error: ")))
                 Assert.Equal("Counter-Strike 2 Stand-in Server", Form.ServerList.Items(0).Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub RconModeListsPlayersWithUserIdAddressAndFlag()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn("Rcon")
                 Form.NumOfBots.Value = 1
                 ' bot_quota 1 makes the test server's status list one bot, numbered 100 + 1 = 101
                 ' and listed without an address.
                 ClickOn(Form.SetBotQuotaButton)
                 Form.ServerList.Items(0).Selected = False
                 ' Deselecting and then reselecting the row makes the form load the player list
                 ' again, so the bot added above appears in it.
                 Form.ServerList.Items(0).Selected = True
                 Dim Rows = Form.PlayerList.Items.Cast(Of ListViewItem).Select(Function(Row) Row.Text & "|" & Row.SubItems(1).Text & "|" & Row.SubItems(2).Text & "|" & Row.ImageIndex)
                 ' 81.2.69.160 is in GB (flag 7), 8.8.8.8 in the US (flag 6); a bot has no address.
                 Assert.Equal({"Alice|2|81.2.69.160|7", "Bob|3|8.8.8.8|6", "Bot1|101||0"}, Rows)
             End Sub)
    End Sub

    <Fact>
    Public Sub A2SModeListsPlayersWithIndexAndTime()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn("A2S")
                 Form.ServerList.Items(0).Selected = False
                 Form.ServerList.Items(0).Selected = True
                 ' In A2S mode the list comes from A2S_PLAYER, which the test server fills only
                 ' with human players, indexed from 0, so Bob's index is 1.
                 Assert.Equal({"Alice", "Bob"}, Form.PlayerList.Items.Cast(Of ListViewItem).Select(Function(Row) Row.Text))
                 Assert.Equal("1", Form.PlayerList.Items(1).SubItems(1).Text)
                 ' The duration arrives as seconds and is shown as hours, minutes and seconds.
                 Assert.Matches("^\d\d:\d\d:\d\d$", Form.PlayerList.Items(1).SubItems(2).Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PlayerMenuSendsEachActionForTheSelectedPlayer()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn("Rcon")
                 ' Row 1 is Bob, whose user ID is 3, so every ID-based action below must carry 3;
                 ' the kick by name uses row 0, Alice.
                 Form.PlayerList.Items(1).Selected = True
                 For Each Item As ToolStripMenuItem In {Form.KickPlayerVoteKickToolStripMenuItem, Form.BanPlayer1Hour, Form.BanPlayerPermanent, Form.MutePlayer, Form.UnmutePlayer, Form.KickPlayerByIDToolStripMenuItem}
                     Item.PerformClick()
                 Next
                 Form.PlayerList.Items(0).Selected = True
                 Form.KickPlayerByNameToolStripMenuItem.PerformClick()
                 Assert.All({"callvote kick 3", "banid 60 3", "banid 0 3", "voice_mute 3", "voice_unmute 3", "kickid 3", "kick Alice"}, Sub(Command) Assert.True(StandIn.Received(Command), Command))
                 Form.RefreshServerList.PerformClick()
                 ' kickid 3 removes Bob and kick Alice removes Alice from the test server's state,
                 ' while the vote kick, ban and mute commands leave it unchanged, so the refresh
                 ' shows 0 humans.
                 Assert.True(WaitFor(Function() Form.ServerList.Items(0).SubItems(4).Text = "0/16 (0 Bots)"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ServerActionsSendTheirCommands()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 Form.HostName.Text = "Renamed server"
                 ClickOn(Form.ChangeHostName)
                 ' The host name box is cleared after the command is sent.
                 Assert.Equal("", Form.HostName.Text)
                 Form.ServerPassword.Text = "join"
                 ClickOn(Form.ChangeSVPassword)
                 ClickOn(Form.ExecCFG)
                 ClickOn(Form.EnableCheats)
                 ClickOn(Form.ChangeFFValue)
                 Form.NumOfBots.Value = 0
                 ' Setting 0 bots is expected to send bot_quota 0, bot_kick and bot_quota_Mode
                 ' fill, all checked below.
                 ClickOn(Form.SetBotQuotaButton)
                 Form.CTName.Text = "Blue"
                 ClickOn(Form.ChangeTeamNames)
                 ClickOn(Form.SwapTeams)
                 ClickOn(Form.ScrambleTeams)
                 ClickOn(Form.RestartGameNow)
                 ClickOn(Form.PauseMatchbtn)
                 Assert.All({"hostname ""Renamed server""", "sv_password join", "exec server.cfg", "sv_cheats 0", "mp_friendlyfire 1", "bot_quota 0", "bot_kick", "bot_quota_Mode fill", "mp_teamname_1 Blue", "mp_swapteams", "mp_scrambleteams", "mp_restartgame 5", "mp_pause_match"}, Sub(Command) Assert.True(StandIn.Received(Command), Command))
                 ' Only CTName was filled in, which gives mp_teamname_1, so no command for the
                 ' other team name may be sent.
                 Assert.DoesNotContain("RCON: mp_teamname_2 ", StandIn.Lines())
                 ' The test server stores the hostname without its quotes, so the row shows the
                 ' plain new name after a refresh.
                 Assert.True(WaitFor(Function() Form.ServerList.Items(0).Text = "Renamed server"))

                 ' Stop Server asks for confirmation first; after Yes it sends quit, and the test
                 ' server process exits on quit.
                 OnDialogs(Press("Yes"))
                 Form.StopServer.PerformClick()
                 Assert.True(StandIn.Received("quit"))
             End Sub)
    End Sub

    <Fact>
    Public Sub BroadcastSendsEachLineWithItsColors()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 ' The empty middle line must be skipped, and [RED] must be sent as character 2 in
                 ' front of the text.
                 Form.BroadCastText.Text = "[RED]First line" & vbNewLine & vbNewLine & "Second line"
                 ClickOn(Form.SendBroadcastMessageNow)
                 Assert.True(StandIn.Received("Say " & Chr(2) & "First line"))
                 Assert.True(StandIn.Received("Say Second line"))
                 ' Exactly two Say commands show that the blank line sent nothing.
                 Assert.Equal(2, StandIn.Lines().Count(Function(Line) Line.StartsWith("RCON: Say ")))

                 ' The timer sends it again, also while another tab is shown.
                 Form.TabControl1.SelectedTab = Form.TabPage3
                 ' The tick handler is not public, so it is invoked through reflection instead of
                 ' waiting for the timer; switching tabs first shows that it works while another
                 ' tab is shown.
                 GetType(Global.CSDSRAT.Main).GetMethod("BroadCastTimerTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, Nothing)
                 ' The tick sends both lines again, so 2 + 2 = 4 Say commands.
                 Assert.Equal(4, StandIn.Lines().Count(Function(Line) Line.StartsWith("RCON: Say ")))
             End Sub)
    End Sub

    <Fact>
    Public Sub ConsoleCommandShowsTheReply()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 Form.CommandToSend.Text = "status"
                 ClickOn(Form.SendRCONCommand)
                 ' The console log echoes the command after a ] prompt, followed by the server's
                 ' reply.
                 Assert.Contains("] status", Form.ConsoleLog.Text)
                 Assert.Contains("hostname  : Counter-Strike 2 Stand-in Server", Form.ConsoleLog.Text)
                 Assert.Equal("", Form.CommandToSend.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub WrongRconPasswordIsLoggedAsAnError()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 ' The test server answers a wrong password with ID -1 in its auth response and
                 ' closes the connection; this must appear as an error entry in the log list, with
                 ' image 1.
                 Global.CSDSRAT.RCON.SendRCONCommand("127.0.0.1", StandIn.Port, "wrong", "sv_cheats 1")
                 Dim Last As ListViewItem = Form.LogList.Items(Form.LogList.Items.Count - 1)
                 Assert.Contains("password was refused", Last.SubItems(1).Text)
                 Assert.Equal(1, Last.ImageIndex)
                 ' The connection ends at login, so the command is never run.
                 Assert.DoesNotContain("RCON: sv_cheats 1", StandIn.Lines())
             End Sub)
    End Sub
End Class

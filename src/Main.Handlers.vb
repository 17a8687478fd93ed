Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports CSDSRAT.Functions

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MyAppName and MyAppVersion feed the window title, the tray icon tooltip, the AppVersion
    ''' label and the About box, so editing them here changes every one of those places at once.
    ''' </summary>
    Friend MyAppName As String = "Counter-Strike Dedicated Server Remote Admin Tool"
    Friend MyAppVersion As String = "2.0"
    ''' <summary>
    ''' Forms timers raise Tick on the UI thread, between other UI events. This one drives the
    ''' periodic server list refresh; Main_Shown sets its interval, attaches
    ''' ServerListDataUpdaterTick and starts it, and both exit paths stop it.
    ''' </summary>
    Dim ServerListDataUpdater As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Repeats the broadcast text on the interval taken from BroadcastMinutes. Main_Shown attaches
    ''' its handler once, and BroadcastCheckBox_CheckedChanged starts and stops it.
    ''' </summary>
    Dim BroadCastTimer As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Holds one timer per enabled scheduled task while tasks are running.
    ''' StartStopScheduledTasks_Click fills it on start and stops, disposes and empties it on stop,
    ''' so the list is empty whenever tasks are stopped.
    ''' </summary>
    Friend TimerList As New List(Of System.Windows.Forms.Timer)
    ''' <summary>
    ''' Used when MapListSource is "Default". Each name becomes both the pair's Key, sent with
    ''' changelevel, and its Value, the text shown in maplist.
    ''' </summary>
    Dim DefaultMapList As New List(Of String) From {"de_dust2", "cs_office", "de_anubis", "de_ancient", "de_inferno", "cs_italy", "de_mirage", "de_nuke", "de_overpass", "de_vertigo", "de_thera", "de_mills", "de_memento", "de_assembly", "ar_pool_day", "ar_baggage"}
    ''' <summary>
    ''' Chat entries gathered by the listener thread. They are added only through BeginInvoke, so
    ''' the list is only changed on the UI thread. EnableChatReading_Click empties it on each enable
    ''' and disable.
    ''' </summary>
    Dim ChatLog As New List(Of String)

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any code here
    ''' touches a control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs once, before the form is first shown. It stops at the database check. Otherwise it sets
    ''' the titles and default selections, loads every data file in a fixed order and selects the
    ''' first server.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        LogMessage("Application started.")
        LogMessage("Looking for GeoLite2-Country database...")

        ' The GeoLite2 database must sit beside the executable.
        If Not System.IO.File.Exists(Application.StartupPath & "\GeoLite2-Country.mmdb") Then
            MsgBox("GeoLite2-Country.mmdb file not found!", MsgBoxStyle.Critical, "Error")
            ' Application.Exit only asks the message loops to end and then returns, so Exit Sub is
            ' still needed to keep the rest of Load from running.
            Application.Exit()
            Exit Sub
        End If

        LogMessage("GeoLite2-Country database found!")
        Me.Text = MyAppName & " v" & MyAppVersion
        ' The tray tooltip uses a short name, while the window title uses the full MyAppName.
        Me.Main_NotifyIcon.Text = "CSDSRAT v" & MyAppVersion
        Me.Main_NotifyIcon.Visible = True
        Me.AppVersion.Text = " v" & MyAppVersion

        ' The Click handlers compare these combo boxes' Text, so these starting indexes decide
        ' which command each button sends until the user picks another entry.
        Me.FriendlyFire.SelectedIndex = 0
        Me.svCheats.SelectedIndex = 1
        ' Setting SelectedIndex raises MapListSource_SelectedIndexChanged, so UpdateMaps already
        ' runs here, before the server list is loaded.
        Me.MapListSource.SelectedIndex = 0
        Me.BotQuotaMode.SelectedIndex = 1
        Me.PauseMatchCBO.SelectedIndex = 0
        ' The internal IP is looked up once and copied into MyInternalIP below.
        Me.MyIP.Text = GetInternalIP()
        ' MyIP can be edited and is the address EnableChatReading_Click binds the chat listener
        ' to. MyInternalIP keeps a copy of the looked-up internal address.
        Me.MyExternalIP.Text = GetExternalIP()
        Me.MyInternalIP.Text = Me.MyIP.Text
        ' Each Create call comes before its Load so the load always finds a file to read. Settings
        ' load first because AutoStartScheduledTasks is read below.
        Settings.CreateSettingsFile()
        Settings.LoadSettingsFromFile()
        CreateServersFile()
        LoadServersFromFile()
        CreateScheduleFile()
        LoadScheduleTasksFromFile()
        CreateMetaModINIFile()
        LoadMetamodCommands()
        CreateCStrikeSharpINIFile()
        LoadCStrikeSharpCommands()

        ' Both conditions are evaluated, because And does not short-circuit. Auto-start only runs
        ' with the setting on and at least one task listed.
        If Settings.AutoStartScheduledTasks = True And ScheduledTasksList.Items.Count > 0 Then
            ' Clicking the button runs the same start path as a manual start.
            StartStopScheduledTasks.PerformClick()
        End If

        ' Selecting the first row raises ServerList_SelectedIndexChanged, which fetches its
        ' players before the maps are updated.
        If ServerList.Items.Count > 0 Then
            ' Selecting the row raises ServerList_SelectedIndexChanged right away, on this thread.
            ServerList.Items(0).Selected = True
            ServerList.Items.Item(0).EnsureVisible()
            ' UpdateMaps runs after the selection, because the Workshop and Map group sources read
            ' the selected row's IP, port and password.
            UpdateMaps()
        End If
    End Sub


    ''' <summary>
    ''' Like most handlers below, this acts only on the first selected ServerList row, and it does
    ''' nothing when no row is selected or the input box is empty.
    ''' </summary>
    Private Sub ChangeHostName_Click(sender As Object, e As EventArgs) Handles ChangeHostName.Click

        If ServerList.SelectedItems.Count > 0 Then

            If Me.HostName.Text = "" Then
                Return
            Else
                ' Every RCON call takes the IP from subitem 1, the port from subitem 2 and the
                ' RCON password from subitem 6. CInt throws if the port text is not numeric. The
                ' hostname is wrapped in double quotes so a name with spaces arrives as one
                ' argument.
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "hostname " & Chr(34) & Me.HostName.Text & Chr(34))

                ' Refreshes the list so the new hostname appears. The refresh is skipped if a
                ' refresh is already running.
                If BackgroundWorker1.IsBusy <> True Then
                    BackgroundWorker1.RunWorkerAsync()
                End If

                ' The box is cleared only after the command was handed to SendRCONCommand.
                Me.HostName.Text = ""
            End If
        Else
            Return
        End If

    End Sub

    Private Sub ReloadServerList_Click(sender As Object, e As EventArgs) Handles ReloadServerList.Click
        ' The rows are rebuilt from the servers file first, so the refresh below queries the
        ' reloaded list. RefreshServerList_Click only re-queries the rows already shown.
        LoadServersFromFile()

        If BackgroundWorker1.IsBusy <> True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub RefreshServerList_Click(sender As Object, e As EventArgs) Handles RefreshServerList.Click
        If BackgroundWorker1.IsBusy <> True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs after the window first appears, so the first query pass and the timers start only once
    ''' the form is visible.
    ''' </summary>
    Private Sub Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Turns off the cross-thread check for every control in the application, so
        ' BackgroundWorker1 and the timer callbacks can touch controls without raising
        ' InvalidOperationException.
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        ' The first refresh starts at once instead of waiting a full 10 s interval for the first
        ' tick.
        BackgroundWorker1.RunWorkerAsync()
        ' The server list refreshes every 10000 ms, which is 10 seconds.
        ServerListDataUpdater.Interval = 10000
        ' ServerListDataUpdaterTick takes no arguments, and VB's relaxed delegate conversion lets it
        ' handle Tick. If the worker is still busy when a tick arrives, that tick is dropped rather
        ' than queued.
        AddHandler ServerListDataUpdater.Tick, AddressOf ServerListDataUpdaterTick
        ServerListDataUpdater.Start()
        ' The handler is attached once here. The timer itself only starts when BroadcastCheckBox
        ' is checked.
        AddHandler BroadCastTimer.Tick, AddressOf BroadCastTimerTick
        CheckForNewVersion()
    End Sub


    Private Sub ServerListDataUpdaterTick()

        ' RunWorkerAsync throws InvalidOperationException while the worker is already running. The
        ' IsBusy check turns a tick that comes during a long refresh into a no-op.
        If BackgroundWorker1.IsBusy <> True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub


    Private Sub SendRCONCommand_Click(sender As Object, e As EventArgs) Handles SendRCONCommand.Click

        If ServerList.SelectedItems.Count > 0 Then
            If CommandToSend.Text = "" Then
                Return
            Else
                ' The text is sent exactly as typed, with no quoting or checks beyond being
                ' non-empty.
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, CommandToSend.Text)
                ' The box is cleared after sending so the next command starts empty. On tab 3,
                ' Enter reaches this handler because TabControl1_SelectedIndexChanged makes this
                ' button the AcceptButton.
                CommandToSend.Text = ""
            End If
        Else
            Return
        End If

    End Sub

    Private Sub SetBotQuotaButton_Click(sender As Object, e As EventArgs) Handles SetBotQuotaButton.Click


        If ServerList.SelectedItems.Count > 0 Then

            ' The quota is lowered before bot_kick so that the kicked bots are not added back to
            ' meet the old quota. The 500 ms pause blocks the UI thread.
            If Me.NumOfBots.Value = 0 Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "bot_quota 0")
                Thread.Sleep(500)
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "bot_kick")
            Else
                ' NumOfBots.Value is a Decimal, so a value of 5 with no decimal places goes out as
                ' "bot_quota 5".
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "bot_quota " & Me.NumOfBots.Value.ToString)
            End If
            ' The quota mode is sent in both branches, after the quota command.
            RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "bot_quota_Mode " & Me.BotQuotaMode.Text)

            ' Re-queries the rows after the change. The same IsBusy guard skips the refresh if one
            ' is already running.
            If BackgroundWorker1.IsBusy <> True Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub


    Private Sub ChangeSVPassword_Click(sender As Object, e As EventArgs) Handles ChangeSVPassword.Click

        If ServerList.SelectedItems.Count > 0 Then
            ' An empty box sends nothing, so this handler cannot be used to clear the server
            ' password.
            If Not Me.ServerPassword.Text = "" Then
                ' The password is appended as typed, without quotes.
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "sv_password " & Me.ServerPassword.Text)
            End If
        End If
    End Sub


    Private Sub ExecCFG_Click(sender As Object, e As EventArgs) Handles ExecCFG.Click

        If ServerList.SelectedItems.Count > 0 Then
            If Not Me.CfgFile.Text = "" Then
                ' The file name goes to exec unquoted, exactly as typed.
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "exec " & Me.CfgFile.Text)
            End If
        End If
    End Sub


    Private Sub JoinServer_Click(sender As Object, e As EventArgs) Handles JoinServer.Click

        If ServerList.SelectedItems.Count > 0 Then

            Try
                System.Diagnostics.Process.Start("steam://connect/" & Me.ServerList.SelectedItems.Item(0).SubItems(1).Text & ":" & Me.ServerList.SelectedItems.Item(0).SubItems(2).Text)
                ' Logged only when Process.Start returned without throwing.
                LogMessage("Joining server " & Me.ServerList.SelectedItems.Item(0).SubItems(1).Text & ":" & Me.ServerList.SelectedItems.Item(0).SubItems(2).Text)
            Catch ex As Exception
                MsgBox("Unable to launch CS2 using steam URI: (steam://connect/ip:port)." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error")
                LogMessage("Unable to launch CS2 using steam URI" & vbNewLine & vbNewLine & ex.Message, 1)
            End Try

        End If
    End Sub

    Private Sub Exit_MnuButton_Click(sender As Object, e As EventArgs) Handles Exit_MnuButton.Click
        ' The tray icon is hidden before exit so it does not linger in the notification area.
        Main_NotifyIcon.Visible = False
        ' Application.Exit below also raises FormClosing, so Main_FormClosing's cleanup still runs
        ' on this path.
        ServerListDataUpdater.Stop()
        Application.Exit()
    End Sub

    Private Sub StopServer_Click(sender As Object, e As EventArgs) Handles StopServer.Click

        If ServerList.SelectedItems.Count > 0 Then

            ' The quit command is sent only after the user answers Yes. Any other answer sends
            ' nothing.
            If MessageBox.Show("You're about to SHUTDOWN the server. Continue?.", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "quit")
                LogMessage("Server shutdown command sent.")
            End If
        End If
    End Sub

    Private Sub ChangeFFValue_Click(sender As Object, e As EventArgs) Handles ChangeFFValue.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' Only the exact texts "ON" and "OFF" send a command. Any other text sends nothing.
            If Me.FriendlyFire.Text = "ON" Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_friendlyfire 1")
            ElseIf Me.FriendlyFire.Text = "OFF" Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_friendlyfire 0")
            End If
        End If
    End Sub

    Private Sub EnableCheats_Click(sender As Object, e As EventArgs) Handles EnableCheats.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' As with friendly fire, only "ON" and "OFF" send a command, mapped to 1 and 0. Load
            ' preselects index 1.
            If Me.svCheats.Text = "ON" Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "sv_cheats 1")
            ElseIf Me.svCheats.Text = "OFF" Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "sv_cheats 0")
            End If
        End If
    End Sub

    Private Sub PauseMatchbtn_Click(sender As Object, e As EventArgs) Handles PauseMatchbtn.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' Only the exact texts "Pause" and "Unpause" send a command.
            If PauseMatchCBO.Text = "Pause" Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_pause_match")
            ElseIf PauseMatchCBO.Text = "Unpause" Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_unpause_match")
            End If
        End If
    End Sub

    Private Sub ScrambleTeams_Click(sender As Object, e As EventArgs) Handles ScrambleTeams.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' Sent with no argument and without asking for confirmation, unlike StopServer.
            RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_scrambleteams")
        End If
    End Sub

    Private Sub SwapTeams_Click(sender As Object, e As EventArgs) Handles SwapTeams.Click
        If ServerList.SelectedItems.Count > 0 Then
            RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_swapteams")
        End If
    End Sub

    Private Sub RestartGameNow_Click(sender As Object, e As EventArgs) Handles RestartGameNow.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' The numeric value is passed as the restart delay argument.
            RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_restartgame " & Me.RestartGameSeconds.Value.ToString)
        End If
    End Sub

    Private Sub ChangeTeamNames_Click(sender As Object, e As EventArgs) Handles ChangeTeamNames.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' Each team name is sent only when its box is filled, so one name can be changed
            ' alone.
            If Not Me.CTName.Text = "" Then
                ' CTName goes to mp_teamname_1 and TName to mp_teamname_2. Each is appended
                ' unquoted.
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_teamname_1 " & Me.CTName.Text)
            End If
            If Not Me.TName.Text = "" Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "mp_teamname_2 " & Me.TName.Text)
            End If
        End If
    End Sub

    Private Sub SendBroadcastMessageNow_Click(sender As Object, e As EventArgs) Handles SendBroadcastMessageNow.Click

        If ServerList.SelectedItems.Count > 0 Then

            ' Send broadcast messages via RCON line by line to prevent game chat overflow
            If Me.BroadCastText.Text = "" Then
                Return
            Else
                ' Lines splits the text at line breaks, so "a", a blank line and "b" give three
                ' entries and two commands, in the order typed.
                For Each line As String In BroadCastText.Lines
                    ' Empty lines are skipped. Every other line becomes its own "Say" command.
                    If line <> "" Then
                        ' Check broadcast text for color settings
                        Dim message As String = line.Replace("[RED]", Chr(2))
                        ' Each tag becomes one control character, and Replace is case-sensitive,
                        ' so "[red]" stays literal text. For example, "[RED]Go [WHITE]now" becomes
                        ' Chr(2) & "Go " & Chr(1) & "now". Tags not listed here pass through
                        ' unchanged.
                        message = message.Replace("[WHITE]", Chr(1))
                        message = message.Replace("[PURPLE]", Chr(14))
                        message = message.Replace("[GREEN]", Chr(4))
                        message = message.Replace("[GOLD]", Chr(16))
                        message = message.Replace("[BLUE]", Chr(11))
                        ' Each line is its own RCON call, so a five-line text makes five calls to
                        ' the selected server.
                        RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "Say " & message)
                    End If
                Next
                ' Logged once per click, not once per line.
                LogMessage("Broadcast message sent.")
            End If
        End If
    End Sub


    Private Sub LogList_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LogList.MouseDoubleClick

        If LogList.SelectedItems.Count > 0 Then

            Try
                ' Item text is the dialog title and subitem 1 the body. Rows without a subitem 1
                ' are ignored silently.
                MsgBox(LogList.SelectedItems.Item(0).SubItems(1).Text, vbOKOnly Or MsgBoxStyle.Information, LogList.SelectedItems.Item(0).Text())
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The refresh timer is stopped first so no new worker run starts during close.
        Me.ServerListDataUpdater.Stop()

        ' IsBusy is checked first because a worker that is not running has nothing to cancel.
        If BackgroundWorker1.IsBusy Then
            ' CancelAsync only sets CancellationPending, and it throws unless
            ' WorkerSupportsCancellation is True.
            BackgroundWorker1.CancelAsync()
        End If

        ' The icon is hidden here too, for closes that do not go through Exit_MnuButton.
        Me.Main_NotifyIcon.Visible = False

        Try
            ' The listener is stopped and released. For clientThread only the reference is
            ' cleared. Errors are swallowed so closing always continues.
            If Listener IsNot Nothing Then
                Listener.Stop()
                Listener = Nothing
            End If

            If clientThread IsNot Nothing Then
                clientThread = Nothing
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadMSGFromFile_Click(sender As Object, e As EventArgs) Handles LoadMSGFromFile.Click

        Try
            Dim opf As New OpenFileDialog
            ' Message files default to the Messages folder beside the executable.
            opf.InitialDirectory = Application.StartupPath & "\Messages"
            opf.Multiselect = False
            opf.Filter = ".say message files (*.say)|*.say"
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so the dialog's browsing does not change later relative paths.
            opf.RestoreDirectory = True

            If opf.ShowDialog = DialogResult.OK Then
                ' The file's contents replace the current text rather than being appended.
                BroadCastText.Text = File.ReadAllText(opf.FileName)
            End If
        Catch ex As Exception
            MsgBox("Couldn't read file contents." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub SaveMSGToFile_Click(sender As Object, e As EventArgs) Handles SaveMSGToFile.Click

        Try
            Dim svf As New SaveFileDialog
            ' Uses the same Messages folder and .say filter as LoadMSGFromFile_Click, so saved
            ' files show up there for loading.
            svf.InitialDirectory = Application.StartupPath & "\Messages"
            svf.Filter = ".say message files (*.say)|*.say"
            svf.RestoreDirectory = True

            If svf.ShowDialog = DialogResult.OK Then
                ' False overwrites the file instead of appending to it.
                My.Computer.FileSystem.WriteAllText(svf.FileName, BroadCastText.Text, False)
            End If
        Catch ex As Exception
            MsgBox("Couldn't save file contents." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Set Default Buttons
        If TabControl1.SelectedIndex = 1 Then
            Me.AcceptButton = SendBroadcastMessageNow
        ElseIf TabControl1.SelectedIndex = 3 Then
            Me.AcceptButton = SendRCONCommand
            ' Focus puts the caret in the input box, so typing can start right after switching
            ' tabs.
            Me.CommandToSend.Focus()
        ElseIf TabControl1.SelectedIndex = 4 Then
            Me.AcceptButton = SendChatMessage
            Me.ChatMessage.Focus()
        ElseIf TabControl1.SelectedIndex = 5 Then
            Me.AcceptButton = DeleteLog
        Else
            Me.AcceptButton = Nothing
        End If
    End Sub


    Private Sub ShowColorsHelp_Click(sender As Object, e As EventArgs) Handles ShowColorsHelp.Click
        ' Help text only. The tags it names are the ones SendBroadcastMessageNow_Click replaces.
        MsgBox(
            "HOW TO USE COLORS IN YOUR CHAT MESSAGES" & vbNewLine & vbNewLine &
            "Broadcast messages are sent via " & Chr(34) & "say" & Chr(34) & " rcon command And appears ingame as chat messages." & vbNewLine & vbNewLine &
            "To use colors, just right-click on the text input And a dropdown menu with color names will appear." & vbNewLine & vbNewLine &
            "Use the color tags ([RED], [BLUE], [GREEN],...) before the text you want to colorize." & vbNewLine & vbNewLine &
            "Example" & vbNewLine & vbNewLine &
            "[RED]This text will be red, [BLUE]This text will be blue And [GREEN]this text will be green." & vbNewLine & vbNewLine &
            "If no tag color Is used, the text will appear as white color on the game's chat." & vbNewLine & vbNewLine &
            "REMEMBER: Broadcast messages are sent line by line, do not use multiple lines if is not necesary to prevent chat spam." & vbNewLine &
            "", MsgBoxStyle.Information, "Help")
    End Sub

    Private Sub ServerList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ServerList.SelectedIndexChanged
        ' This event is also raised when the selection is cleared. The else branch then empties
        ' PlayerList.
        If ServerList.SelectedItems.Count > 0 Then

            ' Rows whose name starts with "Error:" are not queried for players.
            If ServerList.SelectedItems(0).Text.StartsWith("Error:") Then
                Return
            End If

            ' The mode is matched by exact string. Any value other than "Rcon" or "A2S" leaves
            ' PlayerList unchanged.
            If Settings.ServerQueryMode = "Rcon" Then
                ' Update current players
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "status")
                ' ListPlayersRCON is called right after the status command is sent, on the UI
                ' thread.
                RCON.ListPlayersRCON()
            ElseIf Settings.ServerQueryMode = "A2S" Then
                ' In A2S mode no RCON command is sent first, and nothing from the row is passed
                ' here.
                RCON.ListPlayersA2S()
            End If
        Else
            ' With no selection, the player list is emptied.
            PlayerList.Items.Clear()
        End If
    End Sub

    Private Sub ApplicationSettings_Click(sender As Object, e As EventArgs) Handles ApplicationSettings.Click
        ' Show is modeless, so the main form stays usable while settings are open.
        AppSettings.Show()
    End Sub

    Private Sub ManageServers_Click(sender As Object, e As EventArgs) Handles ManageServers.Click
        Servers.Show()
    End Sub

    Private Sub JoinServerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JoinServerToolStripMenuItem.Click
        ' Reuses JoinServer_Click, including its selection check and error message.
        JoinServer.PerformClick()
    End Sub


    Private Sub ConnectionStringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectionStringToolStripMenuItem.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' Produces console text of the form "connect ip:port" from subitems 1 and 2.
            Clipboard.SetText("connect " & ServerList.SelectedItems.Item(0).SubItems(1).Text() & ":" & ServerList.SelectedItems.Item(0).SubItems(2).Text())
        End If
    End Sub

    Private Sub IPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IPToolStripMenuItem.Click
        If ServerList.SelectedItems.Count > 0 Then
            Clipboard.SetText(ServerList.SelectedItems.Item(0).SubItems(1).Text())
        End If
    End Sub

    Private Sub PortToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PortToolStripMenuItem.Click
        If ServerList.SelectedItems.Count > 0 Then
            Clipboard.SetText(ServerList.SelectedItems.Item(0).SubItems(2).Text())
        End If
    End Sub

    Private Sub IPPortToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IPPortToolStripMenuItem.Click
        If ServerList.SelectedItems.Count > 0 Then
            Clipboard.SetText(ServerList.SelectedItems.Item(0).SubItems(1).Text() & ":" & ServerList.SelectedItems.Item(0).SubItems(2).Text())
        End If
    End Sub

    Private Sub RconPasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RconPasswordToolStripMenuItem.Click
        If ServerList.SelectedItems.Count > 0 Then
            Clipboard.SetText(ServerList.SelectedItems.Item(0).SubItems(6).Text())
        End If
    End Sub

    Private Sub MapNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MapNameToolStripMenuItem.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' Subitem 3 is the column BackgroundWorker1_DoWork fills from Info(1).
            Clipboard.SetText(ServerList.SelectedItems.Item(0).SubItems(3).Text())
        End If
    End Sub

    Private Sub MapCycleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MapCycleToolStripMenuItem.Click
        If ServerList.SelectedItems.Count > 0 Then
            ' The dialog is modal and receives the selected server's IP, port and RCON password.
            Dim WS As New WorkShopMaps
            WS.IP = ServerList.SelectedItems.Item(0).SubItems(1).Text()
            WS.Port = ServerList.SelectedItems.Item(0).SubItems(2).Text()
            WS.password = ServerList.SelectedItems.Item(0).SubItems(6).Text()
            ' ShowDialog blocks this form until the dialog closes. Port is handed over as text,
            ' not parsed.
            WS.ShowDialog()
        End If
    End Sub

    Private Sub DeleteLog_Click(sender As Object, e As EventArgs) Handles DeleteLog.Click
        ' Only the rows on screen are removed.
        LogList.Items.Clear()
    End Sub

    Private Sub KickPlayerByNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KickPlayerByNameToolStripMenuItem.Click

        If ServerList.SelectedItems.Count > 0 Then
            If PlayerList.SelectedItems.Count > 0 Then
                ' Kicking by name uses the player row's text. The other player actions use the ID
                ' in subitem 1.
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "kick " & PlayerList.SelectedItems(0).Text)
                LogMessage("Kicked player with name: " & PlayerList.SelectedItems(0).Text)
            End If
        End If
    End Sub

    Private Sub KickPlayerByIDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KickPlayerByIDToolStripMenuItem.Click

        If ServerList.SelectedItems.Count > 0 Then
            If PlayerList.SelectedItems.Count > 0 Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "kickid " & PlayerList.SelectedItems(0).SubItems(1).Text)
                LogMessage("Kicked player with ID: " & PlayerList.SelectedItems(0).SubItems(1).Text)
            End If
        End If
    End Sub

    Private Sub KickPlayerVoteKickToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KickPlayerVoteKickToolStripMenuItem.Click

        If ServerList.SelectedItems.Count > 0 Then
            If PlayerList.SelectedItems.Count > 0 Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "callvote kick " & PlayerList.SelectedItems(0).SubItems(1).Text)
                LogMessage("Vote kick started for player with ID: " & PlayerList.SelectedItems(0).SubItems(1).Text)
            End If
        End If
    End Sub

    Private Sub MutePlayer_Click(sender As Object, e As EventArgs) Handles MutePlayer.Click

        If ServerList.SelectedItems.Count > 0 Then
            If PlayerList.SelectedItems.Count > 0 Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "voice_mute " & PlayerList.SelectedItems(0).SubItems(1).Text)
                LogMessage("Voice mute for player with ID: " & PlayerList.SelectedItems(0).SubItems(1).Text)
            End If
        End If
    End Sub

    Private Sub UnmutePlayer_Click(sender As Object, e As EventArgs) Handles UnmutePlayer.Click

        If ServerList.SelectedItems.Count > 0 Then
            If PlayerList.SelectedItems.Count > 0 Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "voice_unmute " & PlayerList.SelectedItems(0).SubItems(1).Text)
                LogMessage("Voice unmute for player with ID: " & PlayerList.SelectedItems(0).SubItems(1).Text)
            End If
        End If
    End Sub

    Private Sub BanPlayer1Hour_Click(sender As Object, e As EventArgs) Handles BanPlayer1Hour.Click

        If ServerList.SelectedItems.Count > 0 Then
            If PlayerList.SelectedItems.Count > 0 Then
                ' The logged text treats 60 as one hour. The permanent ban below passes 0 in this
                ' position.
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "banid 60 " & PlayerList.SelectedItems(0).SubItems(1).Text)
                LogMessage("1 Hour ban for player with ID: " & PlayerList.SelectedItems(0).SubItems(1).Text)
            End If
        End If
    End Sub

    Private Sub BanPlayerPermanent_Click(sender As Object, e As EventArgs) Handles BanPlayerPermanent.Click

        If ServerList.SelectedItems.Count > 0 Then
            If PlayerList.SelectedItems.Count > 0 Then
                RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, "banid 0 " & PlayerList.SelectedItems(0).SubItems(1).Text)
                LogMessage("Permanent ban for player with ID: " & PlayerList.SelectedItems(0).SubItems(1).Text)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The interval is read only when the box becomes checked. Later edits to BroadcastMinutes have
    ''' no effect while it is checked, because the box is disabled.
    ''' </summary>
    Private Sub BroadcastCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles BroadcastCheckBox.CheckedChanged

        If BroadcastCheckBox.Checked Then
            ' Minutes are converted to milliseconds, so 5 minutes gives 300000. Timer.Interval
            ' throws if the value is below 1. CInt overflows past Int32.MaxValue ms, which is
            ' about 35791 minutes.
            BroadCastTimer.Interval = CInt(TimeSpan.FromMinutes(Convert.ToDouble(BroadcastMinutes.Value)).TotalMilliseconds)
            BroadCastTimer.Start()
            ' The minutes box stays locked while the timer runs, so the shown value always matches
            ' the active interval. Uncheck and re-check to apply a new value.
            BroadcastMinutes.Enabled = False
        Else
            ' Stopping keeps the handler attached, so checking again restarts the same timer with
            ' the newly read interval.
            BroadCastTimer.Stop()
            BroadcastMinutes.Enabled = True
        End If

    End Sub


    Private Sub BroadCastTimerTick()
        ' This reuses the manual send handler, so the same rules apply. Nothing is sent when no
        ' server is selected or the text is empty.
        SendBroadcastMessageNow_Click(SendBroadcastMessageNow, EventArgs.Empty)
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs off the UI thread: the rows are read and written back through Invoke, and the
        ' queries touch no control.
        For Each Row As ListViewItem In CType(Me.Invoke(New Func(Of ListViewItem())(Function() ServerList.Items.Cast(Of ListViewItem).ToArray())), ListViewItem())
            ' Cancellation is checked once per row, before its query, so a query already under way
            ' finishes first.
            If BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
            ' The stopwatch starts just before ServerInfo, so the ping shown, such as "42 ms", is
            ' how long that whole call took.
            Dim Watch As Stopwatch = Stopwatch.StartNew()
            Try
                ' A non-numeric port makes CInt throw here. The catch then marks only this row and
                ' the loop moves on.
                Dim Info() As String = RCON.ServerInfo(Row.SubItems(1).Text, CInt(Row.SubItems(2).Text))
                Dim Ping As String = Watch.ElapsedMilliseconds & " ms"
                ' Invoke waits until the UI thread has applied the values before the next row is
                ' queried.
                Me.Invoke(New MethodInvoker(Sub()
                                                Row.Text = Info(0)
                                                Row.SubItems(3).Text = Info(1)
                                                Row.SubItems(4).Text = Info(2)
                                                Row.SubItems(5).Text = Ping
                                            End Sub))
            Catch ex As Exception
                ' ServerList_SelectedIndexChanged checks the "Error: " prefix to skip player
                ' queries. The row's next successful refresh overwrites it.
                Me.Invoke(New MethodInvoker(Sub() Row.Text = "Error: " & ex.Message))
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Fills maplist from the chosen source. Each entry keeps the name shown and the map or
    ''' workshop ID that Change level sends.
    ''' </summary>
    Private Sub UpdateMaps()
        ' The list is rebuilt from scratch on every call.
        maplist.Items.Clear()
        ' DisplayMember "Value" shows each pair's Value. ChangeLevelNow_Click sends its Key.
        maplist.DisplayMember = "Value"
        If MapListSource.Text = "Default" Then
            For Each Map As String In DefaultMapList
                maplist.Items.Add(New KeyValuePair(Of String, String)(Map, Map))
            Next
        ElseIf ServerList.SelectedItems.Count > 0 Then
            Dim IP As String = ServerList.SelectedItems(0).SubItems(1).Text
            Dim Port As String = ServerList.SelectedItems(0).SubItems(2).Text
            If MapListSource.Text = "Workshop" Then
                Try
                    ' Servers.xml is read again on each call. Every Server element whose IP and
                    ' Port text equal the selected row's contributes its WSMaps/Map entries, with
                    ' ID as Key and Name as Value. The match is exact text, so "27015" and "
                    ' 27015" differ.
                    For Each Map As XElement In XDocument.Load(Application.StartupPath & "\Servers.xml").<Servers>.<Server>.Where(Function(S) S.<IP>.Value = IP AndAlso S.<Port>.Value = Port).<WSMaps>.<Map>
                        maplist.Items.Add(New KeyValuePair(Of String, String)(Map.<ID>.Value, Map.<Name>.Value))
                    Next
                Catch ex As Exception
                    ' A missing or malformed file is logged. Entries added before the error stay
                    ' in the list.
                    LogMessage("Error loading workshop maps from Servers.xml", 1)
                End Try
            ElseIf MapListSource.Text = "Map group" Then
                ' The reply names the map group on its first line, then one map a line.
                RCON.SendRCONCommand(IP, CInt(Port), ServerList.SelectedItems(0).SubItems(6).Text, "print_mapgroup_sv")
                ' RemoveEmptyEntries drops blank lines, and Skip(1) drops the first line. A reply
                ' of "group", "de_dust2", a blank line and "de_nuke" therefore gives two maps.
                ' Trim also strips a trailing carriage return, and whitespace-only lines are
                ' skipped.
                For Each Map As String In RCON.LastResponse.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Skip(1)
                    If Map.Trim() <> "" Then maplist.Items.Add(New KeyValuePair(Of String, String)(Map.Trim(), Map.Trim()))
                Next
            End If
        End If
        ' Preselecting the first map gives ChangeLevelNow_Click a SelectedItem without a click.
        If maplist.Items.Count > 0 Then maplist.SelectedIndex = 0
    End Sub

    Private Sub MapListSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MapListSource.SelectedIndexChanged
        ' Changing the source refills the list right away for the currently selected server.
        UpdateMaps()
    End Sub

    Private Sub ChangeLevelNow_Click(sender As Object, e As EventArgs) Handles ChangeLevelNow.Click
        If ServerList.SelectedItems.Count > 0 AndAlso maplist.SelectedItem IsNot Nothing Then
            ' SelectedItem is an Object holding the boxed pair, converted back here.
            Dim Map As KeyValuePair(Of String, String) = maplist.SelectedItem
            ' The command follows the source shown now. "Workshop" sends host_workshop_map with
            ' the workshop ID, and every other source sends changelevel with the map name.
            RCON.SendRCONCommand(ServerList.SelectedItems(0).SubItems(1).Text(), CInt(ServerList.SelectedItems(0).SubItems(2).Text()), ServerList.SelectedItems(0).SubItems(6).Text, If(MapListSource.Text = "Workshop", "host_workshop_map ", "changelevel ") & Map.Key)
            ' Re-queries the rows so the map column can update once the server reports the change.
            If BackgroundWorker1.IsBusy <> True Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The four values are asked for in turn. The time is not checked here;
    ''' StartStopScheduledTasks_Click parses it when tasks start.
    ''' </summary>
    Private Sub AddScheduleTaskButton_Click(sender As Object, e As EventArgs) Handles AddScheduleTaskButton.Click
        Dim DefaultHost As String = ""
        Dim DefaultPassword As String = ""
        If ServerList.SelectedItems.Count > 0 Then
            ' Defaults come from the selected server, in the ip:port form that RunScheduledTask
            ' splits at the colon.
            DefaultHost = ServerList.SelectedItems(0).SubItems(1).Text & ":" & ServerList.SelectedItems(0).SubItems(2).Text
            DefaultPassword = ServerList.SelectedItems(0).SubItems(6).Text
        End If

        ' An empty answer cancels.
        Dim TaskTime As String = InputBox("Input the time of the task (HH:mm):", "Add a new task", DateTime.Now.ToString("HH:mm"))
        If TaskTime = "" Then Exit Sub
        Dim TaskCommand As String = InputBox("Input the command to send:", "Add a new task", "")
        If TaskCommand = "" Then Exit Sub
        Dim TaskHost As String = InputBox("Input the server host (ip:port):", "Add a new task", DefaultHost)
        If TaskHost = "" Then Exit Sub
        Dim TaskPassword As String = InputBox("Input the RCON password:", "Add a new task", DefaultPassword)
        If TaskPassword = "" Then Exit Sub

        Try
            ' Loads the whole file, appends a Task under the root and saves it back, so the other
            ' tasks and their order are kept. Trigger is written as Day and Status as Enabled.
            Dim ScheduleFile As XDocument = XDocument.Load(Application.StartupPath & "\Schedule.xml")
            ScheduleFile.Root.Add(<Task>
                                      <Trigger>Day</Trigger>
                                      <Time><%= TaskTime %></Time>
                                      <Command><%= TaskCommand %></Command>
                                      <Status>Enabled</Status>
                                      <Host><%= TaskHost %></Host>
                                      <Password><%= TaskPassword %></Password>
                                  </Task>)
            ScheduleFile.Save(Application.StartupPath & "\Schedule.xml")
        Catch ex As Exception
            MsgBox("Couldn't write data to the scheduled tasks file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        ' The list is reloaded from the file even after a failure, so it shows what the file holds
        ' rather than the attempted change.
        LoadScheduleTasksFromFile()
    End Sub

    Private Sub DeleteScheduleTaskButton_Click(sender As Object, e As EventArgs) Handles DeleteScheduleTaskButton.Click
        If ScheduledTasksList.SelectedItems.Count > 0 Then
            If MessageBox.Show("Delete the selected task?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                Try
                    ' The list shows the tasks in file order.
                    Dim ScheduleFile As XDocument = XDocument.Load(Application.StartupPath & "\Schedule.xml")
                    ' The index of the first selected row picks the Task element at the same
                    ' position.
                    ScheduleFile.<Tasks>.<Task>(ScheduledTasksList.SelectedIndices(0)).Remove()
                    ScheduleFile.Save(Application.StartupPath & "\Schedule.xml")
                Catch ex As Exception
                    MsgBox("Couldn't write data to the scheduled tasks file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
                End Try
                LoadScheduleTasksFromFile()
            End If
        End If
    End Sub

    Private Sub StartStopScheduledTasks_Click(sender As Object, e As EventArgs) Handles StartStopScheduledTasks.Click
        ' The caption holds the state, as with EnableChatReading, so these strings must match
        ' exactly, including the "&".
        If StartStopScheduledTasks.Text = "&Start task(s)" Then
            StartStopScheduledTasks.Text = "&Stop task(s)"
            StartStopScheduledTasks.Image = ScheduledTasksIcons.Images.Item(3)
            ' Editing is locked while tasks run. Each timer holds the XElement it was started
            ' with, so changes to the file would not reach running timers.
            ScheduledTasksList.Enabled = False
            AddScheduleTaskButton.Enabled = False
            DeleteScheduleTaskButton.Enabled = False
            Try
                ' The file is read once per start. A Time that TimeSpan.Parse rejects throws here
                ' and ends the loop. Timers already started keep running, and the button stays in
                ' its Stop state.
                For Each ScheduledTask As XElement In XDocument.Load(Application.StartupPath & "\Schedule.xml").<Tasks>.<Task>
                    If ScheduledTask.<Status>.Value = "Enabled" Then
                        ' The first tick comes at the task's time, within its minute; each later
                        ' tick a day after.
                        Dim Due As DateTime = DateTime.Today.Add(TimeSpan.Parse(ScheduledTask.<Time>.Value))
                        ' For a 14:30 task, at 14:30:40 Due stays today and the interval becomes
                        ' Math.Max(1, negative) = 1 ms, so it fires at once. At 14:31:10, Due
                        ' moves to tomorrow and the interval is 86,330,000 ms.
                        If Due.AddMinutes(1) <= DateTime.Now Then Due = Due.AddDays(1)
                        ' Tag carries the task element to RunScheduledTask. Math.Max keeps the
                        ' interval at least 1, and a delay of about a day fits easily in Int32.
                        Dim TaskTimer As New System.Windows.Forms.Timer With {.Tag = ScheduledTask, .Interval = CInt(Math.Max(1, (Due - DateTime.Now).TotalMilliseconds))}
                        AddHandler TaskTimer.Tick, AddressOf RunScheduledTask
                        TimerList.Add(TaskTimer)
                        TaskTimer.Start()
                    End If
                Next
                LogMessage("Scheduled tasks started.")
            Catch ex As Exception
                LogMessage("Error starting scheduled tasks: " & ex.Message, 1)
            End Try
        Else
            StartStopScheduledTasks.Text = "&Start task(s)"
            StartStopScheduledTasks.Image = ScheduledTasksIcons.Images.Item(2)
            ScheduledTasksList.Enabled = True
            AddScheduleTaskButton.Enabled = True
            DeleteScheduleTaskButton.Enabled = True
            ' Every timer is stopped and disposed, then the list is emptied, so the next start
            ' builds fresh timers without duplicate runs.
            For Each TaskTimer As System.Windows.Forms.Timer In TimerList
                TaskTimer.Stop()
                TaskTimer.Dispose()
            Next
            TimerList.Clear()
            LogMessage("Scheduled tasks stopped.")
        End If
    End Sub

    Private Sub RunScheduledTask(sender As Object, e As EventArgs)
        ' One handler serves every task timer, and the sender identifies which task fired.
        Dim TaskTimer As System.Windows.Forms.Timer = sender
        Dim ScheduledTask As XElement = TaskTimer.Tag
        ' After its first firing, each timer repeats every 86,400,000 ms, which is one day.
        TaskTimer.Interval = CInt(TimeSpan.FromDays(1).TotalMilliseconds)
        ' Host is split at ":". For "host:27015", the first part is used as the address and the
        ' second is parsed as the port.
        Dim Host() As String = ScheduledTask.<Host>.Value.Split(":"c)
        RCON.SendRCONCommand(Host(0), CInt(Host(1)), ScheduledTask.<Password>.Value, ScheduledTask.<Command>.Value)
        LogMessage("Scheduled task """ & ScheduledTask.<Command>.Value & """ sent to " & ScheduledTask.<Host>.Value)
    End Sub

    Private Sub INISettings_Click(sender As Object, e As EventArgs) Handles MetamodSettingsToolStrip.Click, CounterStrikeSharpSettingsToolStripMenuItem.Click
        ' The file opens in the system's default program; a failure is ignored.
        Try
            ' The sender tells the two menu items apart. Any sender other than
            ' MetamodSettingsToolStrip opens CStrikeSharp.ini.
            System.Diagnostics.Process.Start(Application.StartupPath & If(sender Is MetamodSettingsToolStrip, "\Metamod.ini", "\CStrikeSharp.ini"))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Main_NotifyIcon_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Main_NotifyIcon.MouseDoubleClick
        ' Show brings back a hidden window, Normal undoes minimizing and Activate brings the
        ' window to the front.
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

End Class

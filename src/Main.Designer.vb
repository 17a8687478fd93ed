Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeader1 As System.Windows.Forms.ColumnHeader
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Main_SecondaryMenu = New System.Windows.Forms.ToolStrip()
        Me.JoinServer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.StopServer = New System.Windows.Forms.ToolStripButton()
        Me.ReloadServerList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshServerList = New System.Windows.Forms.ToolStripButton()
        Me.Main_StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.AppVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MyInternalIP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MyExternalIP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Main_MainMenu = New System.Windows.Forms.MenuStrip()
        Me.Application_MnuButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.Exit_MnuButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.GithubToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicationSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MetamodSettingsToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.CounterStrikeSharpSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageServers = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PlayerList = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RCON_PlayerContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KickPlayerByNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KickPlayerByIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KickPlayerVoteKickToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BanPlayer1Hour = New System.Windows.Forms.ToolStripMenuItem()
        Me.BanPlayerPermanent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MutePlayer = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnmutePlayer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Main_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.PauseMatchCBO = New System.Windows.Forms.ComboBox()
        Me.PauseMatchbtn = New System.Windows.Forms.Button()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.CfgFile = New System.Windows.Forms.TextBox()
        Me.ExecCFG = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ServerPassword = New System.Windows.Forms.TextBox()
        Me.ChangeSVPassword = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.HostName = New System.Windows.Forms.TextBox()
        Me.ChangeHostName = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.svCheats = New System.Windows.Forms.ComboBox()
        Me.EnableCheats = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BotQuotaMode = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumOfBots = New System.Windows.Forms.NumericUpDown()
        Me.SetBotQuotaButton = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CTName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChangeTeamNames = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.SwapTeams = New System.Windows.Forms.Button()
        Me.ScrambleTeams = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RestartGameSeconds = New System.Windows.Forms.NumericUpDown()
        Me.RestartGameNow = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.FriendlyFire = New System.Windows.Forms.ComboBox()
        Me.ChangeFFValue = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MapListSource = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.maplist = New System.Windows.Forms.ComboBox()
        Me.ChangeLevelNow = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ShowColorsHelp = New System.Windows.Forms.PictureBox()
        Me.BroadCastText = New System.Windows.Forms.TextBox()
        Me.BroadcastMinutes = New System.Windows.Forms.NumericUpDown()
        Me.SaveMSGToFile = New System.Windows.Forms.Button()
        Me.LoadMSGFromFile = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BroadcastCheckBox = New System.Windows.Forms.CheckBox()
        Me.SendBroadcastMessageNow = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ScheduledTasksToolStrip = New System.Windows.Forms.ToolStrip()
        Me.AddScheduleTaskButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteScheduleTaskButton = New System.Windows.Forms.ToolStripButton()
        Me.StartStopScheduledTasks = New System.Windows.Forms.ToolStripButton()
        Me.ScheduledTasksList = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TasksListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExecuteTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnableTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduledTasksIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.ConsoleLog = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CommandToSend = New System.Windows.Forms.ComboBox()
        Me.SendRCONCommand = New System.Windows.Forms.Button()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ServerChatLog = New System.Windows.Forms.RichTextBox()
        Me.EnableChatReading = New System.Windows.Forms.Button()
        Me.ChatLocalPort = New System.Windows.Forms.NumericUpDown()
        Me.MyIP = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ChatMessage = New System.Windows.Forms.TextBox()
        Me.SendChatMessage = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DeleteLog = New System.Windows.Forms.Button()
        Me.LogList = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Log_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ServerList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ServerListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.JoinServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectionStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.IPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IPPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RconPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MapNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MapCycleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MetamodToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CounterStrikeSharpToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.Flags = New System.Windows.Forms.ImageList(Me.components)
        Me.Main_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Main_SecondaryMenu.SuspendLayout()
        Me.Main_StatusStrip.SuspendLayout()
        Me.Main_MainMenu.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.RCON_PlayerContextMenu.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NumOfBots, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.RestartGameSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.ShowColorsHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BroadcastMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.ScheduledTasksToolStrip.SuspendLayout()
        Me.TasksListContextMenu.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChatLocalPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ServerListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader1
        '
        ColumnHeader1.Text = "IP"
        ColumnHeader1.Width = 120
        '
        'Main_SecondaryMenu
        '
        Me.Main_SecondaryMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JoinServer, Me.ToolStripSeparator7, Me.StopServer, Me.ReloadServerList, Me.ToolStripSeparator4, Me.RefreshServerList})
        Me.Main_SecondaryMenu.Location = New System.Drawing.Point(0, 24)
        Me.Main_SecondaryMenu.Name = "Main_SecondaryMenu"
        Me.Main_SecondaryMenu.Size = New System.Drawing.Size(1099, 25)
        Me.Main_SecondaryMenu.TabIndex = 14
        Me.Main_SecondaryMenu.Text = "ToolStrip1"
        '
        'JoinServer
        '
        Me.JoinServer.Image = CType(resources.GetObject("JoinServer.Image"), System.Drawing.Image)
        Me.JoinServer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.JoinServer.Name = "JoinServer"
        Me.JoinServer.Size = New System.Drawing.Size(83, 22)
        Me.JoinServer.Text = "&Join Server"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'StopServer
        '
        Me.StopServer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.StopServer.Image = CType(resources.GetObject("StopServer.Image"), System.Drawing.Image)
        Me.StopServer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StopServer.Name = "StopServer"
        Me.StopServer.Size = New System.Drawing.Size(86, 22)
        Me.StopServer.Text = "&Stop Server"
        '
        'ReloadServerList
        '
        Me.ReloadServerList.Image = CType(resources.GetObject("ReloadServerList.Image"), System.Drawing.Image)
        Me.ReloadServerList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReloadServerList.Name = "ReloadServerList"
        Me.ReloadServerList.Size = New System.Drawing.Size(115, 22)
        Me.ReloadServerList.Text = "&Reload server list"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'RefreshServerList
        '
        Me.RefreshServerList.Image = CType(resources.GetObject("RefreshServerList.Image"), System.Drawing.Image)
        Me.RefreshServerList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshServerList.Name = "RefreshServerList"
        Me.RefreshServerList.Size = New System.Drawing.Size(118, 22)
        Me.RefreshServerList.Text = "&Refresh server list"
        '
        'Main_StatusStrip
        '
        Me.Main_StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppVersion, Me.ToolStripStatusLabel1, Me.MyInternalIP, Me.ToolStripStatusLabel2, Me.MyExternalIP})
        Me.Main_StatusStrip.Location = New System.Drawing.Point(0, 519)
        Me.Main_StatusStrip.Name = "Main_StatusStrip"
        Me.Main_StatusStrip.Size = New System.Drawing.Size(1099, 22)
        Me.Main_StatusStrip.TabIndex = 13
        Me.Main_StatusStrip.Text = "StatusStrip1"
        '
        'AppVersion
        '
        Me.AppVersion.Image = CType(resources.GetObject("AppVersion.Image"), System.Drawing.Image)
        Me.AppVersion.Name = "AppVersion"
        Me.AppVersion.Size = New System.Drawing.Size(51, 17)
        Me.AppVersion.Text = "v0.0b"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(803, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'MyInternalIP
        '
        Me.MyInternalIP.Image = CType(resources.GetObject("MyInternalIP.Image"), System.Drawing.Image)
        Me.MyInternalIP.Name = "MyInternalIP"
        Me.MyInternalIP.Size = New System.Drawing.Size(104, 17)
        Me.MyInternalIP.Text = "000.000.000.000"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(22, 17)
        Me.ToolStripStatusLabel2.Text = "     "
        '
        'MyExternalIP
        '
        Me.MyExternalIP.Image = CType(resources.GetObject("MyExternalIP.Image"), System.Drawing.Image)
        Me.MyExternalIP.Name = "MyExternalIP"
        Me.MyExternalIP.Size = New System.Drawing.Size(104, 17)
        Me.MyExternalIP.Text = "000.000.000.000"
        '
        'Main_MainMenu
        '
        Me.Main_MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Application_MnuButton, Me.HelpToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.ManageServers})
        Me.Main_MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.Main_MainMenu.Name = "Main_MainMenu"
        Me.Main_MainMenu.Size = New System.Drawing.Size(1099, 24)
        Me.Main_MainMenu.TabIndex = 12
        Me.Main_MainMenu.Text = "MenuStrip1"
        '
        'Application_MnuButton
        '
        Me.Application_MnuButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Exit_MnuButton})
        Me.Application_MnuButton.Image = CType(resources.GetObject("Application_MnuButton.Image"), System.Drawing.Image)
        Me.Application_MnuButton.Name = "Application_MnuButton"
        Me.Application_MnuButton.Size = New System.Drawing.Size(96, 20)
        Me.Application_MnuButton.Text = "&Application"
        '
        'Exit_MnuButton
        '
        Me.Exit_MnuButton.Image = CType(resources.GetObject("Exit_MnuButton.Image"), System.Drawing.Image)
        Me.Exit_MnuButton.Name = "Exit_MnuButton"
        Me.Exit_MnuButton.Size = New System.Drawing.Size(93, 22)
        Me.Exit_MnuButton.Text = "&Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ToolStripSeparator15, Me.GithubToolStripMenuItem, Me.ToolStripSeparator18, Me.DonateToolStripMenuItem})
        Me.HelpToolStripMenuItem.Image = CType(resources.GetObject("HelpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(136, 6)
        '
        'GithubToolStripMenuItem
        '
        Me.GithubToolStripMenuItem.Image = CType(resources.GetObject("GithubToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GithubToolStripMenuItem.Name = "GithubToolStripMenuItem"
        Me.GithubToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GithubToolStripMenuItem.Text = "&Github page"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplicationSettings, Me.ToolStripSeparator13, Me.MetamodSettingsToolStrip, Me.ToolStripSeparator14, Me.CounterStrikeSharpSettingsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Image = CType(resources.GetObject("SettingsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'ApplicationSettings
        '
        Me.ApplicationSettings.Image = CType(resources.GetObject("ApplicationSettings.Image"), System.Drawing.Image)
        Me.ApplicationSettings.Name = "ApplicationSettings"
        Me.ApplicationSettings.Size = New System.Drawing.Size(220, 22)
        Me.ApplicationSettings.Text = "&Application settings"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(217, 6)
        '
        'MetamodSettingsToolStrip
        '
        Me.MetamodSettingsToolStrip.Image = CType(resources.GetObject("MetamodSettingsToolStrip.Image"), System.Drawing.Image)
        Me.MetamodSettingsToolStrip.Name = "MetamodSettingsToolStrip"
        Me.MetamodSettingsToolStrip.Size = New System.Drawing.Size(220, 22)
        Me.MetamodSettingsToolStrip.Text = "&Metamod settings"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(217, 6)
        '
        'CounterStrikeSharpSettingsToolStripMenuItem
        '
        Me.CounterStrikeSharpSettingsToolStripMenuItem.Image = CType(resources.GetObject("CounterStrikeSharpSettingsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CounterStrikeSharpSettingsToolStripMenuItem.Name = "CounterStrikeSharpSettingsToolStripMenuItem"
        Me.CounterStrikeSharpSettingsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CounterStrikeSharpSettingsToolStripMenuItem.Text = "&CounterStrikeSharp settings"
        '
        'ManageServers
        '
        Me.ManageServers.Image = CType(resources.GetObject("ManageServers.Image"), System.Drawing.Image)
        Me.ManageServers.Name = "ManageServers"
        Me.ManageServers.Size = New System.Drawing.Size(117, 20)
        Me.ManageServers.Text = "&Manage servers"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PlayerList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1099, 362)
        Me.SplitContainer1.SplitterDistance = 350
        Me.SplitContainer1.TabIndex = 15
        '
        'PlayerList
        '
        Me.PlayerList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, ColumnHeader1})
        Me.PlayerList.ContextMenuStrip = Me.RCON_PlayerContextMenu
        Me.PlayerList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlayerList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlayerList.ForeColor = System.Drawing.Color.Black
        Me.PlayerList.FullRowSelect = True
        Me.PlayerList.GridLines = True
        Me.PlayerList.HideSelection = False
        Me.PlayerList.LargeImageList = Me.Main_ImageList
        Me.PlayerList.Location = New System.Drawing.Point(0, 0)
        Me.PlayerList.MultiSelect = False
        Me.PlayerList.Name = "PlayerList"
        Me.PlayerList.Size = New System.Drawing.Size(350, 362)
        Me.PlayerList.SmallImageList = Me.Main_ImageList
        Me.PlayerList.TabIndex = 7
        Me.PlayerList.UseCompatibleStateImageBehavior = False
        Me.PlayerList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Player Nickname"
        Me.ColumnHeader5.Width = 140
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "ID"
        '
        'RCON_PlayerContextMenu
        '
        Me.RCON_PlayerContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KickPlayerByNameToolStripMenuItem, Me.KickPlayerByIDToolStripMenuItem, Me.KickPlayerVoteKickToolStripMenuItem, Me.ToolStripSeparator1, Me.BanPlayer1Hour, Me.BanPlayerPermanent, Me.ToolStripSeparator6, Me.MutePlayer, Me.UnmutePlayer, Me.ToolStripSeparator3, Me.CopyToolStripMenuItem1})
        Me.RCON_PlayerContextMenu.Name = "PlayerContextMenu"
        Me.RCON_PlayerContextMenu.Size = New System.Drawing.Size(199, 198)
        '
        'KickPlayerByNameToolStripMenuItem
        '
        Me.KickPlayerByNameToolStripMenuItem.Image = CType(resources.GetObject("KickPlayerByNameToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KickPlayerByNameToolStripMenuItem.Name = "KickPlayerByNameToolStripMenuItem"
        Me.KickPlayerByNameToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.KickPlayerByNameToolStripMenuItem.Text = "&Kick player by name"
        '
        'KickPlayerByIDToolStripMenuItem
        '
        Me.KickPlayerByIDToolStripMenuItem.Image = CType(resources.GetObject("KickPlayerByIDToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KickPlayerByIDToolStripMenuItem.Name = "KickPlayerByIDToolStripMenuItem"
        Me.KickPlayerByIDToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.KickPlayerByIDToolStripMenuItem.Text = "&Kick player by ID"
        '
        'KickPlayerVoteKickToolStripMenuItem
        '
        Me.KickPlayerVoteKickToolStripMenuItem.Image = CType(resources.GetObject("KickPlayerVoteKickToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KickPlayerVoteKickToolStripMenuItem.Name = "KickPlayerVoteKickToolStripMenuItem"
        Me.KickPlayerVoteKickToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.KickPlayerVoteKickToolStripMenuItem.Text = "&Kick player (Vote kick)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        '
        'BanPlayer1Hour
        '
        Me.BanPlayer1Hour.Image = CType(resources.GetObject("BanPlayer1Hour.Image"), System.Drawing.Image)
        Me.BanPlayer1Hour.Name = "BanPlayer1Hour"
        Me.BanPlayer1Hour.Size = New System.Drawing.Size(198, 22)
        Me.BanPlayer1Hour.Text = "&Ban player (1 hour)"
        '
        'BanPlayerPermanent
        '
        Me.BanPlayerPermanent.Image = CType(resources.GetObject("BanPlayerPermanent.Image"), System.Drawing.Image)
        Me.BanPlayerPermanent.Name = "BanPlayerPermanent"
        Me.BanPlayerPermanent.Size = New System.Drawing.Size(198, 22)
        Me.BanPlayerPermanent.Text = "&Ban player (Permanent)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(195, 6)
        '
        'MutePlayer
        '
        Me.MutePlayer.Image = CType(resources.GetObject("MutePlayer.Image"), System.Drawing.Image)
        Me.MutePlayer.Name = "MutePlayer"
        Me.MutePlayer.Size = New System.Drawing.Size(198, 22)
        Me.MutePlayer.Text = "&Mute player"
        '
        'UnmutePlayer
        '
        Me.UnmutePlayer.Image = CType(resources.GetObject("UnmutePlayer.Image"), System.Drawing.Image)
        Me.UnmutePlayer.Name = "UnmutePlayer"
        Me.UnmutePlayer.Size = New System.Drawing.Size(198, 22)
        Me.UnmutePlayer.Text = "&Unmute player"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(195, 6)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NameToolStripMenuItem, Me.IDToolStripMenuItem, Me.IPToolStripMenuItem1})
        Me.CopyToolStripMenuItem1.Image = CType(resources.GetObject("CopyToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.CopyToolStripMenuItem1.Text = "&Copy"
        '
        'NameToolStripMenuItem
        '
        Me.NameToolStripMenuItem.Image = CType(resources.GetObject("NameToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NameToolStripMenuItem.Name = "NameToolStripMenuItem"
        Me.NameToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.NameToolStripMenuItem.Text = "&Name"
        '
        'IDToolStripMenuItem
        '
        Me.IDToolStripMenuItem.Image = CType(resources.GetObject("IDToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IDToolStripMenuItem.Name = "IDToolStripMenuItem"
        Me.IDToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.IDToolStripMenuItem.Text = "&ID"
        '
        'IPToolStripMenuItem1
        '
        Me.IPToolStripMenuItem1.Image = CType(resources.GetObject("IPToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.IPToolStripMenuItem1.Name = "IPToolStripMenuItem1"
        Me.IPToolStripMenuItem1.Size = New System.Drawing.Size(106, 22)
        Me.IPToolStripMenuItem1.Text = "&IP"
        '
        'Main_ImageList
        '
        Me.Main_ImageList.ImageStream = CType(resources.GetObject("Main_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Main_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Main_ImageList.Images.SetKeyName(0, "server_go (2).ico")
        Me.Main_ImageList.Images.SetKeyName(1, "email_forward.ico")
        Me.Main_ImageList.Images.SetKeyName(2, "stopwatch_start.ico")
        Me.Main_ImageList.Images.SetKeyName(3, "application_xp_terminal (3).ico")
        Me.Main_ImageList.Images.SetKeyName(4, "users_3.ico")
        Me.Main_ImageList.Images.SetKeyName(5, "to_do_list_checked_all.ico")
        Me.Main_ImageList.Images.SetKeyName(6, "ice_cube.ico")
        Me.Main_ImageList.Images.SetKeyName(7, "user_earth.png")
        Me.Main_ImageList.Images.SetKeyName(8, "user_bender.ico")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.Main_ImageList
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(745, 362)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox19)
        Me.TabPage3.Controls.Add(Me.GroupBox13)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.ImageIndex = 0
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(737, 335)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Server actions"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.PauseMatchCBO)
        Me.GroupBox19.Controls.Add(Me.PauseMatchbtn)
        Me.GroupBox19.Location = New System.Drawing.Point(361, 115)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(173, 50)
        Me.GroupBox19.TabIndex = 16
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Pause match"
        '
        'PauseMatchCBO
        '
        Me.PauseMatchCBO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PauseMatchCBO.FormattingEnabled = True
        Me.PauseMatchCBO.Items.AddRange(New Object() {"Pause", "Unpause"})
        Me.PauseMatchCBO.Location = New System.Drawing.Point(6, 19)
        Me.PauseMatchCBO.Name = "PauseMatchCBO"
        Me.PauseMatchCBO.Size = New System.Drawing.Size(122, 21)
        Me.PauseMatchCBO.TabIndex = 3
        '
        'PauseMatchbtn
        '
        Me.PauseMatchbtn.Image = CType(resources.GetObject("PauseMatchbtn.Image"), System.Drawing.Image)
        Me.PauseMatchbtn.Location = New System.Drawing.Point(134, 19)
        Me.PauseMatchbtn.Name = "PauseMatchbtn"
        Me.PauseMatchbtn.Size = New System.Drawing.Size(33, 21)
        Me.PauseMatchbtn.TabIndex = 2
        Me.PauseMatchbtn.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.CfgFile)
        Me.GroupBox13.Controls.Add(Me.ExecCFG)
        Me.GroupBox13.Location = New System.Drawing.Point(540, 115)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(190, 50)
        Me.GroupBox13.TabIndex = 12
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Exec cfg"
        '
        'CfgFile
        '
        Me.CfgFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CfgFile.Location = New System.Drawing.Point(6, 19)
        Me.CfgFile.Name = "CfgFile"
        Me.CfgFile.Size = New System.Drawing.Size(139, 20)
        Me.CfgFile.TabIndex = 3
        Me.CfgFile.Text = "server.cfg"
        '
        'ExecCFG
        '
        Me.ExecCFG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExecCFG.Image = CType(resources.GetObject("ExecCFG.Image"), System.Drawing.Image)
        Me.ExecCFG.Location = New System.Drawing.Point(151, 19)
        Me.ExecCFG.Name = "ExecCFG"
        Me.ExecCFG.Size = New System.Drawing.Size(33, 21)
        Me.ExecCFG.TabIndex = 2
        Me.ExecCFG.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ServerPassword)
        Me.GroupBox12.Controls.Add(Me.ChangeSVPassword)
        Me.GroupBox12.Location = New System.Drawing.Point(421, 59)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(309, 50)
        Me.GroupBox12.TabIndex = 11
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Server password"
        '
        'ServerPassword
        '
        Me.ServerPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServerPassword.Location = New System.Drawing.Point(6, 19)
        Me.ServerPassword.Name = "ServerPassword"
        Me.ServerPassword.Size = New System.Drawing.Size(258, 20)
        Me.ServerPassword.TabIndex = 3
        '
        'ChangeSVPassword
        '
        Me.ChangeSVPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChangeSVPassword.Image = CType(resources.GetObject("ChangeSVPassword.Image"), System.Drawing.Image)
        Me.ChangeSVPassword.Location = New System.Drawing.Point(270, 19)
        Me.ChangeSVPassword.Name = "ChangeSVPassword"
        Me.ChangeSVPassword.Size = New System.Drawing.Size(33, 21)
        Me.ChangeSVPassword.TabIndex = 2
        Me.ChangeSVPassword.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.HostName)
        Me.GroupBox11.Controls.Add(Me.ChangeHostName)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(727, 50)
        Me.GroupBox11.TabIndex = 11
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Hostname"
        '
        'HostName
        '
        Me.HostName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HostName.Location = New System.Drawing.Point(6, 19)
        Me.HostName.Name = "HostName"
        Me.HostName.Size = New System.Drawing.Size(676, 20)
        Me.HostName.TabIndex = 6
        '
        'ChangeHostName
        '
        Me.ChangeHostName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChangeHostName.Image = CType(resources.GetObject("ChangeHostName.Image"), System.Drawing.Image)
        Me.ChangeHostName.Location = New System.Drawing.Point(688, 18)
        Me.ChangeHostName.Name = "ChangeHostName"
        Me.ChangeHostName.Size = New System.Drawing.Size(33, 21)
        Me.ChangeHostName.TabIndex = 2
        Me.ChangeHostName.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.svCheats)
        Me.GroupBox9.Controls.Add(Me.EnableCheats)
        Me.GroupBox9.Location = New System.Drawing.Point(182, 115)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(173, 50)
        Me.GroupBox9.TabIndex = 10
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Cheats"
        '
        'svCheats
        '
        Me.svCheats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.svCheats.FormattingEnabled = True
        Me.svCheats.Items.AddRange(New Object() {"ON", "OFF"})
        Me.svCheats.Location = New System.Drawing.Point(6, 19)
        Me.svCheats.Name = "svCheats"
        Me.svCheats.Size = New System.Drawing.Size(122, 21)
        Me.svCheats.TabIndex = 0
        '
        'EnableCheats
        '
        Me.EnableCheats.Image = CType(resources.GetObject("EnableCheats.Image"), System.Drawing.Image)
        Me.EnableCheats.Location = New System.Drawing.Point(134, 19)
        Me.EnableCheats.Name = "EnableCheats"
        Me.EnableCheats.Size = New System.Drawing.Size(33, 21)
        Me.EnableCheats.TabIndex = 2
        Me.EnableCheats.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.BotQuotaMode)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.NumOfBots)
        Me.GroupBox7.Controls.Add(Me.SetBotQuotaButton)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 59)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(412, 50)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Bot control (0 to remove bots)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(150, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Bot quota mode:"
        '
        'BotQuotaMode
        '
        Me.BotQuotaMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BotQuotaMode.FormattingEnabled = True
        Me.BotQuotaMode.Items.AddRange(New Object() {"normal", "fill", "match"})
        Me.BotQuotaMode.Location = New System.Drawing.Point(241, 20)
        Me.BotQuotaMode.Name = "BotQuotaMode"
        Me.BotQuotaMode.Size = New System.Drawing.Size(122, 21)
        Me.BotQuotaMode.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Nº of bots:"
        '
        'NumOfBots
        '
        Me.NumOfBots.Location = New System.Drawing.Point(69, 21)
        Me.NumOfBots.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NumOfBots.Name = "NumOfBots"
        Me.NumOfBots.Size = New System.Drawing.Size(54, 20)
        Me.NumOfBots.TabIndex = 3
        '
        'SetBotQuotaButton
        '
        Me.SetBotQuotaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SetBotQuotaButton.Image = CType(resources.GetObject("SetBotQuotaButton.Image"), System.Drawing.Image)
        Me.SetBotQuotaButton.Location = New System.Drawing.Point(373, 19)
        Me.SetBotQuotaButton.Name = "SetBotQuotaButton"
        Me.SetBotQuotaButton.Size = New System.Drawing.Size(33, 21)
        Me.SetBotQuotaButton.TabIndex = 2
        Me.SetBotQuotaButton.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TName)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.CTName)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.ChangeTeamNames)
        Me.GroupBox6.Location = New System.Drawing.Point(182, 171)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(548, 50)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Team names"
        '
        'TName
        '
        Me.TName.Location = New System.Drawing.Point(282, 20)
        Me.TName.Name = "TName"
        Me.TName.Size = New System.Drawing.Size(221, 20)
        Me.TName.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(252, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "T's:"
        '
        'CTName
        '
        Me.CTName.Location = New System.Drawing.Point(49, 20)
        Me.CTName.Name = "CTName"
        Me.CTName.Size = New System.Drawing.Size(197, 20)
        Me.CTName.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "CT's:"
        '
        'ChangeTeamNames
        '
        Me.ChangeTeamNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChangeTeamNames.Image = CType(resources.GetObject("ChangeTeamNames.Image"), System.Drawing.Image)
        Me.ChangeTeamNames.Location = New System.Drawing.Point(509, 19)
        Me.ChangeTeamNames.Name = "ChangeTeamNames"
        Me.ChangeTeamNames.Size = New System.Drawing.Size(33, 21)
        Me.ChangeTeamNames.TabIndex = 3
        Me.ChangeTeamNames.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.SwapTeams)
        Me.GroupBox5.Controls.Add(Me.ScrambleTeams)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 171)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(173, 50)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Teams"
        '
        'SwapTeams
        '
        Me.SwapTeams.Location = New System.Drawing.Point(94, 19)
        Me.SwapTeams.Name = "SwapTeams"
        Me.SwapTeams.Size = New System.Drawing.Size(73, 21)
        Me.SwapTeams.TabIndex = 3
        Me.SwapTeams.Text = "Swap"
        Me.SwapTeams.UseVisualStyleBackColor = True
        '
        'ScrambleTeams
        '
        Me.ScrambleTeams.Location = New System.Drawing.Point(6, 19)
        Me.ScrambleTeams.Name = "ScrambleTeams"
        Me.ScrambleTeams.Size = New System.Drawing.Size(73, 21)
        Me.ScrambleTeams.TabIndex = 2
        Me.ScrambleTeams.Text = "Scramble"
        Me.ScrambleTeams.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.RestartGameSeconds)
        Me.GroupBox4.Controls.Add(Me.RestartGameNow)
        Me.GroupBox4.Location = New System.Drawing.Point(361, 227)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(173, 50)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Restart game in"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(66, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "seconds"
        '
        'RestartGameSeconds
        '
        Me.RestartGameSeconds.Location = New System.Drawing.Point(6, 21)
        Me.RestartGameSeconds.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.RestartGameSeconds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RestartGameSeconds.Name = "RestartGameSeconds"
        Me.RestartGameSeconds.Size = New System.Drawing.Size(54, 20)
        Me.RestartGameSeconds.TabIndex = 3
        Me.RestartGameSeconds.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'RestartGameNow
        '
        Me.RestartGameNow.Image = CType(resources.GetObject("RestartGameNow.Image"), System.Drawing.Image)
        Me.RestartGameNow.Location = New System.Drawing.Point(134, 19)
        Me.RestartGameNow.Name = "RestartGameNow"
        Me.RestartGameNow.Size = New System.Drawing.Size(33, 21)
        Me.RestartGameNow.TabIndex = 2
        Me.RestartGameNow.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FriendlyFire)
        Me.GroupBox2.Controls.Add(Me.ChangeFFValue)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 115)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 50)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Friendly fire"
        '
        'FriendlyFire
        '
        Me.FriendlyFire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FriendlyFire.FormattingEnabled = True
        Me.FriendlyFire.Items.AddRange(New Object() {"ON", "OFF"})
        Me.FriendlyFire.Location = New System.Drawing.Point(6, 19)
        Me.FriendlyFire.Name = "FriendlyFire"
        Me.FriendlyFire.Size = New System.Drawing.Size(122, 21)
        Me.FriendlyFire.TabIndex = 0
        '
        'ChangeFFValue
        '
        Me.ChangeFFValue.Image = CType(resources.GetObject("ChangeFFValue.Image"), System.Drawing.Image)
        Me.ChangeFFValue.Location = New System.Drawing.Point(134, 19)
        Me.ChangeFFValue.Name = "ChangeFFValue"
        Me.ChangeFFValue.Size = New System.Drawing.Size(33, 21)
        Me.ChangeFFValue.TabIndex = 2
        Me.ChangeFFValue.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MapListSource)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.maplist)
        Me.GroupBox1.Controls.Add(Me.ChangeLevelNow)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 227)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 50)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Change current level"
        '
        'MapListSource
        '
        Me.MapListSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MapListSource.FormattingEnabled = True
        Me.MapListSource.Items.AddRange(New Object() {"Default", "Workshop", "Map group"})
        Me.MapListSource.Location = New System.Drawing.Point(53, 19)
        Me.MapListSource.Name = "MapListSource"
        Me.MapListSource.Size = New System.Drawing.Size(99, 21)
        Me.MapListSource.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Source:"
        '
        'maplist
        '
        Me.maplist.FormattingEnabled = True
        Me.maplist.Location = New System.Drawing.Point(159, 19)
        Me.maplist.Name = "maplist"
        Me.maplist.Size = New System.Drawing.Size(148, 21)
        Me.maplist.TabIndex = 0
        '
        'ChangeLevelNow
        '
        Me.ChangeLevelNow.Image = CType(resources.GetObject("ChangeLevelNow.Image"), System.Drawing.Image)
        Me.ChangeLevelNow.Location = New System.Drawing.Point(313, 19)
        Me.ChangeLevelNow.Name = "ChangeLevelNow"
        Me.ChangeLevelNow.Size = New System.Drawing.Size(33, 21)
        Me.ChangeLevelNow.TabIndex = 2
        Me.ChangeLevelNow.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.ImageIndex = 1
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(737, 335)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Broadcast Message"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.ShowColorsHelp)
        Me.GroupBox8.Controls.Add(Me.BroadCastText)
        Me.GroupBox8.Controls.Add(Me.BroadcastMinutes)
        Me.GroupBox8.Controls.Add(Me.SaveMSGToFile)
        Me.GroupBox8.Controls.Add(Me.LoadMSGFromFile)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.BroadcastCheckBox)
        Me.GroupBox8.Controls.Add(Me.SendBroadcastMessageNow)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(731, 329)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Broadcast Message(s)"
        '
        'ShowColorsHelp
        '
        Me.ShowColorsHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShowColorsHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ShowColorsHelp.Image = CType(resources.GetObject("ShowColorsHelp.Image"), System.Drawing.Image)
        Me.ShowColorsHelp.Location = New System.Drawing.Point(702, 19)
        Me.ShowColorsHelp.Name = "ShowColorsHelp"
        Me.ShowColorsHelp.Size = New System.Drawing.Size(16, 16)
        Me.ShowColorsHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ShowColorsHelp.TabIndex = 7
        Me.ShowColorsHelp.TabStop = False
        '
        'BroadCastText
        '
        Me.BroadCastText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BroadCastText.Location = New System.Drawing.Point(6, 16)
        Me.BroadCastText.Multiline = True
        Me.BroadCastText.Name = "BroadCastText"
        Me.BroadCastText.Size = New System.Drawing.Size(720, 282)
        Me.BroadCastText.TabIndex = 0
        Me.BroadCastText.Text = resources.GetString("BroadCastText.Text")
        '
        'BroadcastMinutes
        '
        Me.BroadcastMinutes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BroadcastMinutes.Location = New System.Drawing.Point(632, 300)
        Me.BroadcastMinutes.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.BroadcastMinutes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.BroadcastMinutes.Name = "BroadcastMinutes"
        Me.BroadcastMinutes.Size = New System.Drawing.Size(50, 20)
        Me.BroadcastMinutes.TabIndex = 2
        Me.BroadcastMinutes.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'SaveMSGToFile
        '
        Me.SaveMSGToFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaveMSGToFile.Image = CType(resources.GetObject("SaveMSGToFile.Image"), System.Drawing.Image)
        Me.SaveMSGToFile.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveMSGToFile.Location = New System.Drawing.Point(45, 294)
        Me.SaveMSGToFile.Name = "SaveMSGToFile"
        Me.SaveMSGToFile.Size = New System.Drawing.Size(33, 29)
        Me.SaveMSGToFile.TabIndex = 5
        Me.SaveMSGToFile.UseVisualStyleBackColor = True
        '
        'LoadMSGFromFile
        '
        Me.LoadMSGFromFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LoadMSGFromFile.Image = CType(resources.GetObject("LoadMSGFromFile.Image"), System.Drawing.Image)
        Me.LoadMSGFromFile.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LoadMSGFromFile.Location = New System.Drawing.Point(6, 294)
        Me.LoadMSGFromFile.Name = "LoadMSGFromFile"
        Me.LoadMSGFromFile.Size = New System.Drawing.Size(33, 29)
        Me.LoadMSGFromFile.TabIndex = 4
        Me.LoadMSGFromFile.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(686, 302)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "minutes"
        '
        'BroadcastCheckBox
        '
        Me.BroadcastCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BroadcastCheckBox.AutoSize = True
        Me.BroadcastCheckBox.Location = New System.Drawing.Point(555, 301)
        Me.BroadcastCheckBox.Name = "BroadcastCheckBox"
        Me.BroadcastCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.BroadcastCheckBox.TabIndex = 1
        Me.BroadcastCheckBox.Text = "Send every"
        Me.BroadcastCheckBox.UseVisualStyleBackColor = True
        '
        'SendBroadcastMessageNow
        '
        Me.SendBroadcastMessageNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendBroadcastMessageNow.Image = CType(resources.GetObject("SendBroadcastMessageNow.Image"), System.Drawing.Image)
        Me.SendBroadcastMessageNow.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SendBroadcastMessageNow.Location = New System.Drawing.Point(516, 291)
        Me.SendBroadcastMessageNow.Name = "SendBroadcastMessageNow"
        Me.SendBroadcastMessageNow.Size = New System.Drawing.Size(33, 29)
        Me.SendBroadcastMessageNow.TabIndex = 6
        Me.SendBroadcastMessageNow.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.ScheduledTasksToolStrip)
        Me.TabPage6.Controls.Add(Me.ScheduledTasksList)
        Me.TabPage6.ImageIndex = 2
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(737, 335)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Scheduled Tasks"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'ScheduledTasksToolStrip
        '
        Me.ScheduledTasksToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddScheduleTaskButton, Me.ToolStripSeparator2, Me.DeleteScheduleTaskButton, Me.StartStopScheduledTasks})
        Me.ScheduledTasksToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ScheduledTasksToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ScheduledTasksToolStrip.Name = "ScheduledTasksToolStrip"
        Me.ScheduledTasksToolStrip.Size = New System.Drawing.Size(737, 25)
        Me.ScheduledTasksToolStrip.TabIndex = 2
        Me.ScheduledTasksToolStrip.Text = "ToolStrip2"
        '
        'AddScheduleTaskButton
        '
        Me.AddScheduleTaskButton.Image = CType(resources.GetObject("AddScheduleTaskButton.Image"), System.Drawing.Image)
        Me.AddScheduleTaskButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddScheduleTaskButton.Name = "AddScheduleTaskButton"
        Me.AddScheduleTaskButton.Size = New System.Drawing.Size(73, 22)
        Me.AddScheduleTaskButton.Text = "Add task"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'DeleteScheduleTaskButton
        '
        Me.DeleteScheduleTaskButton.Image = CType(resources.GetObject("DeleteScheduleTaskButton.Image"), System.Drawing.Image)
        Me.DeleteScheduleTaskButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteScheduleTaskButton.Name = "DeleteScheduleTaskButton"
        Me.DeleteScheduleTaskButton.Size = New System.Drawing.Size(84, 22)
        Me.DeleteScheduleTaskButton.Text = "Delete task"
        '
        'StartStopScheduledTasks
        '
        Me.StartStopScheduledTasks.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.StartStopScheduledTasks.Image = CType(resources.GetObject("StartStopScheduledTasks.Image"), System.Drawing.Image)
        Me.StartStopScheduledTasks.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StartStopScheduledTasks.Name = "StartStopScheduledTasks"
        Me.StartStopScheduledTasks.Size = New System.Drawing.Size(88, 22)
        Me.StartStopScheduledTasks.Text = "&Start task(s)"
        Me.StartStopScheduledTasks.ToolTipText = "Start/Stop task(s)"
        '
        'ScheduledTasksList
        '
        Me.ScheduledTasksList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScheduledTasksList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader14, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ScheduledTasksList.ContextMenuStrip = Me.TasksListContextMenu
        Me.ScheduledTasksList.ForeColor = System.Drawing.Color.Black
        Me.ScheduledTasksList.FullRowSelect = True
        Me.ScheduledTasksList.GridLines = True
        Me.ScheduledTasksList.HideSelection = False
        Me.ScheduledTasksList.LargeImageList = Me.ScheduledTasksIcons
        Me.ScheduledTasksList.Location = New System.Drawing.Point(3, 28)
        Me.ScheduledTasksList.MultiSelect = False
        Me.ScheduledTasksList.Name = "ScheduledTasksList"
        Me.ScheduledTasksList.Size = New System.Drawing.Size(731, 304)
        Me.ScheduledTasksList.SmallImageList = Me.ScheduledTasksIcons
        Me.ScheduledTasksList.TabIndex = 1
        Me.ScheduledTasksList.UseCompatibleStateImageBehavior = False
        Me.ScheduledTasksList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Trigger"
        Me.ColumnHeader7.Width = 65
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Time"
        Me.ColumnHeader8.Width = 65
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Command"
        Me.ColumnHeader14.Width = 172
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Server Host/IP"
        Me.ColumnHeader3.Width = 151
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "RCON Password"
        Me.ColumnHeader4.Width = 130
        '
        'TasksListContextMenu
        '
        Me.TasksListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExecuteTaskToolStripMenuItem, Me.ToolStripSeparator17, Me.EnableTaskToolStripMenuItem, Me.DisableTaskToolStripMenuItem, Me.ToolStripSeparator16, Me.DeleteTaskToolStripMenuItem})
        Me.TasksListContextMenu.Name = "TasksListContextMenu"
        Me.TasksListContextMenu.Size = New System.Drawing.Size(137, 104)
        '
        'ExecuteTaskToolStripMenuItem
        '
        Me.ExecuteTaskToolStripMenuItem.Image = CType(resources.GetObject("ExecuteTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExecuteTaskToolStripMenuItem.Name = "ExecuteTaskToolStripMenuItem"
        Me.ExecuteTaskToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ExecuteTaskToolStripMenuItem.Text = "&Run task"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(133, 6)
        '
        'EnableTaskToolStripMenuItem
        '
        Me.EnableTaskToolStripMenuItem.Image = CType(resources.GetObject("EnableTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnableTaskToolStripMenuItem.Name = "EnableTaskToolStripMenuItem"
        Me.EnableTaskToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.EnableTaskToolStripMenuItem.Text = "&Enable task"
        '
        'DisableTaskToolStripMenuItem
        '
        Me.DisableTaskToolStripMenuItem.Image = CType(resources.GetObject("DisableTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisableTaskToolStripMenuItem.Name = "DisableTaskToolStripMenuItem"
        Me.DisableTaskToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.DisableTaskToolStripMenuItem.Text = "&Disable task"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(133, 6)
        '
        'DeleteTaskToolStripMenuItem
        '
        Me.DeleteTaskToolStripMenuItem.Image = CType(resources.GetObject("DeleteTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteTaskToolStripMenuItem.Name = "DeleteTaskToolStripMenuItem"
        Me.DeleteTaskToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.DeleteTaskToolStripMenuItem.Text = "&Delete task"
        '
        'ScheduledTasksIcons
        '
        Me.ScheduledTasksIcons.ImageStream = CType(resources.GetObject("ScheduledTasksIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ScheduledTasksIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ScheduledTasksIcons.Images.SetKeyName(0, "tick (2).ico")
        Me.ScheduledTasksIcons.Images.SetKeyName(1, "cross (2).ico")
        Me.ScheduledTasksIcons.Images.SetKeyName(2, "stopwatch_start.ico")
        Me.ScheduledTasksIcons.Images.SetKeyName(3, "stopwatch_finish.ico")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox18)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.ImageIndex = 3
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(737, 335)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Console Commands"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox18.Controls.Add(Me.ConsoleLog)
        Me.GroupBox18.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(731, 280)
        Me.GroupBox18.TabIndex = 5
        Me.GroupBox18.TabStop = False
        '
        'ConsoleLog
        '
        Me.ConsoleLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConsoleLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConsoleLog.Location = New System.Drawing.Point(6, 13)
        Me.ConsoleLog.Name = "ConsoleLog"
        Me.ConsoleLog.ReadOnly = True
        Me.ConsoleLog.Size = New System.Drawing.Size(719, 261)
        Me.ConsoleLog.TabIndex = 0
        Me.ConsoleLog.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.CommandToSend)
        Me.GroupBox3.Controls.Add(Me.SendRCONCommand)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 289)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(731, 43)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Command"
        '
        'CommandToSend
        '
        Me.CommandToSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommandToSend.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CommandToSend.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CommandToSend.FormattingEnabled = True
        Me.CommandToSend.Items.AddRange(New Object() {"ammo_grenade_limit_flashbang", "ammo_grenade_limit_total", "banid", "banip", "bot_add_ct", "bot_add_t", "bot_autodifficulty_threshold_high", "bot_autodifficulty_threshold_low", "bot_chatter", "bot_defer_to_human_goals", "bot_defer_to_human_items", "bot_difficulty", "bot_join_after_player", "bot_kick", "bot_quota", "bot_quota_mode", "cash_player_bomb_defused", "cash_player_bomb_planted", "cash_player_damage_hostage", "cash_player_interact_with_hostage", "cash_player_killed_enemy_default", "cash_player_killed_enemy_factor", "cash_player_killed_hostage", "cash_player_killed_teammate", "cash_player_rescued_hostage", "cash_team_elimination_bomb_map", "cash_team_elimination_hostage_map_t", "cash_team_elimination_hostage_map_ct", "cash_team_hostage_alive", "cash_team_hostage_interaction", "cash_team_loser_bonus", "cash_team_loser_bonus_consecutive_rounds", "cash_team_planted_bomb_but_defused", "cash_team_rescued_hostage", "cash_team_terrorist_win_bomb", "cash_team_win_by_defusing_bomb", "cash_team_win_by_hostage_rescue", "cash_team_win_by_time_running_out_bomb", "cash_team_win_by_time_running_out_hostage", "changelevel", "exec", "ff_damage_reduction_bullets", "ff_damage_reduction_grenade", "ff_damage_reduction_grenade_self", "ff_damage_reduction_other", "hostname", "log", "logaddress_add_http", "logaddress_del_http", "logaddress_delall_http", "map", "mp_autoteambalance", "mp_afterroundmoney", "mp_autokick", "mp_buytime", "mp_buy_anywhere", "mp_buy_allow_grenades", "mp_buy_during_immunity", "mp_c4timer", "mp_death_drop_defuser", "mp_death_drop_grenade", "mp_death_drop_gun", "mp_force_pick_time", "mp_free_armor", "mp_freezetime", "mp_friendlyfire", "mp_maxmoney", "mp_maxrounds", "mp_match_end_restart", "mp_match_end_changelevel", "mp_match_restart_delay", "mp_endmatch_votenextleveltime", "mp_endmatch_votenextmap", "mp_endmatch_votenextmap_keepcurrent", "mp_limitteams", "mp_logdetail", "mp_logmoney", "mp_logdetail_items", "mp_restartgame", "mp_randomspawn", "mp_randomspawn_los", "mp_respawn_immunitytime", "mp_respawn_on_death_t", "mp_respawn_on_death_ct", "mp_roundtime", "mp_round_restart_delay", "mp_startmoney", "mp_solid_teammates", "mp_spectators_max", "mp_teamcashawards", "mp_teammates_are_enemies", "mp_timelimit", "mp_warmuptime", "mp_warmup_end", "mp_weapons_allow_zeus", "mp_win_panel_display_time", "nextmap_print_enabled", "phys_pushscale", "phys_timescale", "print_mapgroup_sv", "ragdoll_gravity_scale", "ragdoll_friction_scale", "rcon_password", "status", "spec_replay_enable", "sv_allow_votes", "sv_auto_full_alltalk_during_warmup_half_end", "sv_autoexec_mapname_cfg", "sv_cheats", "sv_deadtalk", "sv_gravity", "sv_hegrenade_radius_multiplier", "sv_hibernate_when_empty", "sv_ignoregrenaderadio", "sv_infinite_ammo", "sv_lan", "sv_maxvelocity", "sv_password", "sv_party_mode", "sv_staminajumpcost", "sv_staminalandcost", "sv_staminamax", "sv_staminarecoveryrate", "sv_talk_enemy_living", "sv_talk_enemy_dead", "sv_vote_allow_spectators", "tv_enable", "writeid", "writeip"})
        Me.CommandToSend.Location = New System.Drawing.Point(6, 15)
        Me.CommandToSend.Name = "CommandToSend"
        Me.CommandToSend.Size = New System.Drawing.Size(659, 21)
        Me.CommandToSend.TabIndex = 3
        '
        'SendRCONCommand
        '
        Me.SendRCONCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendRCONCommand.Location = New System.Drawing.Point(671, 11)
        Me.SendRCONCommand.Name = "SendRCONCommand"
        Me.SendRCONCommand.Size = New System.Drawing.Size(54, 27)
        Me.SendRCONCommand.TabIndex = 2
        Me.SendRCONCommand.Text = "&Send"
        Me.SendRCONCommand.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox17)
        Me.TabPage7.Controls.Add(Me.GroupBox10)
        Me.TabPage7.ImageIndex = 4
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(737, 335)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Chat"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox17.Controls.Add(Me.Label9)
        Me.GroupBox17.Controls.Add(Me.PictureBox2)
        Me.GroupBox17.Controls.Add(Me.ServerChatLog)
        Me.GroupBox17.Controls.Add(Me.EnableChatReading)
        Me.GroupBox17.Controls.Add(Me.ChatLocalPort)
        Me.GroupBox17.Controls.Add(Me.MyIP)
        Me.GroupBox17.Controls.Add(Me.Label7)
        Me.GroupBox17.Controls.Add(Me.Label8)
        Me.GroupBox17.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(731, 280)
        Me.GroupBox17.TabIndex = 18
        Me.GroupBox17.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(241, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Remember to forward listening port on your router!"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 254)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'ServerChatLog
        '
        Me.ServerChatLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServerChatLog.Location = New System.Drawing.Point(6, 13)
        Me.ServerChatLog.Name = "ServerChatLog"
        Me.ServerChatLog.ReadOnly = True
        Me.ServerChatLog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.ServerChatLog.Size = New System.Drawing.Size(719, 232)
        Me.ServerChatLog.TabIndex = 0
        Me.ServerChatLog.Text = ""
        '
        'EnableChatReading
        '
        Me.EnableChatReading.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnableChatReading.Location = New System.Drawing.Point(410, 251)
        Me.EnableChatReading.Name = "EnableChatReading"
        Me.EnableChatReading.Size = New System.Drawing.Size(63, 23)
        Me.EnableChatReading.TabIndex = 17
        Me.EnableChatReading.Text = "&Enable"
        Me.EnableChatReading.UseVisualStyleBackColor = True
        '
        'ChatLocalPort
        '
        Me.ChatLocalPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChatLocalPort.Location = New System.Drawing.Point(678, 254)
        Me.ChatLocalPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.ChatLocalPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ChatLocalPort.Name = "ChatLocalPort"
        Me.ChatLocalPort.Size = New System.Drawing.Size(47, 20)
        Me.ChatLocalPort.TabIndex = 11
        Me.ChatLocalPort.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'MyIP
        '
        Me.MyIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyIP.Location = New System.Drawing.Point(536, 253)
        Me.MyIP.Name = "MyIP"
        Me.MyIP.Size = New System.Drawing.Size(101, 20)
        Me.MyIP.TabIndex = 16
        Me.MyIP.Text = "192.168.1.34"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(643, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Port:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(479, 256)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Listen IP:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.ChatMessage)
        Me.GroupBox10.Controls.Add(Me.SendChatMessage)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 289)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(731, 43)
        Me.GroupBox10.TabIndex = 14
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Chat message"
        '
        'ChatMessage
        '
        Me.ChatMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChatMessage.Location = New System.Drawing.Point(6, 15)
        Me.ChatMessage.Name = "ChatMessage"
        Me.ChatMessage.Size = New System.Drawing.Size(659, 20)
        Me.ChatMessage.TabIndex = 13
        '
        'SendChatMessage
        '
        Me.SendChatMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendChatMessage.Location = New System.Drawing.Point(671, 11)
        Me.SendChatMessage.Name = "SendChatMessage"
        Me.SendChatMessage.Size = New System.Drawing.Size(54, 27)
        Me.SendChatMessage.TabIndex = 12
        Me.SendChatMessage.Text = "&Send"
        Me.SendChatMessage.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DeleteLog)
        Me.TabPage4.Controls.Add(Me.LogList)
        Me.TabPage4.ImageIndex = 5
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(737, 335)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Application Log"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'DeleteLog
        '
        Me.DeleteLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteLog.Image = CType(resources.GetObject("DeleteLog.Image"), System.Drawing.Image)
        Me.DeleteLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteLog.Location = New System.Drawing.Point(654, 297)
        Me.DeleteLog.Name = "DeleteLog"
        Me.DeleteLog.Size = New System.Drawing.Size(80, 29)
        Me.DeleteLog.TabIndex = 7
        Me.DeleteLog.Text = "&Delete log"
        Me.DeleteLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteLog.UseVisualStyleBackColor = True
        '
        'LogList
        '
        Me.LogList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16})
        Me.LogList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogList.ForeColor = System.Drawing.Color.Black
        Me.LogList.FullRowSelect = True
        Me.LogList.GridLines = True
        Me.LogList.HideSelection = False
        Me.LogList.LargeImageList = Me.Log_ImageList
        Me.LogList.Location = New System.Drawing.Point(0, 3)
        Me.LogList.MultiSelect = False
        Me.LogList.Name = "LogList"
        Me.LogList.Size = New System.Drawing.Size(734, 288)
        Me.LogList.SmallImageList = Me.Log_ImageList
        Me.LogList.TabIndex = 1
        Me.LogList.UseCompatibleStateImageBehavior = False
        Me.LogList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Date / Time"
        Me.ColumnHeader15.Width = 135
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Event"
        Me.ColumnHeader16.Width = 430
        '
        'Log_ImageList
        '
        Me.Log_ImageList.ImageStream = CType(resources.GetObject("Log_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Log_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Log_ImageList.Images.SetKeyName(0, "tick (2).ico")
        Me.Log_ImageList.Images.SetKeyName(1, "cross (2).ico")
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ServerList)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1099, 470)
        Me.SplitContainer2.SplitterDistance = 104
        Me.SplitContainer2.TabIndex = 16
        '
        'ServerList
        '
        Me.ServerList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader2})
        Me.ServerList.ContextMenuStrip = Me.ServerListContextMenu
        Me.ServerList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServerList.FullRowSelect = True
        Me.ServerList.GridLines = True
        Me.ServerList.HideSelection = False
        Me.ServerList.LargeImageList = Me.Flags
        Me.ServerList.Location = New System.Drawing.Point(0, 0)
        Me.ServerList.MultiSelect = False
        Me.ServerList.Name = "ServerList"
        Me.ServerList.Size = New System.Drawing.Size(1099, 104)
        Me.ServerList.SmallImageList = Me.Flags
        Me.ServerList.TabIndex = 9
        Me.ServerList.UseCompatibleStateImageBehavior = False
        Me.ServerList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Hostname"
        Me.ColumnHeader1.Width = 320
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "IP/Host"
        Me.ColumnHeader9.Width = 160
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Port"
        Me.ColumnHeader10.Width = 80
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Map"
        Me.ColumnHeader11.Width = 147
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Players"
        Me.ColumnHeader12.Width = 83
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Ping"
        Me.ColumnHeader13.Width = 66
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "RCON Password"
        Me.ColumnHeader2.Width = 100
        '
        'ServerListContextMenu
        '
        Me.ServerListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JoinServerToolStripMenuItem, Me.ToolStripSeparator9, Me.CopyToolStripMenuItem, Me.ToolStripSeparator8, Me.MapCycleToolStripMenuItem, Me.ToolStripSeparator10, Me.MetamodToolStripMenu, Me.ToolStripSeparator5, Me.CounterStrikeSharpToolStrip})
        Me.ServerListContextMenu.Name = "ServerListContextMenu"
        Me.ServerListContextMenu.Size = New System.Drawing.Size(177, 138)
        '
        'JoinServerToolStripMenuItem
        '
        Me.JoinServerToolStripMenuItem.Image = CType(resources.GetObject("JoinServerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.JoinServerToolStripMenuItem.Name = "JoinServerToolStripMenuItem"
        Me.JoinServerToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.JoinServerToolStripMenuItem.Text = "&Join server"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(173, 6)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectionStringToolStripMenuItem, Me.ToolStripSeparator12, Me.IPToolStripMenuItem, Me.PortToolStripMenuItem, Me.IPPortToolStripMenuItem, Me.RconPasswordToolStripMenuItem, Me.ToolStripSeparator11, Me.MapNameToolStripMenuItem})
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'ConnectionStringToolStripMenuItem
        '
        Me.ConnectionStringToolStripMenuItem.Image = CType(resources.GetObject("ConnectionStringToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConnectionStringToolStripMenuItem.Name = "ConnectionStringToolStripMenuItem"
        Me.ConnectionStringToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ConnectionStringToolStripMenuItem.Text = "&Connection string"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(166, 6)
        '
        'IPToolStripMenuItem
        '
        Me.IPToolStripMenuItem.Image = CType(resources.GetObject("IPToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IPToolStripMenuItem.Name = "IPToolStripMenuItem"
        Me.IPToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.IPToolStripMenuItem.Text = "&IP"
        '
        'PortToolStripMenuItem
        '
        Me.PortToolStripMenuItem.Image = CType(resources.GetObject("PortToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PortToolStripMenuItem.Name = "PortToolStripMenuItem"
        Me.PortToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.PortToolStripMenuItem.Text = "&Port"
        '
        'IPPortToolStripMenuItem
        '
        Me.IPPortToolStripMenuItem.Image = CType(resources.GetObject("IPPortToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IPPortToolStripMenuItem.Name = "IPPortToolStripMenuItem"
        Me.IPPortToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.IPPortToolStripMenuItem.Text = "&IP:Port"
        '
        'RconPasswordToolStripMenuItem
        '
        Me.RconPasswordToolStripMenuItem.Image = CType(resources.GetObject("RconPasswordToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RconPasswordToolStripMenuItem.Name = "RconPasswordToolStripMenuItem"
        Me.RconPasswordToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.RconPasswordToolStripMenuItem.Text = "&Rcon password"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(166, 6)
        '
        'MapNameToolStripMenuItem
        '
        Me.MapNameToolStripMenuItem.Image = CType(resources.GetObject("MapNameToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MapNameToolStripMenuItem.Name = "MapNameToolStripMenuItem"
        Me.MapNameToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.MapNameToolStripMenuItem.Text = "&Map name"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(173, 6)
        '
        'MapCycleToolStripMenuItem
        '
        Me.MapCycleToolStripMenuItem.Image = CType(resources.GetObject("MapCycleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MapCycleToolStripMenuItem.Name = "MapCycleToolStripMenuItem"
        Me.MapCycleToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.MapCycleToolStripMenuItem.Text = "&Workshop maps"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(173, 6)
        '
        'MetamodToolStripMenu
        '
        Me.MetamodToolStripMenu.Image = CType(resources.GetObject("MetamodToolStripMenu.Image"), System.Drawing.Image)
        Me.MetamodToolStripMenu.Name = "MetamodToolStripMenu"
        Me.MetamodToolStripMenu.Size = New System.Drawing.Size(176, 22)
        Me.MetamodToolStripMenu.Text = "&Metamod"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(173, 6)
        '
        'CounterStrikeSharpToolStrip
        '
        Me.CounterStrikeSharpToolStrip.Image = CType(resources.GetObject("CounterStrikeSharpToolStrip.Image"), System.Drawing.Image)
        Me.CounterStrikeSharpToolStrip.Name = "CounterStrikeSharpToolStrip"
        Me.CounterStrikeSharpToolStrip.Size = New System.Drawing.Size(176, 22)
        Me.CounterStrikeSharpToolStrip.Text = "CounterStrikeSharp"
        '
        'Flags
        '
        Me.Flags.ImageStream = CType(resources.GetObject("Flags.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Flags.TransparentColor = System.Drawing.Color.Transparent
        Me.Flags.Images.SetKeyName(0, "emotion_question.ico")
        Me.Flags.Images.SetKeyName(1, "flag_spain.ico")
        Me.Flags.Images.SetKeyName(2, "flag_france.ico")
        Me.Flags.Images.SetKeyName(3, "italy.ico")
        Me.Flags.Images.SetKeyName(4, "flag_germany.ico")
        Me.Flags.Images.SetKeyName(5, "flag_portugal.ico")
        Me.Flags.Images.SetKeyName(6, "flag_usa.ico")
        Me.Flags.Images.SetKeyName(7, "flag_great_britain.ico")
        Me.Flags.Images.SetKeyName(8, "flag_andorra.ico")
        Me.Flags.Images.SetKeyName(9, "flag_china.ico")
        Me.Flags.Images.SetKeyName(10, "flag_brazil.ico")
        Me.Flags.Images.SetKeyName(11, "flag_russia.ico")
        Me.Flags.Images.SetKeyName(12, "flag_ukraine.ico")
        Me.Flags.Images.SetKeyName(13, "flag_czech_republic.ico")
        Me.Flags.Images.SetKeyName(14, "flag_canada.ico")
        Me.Flags.Images.SetKeyName(15, "flag_colombia.ico")
        Me.Flags.Images.SetKeyName(16, "flag_romania.ico")
        Me.Flags.Images.SetKeyName(17, "flag_lithuania.ico")
        Me.Flags.Images.SetKeyName(18, "flag_japan.ico")
        Me.Flags.Images.SetKeyName(19, "flag_moldova.ico")
        Me.Flags.Images.SetKeyName(20, "flag_albania.ico")
        Me.Flags.Images.SetKeyName(21, "flag_turkey.ico")
        Me.Flags.Images.SetKeyName(22, "flag_switzerland.ico")
        Me.Flags.Images.SetKeyName(23, "flag_algeria.ico")
        Me.Flags.Images.SetKeyName(24, "flag_poland.ico")
        Me.Flags.Images.SetKeyName(25, "flag_bulgaria.ico")
        Me.Flags.Images.SetKeyName(26, "flag_denmark.ico")
        Me.Flags.Images.SetKeyName(27, "flag_india.ico")
        Me.Flags.Images.SetKeyName(28, "flag_indonesia.ico")
        Me.Flags.Images.SetKeyName(29, "flag_mexico.ico")
        Me.Flags.Images.SetKeyName(30, "flag_morocco.ico")
        Me.Flags.Images.SetKeyName(31, "flag_norway.ico")
        Me.Flags.Images.SetKeyName(32, "flag_pakistan.ico")
        Me.Flags.Images.SetKeyName(33, "uruguay-flag-icon-16.png")
        Me.Flags.Images.SetKeyName(34, "serbia-flag-icon-16.png")
        Me.Flags.Images.SetKeyName(35, "flag_united_arab_emirates.ico")
        Me.Flags.Images.SetKeyName(36, "flag_estonia.ico")
        Me.Flags.Images.SetKeyName(37, "flag_argentina.ico")
        Me.Flags.Images.SetKeyName(38, "flag_tunisia.ico")
        Me.Flags.Images.SetKeyName(39, "flag_sweden.ico")
        Me.Flags.Images.SetKeyName(40, "flag_israel.ico")
        Me.Flags.Images.SetKeyName(41, "flag_georgia.ico")
        Me.Flags.Images.SetKeyName(42, "flag_azerbaijan.ico")
        Me.Flags.Images.SetKeyName(43, "flag_iran.ico")
        Me.Flags.Images.SetKeyName(44, "flag_chile.ico")
        Me.Flags.Images.SetKeyName(45, "flag_armenia.ico")
        Me.Flags.Images.SetKeyName(46, "flag_iraq.ico")
        Me.Flags.Images.SetKeyName(47, "flag_hong_kong.ico")
        Me.Flags.Images.SetKeyName(48, "flag_saudi_arabia.ico")
        Me.Flags.Images.SetKeyName(49, "flag_slovakia.ico")
        Me.Flags.Images.SetKeyName(50, "flag_greece.ico")
        Me.Flags.Images.SetKeyName(51, "flag_kazakhstan.ico")
        Me.Flags.Images.SetKeyName(52, "flag_hungary.ico")
        Me.Flags.Images.SetKeyName(53, "flag_uzbekistan.ico")
        '
        'Main_NotifyIcon
        '
        Me.Main_NotifyIcon.Icon = CType(resources.GetObject("Main_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.Main_NotifyIcon.Text = "NotifyIcon1"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Image = CType(resources.GetObject("DonateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DonateToolStripMenuItem.Text = "&Donate"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(177, 6)
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1099, 541)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.Main_SecondaryMenu)
        Me.Controls.Add(Me.Main_StatusStrip)
        Me.Controls.Add(Me.Main_MainMenu)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1115, 580)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Counter-Strike Dedicated Server Remote Admin Tool"
        Me.Main_SecondaryMenu.ResumeLayout(False)
        Me.Main_SecondaryMenu.PerformLayout()
        Me.Main_StatusStrip.ResumeLayout(False)
        Me.Main_StatusStrip.PerformLayout()
        Me.Main_MainMenu.ResumeLayout(False)
        Me.Main_MainMenu.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.RCON_PlayerContextMenu.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.NumOfBots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.RestartGameSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.ShowColorsHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BroadcastMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ScheduledTasksToolStrip.ResumeLayout(False)
        Me.ScheduledTasksToolStrip.PerformLayout()
        Me.TasksListContextMenu.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChatLocalPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ServerListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

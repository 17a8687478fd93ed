''' <summary>
''' Starts the main form from a clean or altered state and checks what startup, settings loading,
''' the update check, dialogs and closing leave in files and controls. Several tests rewrite
''' Settings.xml and then call LoadSettingsFromFile themselves so that the open form applies the
''' change. The update check test points a non-public field at a local HTTP listener and puts the
''' field back in Finally.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartCreatesTheMissingFilesAndLoadsThem()
        OnUI(Sub()
                 CloseMain()
                 Dim Names() As String = {"Settings.xml", "Servers.xml", "Schedule.xml", "Metamod.ini", "CStrikeSharp.ini"}
                 ' The form is closed before the files are deleted, so the next MainForm call
                 ' starts with none of them and startup has to create each one.
                 For Each Name As String In Names
                     File.Delete(StartupFile(Name))
                 Next
                 Dim Form As Global.CSDSRAT.Main = MainForm()
                 Assert.All(Names, Sub(Name) Assert.True(File.Exists(StartupFile(Name)), Name))
                 Assert.Equal("Counter-Strike Dedicated Server Remote Admin Tool v2.0", Form.Text)
                 Assert.Equal(" v2.0", Form.AppVersion.Text)
                 ' The created Servers.xml holds a single demo server, which becomes the one
                 ' selected row, with its password shown in column 6.
                 Assert.Equal("Demo CS2 Server", XDocument.Load(StartupFile("Servers.xml")).<Servers>.<Server>.<Name>.Value)
                 Assert.Equal(1, Form.ServerList.Items.Count)
                 Assert.True(Form.ServerList.Items(0).Selected)
                 Assert.Equal("banana1983", Form.ServerList.Items(0).SubItems(6).Text)
                 Assert.Equal("Status", Form.ScheduledTasksList.Items(0).SubItems(2).Text)
                 Assert.Equal({"Meta List", "Meta Version", "Meta Clear"}, Form.MetamodToolStripMenu.DropDownItems.Cast(Of ToolStripItem).Select(Function(Item) Item.Text))
                 Assert.Equal({"Reload Ads"}, Form.CounterStrikeSharpToolStrip.DropDownItems.Cast(Of ToolStripItem).Select(Function(Item) Item.Text))
                 Assert.All({"Application started.", "Settings loaded succesfully", "Servers list loaded succesfully", "Tasks list loaded successfully"}, Sub(Text) Assert.Contains(Text, LogTexts()))
                 ' The demo server's address doesn't exist: its row shows the error.
                 Assert.StartsWith("Error: ", Form.ServerList.Items(0).Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckComparesVersionNumbers()
        OnUI(Sub()
                 MainForm()
                 Dim Served As String = ""
                 ' A local listener on a free port answers each request with whatever Served holds
                 ' at that moment, so one server covers both version checks.
                 Dim Server As New Net.HttpListener()
                 Server.Prefixes.Add("http://127.0.0.1:" & StandIn.FreePort() & "/")
                 Server.Start()
                 Dim Serve As New Threading.Thread(Sub()
                                                       Try
                                                           Do
                                                               Dim Context As Net.HttpListenerContext = Server.GetContext()
                                                               Dim Body() As Byte = Text.Encoding.ASCII.GetBytes(Served)
                                                               Context.Response.OutputStream.Write(Body, 0, Body.Length)
                                                               Context.Response.Close()
                                                           Loop
                                                       Catch
                                                       End Try
                                                   End Sub) With {.IsBackground = True}
                 Serve.Start()
                 ' RemoteVersionFile holds the address the update check reads. It is pointed at
                 ' the local listener and restored in Finally so that later tests see the original
                 ' value.
                 Dim VersionFile As Reflection.FieldInfo = GetType(Global.CSDSRAT.Functions).GetField("RemoteVersionFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                 Dim Original As Object = VersionFile.GetValue(Nothing)
                 VersionFile.SetValue(Nothing, Server.Prefixes.First() & "version.txt")
                 Try
                     ' The same version with a line end is no update.
                     Served = "2.0" & vbLf
                     Global.CSDSRAT.Functions.CheckForNewVersion()
                     ' The dialog handler is set only after the first check, so Title can be
                     ' filled in only by the second check's dialog.
                     Dim Title As String = Nothing
                     OnDialogs(Sub(Dialog)
                                   Title = Dialog.Text
                                   Press("OK")(Dialog)
                               End Sub)
                     ' As text, "10.0" sorts before "2.0", but as a number 10.0 is higher, so the
                     ' update dialog proves that the versions are compared as numbers.
                     Served = "10.0"
                     Global.CSDSRAT.Functions.CheckForNewVersion()
                     Assert.Equal("New update!", Title)
                 Finally
                     VersionFile.SetValue(Nothing, Original)
                     Server.Stop()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub QueryModeSetsTheColumnTitlesAndThePlayerMenu()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = MainForm()
                 ' The running form applies settings reloaded from the rewritten file; Rcon mode
                 ' gives an IP column and the RCON player menu.
                 File.WriteAllText(StartupFile("Settings.xml"), <Settings><ServerQueryMode>Rcon</ServerQueryMode><AutoStartScheduledTasks>False</AutoStartScheduledTasks><SteamWebAPIKey>KEY</SteamWebAPIKey></Settings>.ToString())
                 Global.CSDSRAT.Settings.LoadSettingsFromFile()
                 Assert.Equal({"Player Nickname", "ID", "IP"}, Form.PlayerList.Columns.Cast(Of ColumnHeader).Select(Function(Column) Column.Text))
                 Assert.Same(Form.RCON_PlayerContextMenu, Form.PlayerList.ContextMenuStrip)

                 ' Replacing Rcon with A2S in the same file keeps the other settings, so only the
                 ' mode changes between the two loads.
                 File.WriteAllText(StartupFile("Settings.xml"), File.ReadAllText(StartupFile("Settings.xml")).Replace("Rcon", "A2S"))
                 Global.CSDSRAT.Settings.LoadSettingsFromFile()
                 Assert.Equal({"Player Nickname", "ID", "Time"}, Form.PlayerList.Columns.Cast(Of ColumnHeader).Select(Function(Column) Column.Text))
                 Assert.Null(Form.PlayerList.ContextMenuStrip)
             End Sub)
    End Sub

    <Fact>
    Public Sub UnreadableSettingsAreRecreatedWhenTheUserAgrees()
        OnUI(Sub()
                 MainForm()
                 ' "maybe" is not a boolean, so loading fails; after Yes the file is recreated,
                 ' and the recreated file and the loaded setting both have mode A2S.
                 File.WriteAllText(StartupFile("Settings.xml"), "<Settings><AutoStartScheduledTasks>maybe</AutoStartScheduledTasks></Settings>")
                 OnDialogs(Press("Yes"))
                 Global.CSDSRAT.Settings.LoadSettingsFromFile()
                 Assert.Equal("A2S", XDocument.Load(StartupFile("Settings.xml")).<Settings>.<ServerQueryMode>.Value)
                 Assert.Equal("A2S", Global.CSDSRAT.Settings.ServerQueryMode)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplicationSettingsSaveWritesTheChosenValues()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn("Rcon")
                 Form.ApplicationSettings.PerformClick()
                 Dim Dialog As Global.CSDSRAT.AppSettings = Global.CSDSRAT.My.MyProject.Forms.AppSettings
                 Assert.True(Dialog.RconStatus.Checked)
                 ' Choosing A2S shows its advice first.
                 OnDialogs(Press("OK"))
                 Dialog.A2SInfo.Checked = True
                 Dialog.AutoStartScheduledTasks.Checked = True
                 Dialog.SteamWebAPIKey.Text = "NEWKEY"
                 ' Saving writes the three chosen values, applies the A2S mode to the open main
                 ' form's columns and closes the dialog.
                 ClickOn(Dialog.SaveSettings)
                 Dim Saved As XDocument = XDocument.Load(StartupFile("Settings.xml"))
                 Assert.Equal("A2S", Saved.<Settings>.<ServerQueryMode>.Value)
                 Assert.Equal("True", Saved.<Settings>.<AutoStartScheduledTasks>.Value)
                 Assert.Equal("NEWKEY", Saved.<Settings>.<SteamWebAPIKey>.Value)
                 Assert.Equal("Time", Form.PlayerList.Columns(2).Text)
                 Assert.True(Dialog.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteLogEmptiesTheLog()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = MainForm()
                 ' One entry is logged first so that the list is not already empty.
                 Global.CSDSRAT.Functions.LogMessage("Something happened")
                 ClickOn(Form.DeleteLog)
                 Assert.Empty(Form.LogList.Items)
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersion()
        OnUI(Sub()
                 MainForm().AboutToolStripMenuItem.PerformClick()
                 Dim Dialog As Global.CSDSRAT.About = Global.CSDSRAT.My.MyProject.Forms.About
                 ' The version is on its own line under the name.
                 Assert.Equal("Counter-Strike Dedicated Server Remote Admin Tool" & vbNewLine & "v2.0", Dialog.AppNameLabel.Text)
                 ClickOn(Dialog.CloseAbout)
                 Assert.True(Dialog.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingStopsTheChatListener()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = MainForm()
                 Dim Port As Integer = StandIn.FreePort()
                 Form.MyIP.Text = "127.0.0.1"
                 Form.ChatLocalPort.Value = Port
                 ClickOn(Form.EnableChatReading)
                 Assert.Equal("&Disable", Form.EnableChatReading.Text)
                 ' The chat listener's port must be freed when the main form closes, or the
                 ' probe's Start would throw because the port is still in use.
                 CloseMain()
                 Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, Port)
                 Probe.Start()
                 Probe.Stop()
             End Sub)
    End Sub
End Class

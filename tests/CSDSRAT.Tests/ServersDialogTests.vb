''' <summary>
''' Drives the Servers dialog opened from the main form through adding, changing and deleting a
''' server. After each step the test reads Servers.xml back and checks that the main form's server
''' list follows. Each step starts from the state the one before it left, so the order of the steps
''' matters.
''' </summary>
Public Class ServersDialogTests
    <Fact>
    Public Sub ManageServersAddsChangesAndDeletesServers()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 Form.ManageServers.PerformClick()
                 ' This is the form's default instance, the one that the menu click showed.
                 Dim Dialog As Global.CSDSRAT.Servers = Global.CSDSRAT.My.MyProject.Forms.Servers
                 Dim Saved As Func(Of XElement()) = Function() XDocument.Load(StartupFile("Servers.xml")).<Servers>.<Server>.ToArray()
                 Assert.Equal(1, Dialog.ServersList.Items.Count)

                 Dialog.ServerName.Text = "Second"
                 Dialog.ServerIP.Text = "127.0.0.1"
                 Dialog.ServerPort.Text = StandIn.Port.ToString()
                 Dialog.ServerPassword.Text = "other"
                 ClickOn(Dialog.AddServer)
                 Assert.Equal({"Stand-in", "Second"}, Saved().Select(Function(Server) Server.<Name>.Value))
                 ' A new server is saved with a WSMaps element even when it has no maps.
                 Assert.NotNull(Saved()(1).<WSMaps>.FirstOrDefault())
                 Assert.Equal(2, Form.ServerList.Items.Count)
                 ' The new entry points at the same test server, so its row shows that server's
                 ' host name once it has been queried.
                 Assert.True(WaitFor(Function() Form.ServerList.Items(1).Text = "Counter-Strike 2 Stand-in Server"))

                 ' A change keeps the server's workshop maps.
                 Dialog.ServersList.Items(0).Selected = True
                 Assert.Equal("Stand-in", Dialog.ServerName.Text)
                 Dialog.ServerPort.Text = "27999"
                 ClickOn(Dialog.ChangeServer)
                 Assert.Equal("27999", Saved()(0).<Port>.Value)
                 Assert.Equal("3077755321", Saved()(0).<WSMaps>.<Map>.<ID>.Value)
                 ' Column 2 of the main form's list shows the port.
                 Assert.Equal("27999", Form.ServerList.Items(0).SubItems(2).Text)

                 ' An empty field writes nothing.
                 Dim Before As String = File.ReadAllText(StartupFile("Servers.xml"))
                 Dialog.ServerName.Text = ""
                 ClickOn(Dialog.AddServer)
                 ClickOn(Dialog.ChangeServer)
                 Assert.Equal(Before, File.ReadAllText(StartupFile("Servers.xml")))

                 ' Index 1 is the server added above.
                 Dialog.ServersList.Items(1).Selected = True
                 ClickOn(Dialog.DeleteServer)
                 Assert.Equal({"Stand-in"}, Saved().Select(Function(Server) Server.<Name>.Value))
                 Assert.Equal(1, Form.ServerList.Items.Count)
                 Dialog.Close()
             End Sub)
    End Sub
End Class

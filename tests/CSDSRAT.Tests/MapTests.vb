''' <summary>INI commands, map lists, change level, and the server list menu.</summary>
Public Class MapTests
    <Fact>
    Public Sub ReadINIFindsTheKeyOnlyInItsSection()
        Dim Ini As String = StartupFile("ReadINI-test.ini")
        ' Meta List appears in two sections with different values, and Only Here appears only
        ' under Other, so the lookups below show that a key is matched only inside the section
        ' asked for.
        File.WriteAllLines(Ini, {"", "[Other]", "Meta List=other list", "Only Here=x", "[Metamod]", "Meta List=meta list", "Plugin=meta load a=b"})
        Assert.Equal("meta list", Global.CSDSRAT.Functions.ReadINI(Ini, "Metamod", "Meta List"))
        Assert.Equal("other list", Global.CSDSRAT.Functions.ReadINI(Ini, "Other", "Meta List"))
        ' The value contains an equals sign of its own, so only the first one may separate the key
        ' from its value.
        Assert.Equal("meta load a=b", Global.CSDSRAT.Functions.ReadINI(Ini, "Metamod", "Plugin"))
        ' A key that exists only in another section gives an empty string, just as a key that
        ' exists nowhere does.
        Assert.Equal("", Global.CSDSRAT.Functions.ReadINI(Ini, "Metamod", "Only Here"))
        Assert.Equal("", Global.CSDSRAT.Functions.ReadINI(Ini, "Metamod", "Missing"))
    End Sub

    <Fact>
    Public Sub MetamodMenuItemSendsItsIniValue()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 ' The Metamod menu items are built from Metamod.ini, and clicking one sends its
                 ' INI value as an RCON command.
                 Form.MetamodToolStripMenu.DropDownItems.Cast(Of ToolStripItem).First(Function(Item) Item.Text = "Meta Version").PerformClick()
                 Assert.True(StandIn.Received("meta version"))
             End Sub)
    End Sub

    <Fact>
    Public Sub EachMapSourceFillsTheListAndChangeLevelSendsItsCommand()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 ' Shown reads each item's display text, so the assertions compare what the user
                 ' sees rather than the item objects.
                 Dim Shown As Func(Of String()) = Function() Form.maplist.Items.Cast(Of Object).Select(Function(Item) Form.maplist.GetItemText(Item)).ToArray()

                 ' Index 1 lists the server's workshop maps: the entry is shown by name, but the
                 ' change is made by its workshop ID with host_workshop_map.
                 Form.MapListSource.SelectedIndex = 1
                 Assert.Equal({"aim_redline_bb"}, Shown())
                 ClickOn(Form.ChangeLevelNow)
                 Assert.True(StandIn.Received("host_workshop_map 3077755321"))

                 ' Index 2 asks the server for its map group; the test server answers with
                 ' mg_active followed by four maps, and only the four maps are listed.
                 Form.MapListSource.SelectedIndex = 2
                 Assert.Equal({"de_dust2", "de_inferno", "de_mirage", "de_nuke"}, Shown())
                 Form.maplist.SelectedIndex = 1
                 ClickOn(Form.ChangeLevelNow)
                 Assert.True(StandIn.Received("changelevel de_inferno"))
                 ' The test server's changelevel stores the new map, so the row's map column
                 ' changes once the server is queried again.
                 Assert.True(WaitFor(Function() Form.ServerList.Items(0).SubItems(3).Text = "de_inferno"))

                 ' Index 0 gives 16 maps with de_dust2 preselected, so Change Level works without
                 ' the user picking a map.
                 Form.MapListSource.SelectedIndex = 0
                 Assert.Equal(16, Shown().Length)
                 Assert.Equal("de_dust2", Form.maplist.Text)
                 ClickOn(Form.ChangeLevelNow)
                 Assert.True(StandIn.Received("changelevel de_dust2"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ServerMenuCopiesTheAddress()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 Form.IPPortToolStripMenuItem.PerformClick()
                 ' The copied text is the IP and the port joined by a colon.
                 Assert.Equal("127.0.0.1:" & StandIn.Port, Clipboard.GetText())
             End Sub)
    End Sub

    <Fact>
    Public Sub WorkshopMapsListsChangesAndDeletesTheServersMaps()
        OnUI(Sub()
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 Dim Listed As String = ""
                 Dim Title As String = ""
                 ' The handler is registered before the click that opens the dialog. It lists the
                 ' first map, changes to it, deletes it and closes the dialog itself so the click
                 ' can return.
                 OnDialogs(Sub(Dialog)
                               Dim Maps As Global.CSDSRAT.WorkShopMaps = Dialog
                               Title = Maps.Text
                               Listed = Maps.MapList.Items(0).Text & "|" & Maps.MapList.Items(0).SubItems(1).Text
                               Maps.MapList.Items(0).Selected = True
                               Maps.ChangeMap.PerformClick()
                               Maps.DeleteMap.PerformClick()
                               ' Adding the remaining count after the delete records that the list
                               ' became empty.
                               Listed &= "|" & Maps.MapList.Items.Count
                               Maps.Close()
                           End Sub)
                 Form.MapCycleToolStripMenuItem.PerformClick()
                 Assert.Equal("Workshop maps for server: 127.0.0.1:" & StandIn.Port, Title)
                 Assert.Equal("3077755321|aim_redline_bb|0", Listed)
                 Assert.True(StandIn.Received("host_workshop_map 3077755321"))
                 ' The delete must also remove the map from Servers.xml, not only from the
                 ' dialog's list.
                 Assert.Empty(XDocument.Load(StartupFile("Servers.xml")).<Servers>.<Server>.<WSMaps>.<Map>)
             End Sub)
    End Sub
End Class

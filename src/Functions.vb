' Shared helpers for the main form. The Create methods write default Schedule.xml, Servers.xml,
' CStrikeSharp.ini and Metamod.ini files next to the executable, but only when each file is
' absent, and the Load methods read those files into the form's lists and menus. Each server row
' gets its host resolved to an address and a flag index looked up in a local country database.
' Menu items built from the INI files carry only the key as their text. Clicking one reads the
' value back from the same file and sends it over RCON to the selected server row.
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Xml
Module Functions
    ''' <summary>
    ''' Plain-text file holding the latest released version, downloaded by CheckForNewVersion.
    ''' </summary>
    Dim RemoteVersionFile As String = "https://updates.example/apps/cs2gameservermanager/version.txt"
    ''' <summary>
    ''' Release page opened in the browser when CheckForNewVersion finds a newer version.
    ''' </summary>
    Dim GitHubPage As String = "https://github.com/example-dev/CS2-RCON-Tool-V2/releases"

    ''' <summary>
    ''' Adds one row to the main form's log list: the timestamp is the item text and the message is
    ''' the second column.
    ''' </summary>
    Public Sub LogMessage(Message As String, Optional icon As Integer = 0)
        ' Any failure while adding the row is swallowed, so logging never interrupts the caller.
        Try
            With Main.LogList.Items.Add(DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss"))
                .SubItems.Add(Message)
                ' Picks the row image; callers in this module pass 0 for success and 1 for errors.
                .ImageIndex = icon
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes a one-task default only when the file is absent, so an existing schedule is never
    ''' overwritten. The element names must match what LoadScheduleTasksFromFile reads.
    ''' </summary>
    Public Sub CreateScheduleFile()
        Try
            If Not IO.File.Exists(Application.StartupPath & "\Schedule.xml") Then
                Using Writer As New XmlTextWriter(Application.StartupPath & "\Schedule.xml", System.Text.Encoding.UTF8)
                    Writer.Formatting = Formatting.Indented

                    Writer.WriteStartDocument()
                    Writer.WriteStartElement("Tasks")
                    Writer.WriteStartElement("Task")
                    Writer.WriteElementString("Trigger", "Day")
                    Writer.WriteElementString("Time", "22:00")
                    Writer.WriteElementString("Command", "Status")
                    ' The sample task is written as Disabled, which the loader shows with image 1.
                    Writer.WriteElementString("Status", "Disabled")
                    Writer.WriteElementString("Host", "123.321.123.321:27015")
                    Writer.WriteElementString("Password", "banana1983")
                    Writer.WriteEndElement()
                    ' These two end calls close Task and then Tasks, matching the two start
                    ' elements above.
                    Writer.WriteEndElement()
                    Writer.WriteEndDocument()
                    Writer.Flush()
                    Writer.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox("Couldn't write a default scheduled tasks file. Check write rights for the folder or if you have enough free space." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "I/O Error")
        End Try
    End Sub

    Public Sub LoadScheduleTasksFromFile()
        ' Clearing first makes a reload replace the rows rather than append to them.
        Main.ScheduledTasksList.Items.Clear()

        Try
            Dim MyXMLDoc As New XmlDocument
            MyXMLDoc.Load(Application.StartupPath & "\Schedule.xml")
            ' Each Task becomes one row: Trigger is the item text, followed by Time, Command, Host
            ' and Password as sub-items in that order.
            For Each ScheduledTask As XmlElement In MyXMLDoc.SelectNodes("./Tasks/Task")
                ' If a Task lacks any of these child elements, SelectSingleNode returns Nothing
                ' and InnerText throws, which sends control to the Catch.
                With Main.ScheduledTasksList.Items.Add(ScheduledTask.SelectSingleNode("Trigger").InnerText)
                    .SubItems.Add(ScheduledTask.SelectSingleNode("Time").InnerText)
                    .SubItems.Add(ScheduledTask.SelectSingleNode("Command").InnerText)
                    .SubItems.Add(ScheduledTask.SelectSingleNode("Host").InnerText)
                    .SubItems.Add(ScheduledTask.SelectSingleNode("Password").InnerText)
                    ' Status only selects the row image: Enabled gives 0, Disabled gives 1, and
                    ' any other value falls back to 0.
                    If ScheduledTask.SelectSingleNode("Status").InnerText = "Enabled" Then
                        .ImageIndex = 0
                    ElseIf ScheduledTask.SelectSingleNode("Status").InnerText = "Disabled" Then
                        .ImageIndex = 1
                    Else
                        .ImageIndex = 0
                    End If
                End With
            Next
            LogMessage("Tasks list loaded successfully", 0)
        Catch ex As Exception
            LogMessage("Error loading scheduled tasks list from file", 1)
            MsgBox("Couldn't read the scheduled tasks list file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "I/O Error")
            ' Clearing again drops rows added before the failing task, so a partly read file
            ' leaves the list empty instead of partial.
            Main.ScheduledTasksList.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the default command file only when absent. Each key=value line under the section
    ''' becomes a menu item (the key) and the RCON command it sends (the value).
    ''' </summary>
    Public Sub CreateCStrikeSharpINIFile()
        Try
            If Not IO.File.Exists(Application.StartupPath & "\CStrikeSharp.ini") Then
                ' Append is False, but the existence check above means only a new file is ever
                ' written here.
                Using SW As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\CStrikeSharp.ini", False)
                    SW.WriteLine("")
                    SW.WriteLine("[CStrikeSharp]")
                    SW.WriteLine("Reload Ads=css_advert_reload")
                    SW.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox("Couldn't write a default CStrikeSharp.ini file. Check write rights for the folder or if you have enough free space." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "I/O Error")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same layout as the CStrikeSharp file, with three commands under [Metamod] that
    ''' LoadMetamodCommands and RunMMCommand read.
    ''' </summary>
    Public Sub CreateMetaModINIFile()
        Try
            If Not IO.File.Exists(Application.StartupPath & "\Metamod.ini") Then
                Using SW As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\Metamod.ini", False)
                    SW.WriteLine("")
                    SW.WriteLine("[Metamod]")
                    SW.WriteLine("Meta List=meta list")
                    SW.WriteLine("Meta Version=meta version")
                    SW.WriteLine("Meta Clear=meta clear")
                    SW.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox("Couldn't write a default Metamod.ini file. Check write rights for the folder or if you have enough free space." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "I/O Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the response body of a public IP echo service as the public address. If the request
    ''' fails for any reason, it returns the loopback address.
    ''' </summary>
    Public Function GetExternalIP()
        Try
            Dim wc As New WebClient
            wc.Headers("User-Agent") = "Mozilla/4.0 (Compatible; Windows NT 5.1; MSIE 6.0) (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727)"

            Return wc.DownloadString("https://api.ipify.org/")
        Catch ex As Exception
            Return "127.0.0.1"
        End Try
    End Function

    Public Function GetInternalIP()
        Try
            ' Takes the second address the resolver lists for the local host name. With fewer than
            ' two addresses the index throws, and the loopback address is returned.
            Return System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList(1).ToString
        Catch ex As Exception
            Return "127.0.0.1"
        End Try
    End Function

    Public Function IsValidIP(ipAddress As String) As Boolean
        Dim pattern As String = "^(25[0-5]|2[0-4]\d|[0-1]?\d?\d)(\.(25[0-5]|2[0-4]\d|[0-1]?\d?\d)){3}$"
        Return Regex.IsMatch(ipAddress, pattern)
    End Function

    Public Function TranslateDNStoIP(Host As String) As String
        Try
            Return System.Net.Dns.GetHostEntry(Host).AddressList(0).ToString
        Catch ex As Exception
            Return "0.0.0.0"
        End Try
    End Function

    ''' <summary>
    ''' The database is opened on every call. A failed lookup returns index 0, the same as an
    ''' unlisted country.
    ''' </summary>
    Public Function GetCountryByIP(IP As String) As Integer
        'Search the country code and return the index of the matching picture in the 16x16 flags icon list
        Dim Result As Integer
        ' If the record has no ISO code, CountryCode becomes Nothing. VB compares Nothing as an
        ' empty string, so the Select below falls to Case Else and returns 0.
        Dim CountryCode As String = ""

        Try
            ' The reader memory-maps the database file next to the executable and is disposed
            ' right after the single lookup.
            Using Reader As New MaxMind.GeoIP2.DatabaseReader(Application.StartupPath & "\GeoLite2-Country.mmdb", MaxMind.Db.FileAccessMode.MemoryMapped)
                CountryCode = Reader.Country(IP).Country.IsoCode
            End Using
        Catch ex As Exception
            Return 0
        End Try

        ' The results are positions in the flag image list, so they must stay in step with that
        ' list's image order; for example, "DE" returns 4 and "BR" returns 10.
        Select Case CountryCode
            Case "ES"
                Result = 1
            Case "FR"
                Result = 2
            Case "IT"
                Result = 3
            Case "DE"
                Result = 4
            Case "PT"
                Result = 5
            ' Some codes share a flag: US and UM both give 6, GB and AI give 7, and NO and SJ give
            ' 31.
            Case "US", "UM"
                Result = 6
            Case "GB", "AI"
                Result = 7
            Case "AD"
                Result = 8
            Case "CN"
                Result = 9
            Case "BR"
                Result = 10
            Case "RU"
                Result = 11
            Case "UA"
                Result = 12
            Case "CZ"
                Result = 13
            Case "CA"
                Result = 14
            Case "CO"
                Result = 15
            Case "RO"
                Result = 16
            Case "LT"
                Result = 17
            Case "JP"
                Result = 18
            Case "MD"
                Result = 19
            Case "AL"
                Result = 20
            Case "TR"
                Result = 21
            Case "CH"
                Result = 22
            Case "DZ"
                Result = 23
            Case "PL"
                Result = 24
            Case "BG"
                Result = 25
            Case "DK"
                Result = 26
            Case "IN"
                Result = 27
            Case "ID"
                Result = 28
            Case "MX"
                Result = 29
            Case "MA"
                Result = 30
            Case "NO", "SJ"
                Result = 31
            Case "PK"
                Result = 32
            Case "UY"
                Result = 33
            Case "RS"
                Result = 34
            Case "AE"
                Result = 35
            Case "EE"
                Result = 36
            Case "AR"
                Result = 37
            Case "TN"
                Result = 38
            Case "SE"
                Result = 39
            Case "IL"
                Result = 40
            Case "GE"
                Result = 41
            Case "AZ"
                Result = 42
            Case "IR"
                Result = 43
            Case "CL"
                Result = 44
            Case "AM"
                Result = 45
            Case "IQ"
                Result = 46
            Case "HK"
                Result = 47
            Case "SA"
                Result = 48
            Case "SK"
                Result = 49
            Case "GR"
                Result = 50
            Case "KZ"
                Result = 51
            Case "HU"
                Result = 52
            Case "UZ"
                Result = 53
            Case Else
                Result = 0
        End Select

        Return Result
    End Function

    ''' <summary>
    ''' Writes a one-server default only when absent. LoadServersFromFile reads IP, Port and
    ''' Password from each Server, but does not read Name or the WSMaps block.
    ''' </summary>
    Public Sub CreateServersFile()
        Try
            If Not IO.File.Exists(Application.StartupPath & "\Servers.xml") Then
                Using Writer As New XmlTextWriter(Application.StartupPath & "\Servers.xml", System.Text.Encoding.UTF8)
                    Writer.Formatting = Formatting.Indented

                    Writer.WriteStartDocument()
                    Writer.WriteStartElement("Servers")
                    Writer.WriteStartElement("Server")
                    Writer.WriteElementString("Name", "Demo CS2 Server")
                    Writer.WriteElementString("IP", "123.321.123.321")
                    Writer.WriteElementString("Port", "27015")
                    Writer.WriteElementString("Password", "banana1983")
                    ' WSMaps nests Map entries, each with an ID and a Name.
                    Writer.WriteStartElement("WSMaps")
                    Writer.WriteStartElement("Map")
                    Writer.WriteElementString("ID", "3077755321")
                    Writer.WriteElementString("Name", "aim_redline_bb")
                    ' These four end calls close Map, WSMaps, Server and Servers, innermost first.
                    Writer.WriteEndElement()
                    Writer.WriteEndElement()
                    Writer.WriteEndElement()
                    Writer.WriteEndElement()
                    Writer.WriteEndDocument()
                    Writer.Flush()
                    Writer.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox("Couldn't write a default server list file. Check write rights for the folder or if you have enough free space." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "I/O Error")
        End Try
    End Sub

    Public Sub LoadServersFromFile()
        Main.ServerList.Items.Clear()

        Dim MyXMLDoc As New XmlDocument

        Try
            MyXMLDoc.Load(Application.StartupPath & "\Servers.xml")
            For Each Server As XmlElement In MyXMLDoc.SelectNodes("./Servers/Server")
                ' The item text is a placeholder. The sub-items follow a fixed order that
                ' RunCSSCommand and RunMMCommand index into: 1 is the address, 2 the port, 3 to 5
                ' are placeholders, and 6 the password.
                With Main.ServerList.Items.Add("Reading hostname data...")
                    Dim InternetProtocolData As String = Server.SelectSingleNode("IP").InnerText
                    If Not IsValidIP(InternetProtocolData) Then
                        InternetProtocolData = TranslateDNStoIP(Server.SelectSingleNode("IP").InnerText)
                        LogMessage("Server host translated from """ & Server.SelectSingleNode("IP").InnerText & """ to """ & InternetProtocolData & """", 0)
                    End If
                    .SubItems.Add(InternetProtocolData)
                    ' The country database is opened once for each server row.
                    .ImageIndex = GetCountryByIP(InternetProtocolData)
                    .SubItems.Add(Server.SelectSingleNode("Port").InnerText)
                    .SubItems.Add("Retrieving...")
                    .SubItems.Add("0/0 (0 Bots)")
                    .SubItems.Add("0 ms")
                    .SubItems.Add(Server.SelectSingleNode("Password").InnerText)
                End With
            Next
        Catch ex As Exception
            ' Rows added before the error stay in the list, and Exit Sub skips the success log
            ' below.
            MsgBox("Error loading server list file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            LogMessage("Error loading server list file.", 1)
            Exit Sub
        End Try
        LogMessage("Servers list loaded succesfully", 0)
    End Sub

    Public Sub CheckForNewVersion()
        Try
            Dim wc As New WebClient
            wc.Headers("User-Agent") = "Mozilla/4.0 (Compatible; Windows NT 5.1; MSIE 6.0) (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727)"
            ' Trim drops a trailing newline or spaces so the text parses as a Version. For
            ' example, 1.10.0 counts as newer than 1.9.2, although a string comparison would order
            ' them the other way. Text that is not a valid version makes the constructor throw,
            ' which ends in the log message below.
            Dim RemoteVersion = wc.DownloadString(RemoteVersionFile).Trim()
            ' Both versions are compared as version numbers, part by part.
            If New Version(RemoteVersion) > New Version(Main.MyAppVersion) Then
                Try 'try opening download page on github
                    ' A failure to open the browser is ignored, so the message box still appears.
                    Process.Start(GitHubPage)
                Catch
                End Try
                MsgBox("A new update is available on GitHub:" & vbCrLf & "Current version: " & Main.MyAppVersion & vbCrLf & "New version: " & RemoteVersion, MsgBoxStyle.Information, "New update!")
            End If
        Catch ex As Exception
            LogMessage("Functions.CheckForNewVersion: Unable to retrieve remote version file", 1)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text between the first strStart at or after startPos and the next strEnd after
    ''' it; for example, "ab[x]cd" with markers "[" and "]" gives "x". A missing marker returns an
    ''' empty string, and so does any exception, such as startPos lying past the end. The ByRef
    ''' arguments are only read.
    ''' </summary>
    Public Function GetBetween(ByRef strSource As String, ByRef strStart As String, ByRef strEnd As String, Optional ByRef startPos As Integer = 0) As String
        Try
            Dim start As Integer, [end] As Integer
            Dim sLen As Integer = strStart.Length

            start = strSource.IndexOf(strStart, startPos)
            ' The end search starts past the start marker, so with identical markers "|a|b|" gives
            ' "a" rather than an empty string.
            [end] = strSource.IndexOf(strEnd, (start + sLen))

            If start <> -1 AndAlso [end] <> -1 Then
                Return strSource.Substring((start + sLen), ([end] - (start + sLen)))
            Else
                Return String.Empty
            End If

        Catch
            Return ""
        End Try
    End Function

    Public Sub LoadCStrikeSharpCommands()
        Main.CounterStrikeSharpToolStrip.DropDownItems.Clear()
        Try
            Dim lines() As String = System.IO.File.ReadAllLines(Application.StartupPath & "\CStrikeSharp.ini")
            ' Section headers and blank lines are skipped because they have no "=". Keys from any
            ' section get listed, but RunCSSCommand only finds values under [CStrikeSharp].
            For Each line As String In lines
                If Not (line.Contains("=")) Then Continue For ' We check if it is a line with the key=value format
                ' Only the text before the first "=" becomes the item text. The value is not
                ' stored and is reread on click.
                Dim parts() As String = line.Split("="c)
                ' Every item shares image 6 and the same handler, which tells items apart by their
                ' text.
                Main.CounterStrikeSharpToolStrip.DropDownItems.Add(parts(0), Main.Main_ImageList.Images(6), AddressOf RunCSSCommand)
            Next
        Catch ex As Exception
            ' On failure, such as a missing file, the menu is left empty rather than partly
            ' filled.
            Main.CounterStrikeSharpToolStrip.DropDownItems.Clear()
            LogMessage("Error loading Counter-Strike Sharp commands from CStrikeSharp.ini file", 1)
        End Try
    End Sub

    Private Sub RunCSSCommand(sender As Object, e As EventArgs)
        ' With no server row selected, the click does nothing.
        If Main.ServerList.SelectedItems.Count <= 0 Then
            Exit Sub
        Else
            Dim KeyPart As String = CType(sender, ToolStripItem).Text 'CStrikeSharp.ini sender key
            ' For example, the default item Reload Ads reads back css_advert_reload. A key absent
            ' from the section gives an empty command.
            Dim valuePart As String = ReadINI(Application.StartupPath & "\CStrikeSharp.ini", "CStrikeSharp", KeyPart)
            MsgBox(valuePart)
            ' Address, port and password come from sub-items 1, 2 and 6 of the first selected row,
            ' as laid out by LoadServersFromFile.
            SendRCONCommand(Main.ServerList.SelectedItems(0).SubItems.Item(1).Text, CInt(Main.ServerList.SelectedItems(0).SubItems.Item(2).Text), Main.ServerList.SelectedItems(0).SubItems.Item(6).Text, valuePart)
        End If
    End Sub

    ''' <summary>
    ''' Builds the Metamod menu from Metamod.ini the same way LoadCStrikeSharpCommands builds its
    ''' menu, wiring each item to RunMMCommand.
    ''' </summary>
    Public Sub LoadMetamodCommands()
        Main.MetamodToolStripMenu.DropDownItems.Clear()
        Try
            Dim lines() As String = System.IO.File.ReadAllLines(Application.StartupPath & "\Metamod.ini")
            For Each line As String In lines
                If Not (line.Contains("=")) Then Continue For
                Dim parts() As String = line.Split("="c)
                Main.MetamodToolStripMenu.DropDownItems.Add(parts(0), Main.Main_ImageList.Images(6), AddressOf RunMMCommand)
            Next
        Catch ex As Exception
            Main.MetamodToolStripMenu.DropDownItems.Clear()
            LogMessage("Error loading Metamod commands from Metamod.ini file", 1)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RunCSSCommand, but takes the value from the [Metamod] section of Metamod.ini.
    ''' </summary>
    Private Sub RunMMCommand(sender As Object, e As EventArgs)
        If Main.ServerList.SelectedItems.Count <= 0 Then
            Exit Sub
        Else
            Dim KeyPart As String = CType(sender, ToolStripItem).Text
            Dim valuePart As String = ReadINI(Application.StartupPath & "\Metamod.ini", "Metamod", KeyPart)
            SendRCONCommand(Main.ServerList.SelectedItems(0).SubItems.Item(1).Text, CInt(Main.ServerList.SelectedItems(0).SubItems.Item(2).Text), Main.ServerList.SelectedItems(0).SubItems.Item(6).Text, valuePart)
        End If
    End Sub

    ''' <summary>
    ''' Returns the value after the first "=" of the Key line in [Section], or "" when there is
    ''' none.
    ''' </summary>
    Public Function ReadINI(File As String, Section As String, Key As String) As String
        ' Tracks the most recent header while scanning, so a key matches only inside the requested
        ' section, and the first matching line wins.
        Dim CurrentSection As String = ""
        ' ReadAllLines throws if the file is missing, and nothing here catches that exception, so
        ' it reaches the caller.
        For Each Line As String In System.IO.File.ReadAllLines(File)
            If Line.Trim().StartsWith("[") Then
                ' Header names lose surrounding spaces and brackets, so "  [Metamod] " becomes
                ' Metamod.
                CurrentSection = Line.Trim().Trim("["c, "]"c)
            ElseIf CurrentSection = Section AndAlso Line.Contains("=") AndAlso Line.Split("="c)(0) = Key Then
                Return Line.Substring(Line.IndexOf("=") + 1)
            End If
        Next
        Return ""
    End Function

End Module

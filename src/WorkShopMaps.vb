' Lists, adds and removes Steam Workshop map entries for one game server stored in Servers.xml,
' and sends a chosen map to that server over RCON. The caller sets IP, Port and password before
' the form loads, and the load handler titles the window and fills the list. Each add or delete
' reloads the XML file from disk, edits the WSMaps element of the Server whose IP and Port
' children match, saves, and then refills the list, so the file rather than the list holds the
' real state.
Imports System.Xml
Imports System.Net
Imports Newtonsoft.Json.Linq


Public Class WorkShopMaps

    ''' <summary>
    ''' IP and Port both locate the Server element in Servers.xml and give the RCON target. Port is
    ''' kept as text and converted with CInt only when a command is sent.
    ''' </summary>
    Public IP As String = ""
    Public Port As String = ""
    Public password As String = ""

    Private Sub LoadServerMaps()

        MapList.Items.Clear()

        Try

            Dim doc As New XmlDocument
            doc.Load(Application.StartupPath & "\Servers.xml")
            ' Only Map elements under the Server whose IP and Port children equal these fields are
            ' matched. No match leaves the list empty without an error.
            Dim nodelist As XmlNodeList = doc.SelectNodes("//Servers/Server[IP='" & IP & "'][Port='" & Port & "']/WSMaps/Map")

            For Each node As XmlElement In nodelist
                ' The ID becomes the item text, which ChangeMap and DeleteMap read back, and the
                ' Name fills the first subitem. A Map missing either child throws here.
                With MapList.Items.Add(node.SelectSingleNode("ID").InnerText)
                    .SubItems.Add(node.SelectSingleNode("Name").InnerText)
                    .ImageIndex = 0
                End With
            Next node

        Catch ex As Exception
            MsgBox("Servers.xml file is missing or corrupt. Can't load server info." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            ' Clearing again drops any rows added before the node that failed.
            MapList.Items.Clear()
        End Try
    End Sub

    Private Sub ChangeMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeMap.Click
        If MapList.SelectedItems.Count > 0 Then
            ' Only the first selected row is used, and its text is the Workshop ID given to
            ' host_workshop_map.
            RCON.SendRCONCommand(IP, CInt(Port), password, "host_workshop_map " & MapList.SelectedItems.Item(0).Text)
        End If
    End Sub

    Private Sub DeleteMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMap.Click
        If MapList.SelectedItems.Count > 0 Then
            Try
                Dim doc As New XmlDocument
                doc.Load(Application.StartupPath & "\Servers.xml")
                ' The map is matched by ID among this server's maps only. If nothing matches, the
                ' file is still saved, unchanged.
                Dim node As XmlNode = doc.SelectSingleNode("//Servers/Server[IP = '" & IP & "'][Port = '" & Port & "']/WSMaps/Map[ID = '" & MapList.SelectedItems.Item(0).Text & "']")
                If Not node Is Nothing Then
                    node.ParentNode.RemoveChild(node)
                End If
                doc.Save(Application.StartupPath & "\Servers.xml")

            Catch ex As Exception
                MsgBox("Couldn't write data to the server list file." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            End Try
            ' The reload runs even when the save failed, so the list shows what is actually on
            ' disk.
            LoadServerMaps()
        End If
    End Sub

    Private Sub WorkShopMaps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Workshop maps for server: " & IP & ":" & Port
        LoadServerMaps()
    End Sub

    Private Sub AddCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCollection.Click

        ' Cancelling or clearing the box returns an empty string, which aborts.
        Dim CollectionID As String = InputBox("Input the map collection ID:", "Add a new map collection", "3086551849")
        If CollectionID = "" Then
            Exit Sub
        End If

        Try
            ' includechildren=true makes the response list the collection's member files. Only the
            ' first entry of publishedfiledetails is read.
            Dim jstring As String = New WebClient().DownloadString("https://api.steampowered.com/IPublishedFileService/GetDetails/v1/?key=" & Settings.SteamWebAPIKey & "&includevotes=false&includechildren=true&publishedfileids[0]=" & CollectionID)

            Dim obj As JObject = JObject.Parse(jstring)

            ' Each child costs one more API request, and the file is reloaded and saved once per
            ' child. If a later child fails, the maps added before it stay in the file and the loop
            ' stops; the list is reloaded in every case.
            For Each item As JToken In obj("response")("publishedfiledetails")(0)("children")

                Dim WSID As String = CStr(item("publishedfileid"))

                ' This second request, one per child, fetches that item's title, which is stored
                ' as the map Name.
                Dim jstring2 As String = New WebClient().DownloadString("https://api.steampowered.com/IPublishedFileService/GetDetails/v1/?key=" & Settings.SteamWebAPIKey & "&publishedfileids[0]=" & WSID)

                Dim obj2 As JObject = JObject.Parse(jstring2)
                Dim title As String = CStr(obj2("response")("publishedfiledetails")(0)("title"))

                Dim doc As New XmlDocument
                doc.Load(Application.StartupPath & "\Servers.xml")
                Dim newIDElem As XmlNode = doc.CreateElement("ID")
                newIDElem.InnerText = WSID
                Dim newNameElem As XmlNode = doc.CreateElement("Name")
                newNameElem.InnerText = title

                ' If this server has no WSMaps element, WSMapsNode is Nothing and AppendChild
                ' throws, which ends the loop in the catch.
                Dim WSMapsNode As XmlNode = doc.SelectSingleNode("//Servers/Server[IP = '" & IP & "'][Port = '" & Port & "']/WSMaps")

                Dim newMapElem As XmlNode = doc.CreateNode(XmlNodeType.Element, "Map", Nothing)
                newMapElem.AppendChild(newIDElem)
                newMapElem.AppendChild(newNameElem)

                WSMapsNode.AppendChild(newMapElem)

                doc.Save(Application.StartupPath & "\Servers.xml")

            Next
        Catch ex As Exception
            MsgBox("Couldn't connect to Steam web API. Check API key!." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        LoadServerMaps()

    End Sub

    Private Sub AddWSMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddWSMap.Click

        ' Both prompts must return non-empty text. The name is free text and is not checked
        ' against Steam.
        Dim WSID As String = InputBox("Input the map ID:", "Add a new Workshop map", "")

        If WSID = "" Then
            Exit Sub
        End If

        Dim MapName As String = InputBox("Input any name to identify the map:", "Add a new Workshop map", "")

        If MapName = "" Then
            Exit Sub
        End If

        Try
            Dim doc As New XmlDocument
            doc.Load(Application.StartupPath & "\Servers.xml")
            Dim newIDElem As XmlNode = doc.CreateElement("ID")
            newIDElem.InnerText = WSID
            Dim newNameElem As XmlNode = doc.CreateElement("Name")
            newNameElem.InnerText = MapName

            ' The new Map is appended after any existing ones, so duplicate IDs are not detected.
            Dim WSMapsNode As XmlNode = doc.SelectSingleNode("//Servers/Server[IP = '" & IP & "'][Port = '" & Port & "']/WSMaps")

            Dim newMapElem As XmlNode = doc.CreateNode(XmlNodeType.Element, "Map", Nothing)
            newMapElem.AppendChild(newIDElem)
            newMapElem.AppendChild(newNameElem)

            WSMapsNode.AppendChild(newMapElem)

            doc.Save(Application.StartupPath & "\Servers.xml")

        Catch ex As Exception
            MsgBox("Error while adding data to Servers.xml file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try


        ' The reload runs after both success and failure, refreshing the list from the file.
        LoadServerMaps()
    End Sub
End Class

''' <summary>
''' Edits the server list kept in Servers.xml in the application folder. LoadServers fills the list
''' view with the name, IP, port and password of each Server element, and selecting a row copies
''' those fields into the four text boxes. Adding, changing and deleting each pass an edit to
''' SaveServers, which loads the file, applies the edit and saves it. It then reloads this list and
''' the main server list, and starts the main form's BackgroundWorker1 if it is idle. Change and
''' delete find the element by the selected row's index, so that index must match the element's
''' position in the file.
''' </summary>
Public Class Servers

    Private Sub Servers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadServers()
    End Sub

    Private Sub LoadServers()
        ServersList.Items.Clear()
        Try
            ' Any load or parse failure, a missing file among them, ends in the catch, which
            ' clears the partly filled list.
            For Each Server As XElement In XDocument.Load(Application.StartupPath & "\Servers.xml").<Servers>.<Server>
                With ServersList.Items.Add(Server.<Name>.Value)
                    .SubItems.Add(Server.<IP>.Value)
                    .SubItems.Add(Server.<Port>.Value)
                    .SubItems.Add(Server.<Password>.Value)
                End With
            Next
        Catch ex As Exception
            MsgBox("Servers.xml file is missing or corrupt. Can't load server info." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            ServersList.Items.Clear()
        End Try
    End Sub

    Private Sub ServersList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServersList.SelectedIndexChanged
        ' A click that only clears the selection also raises this event; the text boxes then keep
        ' their last values.
        If ServersList.SelectedItems.Count > 0 Then
            ServerName.Text = ServersList.SelectedItems(0).Text
            ServerIP.Text = ServersList.SelectedItems(0).SubItems(1).Text
            ServerPort.Text = ServersList.SelectedItems(0).SubItems(2).Text
            ServerPassword.Text = ServersList.SelectedItems(0).SubItems(3).Text
        End If
    End Sub

    ''' <summary>
    ''' Text made only of spaces counts as filled, and the port is not checked to be a number.
    ''' </summary>
    Private Function AnyFieldEmpty() As Boolean
        Return ServerName.Text = "" OrElse ServerIP.Text = "" OrElse ServerPort.Text = "" OrElse ServerPassword.Text = ""
    End Function

    ''' <summary>
    ''' Applies the change to Servers.xml at once, then reloads this list and the main server
    ''' list and refreshes it.
    ''' </summary>
    Private Sub SaveServers(Change As Action(Of XDocument))
        Try
            Dim ServersFile As XDocument = XDocument.Load(Application.StartupPath & "\Servers.xml")
            ' If the edit throws, Save is skipped and the file on disk stays as it was.
            Change(ServersFile)
            ServersFile.Save(Application.StartupPath & "\Servers.xml")
        Catch ex As Exception
            MsgBox("Couldn't write data to the server list file." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        ' The reload runs even after a failed save, so both lists show what the file still holds.
        LoadServers()
        LoadServersFromFile()
        ' RunWorkerAsync throws while the worker is busy, so a save made during a running refresh
        ' starts no new one.
        If Not Main.BackgroundWorker1.IsBusy Then
            Main.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub AddServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddServer.Click
        If AnyFieldEmpty() Then Exit Sub
        ' A new server gets an empty WSMaps element for the workshop maps dialog to fill.
        SaveServers(Sub(ServersFile) ServersFile.Root.Add(<Server>
                                                              <Name><%= ServerName.Text %></Name>
                                                              <IP><%= ServerIP.Text %></IP>
                                                              <Port><%= ServerPort.Text %></Port>
                                                              <Password><%= ServerPassword.Text %></Password>
                                                              <WSMaps/>
                                                          </Server>))
    End Sub

    Private Sub ChangeServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeServer.Click
        If ServersList.SelectedItems.Count = 0 OrElse AnyFieldEmpty() Then Exit Sub
        ' The list is in file order; the server keeps its WSMaps.
        Dim Index As Integer = ServersList.SelectedIndices(0)
        SaveServers(Sub(ServersFile)
                        ' Index counts from 0 over the Server elements: the third row gives 2 and
                        ' edits the third element.
                        Dim Server As XElement = ServersFile.<Servers>.<Server>(Index)
                        Server.<Name>.Value = ServerName.Text
                        Server.<IP>.Value = ServerIP.Text
                        Server.<Port>.Value = ServerPort.Text
                        Server.<Password>.Value = ServerPassword.Text
                    End Sub)
    End Sub

    Private Sub DeleteServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteServer.Click
        If ServersList.SelectedItems.Count = 0 Then Exit Sub
        Dim Index As Integer = ServersList.SelectedIndices(0)
        SaveServers(Sub(ServersFile) ServersFile.<Servers>.<Server>(Index).Remove())
    End Sub
End Class

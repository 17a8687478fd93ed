' Edits the Settings.xml file in the application's startup folder through a settings form, and
' offers resets of the servers, schedule and settings XML files. On load it reads three values
' with LINQ to XML into a check box, two radio buttons and a text box. Saving writes them back
' through XmlDocument and XPath, reloads the settings, starts Main's background worker if it is
' idle, and closes the form. The three reset handlers share one pattern: confirm, delete the file
' if present, call the matching create routine and, in most branches, the matching load routine.
Imports System.IO
Imports System.Xml

''' <summary>
''' Save, Cancel and a failed load each end by closing and disposing this form, so it must be
''' created again before it can be shown a second time.
''' </summary>
Public Class AppSettings

    Private Sub AppSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Any failure here goes to the Catch below, including a missing file, malformed XML or
            ' an I/O error.
            Dim XMLDoc As XDocument = XDocument.Load(Application.StartupPath & "\Settings.xml")

            'Scheduled tasks auto start
            If XMLDoc.Elements("Settings").Elements("AutoStartScheduledTasks").Value = "True" Then
                ' Value on an Elements sequence yields Nothing when the element is absent, and
                ' Nothing never equals "True" or "False". A missing element, or any other text,
                ' therefore leaves the box in its designer state.
                AutoStartScheduledTasks.Checked = True
            ElseIf XMLDoc.Elements("Settings").Elements("AutoStartScheduledTasks").Value = "False" Then
                AutoStartScheduledTasks.Checked = False
            End If

            'Server fetching mode
            If XMLDoc.Elements("Settings").Elements("ServerQueryMode").Value = "A2S" Then
                ' Checking A2SInfo here raises A2SInfo_CheckedChanged if it was not already
                ' checked, so its advice box also appears while the form opens. A mode other than
                ' A2S or Rcon leaves both radios as designed.
                A2SInfo.Checked = True
            ElseIf XMLDoc.Elements("Settings").Elements("ServerQueryMode").Value = "Rcon" Then
                RconStatus.Checked = True
            End If

            'Steam web API key
            SteamWebAPIKey.Text = XMLDoc.Elements("Settings").Elements("SteamWebAPIKey").Value

        Catch ex As Exception

            ' Only reached when loading fails. Yes discards the file, ignoring a failed delete,
            ' writes a fresh one with CreateSettingsFile and closes the form, so the new values
            ' appear only when the form is opened again. No just closes.
            If MessageBox.Show("Couldn't read XML data from settings file, maybe is corrupted or missing. Delete settings file and create a new one?.", "WTF?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                Try
                    IO.File.Delete(Application.StartupPath & "\Settings.xml")
                Catch exFile As Exception
                End Try
                CreateSettingsFile()
                Close()
                Dispose()

            Else
                Close()
                Dispose()
            End If
        End Try
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        ' Nothing is written here; only SaveSettings_Click touches the file, so unsaved edits are
        ' dropped.
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Both branches end with CreateServersFile and then LoadServersFromFile, so the server list is
    ''' rebuilt whether the file was missing, deleted, or could not be deleted.
    ''' </summary>
    Private Sub DeleteServersFile_Click(sender As Object, e As EventArgs) Handles DeleteServersFile.Click

        'This is the most dirty way to do it, but i realy don't know how to do other things

        If MessageBox.Show("You're about to delete Servers.xml file. Continue?.", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then

            If File.Exists(Application.StartupPath & "\Servers.xml") Then

                Try
                    IO.File.Delete(Application.StartupPath & "\Servers.xml")
                Catch ex As Exception
                    MsgBox("Couldn't delete Servers.xml file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                End Try

                'Recreate servers file and reload it
                CreateServersFile()
                LoadServersFromFile()
            Else
                MsgBox("Servers.xml file not found in " & Application.StartupPath, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")

                'Recreate servers file and reload it
                CreateServersFile()
                LoadServersFromFile()
            End If

        End If
    End Sub

    Private Sub DeleteScheduleFile_Click(sender As Object, e As EventArgs) Handles DeleteScheduleFile.Click
        'This is the most dirty way to do it, but i realy don't know how to do other things

        If MessageBox.Show("You're about to delete Schedule.xml file. All running tasks will be aborted. Continue?.", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then

            'Stop running tasks before resetting the list
            Main.StartStopScheduledTasks.Text = "&Start task(s)"
            ' Puts Main's task controls back in the stopped state: Start label, image index 2 of
            ' ScheduledTasksIcons, and the task list and add and delete buttons enabled again.
            Main.StartStopScheduledTasks.Image = Main.ScheduledTasksIcons.Images.Item(2)
            Main.ScheduledTasksList.Enabled = True
            Main.AddScheduleTaskButton.Enabled = True
            Main.DeleteScheduleTaskButton.Enabled = True

            'Remove and dispose any timer if exists
            Try

                ' Each timer is stopped and disposed but stays in Main.TimerList. An exception
                ' ends the loop at that timer and is swallowed, so later timers are not reached.
                For Each timerObject As Timer In Main.TimerList
                    timerObject.Stop()
                    timerObject.Dispose()
                Next

            Catch ex As Exception

            End Try

            ' The task list is reloaded only when the file existed. The missing-file branch
            ' recreates the file without calling LoadScheduleTasksFromFile.
            If File.Exists(Application.StartupPath & "\Schedule.xml") Then

                Try
                    IO.File.Delete(Application.StartupPath & "\Schedule.xml")
                Catch ex As Exception
                    MsgBox("Couldn't delete Schedule.xml file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                End Try

                'Recreate schedule file and reload it
                CreateScheduleFile()
                LoadScheduleTasksFromFile()
            Else

                MsgBox("Schedule.xml file not found in " & Application.StartupPath, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")

                'Recreate schedule file
                CreateScheduleFile()

            End If

        End If
    End Sub

    Private Sub DeleteSettingsFile_Click(sender As Object, e As EventArgs) Handles DeleteSettingsFile.Click
        'This is the most dirty way to do it, but i realy don't know how to do other things

        If MessageBox.Show("You're about to delete Settings.xml file. Continue?.", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then

            ' Same shape as the schedule reset: LoadSettingsFromFile follows recreation only in
            ' the branch where the file existed.
            If File.Exists(Application.StartupPath & "\Settings.xml") Then

                Try
                    IO.File.Delete(Application.StartupPath & "\Settings.xml")
                Catch ex As Exception
                    MsgBox("Couldn't delete Settings.xml file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                End Try

                'Recreate settings file and reload it
                CreateSettingsFile()
                LoadSettingsFromFile()
            Else
                MsgBox("Settings.xml file not found in " & Application.StartupPath, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")

                'Recreate settings file
                CreateSettingsFile()
            End If

        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Explains the trade-off between the two query-mode radios; shows text only and changes no
        ' setting.
        MsgBox("This will be the method used to fetch the player list and other useful data from server." & vbCrLf & vbCrLf & "A2S_Player UDP query is the recommended option because it's faster and doesn't requiere any kind of authentication with the server. Can retrieve player's name, score and online time but not the player's IP so country flags will not work." & vbCrLf & vbCrLf & "Rcon ""status"" request is a good option but requieres server authentication. If authentication with server fails, no data will be fetched from the server. Player country flags will work well in this mode.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Help")
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        MsgBox("This is a dangerous zone, your application settings, server data and scheduled tasks can be deleted without any chance of recovery!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "¡WARNING!")
    End Sub

    Private Sub SaveSettings_Click(sender As Object, e As EventArgs) Handles SaveSettings.Click
        Try
            ' Loading and saving the whole document keeps any elements this form does not edit,
            ' since only the three selected nodes are changed.
            Dim doc As New XmlDocument()
            doc.Load(Application.StartupPath & "\Settings.xml")

            'Auto start scheduled tasks
            Dim AutoStartScheduledTasksNode As XmlNode = doc.SelectSingleNode("//Settings/AutoStartScheduledTasks")
            ' The leading // lets the path match a Settings element at any depth. A missing node
            ' is skipped, never created, so that value is simply not saved.
            If Not AutoStartScheduledTasksNode Is Nothing Then

                If AutoStartScheduledTasks.Checked = True Then
                    AutoStartScheduledTasksNode.InnerText = "True"
                ElseIf AutoStartScheduledTasks.Checked = False Then
                    AutoStartScheduledTasksNode.InnerText = "False"
                End If
            End If

            'Check the selected server fetching mode
            Dim serverQueryModeNode As XmlNode = doc.SelectSingleNode("//Settings/ServerQueryMode")
            If Not serverQueryModeNode Is Nothing Then

                ' With neither radio checked, the stored mode keeps its previous text.
                If A2SInfo.Checked = True Then
                    serverQueryModeNode.InnerText = "A2S"
                ElseIf RconStatus.Checked = True Then
                    serverQueryModeNode.InnerText = "Rcon"
                End If
            End If

            'Save Steam web api key
            Dim steamWebApiNode As XmlNode = doc.SelectSingleNode("//Settings/SteamWebAPIKey")
            If Not steamWebApiNode Is Nothing Then

                ' An empty text box stores a fixed non-empty string instead of leaving the element
                ' empty.
                If SteamWebAPIKey.Text = "" Then
                    steamWebApiNode.InnerText = "AAABBBCCCDDDEEEFFFGGGGHHH"
                Else
                    steamWebApiNode.InnerText = SteamWebAPIKey.Text
                End If
            End If

            doc.Save(Application.StartupPath & "\Settings.xml")
            LogMessage("Settings saved succesfully", 0)
        Catch ex As Exception
            MsgBox("Couldn't save data to settings XML file" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "I/O Error")
        End Try

        'Reload settings after saved
        LoadSettingsFromFile()

        ' RunWorkerAsync throws InvalidOperationException on a busy worker, hence the IsBusy
        ' check. The reload above and this start run even when saving failed.
        If Not Main.BackgroundWorker1.IsBusy Then
            Main.BackgroundWorker1.RunWorkerAsync()
        End If

        Close()
        Dispose()
    End Sub

    Private Sub A2SInfo_CheckedChanged(sender As Object, e As EventArgs) Handles A2SInfo.CheckedChanged
        If A2SInfo.Checked = True Then
            ' CheckedChanged fires on both checking and unchecking, by the user or by
            ' AppSettings_Load; the If limits the message to becoming checked.
            MsgBox("Valve has not yet implemented the A2S_PLAYER function in Counter-Strike 2. If you select this option, the player names will not be displayed correctly.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Advice")
        End If
    End Sub

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        Try
            ' Process.Start with a web address opens it with the system's default handler. Any
            ' exception, such as a missing handler, is ignored without a message.
            Process.Start("https://steamcommunity.com/dev/apikey")
        Catch ex As Exception
        End Try
    End Sub
End Class

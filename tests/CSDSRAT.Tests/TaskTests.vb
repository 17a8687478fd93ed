''' <summary>
''' Exercises the main form's schedule tab against the StandIn server. Each test writes Schedule.xml
''' through WriteTasks, which also reloads it, then presses the form's buttons and checks both the
''' saved file and the form. Task builds each entry with the StandIn host, port and password, so a
''' saved entry can be compared with a Task element by its text. Every body runs through OnUI, and
''' the dialogs that a click opens are answered in order by the handlers queued with OnDialogs just
''' before it.
''' </summary>
Public Class TaskTests
    ''' <summary>
    ''' Reloading right after writing keeps the program's in-memory schedule the same as the file
    ''' the test just wrote.
    ''' </summary>
    Private Shared Sub WriteTasks(Tasks As XElement)
        File.WriteAllText(StartupFile("Schedule.xml"), Tasks.ToString())
        Global.CSDSRAT.Functions.LoadScheduleTasksFromFile()
    End Sub

    Private Shared Function Task(Time As String, Command As String, Status As String) As XElement
        ' Element order matters here because the first test compares a saved task with this
        ' element by their serialized text.
        Return <Task><Trigger>Day</Trigger><Time><%= Time %></Time><Command><%= Command %></Command><Status><%= Status %></Status><Host>127.0.0.1:<%= StandIn.Port %></Host><Password><%= StandIn.Password %></Password></Task>
    End Function

    <Fact>
    Public Sub AddThenDeleteATask()
        OnUI(Sub()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 WriteTasks(<Tasks><%= Task("22:00", "status", "Disabled") %></Tasks>)
                 Dim Saved As Func(Of IEnumerable(Of XElement)) = Function() XDocument.Load(StartupFile("Schedule.xml")).<Tasks>.<Task>
                 Form.TabControl1.SelectedTab = Form.TabPage6

                 ' An empty answer cancels.
                 OnDialogs(Type("23:30"), Type(""))
                 ' Only the time answer is given before the empty command answer, so the file must
                 ' still hold just the starting task.
                 Form.AddScheduleTaskButton.PerformClick()
                 Assert.Single(Saved())

                 ' The host and password default to the selected server's.
                 OnDialogs(Type("23:30"), Type("mp_restartgame 1"), Press("OK"), Press("OK"))
                 Form.AddScheduleTaskButton.PerformClick()
                 Assert.Equal(Task("23:30", "mp_restartgame 1", "Enabled").ToString(), Saved().Last().ToString())
                 Assert.Equal(2, Form.ScheduledTasksList.Items.Count)

                 ' Row 0 is the 22:00 status task, so deleting it leaves only the new task, which
                 ' then shows in the first row.
                 Form.ScheduledTasksList.Items(0).Selected = True
                 OnDialogs(Press("Yes"))
                 Form.DeleteScheduleTaskButton.PerformClick()
                 Assert.Equal({"mp_restartgame 1"}, Saved().Select(Function(Element) Element.<Command>.Value))
                 Assert.Equal("mp_restartgame 1", Form.ScheduledTasksList.Items(0).SubItems(2).Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartedTasksRunAtTheirTimeAndStopEmptiesTheTimers()
        OnUI(Sub()
                 ' A fresh process also clears the recorded output, so lines from earlier tests
                 ' cannot affect the DoesNotContain check below.
                 StandIn.Restart()
                 Dim Form As Global.CSDSRAT.Main = WithStandIn()
                 ' WaitFor with a condition that never holds waits the full 3 seconds, so at
                 ' second 58 or 59 the minute turns before Now is read and not between writing and
                 ' starting the tasks.
                 If DateTime.Now.Second >= 58 Then WaitFor(Function() False, 3)
                 Dim Now As String = DateTime.Now.ToString("HH:mm")
                 ' Both tasks fall due in the current minute, but only the enabled one may be
                 ' sent.
                 WriteTasks(<Tasks><%= Task(Now, "sv_gravity 400", "Enabled") %><%= Task(Now, "sv_gravity 100", "Disabled") %></Tasks>)

                 Form.StartStopScheduledTasks.PerformClick()
                 Assert.Equal("&Stop task(s)", Form.StartStopScheduledTasks.Text)
                 Assert.False(Form.ScheduledTasksList.Enabled)
                 ' The disabled task gets no timer, so one timer remains.
                 Assert.Single(Form.TimerList)
                 Assert.True(StandIn.Received("sv_gravity 400"))
                 Assert.DoesNotContain("RCON: sv_gravity 100", StandIn.Lines())

                 Form.StartStopScheduledTasks.PerformClick()
                 Assert.Empty(Form.TimerList)
                 Assert.Equal("&Start task(s)", Form.StartStopScheduledTasks.Text)
                 Assert.True(Form.ScheduledTasksList.Enabled AndAlso Form.AddScheduleTaskButton.Enabled AndAlso Form.DeleteScheduleTaskButton.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub AutoStartStartsTheTasksAtStart()
        OnUI(Sub()
                 WithStandIn()
                 WriteTasks(<Tasks><%= Task("03:00", "status", "Enabled") %></Tasks>)
                 ' WithStandIn wrote False only for AutoStartScheduledTasks, so this text swap
                 ' turns on auto-start and nothing else.
                 File.WriteAllText(StartupFile("Settings.xml"), File.ReadAllText(StartupFile("Settings.xml")).Replace(">False<", ">True<"))
                 CloseMain()
                 ' A new main form runs the start path again, and that path must start the saved
                 ' task by itself.
                 Dim Form As Global.CSDSRAT.Main = MainForm()
                 Assert.Equal("&Stop task(s)", Form.StartStopScheduledTasks.Text)
                 Assert.Single(Form.TimerList)
                 ' Stops the tasks so the form is left with no running timers.
                 Form.StartStopScheduledTasks.PerformClick()
             End Sub)
    End Sub
End Class

Imports System.Collections.Concurrent
Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Runs the tests as the program runs: every form on one STA thread, the program's files beside
''' the executable (the test output folder), and the stand-in CS2 server from stubs/ as the game
''' server.
''' </summary>
Friend Module TestSupport
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly DialogHandlers As New Queue(Of Action(Of Form))
    Private HandledDialog As Form
    Private UnexpectedDialog As String

    Sub New()
        Dim UIThread As New Thread(Sub()
                                       For Each Job As Action In Work.GetConsumingEnumerable()
                                           Job()
                                       Next
                                   End Sub) With {.IsBackground = True}
        UIThread.SetApartmentState(ApartmentState.STA)
        UIThread.Start()
    End Sub

    ''' <summary>
    ''' Runs the test body on the UI thread. A modal dialog that no handler expects fails the test.
    ''' </summary>
    Public Sub OnUI(Body As Action)
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Dim Watcher As New System.Windows.Forms.Timer With {.Interval = 100}
                     AddHandler Watcher.Tick, AddressOf WatchDialogs
                     Watcher.Start()
                     UnexpectedDialog = Nothing
                     Try
                         Body()
                         If UnexpectedDialog IsNot Nothing Then Throw New Exception("Unexpected dialog: " & UnexpectedDialog)
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Watcher.Dispose()
                         DialogHandlers.Clear()
                         Done.Set()
                     End Try
                 End Sub)
        If Not Done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The test did not end on the UI thread.")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Private Sub WatchDialogs(sender As Object, e As EventArgs)
        Dim Dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
        If Dialog Is Nothing OrElse Dialog Is HandledDialog Then Return
        HandledDialog = Dialog
        If DialogHandlers.Count > 0 Then
            DialogHandlers.Dequeue()(Dialog)
        Else
            UnexpectedDialog = Dialog.Text
            Dialog.Close()
        End If
    End Sub

    ''' <summary>The next modal dialogs, in order, get these handlers.</summary>
    Public Sub OnDialogs(ParamArray Handlers() As Action(Of Form))
        For Each Handler As Action(Of Form) In Handlers
            DialogHandlers.Enqueue(Handler)
        Next
    End Sub

    ''' <summary>A handler that presses the dialog's button with this caption.</summary>
    Public Function Press(Caption As String) As Action(Of Form)
        Return Sub(Dialog) AllControls(Dialog).OfType(Of Button).First(Function(B) B.Text.Replace("&", "") = Caption).PerformClick()
    End Function

    ''' <summary>A handler that types the answer into an input box and presses OK.</summary>
    Public Function Type(Answer As String) As Action(Of Form)
        Return Sub(Dialog)
                   AllControls(Dialog).OfType(Of TextBox).First().Text = Answer
                   Press("OK")(Dialog)
               End Sub
    End Function

    ''' <summary>Clicks a button as a person does: its tab is brought to the front first.</summary>
    Public Sub ClickOn(Target As Button)
        Dim Parent As Control = Target.Parent
        While Parent IsNot Nothing AndAlso TypeOf Parent IsNot TabPage
            Parent = Parent.Parent
        End While
        If Parent IsNot Nothing Then CType(Parent.Parent, TabControl).SelectedTab = Parent
        Target.PerformClick()
    End Sub

    Private Function AllControls(Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(AllControls(C)))
    End Function

    ''' <summary>Lets the form's messages, timers and worker callbacks run until the condition holds.</summary>
    Public Function WaitFor(Condition As Func(Of Boolean), Optional Seconds As Double = 10) As Boolean
        Dim Until As DateTime = DateTime.Now.AddSeconds(Seconds)
        Do
            Application.DoEvents()
            If Condition() Then Return True
            Thread.Sleep(20)
        Loop While DateTime.Now < Until
        Return False
    End Function

    Public Function StartupFile(Name As String) As String
        Return Path.Combine(Application.StartupPath, Name)
    End Function

    ''' <summary>The program's main form, shown as the start shows it.</summary>
    Public Function MainForm() As Global.CSDSRAT.Main
        Dim Form As Global.CSDSRAT.Main = Global.CSDSRAT.My.MyProject.Forms.Main
        If Not Form.Visible Then
            Form.Show()
            WaitFor(Function() Not Form.BackgroundWorker1.IsBusy)
        End If
        Return Form
    End Function

    Public Sub CloseMain()
        Global.CSDSRAT.My.MyProject.Forms.Main.Close()
        Global.CSDSRAT.My.MyProject.Forms.Main = Nothing
    End Sub

    Public Function LogTexts() As IEnumerable(Of String)
        Return MainForm().LogList.Items.Cast(Of ListViewItem).Select(Function(Item) Item.SubItems(1).Text)
    End Function

    ''' <summary>
    ''' Points Servers.xml at the stand-in (with one workshop map) and Settings.xml at the query
    ''' mode, loads both into the main form and selects the server.
    ''' </summary>
    Public Function WithStandIn(Optional Mode As String = "Rcon") As Global.CSDSRAT.Main
        StandIn.Start()
        Dim Form As Global.CSDSRAT.Main = MainForm()
        File.WriteAllText(StartupFile("Settings.xml"), <Settings><ServerQueryMode><%= Mode %></ServerQueryMode><AutoStartScheduledTasks>False</AutoStartScheduledTasks><SteamWebAPIKey>KEY</SteamWebAPIKey></Settings>.ToString())
        File.WriteAllText(StartupFile("Servers.xml"), StandIn.ServersXml().ToString())
        Global.CSDSRAT.Settings.LoadSettingsFromFile()
        Global.CSDSRAT.Functions.LoadServersFromFile()
        Form.ServerList.Items(0).Selected = True
        Form.RefreshServerList.PerformClick()
        WaitFor(Function() Not Form.BackgroundWorker1.IsBusy)
        Return Form
    End Function
End Module

''' <summary>The stand-in CS2 server of stubs/, started with mono on a free local port.</summary>
Friend Class StandIn
    Public Const Password As String = "secret"
    Public Shared Port As Integer
    Private Shared Server As Process
    Private Shared ReadOnly Output As New List(Of String)

    Shared Sub New()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() [Stop]()
    End Sub

    Public Shared Function FreePort() As Integer
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        FreePort = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
    End Function

    ''' <summary>Starts the stand-in with players Alice (2) and Bob (3) unless it runs already.</summary>
    Public Shared Sub Start()
        If Server IsNot Nothing AndAlso Not Server.HasExited Then Return
        If Port = 0 Then Port = FreePort()
        SyncLock Output
            Output.Clear()
        End SyncLock
        Server = New Process With {.StartInfo = New ProcessStartInfo("mono", "CS2Server.exe " & Port & " " & Password & " Alice,2,81.2.69.160:27005 Bob,3,8.8.8.8:27005") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath}}
        AddHandler Server.OutputDataReceived, Sub(Sender, Line)
                                                   SyncLock Output
                                                       If Line.Data IsNot Nothing Then Output.Add(Line.Data)
                                                   End SyncLock
                                               End Sub
        Server.Start()
        Server.BeginOutputReadLine()
        If Not Lines().Any(Function(L) L.Contains("listening")) Then WaitFor(Function() Lines().Any(Function(L) L.Contains("listening")), 20)
    End Sub

    ''' <summary>A fresh stand-in, with its first state.</summary>
    Public Shared Sub Restart()
        [Stop]()
        Start()
    End Sub

    Public Shared Sub [Stop]()
        If Server IsNot Nothing AndAlso Not Server.HasExited Then
            Server.Kill()
            Server.WaitForExit()
        End If
    End Sub

    Public Shared Function Lines() As String()
        SyncLock Output
            Return Output.ToArray()
        End SyncLock
    End Function

    ''' <summary>Waits until the stand-in has printed that it received this RCON command.</summary>
    Public Shared Function Received(Command As String) As Boolean
        Return WaitFor(Function() Lines().Contains("RCON: " & Command), 5)
    End Function

    Public Shared Function ServersXml() As XElement
        Return <Servers>
                   <Server>
                       <Name>Stand-in</Name>
                       <IP>127.0.0.1</IP>
                       <Port><%= Port %></Port>
                       <Password><%= Password %></Password>
                       <WSMaps>
                           <Map>
                               <ID>3077755321</ID>
                               <Name>aim_redline_bb</Name>
                           </Map>
                       </WSMaps>
                   </Server>
               </Servers>
    End Function
End Class

' Declares the fields behind the main window: a TCP listener and a client thread for network work,
' the component container, and the image lists, context menus, menu items, status-bar labels and
' background worker used by its controls. The class is partial and inherits Form, so its other
' parts create, wire and use these fields. WithEvents lets handlers in those parts bind to control
' events through Handles clauses.
Imports System.Windows.Forms.ListView
Imports MaxMind.GeoIP2
Imports Microsoft.Win32
Imports Newtonsoft.Json


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Held at class level so the listener outlives the method that opens it; it stays Nothing
    ''' until assigned.
    ''' </summary>
    Private Listener As System.Net.Sockets.TcpListener
    ''' <summary>
    ''' Started as a background thread, so it never keeps the process running after this form
    ''' closes.
    ''' </summary>
    Private clientThread As System.Threading.Thread

    ''' <summary>
    ''' In the WinForms designer pattern, this container owns non-visual components such as the
    ''' ImageLists and is disposed with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ImageLists supply item images by index or key, so reordering their contents changes which
    ''' image each item shows.
    ''' </summary>
    Friend WithEvents Log_ImageList As ImageList
    Friend WithEvents Flags As ImageList
    Friend WithEvents ScheduledTasksIcons As ImageList
    ''' <summary>
    ''' Renaming any WithEvents menu item breaks the Handles clauses that refer to it at compile
    ''' time.
    ''' </summary>
    Friend WithEvents ServerListContextMenu As ContextMenuStrip
    Friend WithEvents JoinServerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents CopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConnectionStringToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents IPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PortToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IPPortToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RconPasswordToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents MapNameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents MapCycleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents MetamodToolStripMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents CounterStrikeSharpToolStrip As ToolStripMenuItem
    ''' <summary>
    ''' Items in this menu act on the player chosen in the RCON list.
    ''' </summary>
    Friend WithEvents RCON_PlayerContextMenu As ContextMenuStrip
    Friend WithEvents KickPlayerByNameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KickPlayerByIDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents BanPlayer1Hour As ToolStripMenuItem
    Friend WithEvents BanPlayerPermanent As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents CopyToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IPToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents KickPlayerVoteKickToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents MutePlayer As ToolStripMenuItem
    Friend WithEvents UnmutePlayer As ToolStripMenuItem
    ''' <summary>
    ''' Items in this menu act on the task chosen in the tasks list.
    ''' </summary>
    Friend WithEvents TasksListContextMenu As ContextMenuStrip
    Friend WithEvents ExecuteTaskToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents EnableTaskToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DisableTaskToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents DeleteTaskToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' DoWork runs on a pool thread, so it must not touch controls directly. ProgressChanged and
    ''' RunWorkerCompleted return to the UI thread when the worker was started there.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    ''' <summary>
    ''' These labels are ToolStrip items, not controls, so updates from other threads go through the
    ''' form's Invoke.
    ''' </summary>
    Friend WithEvents MyInternalIP As ToolStripStatusLabel
    Friend WithEvents MyExternalIP As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents DonateToolStripMenuItem As ToolStripMenuItem

End Class

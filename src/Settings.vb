' Holds three application-wide settings in module fields and keeps them in Settings.xml beside the
' executable. CreateSettingsFile writes default values only when the file is absent.
' LoadSettingsFromFile reads the three elements into the fields, then relabels the player list
' columns and sets its context menu to suit the query mode. If loading fails, the user may choose
' to delete the file, after which defaults are written and loading runs again.
Imports System.Xml

Module Settings
    Public ServerQueryMode As String = ""
    Public AutoStartScheduledTasks As Boolean = False
    Public SteamWebAPIKey As String = ""

    ''' <summary>
    ''' Returns without touching an existing file, so it is harmless to call on every start; a write
    ''' failure only shows a message box.
    ''' </summary>
    Public Sub CreateSettingsFile()
        Try
            If Not IO.File.Exists(Application.StartupPath & "\Settings.xml") Then
                Using xmlwriter As New XmlTextWriter(Application.StartupPath & "\Settings.xml", System.Text.Encoding.UTF8)
                    xmlwriter.Formatting = Formatting.Indented
                    xmlwriter.WriteStartDocument()
                    xmlwriter.WriteStartElement("Settings")
                    xmlwriter.WriteElementString("ServerQueryMode", "A2S")
                    xmlwriter.WriteElementString("AutoStartScheduledTasks", "False")
                    xmlwriter.WriteElementString("SteamWebAPIKey", "AAABBBCCCDDDEEEFFFGGG")
                    xmlwriter.WriteEndElement()
                    xmlwriter.WriteEndDocument()
                    xmlwriter.Flush()
                    xmlwriter.Close()
                End Using
                LogMessage("Created a new settings file", 0)
            End If
        Catch ex As Exception
            MsgBox("Couldn't write a default settings file. Check write rights for the folder or if you have enough free space." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "I/O Error")
        End Try
    End Sub

    Public Sub LoadSettingsFromFile()
        Try
            Dim settingsfile As XDocument = XDocument.Load(Application.StartupPath & "\Settings.xml")
            ' A missing element gives Nothing here, so ServerQueryMode then matches neither branch
            ' below and the columns stay as they were.
            ServerQueryMode = settingsfile.<Settings>.<ServerQueryMode>.Value
            ' "True" or "False" parse in any letter case; other text throws and lands in the
            ' Catch, as does a missing or malformed file.
            AutoStartScheduledTasks = Convert.ToBoolean(settingsfile.<Settings>.<AutoStartScheduledTasks>.Value)
            SteamWebAPIKey = settingsfile.<Settings>.<SteamWebAPIKey>.Value
            LogMessage("Settings loaded succesfully", 0)
        Catch ex As Exception
            LogMessage("Failed loading settings from file.", 1)
            If MessageBox.Show("Couldn't read XML data from settings file, maybe is corrupted or missing. Attempt to delete settings file and create a new one?.", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                If IO.File.Exists(Application.StartupPath & "\Settings.xml") Then
                    Try
                        IO.File.Delete(Application.StartupPath & "\Settings.xml")
                        LogMessage("Old settings file was deleted", 0)
                    Catch e As Exception
                        LogMessage("Settings file is locked. Couldn't delete it.", 1)
                        ' Leaves without recreating the file or touching the columns, so the
                        ' fields keep whatever values they held before.
                        Exit Sub
                    End Try
                End If

                ' The nested load applies the columns itself, and this call applies them once more
                ' after the Catch.
                CreateSettingsFile()
                LoadSettingsFromFile()
            Else : Exit Sub
            End If
        End Try
        ' Change column titles based on server query mode
        If ServerQueryMode = "Rcon" Then
            Main.PlayerList.Columns(0).Text = "Player Nickname"
            Main.PlayerList.Columns(1).Text = "ID"
            Main.PlayerList.Columns(2).Text = "IP"
            Main.PlayerList.ContextMenuStrip = Main.RCON_PlayerContextMenu
        ElseIf ServerQueryMode = "A2S" Then
            Main.PlayerList.Columns(0).Text = "Player Nickname"
            Main.PlayerList.Columns(1).Text = "ID"
            Main.PlayerList.Columns(2).Text = "Time"
            Main.PlayerList.ContextMenuStrip = Nothing
        End If
    End Sub
End Module

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppSettings
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppSettings))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.RconStatus = New System.Windows.Forms.RadioButton()
        Me.A2SInfo = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DeleteSettingsFile = New System.Windows.Forms.Button()
        Me.DeleteScheduleFile = New System.Windows.Forms.Button()
        Me.DeleteServersFile = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.AutoStartScheduledTasks = New System.Windows.Forms.CheckBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SaveSettings = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SteamWebAPIKey = New System.Windows.Forms.TextBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PictureBox4)
        Me.GroupBox4.Controls.Add(Me.PictureBox3)
        Me.GroupBox4.Controls.Add(Me.RconStatus)
        Me.GroupBox4.Controls.Add(Me.A2SInfo)
        Me.GroupBox4.Controls.Add(Me.PictureBox2)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(347, 49)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Server data fetching mode"
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(12, 22)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 23
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(171, 22)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 22
        Me.PictureBox3.TabStop = False
        '
        'RconStatus
        '
        Me.RconStatus.AutoSize = True
        Me.RconStatus.Location = New System.Drawing.Point(193, 22)
        Me.RconStatus.Name = "RconStatus"
        Me.RconStatus.Size = New System.Drawing.Size(148, 17)
        Me.RconStatus.TabIndex = 21
        Me.RconStatus.Text = "RCON ""Status"" command"
        Me.RconStatus.UseVisualStyleBackColor = True
        '
        'A2SInfo
        '
        Me.A2SInfo.AutoSize = True
        Me.A2SInfo.Location = New System.Drawing.Point(34, 21)
        Me.A2SInfo.Name = "A2SInfo"
        Me.A2SInfo.Size = New System.Drawing.Size(112, 17)
        Me.A2SInfo.TabIndex = 19
        Me.A2SInfo.Text = "A2S UDP packets"
        Me.A2SInfo.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(325, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.DeleteSettingsFile)
        Me.GroupBox2.Controls.Add(Me.DeleteScheduleFile)
        Me.GroupBox2.Controls.Add(Me.DeleteServersFile)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 172)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(348, 62)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reset XML files"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(325, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'DeleteSettingsFile
        '
        Me.DeleteSettingsFile.Image = CType(resources.GetObject("DeleteSettingsFile.Image"), System.Drawing.Image)
        Me.DeleteSettingsFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteSettingsFile.Location = New System.Drawing.Point(249, 19)
        Me.DeleteSettingsFile.Name = "DeleteSettingsFile"
        Me.DeleteSettingsFile.Size = New System.Drawing.Size(88, 34)
        Me.DeleteSettingsFile.TabIndex = 17
        Me.DeleteSettingsFile.Text = "Settings.xml"
        Me.DeleteSettingsFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteSettingsFile.UseVisualStyleBackColor = True
        '
        'DeleteScheduleFile
        '
        Me.DeleteScheduleFile.Image = CType(resources.GetObject("DeleteScheduleFile.Image"), System.Drawing.Image)
        Me.DeleteScheduleFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteScheduleFile.Location = New System.Drawing.Point(127, 19)
        Me.DeleteScheduleFile.Name = "DeleteScheduleFile"
        Me.DeleteScheduleFile.Size = New System.Drawing.Size(95, 34)
        Me.DeleteScheduleFile.TabIndex = 16
        Me.DeleteScheduleFile.Text = "Schedule.xml"
        Me.DeleteScheduleFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteScheduleFile.UseVisualStyleBackColor = True
        '
        'DeleteServersFile
        '
        Me.DeleteServersFile.Image = CType(resources.GetObject("DeleteServersFile.Image"), System.Drawing.Image)
        Me.DeleteServersFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteServersFile.Location = New System.Drawing.Point(12, 19)
        Me.DeleteServersFile.Name = "DeleteServersFile"
        Me.DeleteServersFile.Size = New System.Drawing.Size(86, 34)
        Me.DeleteServersFile.TabIndex = 15
        Me.DeleteServersFile.Text = "Servers.xml"
        Me.DeleteServersFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteServersFile.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.PictureBox5)
        Me.GroupBox3.Controls.Add(Me.AutoStartScheduledTasks)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(348, 46)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Scheduled tasks"
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(12, 19)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.TabIndex = 24
        Me.PictureBox5.TabStop = False
        '
        'AutoStartScheduledTasks
        '
        Me.AutoStartScheduledTasks.AutoSize = True
        Me.AutoStartScheduledTasks.Location = New System.Drawing.Point(34, 19)
        Me.AutoStartScheduledTasks.Name = "AutoStartScheduledTasks"
        Me.AutoStartScheduledTasks.Size = New System.Drawing.Size(286, 17)
        Me.AutoStartScheduledTasks.TabIndex = 7
        Me.AutoStartScheduledTasks.Text = "Auto start scheduled tasks from the list (if any available)"
        Me.AutoStartScheduledTasks.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel.Image = CType(resources.GetObject("Cancel.Image"), System.Drawing.Image)
        Me.Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cancel.Location = New System.Drawing.Point(12, 240)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(68, 32)
        Me.Cancel.TabIndex = 19
        Me.Cancel.Text = "&Cancel"
        Me.Cancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'SaveSettings
        '
        Me.SaveSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveSettings.Image = CType(resources.GetObject("SaveSettings.Image"), System.Drawing.Image)
        Me.SaveSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveSettings.Location = New System.Drawing.Point(258, 240)
        Me.SaveSettings.Name = "SaveSettings"
        Me.SaveSettings.Size = New System.Drawing.Size(101, 32)
        Me.SaveSettings.TabIndex = 18
        Me.SaveSettings.Text = "&Save settings"
        Me.SaveSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveSettings.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SteamWebAPIKey)
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 119)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 46)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Steam web API key"
        '
        'SteamWebAPIKey
        '
        Me.SteamWebAPIKey.Location = New System.Drawing.Point(12, 19)
        Me.SteamWebAPIKey.Name = "SteamWebAPIKey"
        Me.SteamWebAPIKey.Size = New System.Drawing.Size(325, 20)
        Me.SteamWebAPIKey.TabIndex = 25
        '
        'PictureBox6
        '
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(325, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 24
        Me.PictureBox6.TabStop = False
        '
        'AppSettings
        '
        Me.AcceptButton = Me.SaveSettings
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 284)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.SaveSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AppSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Application settings"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents RconStatus As RadioButton
    Friend WithEvents A2SInfo As RadioButton
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents DeleteSettingsFile As Button
    Friend WithEvents DeleteScheduleFile As Button
    Friend WithEvents DeleteServersFile As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents AutoStartScheduledTasks As CheckBox
    Friend WithEvents Cancel As Button
    Friend WithEvents SaveSettings As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents SteamWebAPIKey As TextBox
    Friend WithEvents PictureBox6 As PictureBox
End Class

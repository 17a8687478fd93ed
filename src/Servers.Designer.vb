<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Servers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ServersList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ServerName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ServerIP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ServerPort = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ServerPassword = New System.Windows.Forms.TextBox()
        Me.AddServer = New System.Windows.Forms.Button()
        Me.ChangeServer = New System.Windows.Forms.Button()
        Me.DeleteServer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ServersList
        '
        Me.ServersList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ServersList.FullRowSelect = True
        Me.ServersList.GridLines = True
        Me.ServersList.HideSelection = False
        Me.ServersList.Location = New System.Drawing.Point(12, 12)
        Me.ServersList.MultiSelect = False
        Me.ServersList.Name = "ServersList"
        Me.ServersList.Size = New System.Drawing.Size(520, 180)
        Me.ServersList.TabIndex = 0
        Me.ServersList.UseCompatibleStateImageBehavior = False
        Me.ServersList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "IP/Host"
        Me.ColumnHeader2.Width = 130
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Port"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "RCON Password"
        Me.ColumnHeader4.Width = 120
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Name:"
        '
        'ServerName
        '
        Me.ServerName.Location = New System.Drawing.Point(110, 202)
        Me.ServerName.Name = "ServerName"
        Me.ServerName.Size = New System.Drawing.Size(260, 20)
        Me.ServerName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "IP/Host:"
        '
        'ServerIP
        '
        Me.ServerIP.Location = New System.Drawing.Point(110, 228)
        Me.ServerIP.Name = "ServerIP"
        Me.ServerIP.Size = New System.Drawing.Size(260, 20)
        Me.ServerIP.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Port:"
        '
        'ServerPort
        '
        Me.ServerPort.Location = New System.Drawing.Point(110, 254)
        Me.ServerPort.Name = "ServerPort"
        Me.ServerPort.Size = New System.Drawing.Size(260, 20)
        Me.ServerPort.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 283)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "RCON password:"
        '
        'ServerPassword
        '
        Me.ServerPassword.Location = New System.Drawing.Point(110, 280)
        Me.ServerPassword.Name = "ServerPassword"
        Me.ServerPassword.Size = New System.Drawing.Size(260, 20)
        Me.ServerPassword.TabIndex = 4
        '
        'AddServer
        '
        Me.AddServer.Location = New System.Drawing.Point(400, 200)
        Me.AddServer.Name = "AddServer"
        Me.AddServer.Size = New System.Drawing.Size(132, 26)
        Me.AddServer.TabIndex = 5
        Me.AddServer.Text = "&Add server"
        '
        'ChangeServer
        '
        Me.ChangeServer.Location = New System.Drawing.Point(400, 237)
        Me.ChangeServer.Name = "ChangeServer"
        Me.ChangeServer.Size = New System.Drawing.Size(132, 26)
        Me.ChangeServer.TabIndex = 6
        Me.ChangeServer.Text = "&Change server"
        '
        'DeleteServer
        '
        Me.DeleteServer.Location = New System.Drawing.Point(400, 274)
        Me.DeleteServer.Name = "DeleteServer"
        Me.DeleteServer.Size = New System.Drawing.Size(132, 26)
        Me.DeleteServer.TabIndex = 7
        Me.DeleteServer.Text = "&Delete server"
        '
        'Servers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 314)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ServersList, Me.Label1, Me.ServerName, Me.Label2, Me.ServerIP, Me.Label3, Me.ServerPort, Me.Label4, Me.ServerPassword, Me.AddServer, Me.ChangeServer, Me.DeleteServer})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Servers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage servers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ServersList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ServerIP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ServerPort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents AddServer As System.Windows.Forms.Button
    Friend WithEvents ChangeServer As System.Windows.Forms.Button
    Friend WithEvents DeleteServer As System.Windows.Forms.Button
End Class

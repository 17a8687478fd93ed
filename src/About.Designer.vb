<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.AppNameLabel = New System.Windows.Forms.Label()
        Me.CloseAbout = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AppNameLabel
        '
        Me.AppNameLabel.Location = New System.Drawing.Point(12, 12)
        Me.AppNameLabel.Name = "AppNameLabel"
        Me.AppNameLabel.Size = New System.Drawing.Size(360, 50)
        Me.AppNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CloseAbout
        '
        Me.CloseAbout.Location = New System.Drawing.Point(147, 72)
        Me.CloseAbout.Name = "CloseAbout"
        Me.CloseAbout.Size = New System.Drawing.Size(90, 26)
        Me.CloseAbout.TabIndex = 0
        Me.CloseAbout.Text = "&Close"
        '
        'About
        '
        Me.AcceptButton = Me.CloseAbout
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 110)
        Me.Controls.Add(Me.AppNameLabel)
        Me.Controls.Add(Me.CloseAbout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AppNameLabel As System.Windows.Forms.Label
    Friend WithEvents CloseAbout As System.Windows.Forms.Button
End Class

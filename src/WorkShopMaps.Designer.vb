<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkShopMaps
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkShopMaps))
        Me.MapList = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.AddCollection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddWSMap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteMap = New System.Windows.Forms.ToolStripButton()
        Me.ChangeMap = New System.Windows.Forms.ToolStripButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MapList
        '
        Me.MapList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16})
        Me.MapList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MapList.ForeColor = System.Drawing.Color.Black
        Me.MapList.FullRowSelect = True
        Me.MapList.GridLines = True
        Me.MapList.HideSelection = False
        Me.MapList.LargeImageList = Me.ImageList1
        Me.MapList.Location = New System.Drawing.Point(0, 25)
        Me.MapList.MultiSelect = False
        Me.MapList.Name = "MapList"
        Me.MapList.Size = New System.Drawing.Size(442, 218)
        Me.MapList.SmallImageList = Me.ImageList1
        Me.MapList.TabIndex = 15
        Me.MapList.UseCompatibleStateImageBehavior = False
        Me.MapList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Workshop ID"
        Me.ColumnHeader15.Width = 176
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Name"
        Me.ColumnHeader16.Width = 192
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCollection, Me.ToolStripSeparator2, Me.AddWSMap, Me.ToolStripSeparator1, Me.DeleteMap, Me.ChangeMap})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(442, 25)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'AddCollection
        '
        Me.AddCollection.Image = CType(resources.GetObject("AddCollection.Image"), System.Drawing.Image)
        Me.AddCollection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddCollection.Name = "AddCollection"
        Me.AddCollection.Size = New System.Drawing.Size(104, 22)
        Me.AddCollection.Text = "&Add collection"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'AddWSMap
        '
        Me.AddWSMap.Image = CType(resources.GetObject("AddWSMap.Image"), System.Drawing.Image)
        Me.AddWSMap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddWSMap.Name = "AddWSMap"
        Me.AddWSMap.Size = New System.Drawing.Size(76, 22)
        Me.AddWSMap.Text = "&Add map"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'DeleteMap
        '
        Me.DeleteMap.Image = CType(resources.GetObject("DeleteMap.Image"), System.Drawing.Image)
        Me.DeleteMap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteMap.Name = "DeleteMap"
        Me.DeleteMap.Size = New System.Drawing.Size(87, 22)
        Me.DeleteMap.Text = "&Delete map"
        '
        'ChangeMap
        '
        Me.ChangeMap.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ChangeMap.Image = CType(resources.GetObject("ChangeMap.Image"), System.Drawing.Image)
        Me.ChangeMap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ChangeMap.Name = "ChangeMap"
        Me.ChangeMap.Size = New System.Drawing.Size(95, 22)
        Me.ChangeMap.Text = "&Change map"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "steam_icon_135152.ico")
        '
        'WorkShopMaps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 243)
        Me.Controls.Add(Me.MapList)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WorkShopMaps"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WorkShop Maps"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MapList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AddCollection As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddWSMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChangeMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class

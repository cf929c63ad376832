<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpaceExplorer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpaceExplorer))
        Me.TLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tExit = New System.Windows.Forms.ToolStripButton()
        Me.tScan = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TreeCaption = New ObvaZo.PaneCaption()
        Me.FolderTree = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelMsg = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GraphPanel = New System.Windows.Forms.Panel()
        Me.PaneCaption2 = New ObvaZo.PaneCaption()
        Me.PanelScanStatus = New System.Windows.Forms.Panel()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelDescription = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableFolderView = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblFolderTitle = New System.Windows.Forms.Label()
        Me.LblFolder = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ctxFolderTreeMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RefreshFolderTreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartStatisticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLayout.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanelScanStatus.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableFolderView.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ctxFolderTreeMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TLayout
        '
        Me.TLayout.ColumnCount = 1
        Me.TLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLayout.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TLayout.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLayout.Location = New System.Drawing.Point(0, 0)
        Me.TLayout.Name = "TLayout"
        Me.TLayout.RowCount = 2
        Me.TLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.5!))
        Me.TLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 93.5!))
        Me.TLayout.Size = New System.Drawing.Size(700, 550)
        Me.TLayout.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tExit, Me.tScan})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(700, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tExit
        '
        Me.tExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tExit.Image = CType(resources.GetObject("tExit.Image"), System.Drawing.Image)
        Me.tExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tExit.Name = "tExit"
        Me.tExit.Size = New System.Drawing.Size(23, 22)
        Me.tExit.Text = "Close"
        '
        'tScan
        '
        Me.tScan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tScan.Image = CType(resources.GetObject("tScan.Image"), System.Drawing.Image)
        Me.tScan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tScan.Name = "tScan"
        Me.tScan.Size = New System.Drawing.Size(23, 22)
        Me.tScan.Text = "Refresh Folders"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 38)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(694, 509)
        Me.SplitContainer1.SplitterDistance = 190
        Me.SplitContainer1.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TreeCaption, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FolderTree, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelMsg, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.916427!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 93.08357!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(190, 509)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TreeCaption
        '
        Me.TreeCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TreeCaption.Location = New System.Drawing.Point(3, 3)
        Me.TreeCaption.Name = "TreeCaption"
        Me.TreeCaption.Size = New System.Drawing.Size(184, 27)
        Me.TreeCaption.TabIndex = 0
        Me.TreeCaption.Text = "File System Folders"
        '
        'FolderTree
        '
        Me.FolderTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderTree.ImageIndex = 0
        Me.FolderTree.ImageList = Me.ImageList1
        Me.FolderTree.Location = New System.Drawing.Point(3, 36)
        Me.FolderTree.Name = "FolderTree"
        Me.FolderTree.SelectedImageIndex = 0
        Me.FolderTree.Size = New System.Drawing.Size(184, 449)
        Me.FolderTree.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.FolderTree, "Double click on the Folder to get Chart.")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "search4files.ico")
        Me.ImageList1.Images.SetKeyName(1, "CLSDFOLD.ICO")
        Me.ImageList1.Images.SetKeyName(2, "PieChart3DHS.png")
        Me.ImageList1.Images.SetKeyName(3, "PieChartHS.png")
        Me.ImageList1.Images.SetKeyName(4, "GoToParentFolderHS.png")
        Me.ImageList1.Images.SetKeyName(5, "graphhs.png")
        Me.ImageList1.Images.SetKeyName(6, "HomeHS.png")
        Me.ImageList1.Images.SetKeyName(7, "openHS.png")
        Me.ImageList1.Images.SetKeyName(8, "Folder_health.jpg")
        Me.ImageList1.Images.SetKeyName(9, "SEARCH_00.gif")
        Me.ImageList1.Images.SetKeyName(10, "update_00.gif")
        Me.ImageList1.Images.SetKeyName(11, "DOWNLOAD_00.gif")
        Me.ImageList1.Images.SetKeyName(12, "FolderFile.gif")
        Me.ImageList1.Images.SetKeyName(13, "exit.gif")
        Me.ImageList1.Images.SetKeyName(14, "harddisk.gif")
        Me.ImageList1.Images.SetKeyName(15, "mycomputer.gif")
        '
        'LabelMsg
        '
        Me.LabelMsg.AutoSize = True
        Me.LabelMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelMsg.Location = New System.Drawing.Point(3, 488)
        Me.LabelMsg.Name = "LabelMsg"
        Me.LabelMsg.Size = New System.Drawing.Size(184, 21)
        Me.LabelMsg.TabIndex = 2
        Me.LabelMsg.Text = "Please wait! Scanning..."
        Me.LabelMsg.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableFolderView)
        Me.SplitContainer2.Size = New System.Drawing.Size(500, 509)
        Me.SplitContainer2.SplitterDistance = 445
        Me.SplitContainer2.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GraphPanel, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PaneCaption2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PanelScanStatus, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.777778!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.22222!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(496, 441)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'GraphPanel
        '
        Me.GraphPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphPanel.Location = New System.Drawing.Point(3, 40)
        Me.GraphPanel.Name = "GraphPanel"
        Me.GraphPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.GraphPanel.Size = New System.Drawing.Size(490, 336)
        Me.GraphPanel.TabIndex = 0
        '
        'PaneCaption2
        '
        Me.PaneCaption2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PaneCaption2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PaneCaption2.Location = New System.Drawing.Point(3, 3)
        Me.PaneCaption2.Name = "PaneCaption2"
        Me.PaneCaption2.Size = New System.Drawing.Size(490, 31)
        Me.PaneCaption2.TabIndex = 1
        Me.PaneCaption2.Text = "Folder Size Statistical Graph"
        '
        'PanelScanStatus
        '
        Me.PanelScanStatus.Controls.Add(Me.SplitContainer3)
        Me.PanelScanStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelScanStatus.Location = New System.Drawing.Point(3, 382)
        Me.PanelScanStatus.Name = "PanelScanStatus"
        Me.PanelScanStatus.Size = New System.Drawing.Size(490, 56)
        Me.PanelScanStatus.TabIndex = 2
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.PictureBox1)
        Me.SplitContainer3.Size = New System.Drawing.Size(490, 56)
        Me.SplitContainer3.SplitterDistance = 390
        Me.SplitContainer3.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelDescription)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Description"
        '
        'LabelDescription
        '
        Me.LabelDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDescription.Location = New System.Drawing.Point(3, 16)
        Me.LabelDescription.Name = "LabelDescription"
        Me.LabelDescription.Size = New System.Drawing.Size(384, 37)
        Me.LabelDescription.TabIndex = 0
        Me.LabelDescription.Text = "Which Folder use the most space on your selected Drive. The Graph above shows you" & _
            " the most Space Hungry Folders. Hover the Chart to see the Folder Path."
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 56)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TableFolderView
        '
        Me.TableFolderView.ColumnCount = 1
        Me.TableFolderView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableFolderView.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableFolderView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableFolderView.Location = New System.Drawing.Point(0, 0)
        Me.TableFolderView.Name = "TableFolderView"
        Me.TableFolderView.RowCount = 1
        Me.TableFolderView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 86.0!))
        Me.TableFolderView.Size = New System.Drawing.Size(496, 56)
        Me.TableFolderView.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.SystemColors.Info
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LblFolderTitle, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LblFolder, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 36.7347!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 63.2653!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(490, 50)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'LblFolderTitle
        '
        Me.LblFolderTitle.AutoSize = True
        Me.LblFolderTitle.BackColor = System.Drawing.SystemColors.HighlightText
        Me.LblFolderTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFolderTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFolderTitle.Location = New System.Drawing.Point(3, 0)
        Me.LblFolderTitle.Name = "LblFolderTitle"
        Me.LblFolderTitle.Size = New System.Drawing.Size(484, 18)
        Me.LblFolderTitle.TabIndex = 0
        Me.LblFolderTitle.Text = "Folder Path"
        '
        'LblFolder
        '
        Me.LblFolder.AutoSize = True
        Me.LblFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFolder.Location = New System.Drawing.Point(3, 18)
        Me.LblFolder.Name = "LblFolder"
        Me.LblFolder.Size = New System.Drawing.Size(484, 32)
        Me.LblFolder.TabIndex = 1
        Me.LblFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LblFolder, "Double click on the graph to get current Sub-folder statistic")
        '
        'ctxFolderTreeMenu
        '
        Me.ctxFolderTreeMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshFolderTreeToolStripMenuItem, Me.ChartStatisticToolStripMenuItem})
        Me.ctxFolderTreeMenu.Name = "ctxFolderTreeMenu"
        Me.ctxFolderTreeMenu.Size = New System.Drawing.Size(182, 70)
        '
        'RefreshFolderTreeToolStripMenuItem
        '
        Me.RefreshFolderTreeToolStripMenuItem.Name = "RefreshFolderTreeToolStripMenuItem"
        Me.RefreshFolderTreeToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.RefreshFolderTreeToolStripMenuItem.Text = "Refresh Folder Tree"
        '
        'ChartStatisticToolStripMenuItem
        '
        Me.ChartStatisticToolStripMenuItem.Name = "ChartStatisticToolStripMenuItem"
        Me.ChartStatisticToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ChartStatisticToolStripMenuItem.Text = "Chart Statistic"
        '
        'SpaceExplorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TLayout)
        Me.Name = "SpaceExplorer"
        Me.Size = New System.Drawing.Size(700, 550)
        Me.TLayout.ResumeLayout(False)
        Me.TLayout.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PanelScanStatus.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableFolderView.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ctxFolderTreeMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TreeCaption As PaneCaption
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GraphPanel As System.Windows.Forms.Panel
    Friend WithEvents PaneCaption2 As PaneCaption
    Friend WithEvents TableFolderView As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PanelScanStatus As System.Windows.Forms.Panel
    Friend WithEvents tExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tScan As System.Windows.Forms.ToolStripButton
    Friend WithEvents FolderTree As System.Windows.Forms.TreeView
    Friend WithEvents LabelMsg As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDescription As System.Windows.Forms.Label
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblFolderTitle As System.Windows.Forms.Label
    Friend WithEvents LblFolder As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ctxFolderTreeMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RefreshFolderTreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartStatisticToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class

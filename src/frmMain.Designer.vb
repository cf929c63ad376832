<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbSpaceExplorer = New System.Windows.Forms.ToolBarButton
        Me.tbCookies = New System.Windows.Forms.ToolBarButton
        Me.tbStartup = New System.Windows.Forms.ToolBarButton
        Me.tbShredder = New System.Windows.Forms.ToolBarButton
        Me.tbJunk = New System.Windows.Forms.ToolBarButton
        Me.tbProfiles = New System.Windows.Forms.ToolBarButton
        Me.tbUndock = New System.Windows.Forms.ToolBarButton
        Me.tbRegister = New System.Windows.Forms.ToolBarButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TaskTree = New System.Windows.Forms.TreeView
        Me.DiskChart = New ObvaZo.ctlDiskSpaceChart
        Me.DockPanel = New System.Windows.Forms.Panel
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbSpaceExplorer, Me.tbCookies, Me.tbStartup, Me.tbShredder, Me.tbJunk, Me.tbProfiles, Me.tbUndock, Me.tbRegister})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(984, 28)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbSpaceExplorer
        '
        Me.tbSpaceExplorer.Name = "tbSpaceExplorer"
        Me.tbSpaceExplorer.Text = "Folder Space Explorer"
        '
        'tbCookies
        '
        Me.tbCookies.Name = "tbCookies"
        Me.tbCookies.Text = "Cookie Manager"
        '
        'tbStartup
        '
        Me.tbStartup.Name = "tbStartup"
        Me.tbStartup.Text = "Startup Manager"
        '
        'tbShredder
        '
        Me.tbShredder.Name = "tbShredder"
        Me.tbShredder.Text = "Shredder"
        '
        'tbJunk
        '
        Me.tbJunk.Name = "tbJunk"
        Me.tbJunk.Text = "Junk Items"
        '
        'tbProfiles
        '
        Me.tbProfiles.Name = "tbProfiles"
        Me.tbProfiles.Text = "Profiles"
        '
        'tbUndock
        '
        Me.tbUndock.Name = "tbUndock"
        Me.tbUndock.Text = "Undock"
        '
        'tbRegister
        '
        Me.tbRegister.Name = "tbRegister"
        Me.tbRegister.Text = "Register"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 28)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TaskTree)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DiskChart)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DockPanel)
        Me.SplitContainer1.Size = New System.Drawing.Size(984, 633)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.TabIndex = 1
        '
        'TaskTree
        '
        Me.TaskTree.CheckBoxes = True
        Me.TaskTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaskTree.Location = New System.Drawing.Point(0, 0)
        Me.TaskTree.Name = "TaskTree"
        Me.TaskTree.Size = New System.Drawing.Size(250, 361)
        Me.TaskTree.TabIndex = 0
        '
        'DiskChart
        '
        Me.DiskChart.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DiskChart.Location = New System.Drawing.Point(0, 361)
        Me.DiskChart.Name = "DiskChart"
        Me.DiskChart.Size = New System.Drawing.Size(250, 272)
        Me.DiskChart.TabIndex = 1
        '
        'DockPanel
        '
        Me.DockPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockPanel.Location = New System.Drawing.Point(0, 0)
        Me.DockPanel.Name = "DockPanel"
        Me.DockPanel.Size = New System.Drawing.Size(730, 633)
        Me.DockPanel.TabIndex = 0
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ObvaZo Gold"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tbSpaceExplorer As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbCookies As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbStartup As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbShredder As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbJunk As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbProfiles As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbUndock As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbRegister As System.Windows.Forms.ToolBarButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TaskTree As System.Windows.Forms.TreeView
    Friend WithEvents DiskChart As ObvaZo.ctlDiskSpaceChart
    Friend WithEvents DockPanel As System.Windows.Forms.Panel

End Class

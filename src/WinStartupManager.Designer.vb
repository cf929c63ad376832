Partial Class WinStartupManager
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PnCaption As PaneCaption
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tbExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbRemove As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbDisable As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbEnable As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents LblInstruction As System.Windows.Forms.Label
    Friend WithEvents ctlWSMListView As ObvaZo.CtlListview
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinStartupManager))
        Me.PnCaption = New ObvaZo.PaneCaption
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbExit = New System.Windows.Forms.ToolBarButton
        Me.tbRemove = New System.Windows.Forms.ToolBarButton
        Me.tbDisable = New System.Windows.Forms.ToolBarButton
        Me.tbEnable = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ctlWSMListView = New ObvaZo.CtlListview
        Me.LblInstruction = New System.Windows.Forms.Label
        Me.LblMsg = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnCaption
        '
        Me.PnCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PnCaption.Location = New System.Drawing.Point(0, 0)
        Me.PnCaption.Name = "PnCaption"
        Me.PnCaption.Size = New System.Drawing.Size(512, 20)
        Me.PnCaption.TabIndex = 0
        Me.PnCaption.Text = "Windows Startup Manager"
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbExit, Me.tbRemove, Me.tbDisable, Me.tbEnable})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 20)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(512, 42)
        Me.ToolBar1.TabIndex = 1
        '
        'tbExit
        '
        Me.tbExit.ImageIndex = 0
        Me.tbExit.Name = "tbExit"
        Me.tbExit.Text = "Exit"
        Me.tbExit.ToolTipText = "Close Windows Startup manager tool"
        '
        'tbRemove
        '
        Me.tbRemove.ImageIndex = 1
        Me.tbRemove.Name = "tbRemove"
        Me.tbRemove.Text = "Remove"
        Me.tbRemove.ToolTipText = "Remove from windows startup"
        '
        'tbDisable
        '
        Me.tbDisable.ImageIndex = 3
        Me.tbDisable.Name = "tbDisable"
        Me.tbDisable.Text = "Disable"
        Me.tbDisable.ToolTipText = "Disable this startup but do not permanently remove"
        '
        'tbEnable
        '
        Me.tbEnable.ImageIndex = 2
        Me.tbEnable.Name = "tbEnable"
        Me.tbEnable.Text = "Enable"
        Me.tbEnable.ToolTipText = "Enable a previously disabled startup program"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(0, 62)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(512, 318)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.Controls.Add(Me.ctlWSMListView)
        Me.TabPage1.Controls.Add(Me.LblInstruction)
        Me.TabPage1.Controls.Add(Me.LblMsg)
        Me.TabPage1.ImageIndex = 4
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(504, 291)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Startup programs"
        '
        'ctlWSMListView
        '
        Me.ctlWSMListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlWSMListView.HideSelection = False
        Me.ctlWSMListView.Location = New System.Drawing.Point(0, 56)
        Me.ctlWSMListView.Name = "ctlWSMListView"
        Me.ctlWSMListView.Size = New System.Drawing.Size(504, 207)
        Me.ctlWSMListView.TabIndex = 3
        Me.ctlWSMListView.UseCompatibleStateImageBehavior = False
        '
        'LblInstruction
        '
        Me.LblInstruction.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblInstruction.Image = CType(resources.GetObject("LblInstruction.Image"), System.Drawing.Image)
        Me.LblInstruction.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LblInstruction.Location = New System.Drawing.Point(0, 0)
        Me.LblInstruction.Name = "LblInstruction"
        Me.LblInstruction.Size = New System.Drawing.Size(504, 56)
        Me.LblInstruction.TabIndex = 2
        Me.LblInstruction.Text = resources.GetString("LblInstruction.Text")
        Me.LblInstruction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMsg
        '
        Me.LblMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblMsg.Location = New System.Drawing.Point(0, 263)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(504, 28)
        Me.LblMsg.TabIndex = 1
        Me.LblMsg.Text = "Please wait while scanning for startup files..."
        '
        'WinStartupManager
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.PnCaption)
        Me.Name = "WinStartupManager"
        Me.Size = New System.Drawing.Size(512, 380)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

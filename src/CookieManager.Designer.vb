<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CookieManager
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CookieManager))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PnSaveCookies = New System.Windows.Forms.Panel()
        Me.chkSaveCookies = New System.Windows.Forms.CheckedListBox()
        Me.panecToRetain = New PaneCaption()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ImgbutRemoveFromList = New VbPowerPack.ImageButton()
        Me.imgButSaveToList = New VbPowerPack.ImageButton()
        Me.imgButDelete = New VbPowerPack.ImageButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PnAllCookies = New System.Windows.Forms.Panel()
        Me.chkCookiesList = New System.Windows.Forms.CheckedListBox()
        Me.PaneCaption1 = New PaneCaption()
        Me.TabFirefox = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panelffmain = New System.Windows.Forms.Panel()
        Me.chkFFCookies = New System.Windows.Forms.CheckedListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlDeleteFFCookies = New System.Windows.Forms.ToolStripButton()
        Me.ImgListCookies = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelToolbar = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.TbSave = New System.Windows.Forms.ToolBarButton()
        Me.tbCleanIndex = New System.Windows.Forms.ToolBarButton()
        Me.tbDragDrop = New System.Windows.Forms.ToolBarButton()
        Me.tbExit = New System.Windows.Forms.ToolBarButton()
        Me.pnCaption = New PaneCaption()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PnSaveCookies.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PnAllCookies.SuspendLayout()
        Me.TabFirefox.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panelffmain.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelToolbar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabFirefox)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImgListCookies
        Me.TabControl1.Location = New System.Drawing.Point(0, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(488, 246)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PnSaveCookies)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Splitter1)
        Me.TabPage1.Controls.Add(Me.PnAllCookies)
        Me.TabPage1.ImageKey = "ie.jpg"
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(480, 219)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Internet Explorer Cookies"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PnSaveCookies
        '
        Me.PnSaveCookies.Controls.Add(Me.chkSaveCookies)
        Me.PnSaveCookies.Controls.Add(Me.panecToRetain)
        Me.PnSaveCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnSaveCookies.Location = New System.Drawing.Point(227, 0)
        Me.PnSaveCookies.Name = "PnSaveCookies"
        Me.PnSaveCookies.Size = New System.Drawing.Size(253, 219)
        Me.PnSaveCookies.TabIndex = 3
        '
        'chkSaveCookies
        '
        Me.chkSaveCookies.CheckOnClick = True
        Me.chkSaveCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSaveCookies.HorizontalScrollbar = True
        Me.chkSaveCookies.Location = New System.Drawing.Point(0, 20)
        Me.chkSaveCookies.Name = "chkSaveCookies"
        Me.chkSaveCookies.Size = New System.Drawing.Size(253, 199)
        Me.chkSaveCookies.TabIndex = 1
        '
        'panecToRetain
        '
        Me.panecToRetain.Dock = System.Windows.Forms.DockStyle.Top
        Me.panecToRetain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.panecToRetain.Location = New System.Drawing.Point(0, 0)
        Me.panecToRetain.Name = "panecToRetain"
        Me.panecToRetain.Size = New System.Drawing.Size(253, 20)
        Me.panecToRetain.TabIndex = 0
        Me.panecToRetain.Text = "Cookies to exclude from Clean up"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel2.Controls.Add(Me.ImgbutRemoveFromList)
        Me.Panel2.Controls.Add(Me.imgButSaveToList)
        Me.Panel2.Controls.Add(Me.imgButDelete)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(208, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(19, 219)
        Me.Panel2.TabIndex = 2
        '
        'ImgbutRemoveFromList
        '
        Me.ImgbutRemoveFromList.BackColor = System.Drawing.Color.Transparent
        Me.ImgbutRemoveFromList.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ImgbutRemoveFromList.Location = New System.Drawing.Point(0, 80)
        Me.ImgbutRemoveFromList.Name = "ImgbutRemoveFromList"
        Me.ImgbutRemoveFromList.NormalImage = CType(resources.GetObject("ImgbutRemoveFromList.NormalImage"), System.Drawing.Image)
        Me.ImgbutRemoveFromList.PressedImage = CType(resources.GetObject("ImgbutRemoveFromList.PressedImage"), System.Drawing.Image)
        Me.ImgbutRemoveFromList.Size = New System.Drawing.Size(16, 16)
        Me.ImgbutRemoveFromList.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.ImgbutRemoveFromList.TabIndex = 1
        Me.ImgbutRemoveFromList.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ImgbutRemoveFromList, "Remove cookies from the save cookies list")
        '
        'imgButSaveToList
        '
        Me.imgButSaveToList.BackColor = System.Drawing.Color.Transparent
        Me.imgButSaveToList.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.imgButSaveToList.Location = New System.Drawing.Point(0, 56)
        Me.imgButSaveToList.Name = "imgButSaveToList"
        Me.imgButSaveToList.NormalImage = CType(resources.GetObject("imgButSaveToList.NormalImage"), System.Drawing.Image)
        Me.imgButSaveToList.PressedImage = CType(resources.GetObject("imgButSaveToList.PressedImage"), System.Drawing.Image)
        Me.imgButSaveToList.Size = New System.Drawing.Size(16, 16)
        Me.imgButSaveToList.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.imgButSaveToList.TabIndex = 0
        Me.imgButSaveToList.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.imgButSaveToList, "Click here to add cookies you want to keep.")
        '
        'imgButDelete
        '
        Me.imgButDelete.BackColor = System.Drawing.Color.Transparent
        Me.imgButDelete.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.imgButDelete.Location = New System.Drawing.Point(0, 8)
        Me.imgButDelete.Name = "imgButDelete"
        Me.imgButDelete.NormalImage = CType(resources.GetObject("imgButDelete.NormalImage"), System.Drawing.Image)
        Me.imgButDelete.PressedImage = CType(resources.GetObject("imgButDelete.PressedImage"), System.Drawing.Image)
        Me.imgButDelete.Size = New System.Drawing.Size(16, 16)
        Me.imgButDelete.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.imgButDelete.TabIndex = 2
        Me.imgButDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.imgButDelete, "Delete Selected cookies in All Cookies list")
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.Info
        Me.Splitter1.Location = New System.Drawing.Point(200, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 219)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Splitter1, "Use this splitter to resize either Cookie panels")
        '
        'PnAllCookies
        '
        Me.PnAllCookies.Controls.Add(Me.chkCookiesList)
        Me.PnAllCookies.Controls.Add(Me.PaneCaption1)
        Me.PnAllCookies.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnAllCookies.Location = New System.Drawing.Point(0, 0)
        Me.PnAllCookies.Name = "PnAllCookies"
        Me.PnAllCookies.Size = New System.Drawing.Size(200, 219)
        Me.PnAllCookies.TabIndex = 0
        '
        'chkCookiesList
        '
        Me.chkCookiesList.CheckOnClick = True
        Me.chkCookiesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCookiesList.HorizontalScrollbar = True
        Me.chkCookiesList.Location = New System.Drawing.Point(0, 20)
        Me.chkCookiesList.Name = "chkCookiesList"
        Me.chkCookiesList.Size = New System.Drawing.Size(200, 199)
        Me.chkCookiesList.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.chkCookiesList, "double click to select each cookie you want to add to the retain list")
        '
        'PaneCaption1
        '
        Me.PaneCaption1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PaneCaption1.Location = New System.Drawing.Point(0, 0)
        Me.PaneCaption1.Name = "PaneCaption1"
        Me.PaneCaption1.Size = New System.Drawing.Size(200, 20)
        Me.PaneCaption1.TabIndex = 0
        Me.PaneCaption1.Text = "List of all cookies"
        '
        'TabFirefox
        '
        Me.TabFirefox.Controls.Add(Me.TableLayoutPanel1)
        Me.TabFirefox.ImageKey = "firefox.jpg"
        Me.TabFirefox.Location = New System.Drawing.Point(4, 23)
        Me.TabFirefox.Name = "TabFirefox"
        Me.TabFirefox.Size = New System.Drawing.Size(480, 219)
        Me.TabFirefox.TabIndex = 1
        Me.TabFirefox.Tag = "Firefox"
        Me.TabFirefox.Text = "Firefox Cookies"
        Me.TabFirefox.ToolTipText = "Manage Your Firefox Cookies"
        Me.TabFirefox.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panelffmain, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.95745!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 84.04256!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(480, 219)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panelffmain
        '
        Me.Panelffmain.Controls.Add(Me.chkFFCookies)
        Me.Panelffmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panelffmain.Location = New System.Drawing.Point(3, 33)
        Me.Panelffmain.Name = "Panelffmain"
        Me.Panelffmain.Size = New System.Drawing.Size(474, 152)
        Me.Panelffmain.TabIndex = 0
        '
        'chkFFCookies
        '
        Me.chkFFCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkFFCookies.FormattingEnabled = True
        Me.chkFFCookies.Location = New System.Drawing.Point(0, 0)
        Me.chkFFCookies.Name = "chkFFCookies"
        Me.chkFFCookies.Size = New System.Drawing.Size(474, 139)
        Me.chkFFCookies.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(474, 24)
        Me.Panel3.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlDeleteFFCookies})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(474, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlDeleteFFCookies
        '
        Me.tlDeleteFFCookies.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlDeleteFFCookies.Image = CType(resources.GetObject("tlDeleteFFCookies.Image"), System.Drawing.Image)
        Me.tlDeleteFFCookies.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlDeleteFFCookies.Name = "tlDeleteFFCookies"
        Me.tlDeleteFFCookies.Size = New System.Drawing.Size(23, 22)
        Me.tlDeleteFFCookies.Text = "Delete Cookies"
        '
        'ImgListCookies
        '
        Me.ImgListCookies.ImageStream = CType(resources.GetObject("ImgListCookies.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListCookies.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListCookies.Images.SetKeyName(0, "")
        Me.ImgListCookies.Images.SetKeyName(1, "")
        Me.ImgListCookies.Images.SetKeyName(2, "")
        Me.ImgListCookies.Images.SetKeyName(3, "")
        Me.ImgListCookies.Images.SetKeyName(4, "")
        Me.ImgListCookies.Images.SetKeyName(5, "browsercookies-icon.ico")
        Me.ImgListCookies.Images.SetKeyName(6, "opera.jpg")
        Me.ImgListCookies.Images.SetKeyName(7, "firefox.jpg")
        Me.ImgListCookies.Images.SetKeyName(8, "ie.jpg")
        Me.ImgListCookies.Images.SetKeyName(9, "netscape.jpg")
        '
        'PanelToolbar
        '
        Me.PanelToolbar.BackColor = System.Drawing.Color.Transparent
        Me.PanelToolbar.BackgroundImage = CType(resources.GetObject("PanelToolbar.BackgroundImage"), System.Drawing.Image)
        Me.PanelToolbar.Controls.Add(Me.Panel1)
        Me.PanelToolbar.Controls.Add(Me.pnCaption)
        Me.PanelToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelToolbar.Location = New System.Drawing.Point(0, 0)
        Me.PanelToolbar.Name = "PanelToolbar"
        Me.PanelToolbar.Padding = New System.Windows.Forms.Padding(0, 0, 0, 24)
        Me.PanelToolbar.Size = New System.Drawing.Size(488, 80)
        Me.PanelToolbar.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblMsg)
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(488, 60)
        Me.Panel1.TabIndex = 6
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Transparent
        Me.LblMsg.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblMsg.ForeColor = System.Drawing.Color.Black
        Me.LblMsg.Location = New System.Drawing.Point(0, 42)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(488, 16)
        Me.LblMsg.TabIndex = 2
        Me.LblMsg.Text = "Welcome to cookies Manager"
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbSave, Me.tbCleanIndex, Me.tbDragDrop, Me.tbExit})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImgListCookies
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(488, 42)
        Me.ToolBar1.TabIndex = 7
        '
        'TbSave
        '
        Me.TbSave.ImageIndex = 0
        Me.TbSave.Name = "TbSave"
        Me.TbSave.Text = "Save"
        Me.TbSave.ToolTipText = "Save cookie list"
        '
        'tbCleanIndex
        '
        Me.tbCleanIndex.ImageIndex = 2
        Me.tbCleanIndex.Name = "tbCleanIndex"
        Me.tbCleanIndex.Text = "Clean Index.dat"
        Me.tbCleanIndex.ToolTipText = "Schedule cleaning of Index.dat to remove browsing traces."
        '
        'tbDragDrop
        '
        Me.tbDragDrop.ImageIndex = 3
        Me.tbDragDrop.Name = "tbDragDrop"
        Me.tbDragDrop.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbDragDrop.Text = "Drag Drop"
        Me.tbDragDrop.ToolTipText = "Enable Drag and Drop from the two lists"
        '
        'tbExit
        '
        Me.tbExit.ImageIndex = 1
        Me.tbExit.Name = "tbExit"
        Me.tbExit.Text = "Close"
        Me.tbExit.ToolTipText = "Select to close Cookie Manager"
        '
        'pnCaption
        '
        Me.pnCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.pnCaption.Location = New System.Drawing.Point(0, 0)
        Me.pnCaption.Name = "pnCaption"
        Me.pnCaption.Size = New System.Drawing.Size(488, 20)
        Me.pnCaption.TabIndex = 5
        Me.pnCaption.Text = "Cookies Manager"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TabControl1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 80)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Panel5.Size = New System.Drawing.Size(488, 248)
        Me.Panel5.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "FILEDEL_16.gif")
        Me.ImageList1.Images.SetKeyName(1, "delete_16x.ico")
        '
        'CookieManager
        '
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PanelToolbar)
        Me.Name = "CookieManager"
        Me.Size = New System.Drawing.Size(488, 328)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PnSaveCookies.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PnAllCookies.ResumeLayout(False)
        Me.TabFirefox.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panelffmain.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelToolbar.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlDeleteFFCookies As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PaneCaption1 As PaneCaption
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PnSaveCookies As System.Windows.Forms.Panel
    Friend WithEvents PnAllCookies As System.Windows.Forms.Panel
    Friend WithEvents PanelToolbar As System.Windows.Forms.Panel
    Friend WithEvents panecToRetain As PaneCaption
    Friend WithEvents chkCookiesList As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkSaveCookies As System.Windows.Forms.CheckedListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImgbutRemoveFromList As VbPowerPack.ImageButton
    Friend WithEvents imgButSaveToList As VbPowerPack.ImageButton
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents imgButDelete As VbPowerPack.ImageButton
    Friend WithEvents pnCaption As PaneCaption
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents TbSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbCleanIndex As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbDragDrop As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListCookies As System.Windows.Forms.ImageList
    Friend WithEvents TabFirefox As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panelffmain As System.Windows.Forms.Panel
    Friend WithEvents chkFFCookies As System.Windows.Forms.CheckedListBox
    Friend WithEvents tbExit As System.Windows.Forms.ToolBarButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlWasteFolder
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlWasteFolder))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tlbSave = New System.Windows.Forms.ToolStripButton
        Me.tlbAddFolder = New System.Windows.Forms.ToolStripButton
        Me.tlbEdit = New System.Windows.Forms.ToolStripButton
        Me.tlbRemoveFolder = New System.Windows.Forms.ToolStripButton
        Me.tlbFilter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TlbExit = New System.Windows.Forms.ToolStripButton
        Me.PanelFilter = New System.Windows.Forms.Panel
        Me.LblMsg = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButAddFilter = New System.Windows.Forms.Button
        Me.cmbFilterList = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CtlListview1 = New ObvaZo.CtlListview
        Me.ColTitle = New System.Windows.Forms.ColumnHeader
        Me.ColFolder = New System.Windows.Forms.ColumnHeader
        Me.ColFilter = New System.Windows.Forms.ColumnHeader
        Me.colDescription = New System.Windows.Forms.ColumnHeader
        Me.SubFolders = New System.Windows.Forms.ColumnHeader
        Me.ColShredder = New System.Windows.Forms.ColumnHeader
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelFilter.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelFilter, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.81818!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.18182!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(452, 285)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbSave, Me.tlbAddFolder, Me.tlbEdit, Me.tlbRemoveFolder, Me.tlbFilter, Me.ToolStripSeparator1, Me.TlbExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(452, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlbSave
        '
        Me.tlbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbSave.Image = CType(resources.GetObject("tlbSave.Image"), System.Drawing.Image)
        Me.tlbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbSave.Name = "tlbSave"
        Me.tlbSave.Size = New System.Drawing.Size(23, 22)
        Me.tlbSave.Text = "ToolStripButton1"
        Me.tlbSave.ToolTipText = "Save"
        '
        'tlbAddFolder
        '
        Me.tlbAddFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbAddFolder.Image = CType(resources.GetObject("tlbAddFolder.Image"), System.Drawing.Image)
        Me.tlbAddFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbAddFolder.Name = "tlbAddFolder"
        Me.tlbAddFolder.Size = New System.Drawing.Size(23, 22)
        Me.tlbAddFolder.Text = "Add User Defined Junk Cleanup Item"
        '
        'tlbEdit
        '
        Me.tlbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbEdit.Image = CType(resources.GetObject("tlbEdit.Image"), System.Drawing.Image)
        Me.tlbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbEdit.Name = "tlbEdit"
        Me.tlbEdit.Size = New System.Drawing.Size(23, 22)
        Me.tlbEdit.Text = "Edit"
        Me.tlbEdit.ToolTipText = "Edit Selected Item"
        '
        'tlbRemoveFolder
        '
        Me.tlbRemoveFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbRemoveFolder.Image = CType(resources.GetObject("tlbRemoveFolder.Image"), System.Drawing.Image)
        Me.tlbRemoveFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbRemoveFolder.Name = "tlbRemoveFolder"
        Me.tlbRemoveFolder.Size = New System.Drawing.Size(23, 22)
        Me.tlbRemoveFolder.Text = "Remove Junk Item from list"
        '
        'tlbFilter
        '
        Me.tlbFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbFilter.Image = CType(resources.GetObject("tlbFilter.Image"), System.Drawing.Image)
        Me.tlbFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbFilter.Name = "tlbFilter"
        Me.tlbFilter.Size = New System.Drawing.Size(23, 22)
        Me.tlbFilter.Text = "Add Filter"
        Me.tlbFilter.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TlbExit
        '
        Me.TlbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbExit.Image = CType(resources.GetObject("TlbExit.Image"), System.Drawing.Image)
        Me.TlbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlbExit.Name = "TlbExit"
        Me.TlbExit.Size = New System.Drawing.Size(23, 22)
        Me.TlbExit.Text = "Exit"
        '
        'PanelFilter
        '
        Me.PanelFilter.Controls.Add(Me.LblMsg)
        Me.PanelFilter.Controls.Add(Me.GroupBox1)
        Me.PanelFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFilter.Location = New System.Drawing.Point(3, 215)
        Me.PanelFilter.Name = "PanelFilter"
        Me.PanelFilter.Size = New System.Drawing.Size(446, 67)
        Me.PanelFilter.TabIndex = 1
        '
        'LblMsg
        '
        Me.LblMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMsg.Location = New System.Drawing.Point(0, 46)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LblMsg.Size = New System.Drawing.Size(446, 21)
        Me.LblMsg.TabIndex = 4
        Me.LblMsg.Text = "*.* filters are risky, please handle with care, do not select important folders"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButAddFilter)
        Me.GroupBox1.Controls.Add(Me.cmbFilterList)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(446, 46)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filter List"
        '
        'ButAddFilter
        '
        Me.ButAddFilter.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButAddFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButAddFilter.Location = New System.Drawing.Point(217, 16)
        Me.ButAddFilter.Name = "ButAddFilter"
        Me.ButAddFilter.Size = New System.Drawing.Size(30, 27)
        Me.ButAddFilter.TabIndex = 3
        Me.ButAddFilter.Text = "..."
        Me.ButAddFilter.UseVisualStyleBackColor = True
        '
        'cmbFilterList
        '
        Me.cmbFilterList.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmbFilterList.FormattingEnabled = True
        Me.cmbFilterList.Location = New System.Drawing.Point(96, 16)
        Me.cmbFilterList.Name = "cmbFilterList"
        Me.cmbFilterList.Size = New System.Drawing.Size(121, 21)
        Me.cmbFilterList.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Edit or Add a filter:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(446, 181)
        Me.Panel1.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.CtlListview1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.12766!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 72.87234!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(446, 181)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(440, 49)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "save.gif")
        Me.ImageList1.Images.SetKeyName(1, "0011.ICO")
        Me.ImageList1.Images.SetKeyName(2, "0007.ICO")
        Me.ImageList1.Images.SetKeyName(3, "s035.ico")
        '
        'CtlListview1
        '
        Me.CtlListview1.BackgroundImage = My.Resources.Resources.body_bg_green
        Me.CtlListview1.BackgroundImageTiled = True
        Me.CtlListview1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColTitle, Me.ColFolder, Me.ColFilter, Me.colDescription, Me.SubFolders, Me.ColShredder})
        Me.CtlListview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlListview1.FullRowSelect = True
        Me.CtlListview1.Location = New System.Drawing.Point(3, 52)
        Me.CtlListview1.Name = "CtlListview1"
        Me.CtlListview1.Size = New System.Drawing.Size(440, 126)
        Me.CtlListview1.TabIndex = 0
        Me.CtlListview1.UseCompatibleStateImageBehavior = False
        Me.CtlListview1.View = System.Windows.Forms.View.Details
        '
        'ColTitle
        '
        Me.ColTitle.DisplayIndex = 2
        Me.ColTitle.Text = "Title"
        Me.ColTitle.Width = 79
        '
        'ColFolder
        '
        Me.ColFolder.DisplayIndex = 0
        Me.ColFolder.Text = "Folder"
        Me.ColFolder.Width = 173
        '
        'ColFilter
        '
        Me.ColFilter.DisplayIndex = 1
        Me.ColFilter.Text = "Filter"
        Me.ColFilter.Width = 40
        '
        'colDescription
        '
        Me.colDescription.Text = "Description"
        Me.colDescription.Width = 150
        '
        'SubFolders
        '
        Me.SubFolders.Text = "Sub Folders"
        Me.SubFolders.Width = 65
        '
        'ColShredder
        '
        Me.ColShredder.Text = "Use Shredder"
        Me.ColShredder.Width = 70
        '
        'ctlWasteFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlWasteFolder"
        Me.Size = New System.Drawing.Size(452, 285)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelFilter.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PanelFilter As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFilterList As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CtlListview1 As ObvaZo.CtlListview
    Friend WithEvents ColFolder As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColFilter As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tlbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbAddFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbRemoveFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButAddFilter As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tlbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents SubFolders As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColShredder As System.Windows.Forms.ColumnHeader

End Class

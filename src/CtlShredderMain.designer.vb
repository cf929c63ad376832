<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlShredderMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtlShredderMain))
        Me.TblMainPanel = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TbFileShred = New System.Windows.Forms.TabPage
        Me.PanelFiles = New System.Windows.Forms.Panel
        Me.ChkFileList = New System.Windows.Forms.CheckedListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkAllFiles = New System.Windows.Forms.CheckBox
        Me.TbFolderShred = New System.Windows.Forms.TabPage
        Me.PanelFolders = New System.Windows.Forms.Panel
        Me.chkFolderList = New System.Windows.Forms.CheckedListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkAllFolders = New System.Windows.Forms.CheckBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tblPanelTop = New System.Windows.Forms.TableLayoutPanel
        Me.LblMsg = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TblPanelBottom = New System.Windows.Forms.TableLayoutPanel
        Me.PanelButtons = New System.Windows.Forms.Panel
        Me.ButShred = New System.Windows.Forms.Button
        Me.ButShredOpt = New System.Windows.Forms.Button
        Me.ButClear = New System.Windows.Forms.Button
        Me.butAdd = New System.Windows.Forms.Button
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TblMainPanel.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TbFileShred.SuspendLayout()
        Me.PanelFiles.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TbFolderShred.SuspendLayout()
        Me.PanelFolders.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tblPanelTop.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TblPanelBottom.SuspendLayout()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'TblMainPanel
        '
        Me.TblMainPanel.ColumnCount = 1
        Me.TblMainPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblMainPanel.Controls.Add(Me.TabControl1, 0, 1)
        Me.TblMainPanel.Controls.Add(Me.tblPanelTop, 0, 0)
        Me.TblMainPanel.Controls.Add(Me.TblPanelBottom, 0, 2)
        Me.TblMainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblMainPanel.Location = New System.Drawing.Point(0, 0)
        Me.TblMainPanel.Name = "TblMainPanel"
        Me.TblMainPanel.Padding = New System.Windows.Forms.Padding(3)
        Me.TblMainPanel.RowCount = 3
        Me.TblMainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TblMainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblMainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TblMainPanel.Size = New System.Drawing.Size(548, 408)
        Me.TblMainPanel.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TbFileShred)
        Me.TabControl1.Controls.Add(Me.TbFolderShred)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(6, 86)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(536, 248)
        Me.TabControl1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.TabControl1, "Select one or more files to shred.")
        '
        'TbFileShred
        '
        Me.TbFileShred.Controls.Add(Me.PanelFiles)
        Me.TbFileShred.Controls.Add(Me.GroupBox1)
        Me.TbFileShred.ImageKey = "propertiesORoptions.ico"
        Me.TbFileShred.Location = New System.Drawing.Point(4, 23)
        Me.TbFileShred.Name = "TbFileShred"
        Me.TbFileShred.Padding = New System.Windows.Forms.Padding(3)
        Me.TbFileShred.Size = New System.Drawing.Size(528, 221)
        Me.TbFileShred.TabIndex = 0
        Me.TbFileShred.Tag = "files"
        Me.TbFileShred.Text = "Shred Files"
        Me.TbFileShred.ToolTipText = "Shred Every file in this list."
        Me.TbFileShred.UseVisualStyleBackColor = True
        '
        'PanelFiles
        '
        Me.PanelFiles.Controls.Add(Me.ChkFileList)
        Me.PanelFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFiles.Location = New System.Drawing.Point(3, 34)
        Me.PanelFiles.Name = "PanelFiles"
        Me.PanelFiles.Padding = New System.Windows.Forms.Padding(10, 5, 2, 2)
        Me.PanelFiles.Size = New System.Drawing.Size(522, 184)
        Me.PanelFiles.TabIndex = 2
        '
        'ChkFileList
        '
        Me.ChkFileList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChkFileList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkFileList.FormattingEnabled = True
        Me.ChkFileList.Location = New System.Drawing.Point(10, 5)
        Me.ChkFileList.Name = "ChkFileList"
        Me.ChkFileList.Size = New System.Drawing.Size(510, 177)
        Me.ChkFileList.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Khaki
        Me.GroupBox1.Controls.Add(Me.ChkAllFiles)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(522, 31)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "You must check each item to shred, or click Select All."
        '
        'ChkAllFiles
        '
        Me.ChkAllFiles.AutoSize = True
        Me.ChkAllFiles.BackColor = System.Drawing.Color.Transparent
        Me.ChkAllFiles.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChkAllFiles.Location = New System.Drawing.Point(3, 16)
        Me.ChkAllFiles.Name = "ChkAllFiles"
        Me.ChkAllFiles.Size = New System.Drawing.Size(516, 17)
        Me.ChkAllFiles.TabIndex = 0
        Me.ChkAllFiles.Text = "Select All"
        Me.ChkAllFiles.UseVisualStyleBackColor = False
        '
        'TbFolderShred
        '
        Me.TbFolderShred.Controls.Add(Me.PanelFolders)
        Me.TbFolderShred.Controls.Add(Me.GroupBox2)
        Me.TbFolderShred.ImageKey = "FolderFile.gif"
        Me.TbFolderShred.Location = New System.Drawing.Point(4, 23)
        Me.TbFolderShred.Name = "TbFolderShred"
        Me.TbFolderShred.Padding = New System.Windows.Forms.Padding(3)
        Me.TbFolderShred.Size = New System.Drawing.Size(528, 221)
        Me.TbFolderShred.TabIndex = 1
        Me.TbFolderShred.Tag = "folders"
        Me.TbFolderShred.Text = "Shred Folder Contents"
        Me.TbFolderShred.ToolTipText = "Shred the content of this folder"
        Me.TbFolderShred.UseVisualStyleBackColor = True
        '
        'PanelFolders
        '
        Me.PanelFolders.Controls.Add(Me.chkFolderList)
        Me.PanelFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFolders.Location = New System.Drawing.Point(3, 34)
        Me.PanelFolders.Name = "PanelFolders"
        Me.PanelFolders.Padding = New System.Windows.Forms.Padding(10, 5, 0, 2)
        Me.PanelFolders.Size = New System.Drawing.Size(522, 184)
        Me.PanelFolders.TabIndex = 3
        '
        'chkFolderList
        '
        Me.chkFolderList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkFolderList.CheckOnClick = True
        Me.chkFolderList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkFolderList.FormattingEnabled = True
        Me.chkFolderList.Location = New System.Drawing.Point(10, 5)
        Me.chkFolderList.Name = "chkFolderList"
        Me.chkFolderList.Size = New System.Drawing.Size(512, 177)
        Me.chkFolderList.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Khaki
        Me.GroupBox2.Controls.Add(Me.ChkAllFolders)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(522, 31)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "You must check each item to shred, or click Select All."
        '
        'ChkAllFolders
        '
        Me.ChkAllFolders.AutoSize = True
        Me.ChkAllFolders.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChkAllFolders.Location = New System.Drawing.Point(3, 16)
        Me.ChkAllFolders.Name = "ChkAllFolders"
        Me.ChkAllFolders.Size = New System.Drawing.Size(516, 17)
        Me.ChkAllFolders.TabIndex = 0
        Me.ChkAllFolders.Text = "Select All"
        Me.ChkAllFolders.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "shreder-32x32.jpg")
        Me.ImageList1.Images.SetKeyName(1, "exit1.ico")
        Me.ImageList1.Images.SetKeyName(2, "FolderFile.gif")
        Me.ImageList1.Images.SetKeyName(3, "propertiesORoptions.ico")
        Me.ImageList1.Images.SetKeyName(4, "repair.ico")
        '
        'tblPanelTop
        '
        Me.tblPanelTop.BackColor = System.Drawing.Color.Transparent
        Me.tblPanelTop.ColumnCount = 1
        Me.tblPanelTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblPanelTop.Controls.Add(Me.LblMsg, 0, 1)
        Me.tblPanelTop.Controls.Add(Me.Panel1, 0, 0)
        Me.tblPanelTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblPanelTop.Location = New System.Drawing.Point(6, 6)
        Me.tblPanelTop.Name = "tblPanelTop"
        Me.tblPanelTop.RowCount = 2
        Me.tblPanelTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.7037!))
        Me.tblPanelTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 46.2963!))
        Me.tblPanelTop.Size = New System.Drawing.Size(536, 74)
        Me.tblPanelTop.TabIndex = 2
        '
        'LblMsg
        '
        Me.LblMsg.AutoSize = True
        Me.LblMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMsg.Location = New System.Drawing.Point(3, 39)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(530, 35)
        Me.LblMsg.TabIndex = 1
        Me.LblMsg.Text = "To add files/folders to the shredder list click ‘Add’. Click the ‘Shred’ button t" & _
            "o permanently delete files."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButClose)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(530, 33)
        Me.Panel1.TabIndex = 2
        '
        'ButClose
        '
        Me.ButClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButClose.ImageKey = "exit1.ico"
        Me.ButClose.ImageList = Me.ImageList1
        Me.ButClose.Location = New System.Drawing.Point(472, 0)
        Me.ButClose.Name = "ButClose"
        Me.ButClose.Size = New System.Drawing.Size(58, 33)
        Me.ButClose.TabIndex = 3
        Me.ButClose.Text = "Close"
        Me.ButClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(396, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Shredder Tool - Powering your privacy protection"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'TblPanelBottom
        '
        Me.TblPanelBottom.BackColor = System.Drawing.Color.Transparent
        Me.TblPanelBottom.ColumnCount = 1
        Me.TblPanelBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblPanelBottom.Controls.Add(Me.PanelButtons, 0, 0)
        Me.TblPanelBottom.Controls.Add(Me.PanelBottom, 0, 1)
        Me.TblPanelBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblPanelBottom.Location = New System.Drawing.Point(6, 340)
        Me.TblPanelBottom.Name = "TblPanelBottom"
        Me.TblPanelBottom.RowCount = 2
        Me.TblPanelBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.6129!))
        Me.TblPanelBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.3871!))
        Me.TblPanelBottom.Size = New System.Drawing.Size(536, 62)
        Me.TblPanelBottom.TabIndex = 3
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.ButShred)
        Me.PanelButtons.Controls.Add(Me.ButShredOpt)
        Me.PanelButtons.Controls.Add(Me.ButClear)
        Me.PanelButtons.Controls.Add(Me.butAdd)
        Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelButtons.Location = New System.Drawing.Point(3, 3)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(530, 25)
        Me.PanelButtons.TabIndex = 0
        '
        'ButShred
        '
        Me.ButShred.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButShred.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButShred.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButShred.ImageKey = "shreder-32x32.jpg"
        Me.ButShred.ImageList = Me.ImageList1
        Me.ButShred.Location = New System.Drawing.Point(434, 0)
        Me.ButShred.Name = "ButShred"
        Me.ButShred.Size = New System.Drawing.Size(96, 25)
        Me.ButShred.TabIndex = 3
        Me.ButShred.Text = "Shred"
        Me.ButShred.UseVisualStyleBackColor = True
        '
        'ButShredOpt
        '
        Me.ButShredOpt.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButShredOpt.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButShredOpt.ImageKey = "repair.ico"
        Me.ButShredOpt.ImageList = Me.ImageList1
        Me.ButShredOpt.Location = New System.Drawing.Point(178, 0)
        Me.ButShredOpt.Name = "ButShredOpt"
        Me.ButShredOpt.Size = New System.Drawing.Size(128, 25)
        Me.ButShredOpt.TabIndex = 2
        Me.ButShredOpt.Text = "Shredder Options >>"
        Me.ButShredOpt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButShredOpt.UseVisualStyleBackColor = True
        '
        'ButClear
        '
        Me.ButClear.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButClear.Location = New System.Drawing.Point(92, 0)
        Me.ButClear.Name = "ButClear"
        Me.ButClear.Size = New System.Drawing.Size(86, 25)
        Me.ButClear.TabIndex = 1
        Me.ButClear.Text = "Clear..."
        Me.ButClear.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.butAdd.ImageList = Me.ImageList1
        Me.butAdd.Location = New System.Drawing.Point(0, 0)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(92, 25)
        Me.butAdd.TabIndex = 0
        Me.butAdd.Text = "Add..."
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'PanelBottom
        '
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBottom.Location = New System.Drawing.Point(3, 34)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(530, 25)
        Me.PanelBottom.TabIndex = 1
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Multiselect = True
        '
        'CtlShredderMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TblMainPanel)
        Me.Name = "CtlShredderMain"
        Me.Size = New System.Drawing.Size(548, 408)
        Me.TblMainPanel.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TbFileShred.ResumeLayout(False)
        Me.PanelFiles.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TbFolderShred.ResumeLayout(False)
        Me.PanelFolders.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tblPanelTop.ResumeLayout(False)
        Me.tblPanelTop.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TblPanelBottom.ResumeLayout(False)
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TblMainPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TbFileShred As System.Windows.Forms.TabPage
    Friend WithEvents TbFolderShred As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ChkFileList As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkFolderList As System.Windows.Forms.CheckedListBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tblPanelTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TblPanelBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents ButClear As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents ButShred As System.Windows.Forms.Button
    Friend WithEvents ButShredOpt As System.Windows.Forms.Button
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents ButClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAllFiles As System.Windows.Forms.CheckBox
    Friend WithEvents PanelFiles As System.Windows.Forms.Panel
    Friend WithEvents PanelFolders As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAllFolders As System.Windows.Forms.CheckBox

End Class

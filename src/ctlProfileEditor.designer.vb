<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlProfileEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlProfileEditor))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TlbAdd = New System.Windows.Forms.ToolStripButton()
        Me.TblDelete = New System.Windows.Forms.ToolStripButton()
        Me.TlbRename = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelProfileDescription = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.ColSelected = New System.Windows.Forms.ColumnHeader()
        Me.colLastRun = New System.Windows.Forms.ColumnHeader()
        Me.ColCummulative = New System.Windows.Forms.ColumnHeader()
        Me.colStatus = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GrpShredOptions = New System.Windows.Forms.GroupBox()
        Me.ChkShredder = New System.Windows.Forms.CheckBox()
        Me.grpProfileSchedule = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NUpDownTime = New System.Windows.Forms.NumericUpDown()
        Me.CombTType = New System.Windows.Forms.ComboBox()
        Me.LblRun = New System.Windows.Forms.Label()
        Me.Panelbottom = New System.Windows.Forms.Panel()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButApply = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanelProfileDescription.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GrpShredOptions.SuspendLayout()
        Me.grpProfileSchedule.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NUpDownTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelbottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelTop, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panelbottom, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.439528!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.56047!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(484, 379)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PanelTop.Controls.Add(Me.ToolStrip1)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTop.Location = New System.Drawing.Point(3, 3)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(478, 27)
        Me.PanelTop.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbAdd, Me.TblDelete, Me.TlbRename})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(478, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TlbAdd
        '
        Me.TlbAdd.Image = CType(resources.GetObject("TlbAdd.Image"), System.Drawing.Image)
        Me.TlbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlbAdd.Name = "TlbAdd"
        Me.TlbAdd.Size = New System.Drawing.Size(79, 22)
        Me.TlbAdd.Text = "Add Profile"
        Me.TlbAdd.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'TblDelete
        '
        Me.TblDelete.Image = CType(resources.GetObject("TblDelete.Image"), System.Drawing.Image)
        Me.TblDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TblDelete.Name = "TblDelete"
        Me.TblDelete.Size = New System.Drawing.Size(91, 22)
        Me.TblDelete.Text = "Delete Profile"
        '
        'TlbRename
        '
        Me.TlbRename.Image = CType(resources.GetObject("TlbRename.Image"), System.Drawing.Image)
        Me.TlbRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlbRename.Name = "TlbRename"
        Me.TlbRename.Size = New System.Drawing.Size(66, 22)
        Me.TlbRename.Text = "Rename"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PanelProfileDescription, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 36)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.81651!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.18349!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(478, 311)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'PanelProfileDescription
        '
        Me.PanelProfileDescription.Controls.Add(Me.TableLayoutPanel3)
        Me.PanelProfileDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelProfileDescription.Location = New System.Drawing.Point(3, 3)
        Me.PanelProfileDescription.Name = "PanelProfileDescription"
        Me.PanelProfileDescription.Size = New System.Drawing.Size(472, 58)
        Me.PanelProfileDescription.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.292035!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.70796!))
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(472, 58)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 52)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(46, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(423, 58)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ObvaZo Gold’s Profile capability gives you total control over your privacy c" & _
    "leaning style. You can create many profiles with different cleaning selection an" & _
    "d options."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 145)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Profiles"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.ColSelected, Me.colLastRun, Me.ColCummulative, Me.colStatus})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 16)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(466, 126)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Name"
        Me.colName.Width = 120
        '
        'ColSelected
        '
        Me.ColSelected.Text = "Selected Item"
        Me.ColSelected.Width = 98
        '
        'colLastRun
        '
        Me.colLastRun.Text = "Last run time"
        Me.colLastRun.Width = 90
        '
        'ColCummulative
        '
        Me.ColCummulative.Text = "Cummulative"
        Me.ColCummulative.Width = 95
        '
        'colStatus
        '
        Me.colStatus.Text = "Status"
        Me.colStatus.Width = 120
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GrpShredOptions)
        Me.GroupBox2.Controls.Add(Me.grpProfileSchedule)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 218)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 90)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Profile Options"
        '
        'GrpShredOptions
        '
        Me.GrpShredOptions.Controls.Add(Me.ChkShredder)
        Me.GrpShredOptions.Dock = System.Windows.Forms.DockStyle.Right
        Me.GrpShredOptions.Location = New System.Drawing.Point(246, 16)
        Me.GrpShredOptions.Name = "GrpShredOptions"
        Me.GrpShredOptions.Size = New System.Drawing.Size(223, 71)
        Me.GrpShredOptions.TabIndex = 1
        Me.GrpShredOptions.TabStop = False
        Me.GrpShredOptions.Text = "Shreder setting"
        '
        'ChkShredder
        '
        Me.ChkShredder.AutoSize = True
        Me.ChkShredder.Checked = True
        Me.ChkShredder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkShredder.Location = New System.Drawing.Point(7, 16)
        Me.ChkShredder.Name = "ChkShredder"
        Me.ChkShredder.Size = New System.Drawing.Size(196, 17)
        Me.ChkShredder.TabIndex = 0
        Me.ChkShredder.Text = "Shred junks and privacy related files"
        Me.ChkShredder.UseVisualStyleBackColor = True
        '
        'grpProfileSchedule
        '
        Me.grpProfileSchedule.Controls.Add(Me.Panel1)
        Me.grpProfileSchedule.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpProfileSchedule.Location = New System.Drawing.Point(3, 16)
        Me.grpProfileSchedule.Name = "grpProfileSchedule"
        Me.grpProfileSchedule.Size = New System.Drawing.Size(237, 71)
        Me.grpProfileSchedule.TabIndex = 0
        Me.grpProfileSchedule.TabStop = False
        Me.grpProfileSchedule.Text = "Schedule"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NUpDownTime)
        Me.Panel1.Controls.Add(Me.CombTType)
        Me.Panel1.Controls.Add(Me.LblRun)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(231, 37)
        Me.Panel1.TabIndex = 0
        '
        'NUpDownTime
        '
        Me.NUpDownTime.Location = New System.Drawing.Point(94, 4)
        Me.NUpDownTime.Maximum = New Decimal(New Integer() {168, 0, 0, 0})
        Me.NUpDownTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDownTime.Name = "NUpDownTime"
        Me.NUpDownTime.Size = New System.Drawing.Size(46, 20)
        Me.NUpDownTime.TabIndex = 4
        Me.NUpDownTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CombTType
        '
        Me.CombTType.FormattingEnabled = True
        Me.CombTType.Items.AddRange(New Object() {"Minutes", "Hours", "Days"})
        Me.CombTType.Location = New System.Drawing.Point(146, 6)
        Me.CombTType.Name = "CombTType"
        Me.CombTType.Size = New System.Drawing.Size(70, 21)
        Me.CombTType.TabIndex = 2
        '
        'LblRun
        '
        Me.LblRun.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblRun.Location = New System.Drawing.Point(0, 0)
        Me.LblRun.Name = "LblRun"
        Me.LblRun.Size = New System.Drawing.Size(77, 37)
        Me.LblRun.TabIndex = 1
        Me.LblRun.Text = "Run every"
        Me.LblRun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panelbottom
        '
        Me.Panelbottom.Controls.Add(Me.ButCancel)
        Me.Panelbottom.Controls.Add(Me.ButApply)
        Me.Panelbottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panelbottom.Location = New System.Drawing.Point(3, 353)
        Me.Panelbottom.Name = "Panelbottom"
        Me.Panelbottom.Size = New System.Drawing.Size(478, 23)
        Me.Panelbottom.TabIndex = 2
        '
        'ButCancel
        '
        Me.ButCancel.Location = New System.Drawing.Point(230, -3)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButCancel.TabIndex = 0
        Me.ButCancel.Text = "Cancel"
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'ButApply
        '
        Me.ButApply.Location = New System.Drawing.Point(149, -3)
        Me.ButApply.Name = "ButApply"
        Me.ButApply.Size = New System.Drawing.Size(75, 23)
        Me.ButApply.TabIndex = 0
        Me.ButApply.Text = "Apply"
        Me.ButApply.UseVisualStyleBackColor = True
        '
        'ctlProfileEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlProfileEditor"
        Me.Size = New System.Drawing.Size(484, 379)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PanelProfileDescription.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GrpShredOptions.ResumeLayout(False)
        Me.GrpShredOptions.PerformLayout()
        Me.grpProfileSchedule.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.NUpDownTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelbottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelProfileDescription As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColSelected As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLastRun As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColCummulative As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panelbottom As System.Windows.Forms.Panel
    Friend WithEvents ButApply As System.Windows.Forms.Button
    Friend WithEvents TlbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents TblDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents colStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpProfileSchedule As System.Windows.Forms.GroupBox
    Friend WithEvents GrpShredOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ChkShredder As System.Windows.Forms.CheckBox
    Friend WithEvents LblRun As System.Windows.Forms.Label
    Friend WithEvents CombTType As System.Windows.Forms.ComboBox
    Friend WithEvents NUpDownTime As System.Windows.Forms.NumericUpDown

End Class

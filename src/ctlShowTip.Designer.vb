<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlShowTip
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.pictLight = New System.Windows.Forms.PictureBox
        Me.LabTitle = New System.Windows.Forms.Label
        Me.PicCloseBut = New System.Windows.Forms.PictureBox
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.LabTipText = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.pictLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCloseBut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelMain, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(446, 157)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.418283!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.58172!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.pictLight, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabTitle, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PicCloseBut, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(440, 41)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'pictLight
        '
        Me.pictLight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictLight.Location = New System.Drawing.Point(3, 3)
        Me.pictLight.Name = "pictLight"
        Me.pictLight.Size = New System.Drawing.Size(30, 35)
        Me.pictLight.TabIndex = 0
        Me.pictLight.TabStop = False
        '
        'LabTitle
        '
        Me.LabTitle.AutoSize = True
        Me.LabTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTitle.Location = New System.Drawing.Point(39, 0)
        Me.LabTitle.Name = "LabTitle"
        Me.LabTitle.Size = New System.Drawing.Size(348, 41)
        Me.LabTitle.TabIndex = 1
        Me.LabTitle.Text = "Tip Title"
        Me.LabTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicCloseBut
        '
        Me.PicCloseBut.Location = New System.Drawing.Point(393, 3)
        Me.PicCloseBut.Name = "PicCloseBut"
        Me.PicCloseBut.Size = New System.Drawing.Size(25, 35)
        Me.PicCloseBut.TabIndex = 2
        Me.PicCloseBut.TabStop = False
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.LabTipText)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(3, 50)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelMain.Size = New System.Drawing.Size(440, 104)
        Me.PanelMain.TabIndex = 1
        '
        'LabTipText
        '
        Me.LabTipText.AutoSize = True
        Me.LabTipText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabTipText.Location = New System.Drawing.Point(1, 1)
        Me.LabTipText.Name = "LabTipText"
        Me.LabTipText.Size = New System.Drawing.Size(39, 13)
        Me.LabTipText.TabIndex = 0
        Me.LabTipText.Text = "Label1"
        '
        'ctlShowTip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlShowTip"
        Me.Size = New System.Drawing.Size(446, 157)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.pictLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCloseBut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pictLight As System.Windows.Forms.PictureBox
    Friend WithEvents LabTitle As System.Windows.Forms.Label
    Friend WithEvents PicCloseBut As System.Windows.Forms.PictureBox
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents LabTipText As System.Windows.Forms.Label

End Class

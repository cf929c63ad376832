<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDiskSpaceChart
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LlbLegendUsed As System.Windows.Forms.Label
    Friend WithEvents LabelUsed As System.Windows.Forms.Label
    Friend WithEvents LlbUsedBytes As System.Windows.Forms.Label
    Friend WithEvents LblUsedK As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelUsed As System.Windows.Forms.Panel
    Friend WithEvents PanelFree As System.Windows.Forms.Panel
    Friend WithEvents PanelCapacity As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanelChart As System.Windows.Forms.Panel
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents LblFreeK As System.Windows.Forms.Label
    Friend WithEvents LblFreeBytes As System.Windows.Forms.Label
    Friend WithEvents LblCapacityK As System.Windows.Forms.Label
    Friend WithEvents LblCapacityBytes As System.Windows.Forms.Label
    Friend WithEvents LabelCapacityLabel As System.Windows.Forms.Label

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelUsed = New System.Windows.Forms.Panel
        Me.LblUsedK = New System.Windows.Forms.Label
        Me.LlbUsedBytes = New System.Windows.Forms.Label
        Me.LabelUsed = New System.Windows.Forms.Label
        Me.LlbLegendUsed = New System.Windows.Forms.Label
        Me.PanelFree = New System.Windows.Forms.Panel
        Me.LblFreeK = New System.Windows.Forms.Label
        Me.LblFreeBytes = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelCapacity = New System.Windows.Forms.Panel
        Me.LblCapacityK = New System.Windows.Forms.Label
        Me.LblCapacityBytes = New System.Windows.Forms.Label
        Me.LabelCapacityLabel = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PanelChart = New System.Windows.Forms.Panel
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.PanelUsed.SuspendLayout()
        Me.PanelFree.SuspendLayout()
        Me.PanelCapacity.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelUsed
        '
        Me.PanelUsed.Controls.Add(Me.LblUsedK)
        Me.PanelUsed.Controls.Add(Me.LlbUsedBytes)
        Me.PanelUsed.Controls.Add(Me.LabelUsed)
        Me.PanelUsed.Controls.Add(Me.LlbLegendUsed)
        Me.PanelUsed.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelUsed.Location = New System.Drawing.Point(0, 0)
        Me.PanelUsed.Name = "PanelUsed"
        Me.PanelUsed.Padding = New System.Windows.Forms.Padding(2)
        Me.PanelUsed.Size = New System.Drawing.Size(248, 24)
        Me.PanelUsed.TabIndex = 0
        '
        'LblUsedK
        '
        Me.LblUsedK.BackColor = System.Drawing.Color.Transparent
        Me.LblUsedK.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblUsedK.Location = New System.Drawing.Point(190, 2)
        Me.LblUsedK.Name = "LblUsedK"
        Me.LblUsedK.Size = New System.Drawing.Size(56, 20)
        Me.LblUsedK.TabIndex = 3
        Me.LblUsedK.Text = "1234567MB"
        Me.LblUsedK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LlbUsedBytes
        '
        Me.LlbUsedBytes.BackColor = System.Drawing.Color.Transparent
        Me.LlbUsedBytes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LlbUsedBytes.Location = New System.Drawing.Point(94, 2)
        Me.LlbUsedBytes.Name = "LlbUsedBytes"
        Me.LlbUsedBytes.Size = New System.Drawing.Size(152, 20)
        Me.LlbUsedBytes.TabIndex = 2
        Me.LlbUsedBytes.Text = "123456 bytes"
        Me.LlbUsedBytes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUsed
        '
        Me.LabelUsed.BackColor = System.Drawing.Color.Transparent
        Me.LabelUsed.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelUsed.Location = New System.Drawing.Point(16, 2)
        Me.LabelUsed.Name = "LabelUsed"
        Me.LabelUsed.Size = New System.Drawing.Size(78, 20)
        Me.LabelUsed.TabIndex = 1
        Me.LabelUsed.Text = "  Used Space"
        Me.LabelUsed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LlbLegendUsed
        '
        Me.LlbLegendUsed.BackColor = System.Drawing.Color.Green
        Me.LlbLegendUsed.Dock = System.Windows.Forms.DockStyle.Left
        Me.LlbLegendUsed.Location = New System.Drawing.Point(2, 2)
        Me.LlbLegendUsed.Name = "LlbLegendUsed"
        Me.LlbLegendUsed.Size = New System.Drawing.Size(14, 20)
        Me.LlbLegendUsed.TabIndex = 0
        '
        'PanelFree
        '
        Me.PanelFree.Controls.Add(Me.LblFreeK)
        Me.PanelFree.Controls.Add(Me.LblFreeBytes)
        Me.PanelFree.Controls.Add(Me.Label3)
        Me.PanelFree.Controls.Add(Me.Label4)
        Me.PanelFree.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelFree.Location = New System.Drawing.Point(0, 24)
        Me.PanelFree.Name = "PanelFree"
        Me.PanelFree.Padding = New System.Windows.Forms.Padding(2)
        Me.PanelFree.Size = New System.Drawing.Size(248, 24)
        Me.PanelFree.TabIndex = 1
        '
        'LblFreeK
        '
        Me.LblFreeK.BackColor = System.Drawing.Color.Transparent
        Me.LblFreeK.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblFreeK.Location = New System.Drawing.Point(190, 2)
        Me.LblFreeK.Name = "LblFreeK"
        Me.LblFreeK.Size = New System.Drawing.Size(56, 20)
        Me.LblFreeK.TabIndex = 3
        Me.LblFreeK.Text = "1234567MB"
        Me.LblFreeK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFreeBytes
        '
        Me.LblFreeBytes.BackColor = System.Drawing.Color.Transparent
        Me.LblFreeBytes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFreeBytes.Location = New System.Drawing.Point(94, 2)
        Me.LblFreeBytes.Name = "LblFreeBytes"
        Me.LblFreeBytes.Size = New System.Drawing.Size(152, 20)
        Me.LblFreeBytes.TabIndex = 2
        Me.LblFreeBytes.Text = "123456 bytes"
        Me.LblFreeBytes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(16, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "  Free Space"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(2, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 20)
        Me.Label4.TabIndex = 0
        '
        'PanelCapacity
        '
        Me.PanelCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCapacity.Controls.Add(Me.LblCapacityK)
        Me.PanelCapacity.Controls.Add(Me.LblCapacityBytes)
        Me.PanelCapacity.Controls.Add(Me.LabelCapacityLabel)
        Me.PanelCapacity.Controls.Add(Me.Label8)
        Me.PanelCapacity.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCapacity.Location = New System.Drawing.Point(0, 48)
        Me.PanelCapacity.Name = "PanelCapacity"
        Me.PanelCapacity.Padding = New System.Windows.Forms.Padding(2)
        Me.PanelCapacity.Size = New System.Drawing.Size(248, 24)
        Me.PanelCapacity.TabIndex = 2
        '
        'LblCapacityK
        '
        Me.LblCapacityK.BackColor = System.Drawing.Color.Transparent
        Me.LblCapacityK.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblCapacityK.Location = New System.Drawing.Point(188, 2)
        Me.LblCapacityK.Name = "LblCapacityK"
        Me.LblCapacityK.Size = New System.Drawing.Size(56, 18)
        Me.LblCapacityK.TabIndex = 3
        Me.LblCapacityK.Text = "1234567MB"
        Me.LblCapacityK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCapacityBytes
        '
        Me.LblCapacityBytes.BackColor = System.Drawing.Color.Transparent
        Me.LblCapacityBytes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCapacityBytes.Location = New System.Drawing.Point(94, 2)
        Me.LblCapacityBytes.Name = "LblCapacityBytes"
        Me.LblCapacityBytes.Size = New System.Drawing.Size(150, 18)
        Me.LblCapacityBytes.TabIndex = 2
        Me.LblCapacityBytes.Text = "123456 bytes"
        Me.LblCapacityBytes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCapacityLabel
        '
        Me.LabelCapacityLabel.BackColor = System.Drawing.Color.Transparent
        Me.LabelCapacityLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelCapacityLabel.Location = New System.Drawing.Point(16, 2)
        Me.LabelCapacityLabel.Name = "LabelCapacityLabel"
        Me.LabelCapacityLabel.Size = New System.Drawing.Size(78, 18)
        Me.LabelCapacityLabel.TabIndex = 1
        Me.LabelCapacityLabel.Text = "  Capacity"
        Me.LabelCapacityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.Location = New System.Drawing.Point(2, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 18)
        Me.Label8.TabIndex = 0
        '
        'PanelChart
        '
        Me.PanelChart.BackColor = System.Drawing.Color.Transparent
        Me.PanelChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelChart.Location = New System.Drawing.Point(0, 72)
        Me.PanelChart.Name = "PanelChart"
        Me.PanelChart.Padding = New System.Windows.Forms.Padding(2, 2, 2, 10)
        Me.PanelChart.Size = New System.Drawing.Size(248, 200)
        Me.PanelChart.TabIndex = 3
        '
        'PanelBottom
        '
        Me.PanelBottom.BackColor = System.Drawing.Color.Transparent
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 240)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelBottom.Size = New System.Drawing.Size(248, 32)
        Me.PanelBottom.TabIndex = 4
        '
        'ctlDiskSpaceChart
        '
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.PanelChart)
        Me.Controls.Add(Me.PanelCapacity)
        Me.Controls.Add(Me.PanelFree)
        Me.Controls.Add(Me.PanelUsed)
        Me.Name = "ctlDiskSpaceChart"
        Me.Size = New System.Drawing.Size(248, 272)
        Me.PanelUsed.ResumeLayout(False)
        Me.PanelFree.ResumeLayout(False)
        Me.PanelCapacity.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlShreddrerPanel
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ChkTurnOn = New System.Windows.Forms.CheckBox
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.LblPasses = New System.Windows.Forms.Label
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkTurnOn
        '
        Me.ChkTurnOn.Location = New System.Drawing.Point(8, 8)
        Me.ChkTurnOn.Name = "ChkTurnOn"
        Me.ChkTurnOn.Size = New System.Drawing.Size(260, 20)
        Me.ChkTurnOn.TabIndex = 0
        Me.ChkTurnOn.Text = "Enable multi-pass erase"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(8, 34)
        Me.TrackBar1.Maximum = 7
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(180, 45)
        Me.TrackBar1.TabIndex = 1
        Me.TrackBar1.Value = 1
        '
        'LblPasses
        '
        Me.LblPasses.Location = New System.Drawing.Point(194, 38)
        Me.LblPasses.Name = "LblPasses"
        Me.LblPasses.Size = New System.Drawing.Size(74, 20)
        Me.LblPasses.TabIndex = 2
        Me.LblPasses.Text = "1 pass(es)"
        '
        'ctlShreddrerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.LblPasses)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.ChkTurnOn)
        Me.Name = "ctlShreddrerPanel"
        Me.Size = New System.Drawing.Size(276, 84)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkTurnOn As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents LblPasses As System.Windows.Forms.Label

End Class

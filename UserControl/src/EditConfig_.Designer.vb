<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditConfig_
    Inherits EditConfigShort_

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Size = New System.Drawing.Size(705, 29)
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(300, 0)
        Me.Panel2.Size = New System.Drawing.Size(400, 27)
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(80, 2)
        Me.TrackBar1.Size = New System.Drawing.Size(190, 23)
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.NumericUpDown1.Location = New System.Drawing.Point(180, 3)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 21)
        Me.NumericUpDown1.TabIndex = 55
        '
        'EditConfig_
        '
        Me.Name = "EditConfig_"
        Me.Size = New System.Drawing.Size(705, 29)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DefinePage_HGM6100N
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblID = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LblID
        '
        Me.LblID.Location = New System.Drawing.Point(3, 3)
        Me.LblID.Name = "LblID"
        Me.LblID.Size = New System.Drawing.Size(30, 14)
        Me.LblID.TabIndex = 0
        '
        'DefinePage_HGM6100N
        '
        Me.Controls.Add(Me.LblID)
        Me.Name = "DefinePage_HGM6100N"
        Me.Size = New System.Drawing.Size(120, 20)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblID As System.Windows.Forms.Label

End Class

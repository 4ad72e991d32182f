''' <summary>
''' 图片下载进度窗口：显示期间 Common.warnFrmShow 为 True
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class Frm_DownLoadPic
    Inherits Form

    Private Sub InitializeComponent()
        Me.ProgressBar1 = New ProgressBar()
        Me.SuspendLayout()
        Me.ProgressBar1.Location = New Point(12, 12)
        Me.ProgressBar1.Size = New Size(300, 23)
        Me.ClientSize = New Size(324, 47)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents ProgressBar1 As ProgressBar

    Private Sub Frm_DownLoadPic_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        Me.Text = If(Common.Language = Common._Language.English, "Downloading picture", "正在下载图片")
        ' Set on every show and every hide, so warnFrmShow is True just while this window is
        ' visible.
        Common.warnFrmShow = Me.Visible
    End Sub
End Class

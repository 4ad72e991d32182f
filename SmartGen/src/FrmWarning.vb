''' <summary>
''' 写入前的确认框：确定 = 继续写入配置
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class FrmWarning
    Inherits Form

    Private Sub InitializeComponent()
        Me.Label1 = New Label()
        Me.OK_Button = New Button()
        Me.Cancel_Button = New Button()
        Me.SuspendLayout()
        Me.Label1.Location = New Point(12, 12)
        Me.Label1.Size = New Size(300, 40)
        Me.OK_Button.DialogResult = DialogResult.OK
        Me.OK_Button.Location = New Point(156, 60)
        Me.OK_Button.Size = New Size(75, 25)
        Me.Cancel_Button.DialogResult = DialogResult.Cancel
        Me.Cancel_Button.Location = New Point(237, 60)
        Me.Cancel_Button.Size = New Size(75, 25)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New Size(324, 97)
        Me.Controls.AddRange(New Control() {Me.Label1, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
    ''' <summary>
    ''' OK and Cancel close the dialog through their DialogResult settings alone, with no click
    ''' handlers.
    ''' </summary>
    Friend WithEvents Label1 As Label
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button

    Private Sub FrmWarning_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Any language other than English, traditional Chinese included, gets the simplified
        ' Chinese texts.
        Dim cn As Boolean = Common.Language <> Common._Language.English
        Me.Text = If(cn, "警告", "Warning")
        Label1.Text = If(cn, "确定要将配置写入模块吗？", "Write the configuration to the module?")
        OK_Button.Text = If(cn, "确定", "OK")
        Cancel_Button.Text = If(cn, "取消", "Cancel")
    End Sub
End Class
